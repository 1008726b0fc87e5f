Module BaseFunc
    Const c10e10 As Double = 10000000000.0#
    Dim Nsize As Short
    Dim Ksize1 As Short
    ''' <summary>
    ''' Runs one operation by name. It returns 1 on success and −1 for an unknown name or a result
    ''' flagged with x ≤ −1. The operands are cloned because the routines normalize their arguments
    ''' in place; xxa and yya stay unchanged.
    ''' </summary>
    Public Function Functs(ByVal FmName As String, ByRef xxa As XGFloat, ByRef yya As XGFloat, ByRef zz As XGFloat) As Short
        SignificantDigits()
        Dim Kret As Short, x2 As Double
        Dim midRDG As New XGFloat(Nsize)
        Kret = 1
        Dim xx = xxa.Clone()
        Dim yy = yya.Clone()

        Select Case FmName
            Case "+"
                zz = Add_RF(xx, yy)
            Case "-"
                zz = Subtract_RF(xx, yy)
            Case "*"
                zz = Multipl_RF(xx, yy)
            Case "/"
                zz = Div_RF(xx, yy)
            Case "^2" : zz = Power_RF(xx, 2)
            Case "^3" : zz = Power_RF(xx, 3)
            Case "^" : zz = PowerX_RF(xx, yy)
            Case "√" : zz = Sqr_RF(xx)
            Case "3√" : zz = Root_RF(xx, 3)
            Case "Pai" : zz = Pai_RF(Nsize)
            Case "Cos" : midRDG = RDG2R(xx).Clone() : zz = Cos_RF(midRDG)
            Case "Sin" : midRDG = RDG2R(xx).Clone() : zz = Sin_RF(midRDG)
            Case "Tan" : midRDG = RDG2R(xx).Clone() : zz = Tan_RF(midRDG)
            Case "Cos-1" : midRDG = Acs_RF(xx).Clone() : zz = R2RDG(midRDG)
            Case "Sin-1" : midRDG = Asn_RF(xx).Clone() : zz = R2RDG(midRDG)
            Case "Tan-1" : midRDG = Atn_RF(xx).Clone() : zz = R2RDG(midRDG)
            Case "e^" : zz = Exp_RF(xx)
            Case "Ln" : zz = Loge_RF(xx)
            Case "Log" : zz = Log10_RF(xx)
            Case "Sinh" : zz = Sinh_RF(xx)
            Case "Cosh" : zz = Cosh_RF(xx)
            Case "Tanh" : zz = Tanh_RF(xx)
            Case "Sinh-1" : zz = Asinh_RF(xx)
            Case "Cosh-1" : zz = Acosh_RF(xx)
            Case "Tanh-1" : zz = Atanh_RF(xx)
            Case "!" : Arrange_RF(xx) : zz = xx.Clone()
                If xx.x <= -1 Then zz.x = -1 : Exit Select
                x2 = xx.e
                ' The clamp keeps 10^x2 finite. Anything with e ≥ 10 is above the 1,000,000 limit
                ' that Factorial_RF enforces.
                If Math.Abs(x2) > 10 Then x2 = Math.Sign(x2) * 10
                x2 = (xx.m(0) + xx.m(1) / c10e10) * 10 ^ x2 * xx.s
                zz = Factorial_RF(x2, xx.n)
            Case "Abs" : zz = Abs_RF(xx)
            Case "Fix" : zz = Fix_RF(xx)
            Case "Round" : zz = Round_RF(xx)
            Case "Mod"
                ' The quotient would have more integer digits than the significant digits in use.
                If xx.e - yy.e > Ksize1 Then
                    MsgBox("剰余計算の除数と被除数の位差が有効桁数を越えています。")
                    zz = xx.Clone()
                    zz.x = -1
                    Exit Select
                End If
                zz = Mod_RF(xx, yy)

            Case Else
                zz = xx.Clone()
                Kret = -1
        End Select
        If zz.x <= -1 Then Kret = -1
        Functs = Kret
    End Function



    Public Function MjToSj_C2X(xx As String) As XGFloat
        'Translate a Character array containing numerals to 
        'a big decimal number, that is,a number being converted to a Extend floating form.
        'Argument xx: A string containing numbers.
        '                                       A general form of number of
        '                                       fixed format and an exponential form is allowed.
        'Return value: A number of extending floating form.

        SignificantDigits()
        Dim SJ As New XGFloat(Nsize)
        Dim int1 As Short, xxsize As Short
        Dim iexp As Double, xystr As String
        Dim ptr As Short, c1 As String, sumA As Double

        xxsize = Len(xx)
        'Delete spaces and line breaks
        xystr = xx : xx = ""
        ' Spaces, CR and LF are dropped before parsing.
        For int1 = 1 To xxsize : c1 = Mid(xystr, int1, 1)
            If c1 <> " " And c1 <> vbCr And c1 <> vbLf Then xx = xx & c1
        Next int1

        'Get the exponential part and position of ‘e’. 
        int1 = InStr(1, xx, "e")
        ' Only a lowercase "e" marks an exponent; the rest of the string after it is read with
        ' Val.
        iexp = 0
        If int1 Then
            iexp = Val(Mid(xx, int1 + 1))
            If Math.Abs(iexp) > 2000000000.0# Then
                MsgBox("与えられた数字は桁の位が大きすぎて取り扱えません。", , "大きな電卓") : Return SJ
            End If
            xx = Left(xx, int1 - 1)
        End If
        xxsize = Len(xx)

        If xxsize <> 0 Then  'A number is given and continue.
            ' A leading "-" sets the sign and is removed.
            SJ.s = 1 : If Left(xx, 1) = "-" Then SJ.s = -1 : xx = Mid(xx, 2)
            ' A leading "." gets a "0" in front, so there is always at least one integer digit.
            If Left(xx, 1) = "." Then xx = "0" & xx
            xxsize = Len(xx)

            'Find deimal point
            int1 = InStr(1, xx, ".") : If int1 = 0 Then int1 = xxsize + 1
            xystr = Left(xx, int1 - 1) & Mid(xx, int1 + 1)

            ' Example: "123.45" gives int1 = 4, e = −7 and m(0) = 1234500000, which is 1234500000
            ' × 10^−7 = 123.45. The result is not yet normalized.
            SJ.e = int1 - 11 + iexp

            'get every 10 an array of lower 10-digit numbers
            ptr = 0 : sumA = 0.0#
            ' Words 0 to Nsize each take the next 10 digits, padded on the right with zeros. Words
            ' past the end of the string become 0.
            Do While ptr <= Nsize
                SJ.m(ptr) = Val(Left(Mid(xystr, 10 * ptr + 1, 10) + "0000000000", 10))
                sumA += SJ.m(ptr) : ptr += 1
            Loop
            ' A digit string that is all zeros becomes the canonical zero.
            If sumA = 0.0# Then SJ.ReSet(Nsize, 0, 0, 0.0#)
        End If

        Return SJ
    End Function

    Public Function SjToMj_X2C(ByRef a As XGFloat) As String
        'Convert an extend floating number to characters string containing numerals.
        'A number of fixed format or exponential form is flexibly provided.
        'Argument: a:   a number of Extend FLoating form.
        'Return value:  A string containing numbers of General form of number.   

        Dim xstr As String
        Dim int1 As Short, mshift As Short
        Dim Keep1 As Short, Keep2 As Short
        Dim expo As Integer, c1 As String, x3 As Double()
        ReDim x3(a.n + 3)

        '   Processing of irregular number. 
        If a.x <= -1 Then xstr = "正常値でないため表示できません。" : Return xstr

        '   Processing of zero. 
        If a.s = 0 Then xstr = "0.0" : Return xstr 'A zero is returned.

        'Processing of the usual case. 

        SignificantDigits()

        'Calculate the shifting number for the number of significant digits
        mshift = 0
        ' mshift counts the leading zero digits in the head word's 10-digit slot.
        If a.m(0) Then mshift = 9 - Int(Math.Log10(a.m(0)))

        'Shifting calculation points
        Keep1 = Int((Ksize1 + mshift) / 10)
        ' Keep1 and Keep2 locate the last digit shown. Example: Ksize1 = 30 and head 123 give
        ' mshift = 7, so 37 digits in, which is digit 7 of word 3.
        Keep2 = (Ksize1 + mshift) Mod 10

        '  Copy to x3
        For int1 = 0 To a.n + 3 : x3(int1) = a.m(int1) : Next int1

        '  Round
        x3(Keep1) = Fix(Math.Round(x3(Keep1) / 10.0# ^ (10 - Keep2))) * 10.0# ^ (10 - Keep2)


        '  CARRY MANAGEMENT
        For int1 = Keep1 To 1 Step -1
            ' A rounded word that reaches exactly 1e10 carries into the word above.
            If x3(int1) = c10e10 Then x3(int1 - 1) += 1 : x3(int1) = 0.0#
        Next int1

        ' The head is printed without padding, and each later word is padded to 10 digits.
        xstr = Trim(Str(x3(0)))  'Display the first number.
        For int1 = 1 To Keep1
            xstr = xstr & Right("0000000000" & Trim(Str(x3(int1))), 10)  'The following digits.
        Next int1
        xstr = Left(xstr, Ksize1)

        ' expo counts the integer digits: head 123 with e = 0 gives 3. The 1e−11 keeps an exact
        ' power of ten from flooring one low.
        expo = Int(Math.Log10(x3(0)) + 0.00000000001) + 1 + a.e  'Get the exponent number of display.

        ' expo = 0 shows "0.ddd". From 1 to Ksize1−1 the point goes after expo digits, and exactly
        ' Ksize1 shows no point. Outside that range, scientific form shows d.ddd with exponent
        ' expo−1 in at least two digits: 0.00123 has expo = −2 and ends in E-03.
        If expo = 0 Then
            xstr = "0." & xstr
        ElseIf expo = Ksize1 Then
            xstr = xstr
        ElseIf expo < 0 Or expo > Ksize1 Then
            xstr = Left(xstr, 1) & "." & Mid(xstr, 2)
            If expo < 0 Then xstr = xstr & "E-"
            If expo > Ksize1 Then xstr = xstr & "E+"
            c1 = Trim(Str(Math.Abs(expo - 1)))
            If Len(c1) < 2 Then c1 = "0" & c1
            xstr = xstr & c1
        Else
            xstr = Left(xstr, expo) & "." & Mid(xstr, expo + 1)
        End If
        If a.s = -1 Then xstr = "-" & xstr

        Return xstr
    End Function
    ''' <summary>
    ''' Must run before Nsize or Ksize1 are used, since they are copied from the form's settings.
    ''' </summary>
    Private Sub SignificantDigits()
        'Preparations
        Nsize = DBigCalculator.Nsize : Ksize1 = DBigCalculator.Ksize1
    End Sub

    ''' <summary>
    ''' The angle unit comes from the label text: "Radian" leaves the value unchanged, "Degree"
    ''' multiplies by pi/180, and any other text multiplies by pi/200. pi is recomputed on every
    ''' call.
    ''' </summary>
    Public Function RDG2R(ByRef xx As XGFloat) As XGFloat
        Dim ns As Short, RST As String
        ns = DBigCalculator.Nsize : RST = DBigCalculator.lbAngle.Text
        Dim Rada As New XGFloat(ns)
        If RST = "Radian" Then Return xx.Clone()

        If RST = "Degree" Then Rada.ReSet(ns, 1, 0, 180.0#) Else Rada.ReSet(ns, 1, 0, 200.0#)
        Return Multipl_RF(xx, Div_RF(Pai_RF(ns), Rada))
    End Function

    Public Function R2RDG(ByRef xx As XGFloat) As XGFloat
        Dim ns As Short, RST As String
        ns = DBigCalculator.Nsize : RST = DBigCalculator.lbAngle.Text
        Dim Rada As New XGFloat(ns)
        If RST = "Radian" Then Return xx.Clone()

        If RST = "Degree" Then Rada.ReSet(ns, 1, 0, 180.0#) Else Rada.ReSet(ns, 1, 0, 200.0#)
        Return Multipl_RF(xx, Div_RF(Rada, Pai_RF(ns)))
    End Function

    Public Function Maxn_RF(ByRef a As XGFloat, ByRef b As XGFloat) As Short
        Dim Maxn As Short
        Maxn = a.n
        If b.n > a.n Then Maxn = b.n
        Return Maxn
    End Function
    Private Function Abs_RF(ByRef a As XGFloat) As XGFloat
        'c = |a|,  0> a: negative value
        Dim b As XGFloat
        b = a.Clone()
        b.s = 1
        Return b
    End Function

    ''' <summary>
    ''' Moves the mantissa kc digits toward the low end while e grows by kc. The value is kept, but
    ''' any digits pushed past word Nsize+3 are lost. Arrange_RF then renormalizes.
    ''' </summary>
    Private Function ArrangeC_RF(ByRef a As XGFloat, kc As Integer) As XGFloat
        'This routine shifts a number be in the range of 1.0<=|a|<10.0
        'towards the right hand side by the specified number KC.

        'a: 10^-6<=a<10^+6
        'kc: positive value, condition kc<=10
        Dim Nsize As Short, b As XGFloat, ptr As Short, kaSU As Integer
        Dim km As Integer, ym As Double, ix1 As Double
        Nsize = a.n
        b = New XGFloat(Nsize)

        ' kaSU is the whole-word part of the shift and km the remaining digits: kc = 23 gives 2
        ' words and 3 digits.
        kaSU = Fix((kc + 0.1#) / 10)
        ' If the shift runs past the array, b stays all zero, and Arrange_RF turns it into zero.
        If kaSU <= Nsize + 3 Then
            km = kc - 10 * kaSU : ptr = 0 : ym = a.m(0) / 10.0# ^ km
            While kaSU < Nsize + 3
                ix1 = Fix(ym)
                ym = Math.Round((ym - ix1) * 10.0# ^ (km))
                b.m(kaSU) += ix1 : kaSU += 1
                b.m(kaSU) = ym * 10.0# ^ (10 - km)
                ptr += 1 : ym = a.m(ptr) / 10.0# ^ km
            End While
            b.m(Nsize + 3) += Fix(ym)  'The respective elements of b.m return to within 10 digits.
            For ptr = Nsize + 3 To 1 Step -1 'CARRY MANAGEMENT
                If b.m(ptr) >= c10e10 Then b.m(ptr) -= c10e10 : b.m(ptr - 1) += 1.0#
            Next ptr
        End If
        b.e = a.e + kc : b.s = a.s
        Arrange_RF(b) 'Ensure Arrange_RF is executed in any case.
        Return b
    End Function

    ''' <summary>
    ''' Returns a copy whose head has exactly 10 digits, with e lowered by the shift, so e is no
    ''' longer a multiple of 10. Example: head 123 gives ka = 7; the new head is 123 followed by the
    ''' top 7 digits of the next word, and e drops by 7. Zero is returned unchanged.
    ''' </summary>
    Private Function ArrangeA_RF(ByRef a As XGFloat) As XGFloat
        'This routine shifts a number in the range of 0<=|a|<1.0E6
        'to a number in the range of 1.0<=|a|<10.0.

        Dim Nsize As Short, b As XGFloat, kb As Short
        Dim ka As Integer, ya As Double, yb As Double, NZ As Double
        Nsize = a.n : b = a.Clone()

        If b.s <> 0 Then
            ka = 9.0# - Int(Math.Log10(b.m(0)) + 0.00000000001)
            NZ = 10.0# ^ ka : ya = c10e10 / NZ
            For kb = 0 To Nsize + 2 'Perform ka-digit shift calculation on all numerical values.
                yb = Fix(b.m(kb + 1) / ya + 0.00000000001)
                b.m(kb) *= NZ : b.m(kb) += yb : b.m(kb + 1) -= yb * ya
            Next kb
            b.m(kb) *= NZ : b.e -= ka
        End If
        Return b
    End Function
    ''' <summary>
    ''' Brings a into the stored normal form: e is a multiple of 10, m(0) is the first nonzero word,
    ''' and every word lies from 0 to 1e10−1, so the value is s × Σ m(k)·10^(e−10k). Zero is stored
    ''' as s = 0 with e = −2100000000. a is changed in place, so any routine that passes its ByRef
    ''' arguments here also normalizes the caller's values.
    ''' </summary>
    Public Sub Arrange_RF(ByRef a As XGFloat)
        'This routine adjusts the numerical values to set :
        'The value a does not contain the exponential value.
        'The numerical value being normal form.
        'This is a normalizing function for the Extend floating multiple-key length number on the destination.
        '
        'This routine performs the following processing in order:
        'Carry management
        'Shift according to normalization of floating decimal point format
        'Integration of the exponential value
        '
        'Carry management
        Dim ptr As Short, int1 As Short, shift1 As Integer, KeepZ As Double
        Dim Y1 As Double, Y2 As Double, c1 As Double
        Dim m10 As Short, m11 As Short, Y4 As Double, Y5 As Short, YYY1 As Double

        ' Fast path: if e is already a multiple of 10 and the head word is nonzero, only carries
        ' are pushed upward. If the head then still fits in one word, nothing else has to move.
        If a.e Mod 10 = 0 And a.m(0) > 0.0# Then
            For ptr = a.n + 3 To 1 Step -1
                If a.m(ptr) >= c10e10 Then
                    KeepZ = Int(a.m(ptr) / c10e10) : a.m(ptr) -= KeepZ * c10e10
                    a.m(ptr - 1) += KeepZ
                End If
            Next ptr
            If a.m(0) < c10e10 Then Exit Sub
        End If

        ' Leading words of 0.9 or less count as empty and are cleared. A negative word cannot be
        ' normalized, so the value gets the error flag x = −1.
        For ptr = 0 To a.n + 3
            If a.m(ptr) > 0.9 Then Exit For
            If a.m(ptr) < 0.0# Then
                MsgBox("多倍長数の要素に負の数 " & Str(a.m(ptr)) & " がある。")
                a.x = -1 : Exit Sub
            End If
            a.m(ptr) = 0.0#
        Next ptr
        ' Every word was empty, so the canonical zero is stored.
        If ptr = a.n + 4 Then a.e = -2100000000 : a.s = 0 : Exit Sub

        'Normalization of floating decimal point format
        'Normalization (numbers before the decimal point are counted).
        shift1 = 9.0# - Int(Math.Log10(a.m(ptr)) + 0.00000000001)  'a<Shift Count
        If shift1 < 0 Then   'Shift Count<a

            ' Past 16 digits a Double word no longer holds every digit exactly. The value is
            ' flagged, but the shift below still runs.
            If shift1 < -6 Then MsgBox("多倍長数先頭の要素桁数オーバー " & Str(a.m(ptr))) : a.x = -1
            shift1 = shift1 + 10 'shift1 <0 the following shift is executed

            ' The digits above 10 are split off into the empty word ahead. When there is no such
            ' word, every word moves down one place, the last word is lost, and e grows by 10.
            If ptr > 0 Then  'The contents of a.m(0) are already filled with positive values. 

                ptr -= 1 : a.m(ptr) = Int(a.m(ptr + 1) / c10e10) : a.m(ptr + 1) -= a.m(ptr) * c10e10
            Else             'The contents of a.m(0) are zero.
                For int1 = a.n + 3 To 1 Step -1 : a.m(int1) = a.m(int1 - 1) : Next int1 : a.m(0) = Int(a.m(0) / c10e10)
                a.m(1) -= a.m(0) * c10e10 : a.e += 10
            End If
        End If

        ' Lower digit bit 0 is deleted 
        If ptr <> 0 Then 'ptr != 0 below shift 
            ' Leading empty words are removed by shifting left ptr words, and e drops by 10 for
            ' each word.
            m10 = a.n + 3 - ptr
            For int1 = 0 To m10
                a.m(int1) = a.m(int1 + ptr) : Next int1
            For int1 = ptr - 1 To 0 Step -1 : a.m(a.n + 3 - int1) = 0.0# : Next int1
            a.e -= 10 * ptr
        End If

        'Further normalization of decimal point position (revision form A1: no-error type, Extend floating form).

        ptr = a.e Mod 10
        ' VB Mod keeps the sign of e, so ptr lies from −9 to 9. shift1 is then chosen so that e +
        ' shift1 is a multiple of 10 and the head keeps at most 10 digits. Example: e = −7 with
        ' head 1230000000 gives shift1 = 7, e = 0 and head 123.
        If ptr <> 0 Then
            If ptr > 0 Then
                If shift1 - ptr >= 0 Then
                    shift1 = -ptr
                Else
                    shift1 = 10 - ptr
                End If
            Else
                If shift1 >= ptr + 10 Then
                    shift1 = -(10 + ptr)
                Else
                    shift1 = -ptr
                End If
            End If

            a.e += shift1  'Accompanying shift operation

            ' A negative shift multiplies every word by 10^|shift1| and pulls up the top digits of
            ' the next word. A positive shift divides, handing each remainder down as the high
            ' digits of the next word.
            If shift1 < 0 Then
                shift1 = -shift1 : Y1 = 10.0# ^ shift1 : c1 = c10e10 / Y1 : m11 = a.n + 2
                ' The 1e−11 keeps Fix from losing one when a quotient comes out just under an
                ' integer.
                For int1 = 0 To m11 : Y4 = Fix(a.m(int1 + 1) / c1 + 0.00000000001)
                    a.m(int1) *= Y1 : a.m(int1) += Y4 : a.m(int1 + 1) -= Y4 * c1
                Next int1
                a.m(int1) *= Y1
            Else
                Y1 = 10.0# ^ shift1 : c1 = c10e10 / Y1 : Y2 = 0.0# : Y5 = a.n + 3
                For int1 = 0 To Y5 : YYY1 = a.m(int1)
                    a.m(int1) = Fix(YYY1 / Y1 + 0.00000000001)
                    YYY1 -= a.m(int1) * Y1 : a.m(int1) += Y2
                    Y2 = YYY1 * c1
                Next int1
            End If
        End If

        'Carry management
        For int1 = a.n + 3 To 1 Step -1
            ' The shifts can leave words at 1e10 or more. The carries are repeated, by recursion,
            ' until the head fits in one word.
            If a.m(int1) >= c10e10 Then
                KeepZ = Int(a.m(int1) / c10e10) : a.m(int1) -= KeepZ * c10e10
                a.m(int1 - 1) += KeepZ
            End If
        Next int1
        If a.m(0) > c10e10 Then Arrange_RF(a)
        ' An exponent above 2,000,000,000 sets the error flag.
        If a.e > 2000000000.0# Then MsgBox("数値の指数が2,000,000,000を越えています。続行できません。") : a.x = -1 : Exit Sub
    End Sub

    ''' <summary>
    ''' Adds two values, which may differ in size; the result takes the larger size. Both operands
    ''' are normalized in place first, and the word offset below depends on that.
    ''' </summary>
    Public Function Add_RF(ByRef a As XGFloat, ByRef b As XGFloat) As XGFloat
        'Addition and subtraction operation of a pair of Extend floating form values

        Dim Nsize As Short, c As XGFloat
        Nsize = Maxn_RF(a, b) : c = New XGFloat(Nsize)

        Dim int1 As Integer, int2 As Integer, KeepZ As Integer, ks As Short

        Arrange_RF(a) : Arrange_RF(b)
        ' Both exponents are multiples of 10, so KeepZ is the exact offset in words between the
        ' operands. For example, e = 20 and e = 0 give 2.
        KeepZ = a.e / 10 - b.e / 10 : ks = a.s * b.s

        ' A zero operand returns a copy of the other one. When both are zero, c is left as it was
        ' constructed.
        If ks = 0 Then  'Special processing in case either is zero
            If a.s = 0 And b.s <> 0 Then c = b.Clone()
            If b.s = 0 And a.s <> 0 Then c = a.Clone()
        Else

            If ks > 0 Then  'Perform addition calculation when values of a and b that are not zero have 
                'the same sign.
                If KeepZ >= 0 Then   'a.e>=b.e
                    ' The operand with the larger exponent is copied, and the other is added KeepZ
                    ' words lower. Its words that fall past the end of the array are dropped.
                    For int1 = 0 To a.n + 3 : c.m(int1) = a.m(int1) : Next int1
                    c.s = a.s : c.e = a.e
                    For int1 = KeepZ To b.n + 3 : c.m(int1) += b.m(int1 - KeepZ) : Next int1
                Else   '                                    a.e<b.e
                    KeepZ = -KeepZ
                    For int1 = 0 To b.n + 3 : c.m(int1) = b.m(int1) : Next int1
                    c.s = b.s : c.e = b.e
                    For int1 = KeepZ To a.n + 3 : c.m(int1) += a.m(int1 - KeepZ) : Next int1
                End If

            Else    'Perform subtraction calculation when values of a and b that are not zero have 
                'different signs.
                'a.s*b.s < 0
                If KeepZ >= 0 Then  'a.e>=b.e
                    For int1 = 0 To a.n + 3 : c.m(int1) = a.m(int1) : Next int1
                    c.s = a.s : c.e = a.e
                    For int1 = KeepZ To b.n + 3 : c.m(int1) -= b.m(int1 - KeepZ) : Next int1
                Else    'a.e<b.e
                    KeepZ = -KeepZ
                    For int1 = 0 To b.n + 3 : c.m(int1) = b.m(int1) : Next int1
                    c.s = b.s : c.e = b.e
                    For int1 = KeepZ To a.n + 3 : c.m(int1) -= a.m(int1 - KeepZ) : Next int1
                End If
                ' The first nonzero word shows the sign of the difference. If it is negative, all
                ' words from there on are negated and the sign flips, which leaves only borrows to
                ' handle.
                For int1 = 0 To Nsize + 3
                    If c.m(int1) > 0.0# Then Exit For
                    If c.m(int1) < 0.0# Then
                        For int2 = int1 To Nsize + 3 : c.m(int2) = -c.m(int2) : Next int2
                        c.s = -c.s
                        Exit For
                    End If
                Next int1
                ' A negative word borrows 1e10 from the word above. int1 -= 2 makes the loop
                ' revisit that upper word, since the borrow may have made it negative too.
                For int1 = 1 To Nsize + 3   'Carry down
                    If c.m(int1) < 0.0# Then c.m(int1) += c10e10 : c.m(int1 - 1) -= 1.0# : int1 -= 2
                Next int1
            End If
            Arrange_RF(c)
            ' The flags are summed, so when both are zero or below, a flagged operand flags the
            ' sum.
            c.x = a.x + b.x
        End If
        Return c
    End Function

    ''' <summary>
    ''' Negates a copy of b, so the caller's b keeps its sign.
    ''' </summary>
    Public Function Subtract_RF(ByRef a As XGFloat, ByRef b As XGFloat) As XGFloat
        Dim c As XGFloat
        c = b.Clone() : c.s = -c.s : c = Add_RF(a, c)
        Return c
    End Function

    ''' <summary>
    ''' Multiplies two values word by word. Multipl_RFSub splits each word pair's product into a high
    ''' part at index i+j and a low part at i+j+1, so e grows by 10 as in MultiplD_RF. One extra word
    ''' is kept until the carries are done, so a head product below 1e10 loses no digit when the
    ''' words move up. The result takes the larger size; both operands are normalized in place.
    ''' </summary>
    Public Function Multipl_RF(ByRef a As XGFloat, ByRef b As XGFloat) As XGFloat
        Dim Nsize As Short, c As XGFloat, w() As Double, int1 As Integer, int2 As Integer
        Dim Y1 As Double, Y2 As Double, KeepZ As Double
        Nsize = Maxn_RF(a, b) : c = New XGFloat(Nsize) : ReDim w(Nsize + 4)

        Arrange_RF(a) : Arrange_RF(b)
        If a.x <= -1 Or b.x <= -1 Then c.x = -1 : Return c 'Return on error code
        If a.s = 0 Or b.s = 0 Then Return c 'multiplied by 0

        For int1 = 0 To a.n + 3
            For int2 = 0 To b.n + 3
                If int1 + int2 > Nsize + 4 Then Exit For
                Multipl_RFSub(a.m(int1), b.m(int2), Y1, Y2)
                w(int1 + int2) += Y1
                If int1 + int2 < Nsize + 4 Then w(int1 + int2 + 1) += Y2
            Next int2
        Next int1
        For int1 = Nsize + 4 To 1 Step -1 'CARRY MANAGEMENT
            KeepZ = Int(w(int1) / c10e10) : w(int1) -= KeepZ * c10e10 : w(int1 - 1) += KeepZ
        Next int1

        int2 = IIf(w(0) = 0.0#, 1, 0)
        For int1 = 0 To Nsize + 3 : c.m(int1) = w(int1 + int2) : Next int1
        c.s = a.s * b.s : c.e = a.e + b.e + 10 - 10 * int2
        Arrange_RF(c)
        Return c
    End Function

    ''' <summary>
    ''' Multiplies a by a Double b that must fit in one word (below 1e10), because Multipl_RFSub
    ''' splits both factors into 5-digit halves. A negative b flips the sign, and b = 0 gives zero.
    ''' </summary>
    Private Function MultiplD_RF(ByRef a As XGFloat, ByVal b As Double) As XGFloat
        'Multiplication when a is Extend floating form value.

        Dim Nsize As Short, c As XGFloat, int1 As Integer, Y1 As Double, Y2 As Double
        Nsize = a.n : c = New XGFloat(Nsize) : c.ReSet(Nsize, a.s, 0, 0.0#)

        If b < 0.0# Then
            c.s = -a.s : b = -b
        ElseIf b = 0.0# Then
            c.ReSet(Nsize, 0, 0, 0.0#)  'multiplied by 0
        End If

        ' Each word's product spans two words: the high part sits at the word's own index and the
        ' low part one place lower. The result therefore starts one word above a, and e grows by
        ' 10. Example: 123 × 5 gives m(0) = 0, m(1) = 615, e = 10.
        If c.s <> 0 Or a.x < 0 Then   'Perform the following calculation only when c.s!= 0 or a is not a normal value.
            '        --------------------------------------------------------------
            'Prepare array c (the symbols must be attached from earlier stage)
            'Calculate the exponents of c
            c.e = a.e + 10

            'CALCULATION
            'Proceed with Multiplication of numerical value
            '           --------------------------------------------------------------
            For int1 = 0 To a.n + 3
                If a.m(int1) Then
                    Multipl_RFSub(a.m(int1), b, Y1, Y2)
                    c.m(int1) += Y1
                    If c.m(int1) > c10e10 Then c.m(int1 - 1) += 1.0# : c.m(int1) -= c10e10
                    ' The low part of the last word's product has no slot and is dropped.
                    If int1 = a.n + 3 Then Exit For
                    c.m(int1 + 1) += Y2
                    If c.m(int1 + 1) > c10e10 Then c.m(int1) += 1.0# : c.m(int1 + 1) -= c10e10
                End If
            Next int1
            Arrange_RF(c) : c.x += a.x
        End If
        Return c
    End Function

    'Extracting a routine from a portion of Multiplication makes it possible to speed it up when the 
    'expansion factor is 5 or less digits (b<=1.0E+5).

    Private Sub Multipl_RFSub(ByRef a As Double, ByRef b As Double, ByRef c As Double, ByRef d As Double)
        ' Returns a·b as c·1e10 + d for a and b below 1e10. Each factor is split into 5-digit
        ' halves, so every partial product stays below 2e10, far inside the exact range of a
        ' Double. Example: 1234567890 × 2 gives c = 0, d = 2469135780.
        Dim aH As Double, aL As Double, bH As Double, bL As Double
        'パーシャルサム(partial sum)
        aH = Fix(a / 100000.0#) : aL = a - aH * 100000.0#
        bH = Fix(b / 100000.0#) : bL = b - bH * 100000.0#
        c = aH * bH : d = aL * bL : aL = aH * bL + bH * aL
        ' The cross term is split in two: its part above 1e5 goes to c, and the rest, times 1e5,
        ' goes to d.
        aH = Fix(aL / 100000.0#) : aL = (aL - aH * 100000.0#) * 100000.0#

        ' Rounding removes the fractional residue left by the divisions above.
        c = Math.Round(c + aH)
        d = Math.Round(d + aL)  'Solve the problem caused by data loss during sum operation.
        If d > c10e10 Then c += 1.0# : d -= c10e10  'Carry management
    End Sub
    ''' <summary>
    ''' Divides a by b through long division, one 10-digit word of the quotient at a time, so every
    ''' kept word is exact (truncated). Each word is estimated from the leading words as a Double,
    ''' its multiple of b is taken off the remainder by Div_RFSub, and a remainder that went negative,
    ''' or is still b or more, moves the word by one. One extra word is worked out, as in DivD_RF, for
    ''' a quotient whose head word is empty. A zero b shows a message and sets the flag, as DivD_RF
    ''' does. Both operands are normalized in place.
    ''' </summary>
    Public Function Div_RF(ByRef a As XGFloat, ByRef b As XGFloat) As XGFloat
        Dim Nsize As Short, c As XGFloat, r() As Double, d() As Double, q() As Double
        Dim k As Integer, j As Integer, nw As Integer
        Nsize = Maxn_RF(a, b) : c = New XGFloat(Nsize) : nw = Nsize + 4
        ReDim r(2 * nw + 1), d(nw - 1), q(nw)

        Arrange_RF(a) : Arrange_RF(b)
        If a.x <= -1 Or b.x <= -1 Then c.x = -1 : Return c 'Return on error code
        If b.s = 0 Then c.x = -1 : MsgBox("多倍長数のゼロでの除算エラー") : Return c
        If a.s = 0 Then Return c

        ' r(k + 1) holds remainder word k, so r(0) is the empty word above the dividend.
        For j = 0 To nw - 1
            If j <= a.n + 3 Then r(j + 1) = a.m(j)
            If j <= b.n + 3 Then d(j) = b.m(j)
        Next j
        For k = 0 To nw
            q(k) = Fix((r(k) * c10e10 + r(k + 1) + r(k + 2) / c10e10) / (d(0) + d(1) / c10e10))
            Div_RFSub(r, d, k, q(k))
            ' The Double estimate can be one off either way.
            While r(k) < 0.0# : q(k) -= 1.0# : Div_RFSub(r, d, k, -1.0#) : End While
            Do
                j = 0
                While j < nw AndAlso r(k + j + 1) = d(j) : j += 1 : End While
                If r(k) = 0.0# AndAlso j < nw AndAlso r(k + j + 1) < d(j) Then Exit Do
                q(k) += 1.0# : Div_RFSub(r, d, k, 1.0#)
            Loop
        Next k

        j = IIf(q(0) = 0.0#, 1, 0)
        For k = 0 To Nsize + 3 : c.m(k) = q(k + j) : Next k
        c.s = a.s * b.s : c.e = a.e - b.e - 10 * j
        Arrange_RF(c)
        Return c
    End Function

    Private Sub Div_RFSub(ByRef r() As Double, ByRef d() As Double, ByVal k As Integer, ByVal f As Double)
        ' Takes f·d off the remainder r with d's head at word k, then brings every word below k back
        ' to 0 ≤ word < 1e10; the borrow or carry is left in r(k).
        Dim j As Integer, Y1 As Double, Y2 As Double, KeepZ As Double
        For j = 0 To UBound(d)
            Multipl_RFSub(Math.Abs(f), d(j), Y1, Y2)
            r(k + j) -= Math.Sign(f) * Y1 : r(k + j + 1) -= Math.Sign(f) * Y2
        Next j
        For j = k + UBound(d) + 1 To k + 1 Step -1
            KeepZ = Int(r(j) / c10e10) : r(j) -= KeepZ * c10e10 : r(j - 1) += KeepZ
        Next j
    End Sub

    ''' <summary>
    ''' Divides a by a Double b through long division, one 10-digit word at a time. A negative b
    ''' flips the sign. b = 0 shows a message and sets the error flag.
    ''' </summary>
    Private Function DivD_RF(ByRef a As XGFloat, ByVal b As Double) As XGFloat
        Dim Nsize As Short, c As XGFloat, int1 As Integer, zy As Double
        Dim Ky As Double, Kz As Integer
        Dim x As Double, y As Double
        Dim x1() As Double, y1() As Double

        Nsize = a.n : ReDim x1(Nsize + 4), y1(Nsize + 4)
        c = New XGFloat(Nsize) : c.ReSet(Nsize, a.s, 0, 0.0#)
        If b < 0.0# Then c.s = -a.s : b = -b

        '―――――――――――――――――――――――――――――――――
        'Division of b by numeric values (b.Fixed point type)
        '―――――――――――――――――――――――――――――――――
        'Problems that require fine control in conversion of floating point to decimal point format using 
        'a multiple of the reciprocal of the division number:
        'The precision errors are caused in conversions between the floating point and decimal point formats! 
        'Therefore, corrections were not implemented.
        '―――――――――――――――――――――――――――――――――

        'Multiple-value normal form reforming routine
        Dim ab As XGFloat : ab = ArrangeA_RF(a)
        ' ArrangeA_RF returns a copy whose head has all 10 digits, so each quotient word carries
        ' as many digits as possible. a itself is left unchanged.
        If ab.s <> 0 Or ab.x < 0 Then
            Ky = ab.e + 10

            'Clear array x1 & Set array y1
            For int1 = 0 To Nsize + 4 : x1(int1) = 0.0# : Next int1
            ' y1 holds the dividend one word lower, with y1(0) = 0, so the remainder carried from
            ' the word above always has a slot.
            y1(0) = 0.0#
            For int1 = 1 To Nsize + 4 : y1(int1) = ab.m(int1 - 1) : Next int1

            If b = 0.0# Then
                c.x = -1 : MsgBox("多倍長数のゼロでの除算エラー")
            Else
                int1 = 1

                While int1 <= a.n + 4

                    ' The estimate joins the remainder above, the current word and a fraction of
                    ' the next word. Together these hold more digits than a Double keeps exactly.
                    x = 0.0#
                    x = x + y1(int1)
                    If y1(int1 - 1) > 0.0# Then x = x + y1(int1 - 1) * c10e10
                    If int1 <> a.n + 4 Then x = x + y1(int1 + 1) / c10e10
                    x1(int1) = Fix(x / b)
                    ' The Double estimate can round up. Taking one less keeps the subtraction
                    ' below from driving the remainder negative.
                    If x1(int1) > 0.0# Then x1(int1) = x1(int1) - 1.0#
                    If x1(int1) <> 0.0# Then
                        Multipl_RFSub(x1(int1), b, y, zy)
                        y1(int1 - 1) = y1(int1 - 1) - y
                        ' A negative remainder word borrows from the word ahead of it.
                        If y1(int1 - 1) < 0.0# Then
                            y = 1.0# - Int(y1(int1 - 1) + 0.1) / c10e10
                            y1(int1 - 1) += y * c10e10 : y1(int1) -= y
                        End If
                        If int1 = a.n + 4 Then Exit While
                        y1(int1) -= zy
                        If y1(int1) < 0.0# Then y1(int1) += c10e10 : y1(int1 - 1) -= 1.0#
                    End If

                    int1 += 1
                End While
                Kz = IIf(x1(0) = 0.0#, 1, 0)
                For int1 = 0 To Nsize + 3 : c.m(int1) = x1(int1 + Kz) : Next int1
                If Kz = 0 Then
                    c.m(Nsize + 3) += Math.Round(x1(Nsize + 4) / c10e10)
                Else
                    Ky -= 10
                End If
                c.e = Ky : Arrange_RF(c) : c.x = ab.x
            End If
        End If

        Return c
    End Function

    '―――――――――――――――――――――――――――――
    'Square root function-introduction of error correction (R11:high precision errorness type)
    '―――――――――――――――――――――――――――――
    Private Function Sqr_RF(ByRef x As XGFloat) As XGFloat
        'Find the square root of x with a Newton iteration on the Extend floating form.
        'X: Value being sought for, the square root value.
        'Return value of the function:
        'The square root value is given from the return value of the function using the  number on the 
        'destination.

        Dim Nsize As Short

        ' Newton iteration r ← r + (x − r²)/(2r). Zero returns zero; a negative or flagged x sets
        ' the flag. x is normalized in place.
        Nsize = x.n : Dim x1 As New XGFloat(Nsize), sqr2 As XGFloat
        Sqr_RF = New XGFloat(Nsize)

        Dim Ksr As Integer

        'Initial value setting (initial value setting)
        If x.x < 0 Then Sqr_RF.x = -1 : Return Sqr_RF
        If x.s = 0 Then Return Sqr_RF
        If x.s = -1 Then
            MsgBox("負の値の平方根は求めません。", , "多倍長計算平方根") : Sqr_RF.x = -1 : Return Sqr_RF
        End If

        Arrange_RF(x)
        Dim cc As Double
        ' The initial guess comes from a Double. Because e is a multiple of 10, Ksr = e/2, and the
        ' guess is √(leading words) × 10^Ksr. Example: x = 2 gives m(0) = 1, m(1) = 4142135623, e
        ' = 0.
        Ksr = Int(x.e / 2) : cc = x.m(0) * 10.0# ^ (x.e - 2 * Ksr) : cc = Math.Sqrt(cc)
        If cc <> 0.0# Then
            Sqr_RF.s = 1 : Sqr_RF.e = Int(Math.Log10(cc) + 0.00000000001) - 9
            Sqr_RF.m(1) = Math.Sqrt((x.m(0) + x.m(1) / c10e10) * 10.0# ^ (x.e - 2 * Ksr))
            Sqr_RF.m(0) = Fix(Sqr_RF.m(1))
            Sqr_RF.m(1) = Fix((Sqr_RF.m(1) - Sqr_RF.m(0)) * c10e10)
            ' A guess below 1 would leave the head empty, so its fraction moves up one word and
            ' Ksr drops by 10.
            If Sqr_RF.m(0) = 0.0# Then Sqr_RF.m(0) = Sqr_RF.m(1) : Sqr_RF.m(1) = 0.0# : Ksr -= 10
            If Sqr_RF.m(0) Then
                Sqr_RF.s = 1 : Sqr_RF.e = Ksr
                ' The loop stops once the correction lies more than (n + 1.9)·10 digits below the
                ' result, which is past the last word.
                Do
                    x1 = Subtract_RF(x, Multipl_RF(Sqr_RF, Sqr_RF))
                    sqr2 = Add_RF(Sqr_RF, Sqr_RF) : x1 = Div_RF(x1, sqr2) : Sqr_RF = Add_RF(Sqr_RF, x1)
                Loop Until CDbl(Sqr_RF.e) - x1.e > (Sqr_RF.n + 1.9#) * 10.0# 'Convergence judge
            End If
        End If

        Return Sqr_RF
    End Function

    '―――――――――――――――――――――――――――――――――
    'Positive integer exponent calculation function
    'The exponent is decomposed into powers of 2 and the result is obtained
    'by repeated squaring and multiplication (the basic form).
    '―――――――――――――――――――――――――――――――――
    Private Function Power_RF(ByRef x As XGFloat, ByVal ne As Double) As XGFloat
        'Low-speed, Extended floating type

        Dim Nsize As Short, YYa As XGFloat, KeepD As Double, Ky As Short, KeepZ As Short, Kb As Short
        ' Integer powers by repeated squaring, for |ne| up to 1e13. A negative ne takes the
        ' reciprocal and a fractional ne is rejected. A zero base returns zero whatever ne is. x
        ' is normalized in place.
        Nsize = x.n : YYa = New XGFloat(Nsize)
        ' 44 slots cover every bit of any ne below 2^44 ≈ 1.76e13.
        Dim mula(43) As Short 'For storing exponents of powers of 2

        Power_RF = New XGFloat(Nsize)
        If x.x < 0 Then Power_RF.x = -1 : Return Power_RF 'Return on error code
        If x.s = 0 Then Return Power_RF
        Arrange_RF(x)

        Ky = 1 : If ne < 0 Then Ky = -1

        ne = Math.Abs(ne)
        If ne > 10000000000000.0# Then
            MsgBox("指数が範囲外です（指数は-1.E+13～1.0E+13の範囲内のみを取り扱います）。", , "多倍長の累乗")
            Power_RF.x = -1
        ElseIf ne = 0.0# Then
            Power_RF.ReSet(x.n, 1, 0, 1.0#)
        ElseIf ne = 1.0# Then
            Power_RF = x.Clone()
        Else
            'ne > 1

            Power_RF.ReSet(x.n, 1, 0, 1.0#)
            KeepD = ne : KeepZ = 0
            ' Records the set bits of ne from highest to lowest: ne = 13 gives 3, 2, 0. The 1e−11
            ' keeps an exact power of two from flooring one low. Anything left over after the bits
            ' means ne had a fraction.
            While KeepD >= 1.0#
                mula(KeepZ) = Fix(Math.Log(KeepD) / Math.Log(2.0#) + 0.00000000001)
                KeepD -= 2.0# ^ mula(KeepZ)
                KeepZ += 1
            End While
            KeepZ -= 1
            If KeepD <> 0.0# Then
                MsgBox("指定の指数は整数ではありません。", , "指数が整数の多倍長累乗計算")
                Power_RF.x = -1 : Return Power_RF
            End If
            ' YYa steps through x^(2^Kb). The result multiplies it in whenever Kb equals the
            ' next-lowest bit, read from the end of mula.
            YYa = x.Clone()
            Kb = 0
            While KeepZ >= 0
                If mula(KeepZ) = Kb Then
                    Power_RF = Multipl_RF(Power_RF, YYa)
                    If KeepZ = 0 Then Exit While
                    KeepZ -= 1
                End If
                YYa = Multipl_RF(YYa, YYa) : Kb += 1
            End While
        End If

        If Ky = -1 Then YYa.ReSet(x.n, 1, 0, 1.0#) : Power_RF = Div_RF(YYa, Power_RF)

        Return Power_RF
    End Function

    '―――――――――――――――――――――――――――
    'Correcting calculation (Correction 1u～、R11 correction）Complete Error correction formula（calculating one more time)
    '―――――――――――――――――――――――――――
    Private Function Root_RF(ByRef x As XGFloat, ByVal nr As Double) As XGFloat
        'Find the nth root of x with a Newton iteration.

        Dim Nsize As Short, z As XGFloat, z0 As XGFloat, Ksr As Integer
        ' Newton iteration r ← r + (x − rⁿ)/(n·rⁿ⁻¹) for an integer n from 1 to 1e13. Zero returns
        ' zero; a negative x or a non-integer or non-positive n sets the flag.
        Nsize = x.n : z = New XGFloat(Nsize) : z0 = New XGFloat(Nsize)
        Root_RF = New XGFloat(Nsize)

        If x.x < 0 Then Root_RF.x = -1 : Return Root_RF 'Return on error code.
        If x.s = 0 Then Return Root_RF
        If x.s = -1 Then
            MsgBox("負の値の累乗根は求めません", , "多倍長計算平方根") : Root_RF.x = -1 : Return Root_RF
        ElseIf nr <= 0.0# Then
            MsgBox("根数にゼロもしくは負の値は取り扱えません。", , "多倍長の累乗根")
            Root_RF.x = -1 : Return Root_RF
        ElseIf nr - Fix(nr) <> 0.0# Then
            MsgBox("根数に整数値以外はは取り扱えません。", , "多倍長の累乗根")
            Root_RF.x = -1 : Return Root_RF
        ElseIf nr = 1.0# Then  '1/1-th root
            Return x.Clone()
        ElseIf nr > 10000000000000.0# Then '1/1.0E+13th root
            MsgBox("累乗根は(1/1)～(1/1.0E+13)の範囲内のみを取り扱います。", , "多倍長の累乗根")
            Root_RF.x = -1  'Return error code.
            Return Root_RF
        End If

        Arrange_RF(x)

        ' The initial guess comes from a Double, with the part of the exponent not divisible by n
        ' folded into the mantissa. Example: x = 1000 and n = 3 give 10.
        Ksr = Int(x.e / nr)
        Root_RF.m(1) = ((x.m(0) + x.m(1) / c10e10) ^ (1.0# / nr)) * 10.0# ^ (x.e / nr - Ksr)

        'Left shift process of decimals
        Root_RF.m(0) = Fix(Root_RF.m(1)) : Root_RF.m(1) = Fix((Root_RF.m(1) - Root_RF.m(0)) * c10e10)
        If Root_RF.m(0) = 0.0# Then Root_RF.m(0) = Root_RF.m(1) : Root_RF.m(1) = 0.0# : Ksr = Ksr - 10

        If Root_RF.m(0) Then
            Root_RF.e = Ksr : Root_RF.s = 1  'Value storage

            '-------------------The basic form-------------------
            Do
                z0 = Power_RF(Root_RF, nr - 1.0#)
                z = Multipl_RF(Root_RF, z0) : z0 = MultiplD_RF(z0, nr)
                z = Subtract_RF(x, z) : z0 = Div_RF(z, z0)
                Root_RF = Add_RF(Root_RF, z0) 'Set value as return value
            Loop Until CDbl(Root_RF.e) - z0.e > (Root_RF.n + 1.9#) * 10.0#   'Compare the exponents of numerical values and decide to end.
        End If
        Return Root_RF
    End Function
    '―――――――――――――――――――――――――――――――――
    'Basic trigonometric function and its inverse function
    '―――――――――――――――――――――――――――――――――

    Private Function Pai_RF(ByVal Nsize As Short) As XGFloat
        'Find the pi value with the number of designated significant digits by the quartic
        'convergence formula.

        Dim ptr As Short
        ' Computes pi with the quartic iteration named in the messages. d holds a_k, starting from
        ' 6 − 4√2, and the result is 1/d. Each pass roughly quadruples the correct digits, and 24
        ' passes are the limit.
        Dim a As New XGFloat(Nsize), b As New XGFloat(Nsize), c As New XGFloat(Nsize), d As XGFloat, y As XGFloat
        Pai_RF = New XGFloat(Nsize)

        ' The working size is at least 5 words.
        If Nsize < 5 Then
            Nsize = 5
        ElseIf Nsize > 1000000 Then
            MsgBox("桁数が１０００万桁と大きすぎて、このルーチンでは収斂しません。", , "ボールウェインの４次の収束公式によるπの多倍長計算")
            Pai_RF.x = -1 : Return Pai_RF ' Return Value is an Extended floating irregular number if the designated 
            'number of significant digits is too large.
        End If

        'Initial value calculation
        a.ReSet(Nsize, 1, 0, 2.0#) : a = Sqr_RF(a) : c.ReSet(Nsize, 1, 0, 4.0#) : b.ReSet(Nsize, 1, 0, 6.0#)
        d = Subtract_RF(b, Multipl_RF(c, a)) : b.m(0) = 1.0# : c = Root_RF(Subtract_RF(b, Power_RF(Subtract_RF(a, b), 4)), 4)
        y = Subtract_RF(b, c) : ptr = 0

        'Calculation loop
        Do
            ' a becomes y_(k+1) = (1 − c)/(1 + c), y becomes its square, and c = a(1 + a + a²).
            ptr += 1 : a = Div_RF(y, Add_RF(b, c)) : y = Multipl_RF(a, a)
            c = Multipl_RF(a, Add_RF(b, Add_RF(a, y)))
            ' The head of b briefly scales c by 2^(2·ptr+1), which is 8 on the first pass. It must
            ' be set back to 1 before b is used as 1 again.
            b.m(0) = 2.0# ^ (2 * ptr + 1) : c = Multipl_RF(b, c) : b.m(0) = 1.0#
            d = Subtract_RF(Multipl_RF(d, Power_RF(Add_RF(b, a), 4)), c)
            ' The loop stops once the correction falls below the last kept word.
            If c.e < -10.0# * (Nsize + 3.5) Then Exit Do
            c = Root_RF(Subtract_RF(b, Multipl_RF(y, y)), 4)
            y = Subtract_RF(b, c)
        Loop Until ptr = 24
        If ptr = 24 Then  'Communicate a message if the designated number of significant digits cannot be 
            'achieved with 24 iterations.
            MsgBox("収斂しませんでした。", , "ボールウェインの４次の収束公式によるπの計算")
            Pai_RF.x = -1
        End If
        Pai_RF = Div_RF(b, d)  'When adopting the convergence formula

        Return Pai_RF
    End Function

    ''' <summary>
    ''' Cosine of an angle in radians. Cos is even, so the sign of xx is dropped. An exponent above
    ''' 10 (20 or more integer digits) is rejected. The result's sign comes only from flag1, which
    ''' replaces the sign the series returns.
    ''' </summary>
    Private Function Cos_RF(ByRef xx As XGFloat) As XGFloat
        'Find the cosine value of xx (radians). The angle is reduced by multiples of pi
        'and the series of Cos_RFSub or Sin_RFSub is applied.

        Dim KeepD As Double, Ksn As Double, x As XGFloat
        Dim c As New XGFloat(xx.n), p As New XGFloat(xx.n), flag1 As Short : Cos_RF = New XGFloat(xx.n)

        '  Check the orthography.
        If xx.x < 0 Then Cos_RF.x = -1 : Return Cos_RF 'Return on error code.
        x = xx.Clone() : x.s = 1  'Set the initial value of symbol to plus

        Arrange_RF(x)
        If x.s = 0 Then Cos_RF.ReSet(x.n, 1, 0, 1.0#) : Return Cos_RF
        If x.e > 10 Then
            MsgBox("Cosの多倍長計算の指定の角度の絶対値が大き過ぎます。")
            Cos_RF.x = -1 : Return Cos_RF
        End If

        flag1 = 1

        ' The two leading words, read as a Double, are enough to choose the range.
        KeepD = (x.m(0) + x.m(1) / c10e10) * 10.0# ^ x.e
        If KeepD >= 3.141592653 Then
            ' Whole multiples of pi are removed, and an odd count flips the sign. The 0.1 keeps
            ' the count from reading one low as a Double.
            p = Pai_RF(x.n) : c = Div_RF(x, p) : c = Fix_RF(c)
            Ksn = Fix((c.m(0) + c.m(1) / c10e10 + 0.1) * 10.0# ^ c.e) : c = Multipl_RF(c, p)
            x = Subtract_RF(x, c) : If Ksn Mod 2 = 1 Then flag1 = -1
            KeepD = (x.m(0) + x.m(1) / c10e10) * 10.0# ^ (x.e)
        End If

        ' Past about pi/2, cos x = −sin(x − pi/2) or −cos(pi − x). Between 1.5707 and 1.5708, x −
        ' pi/2 can take either sign, so flag1 flips only when it is positive.
        If KeepD >= 1.5707 Then
            If p.s = 0 Then p = Pai_RF(x.n)  'Use once when in the range of 1.5707<x Such rough estimate permitted.
            If KeepD >= 1.5708 Then   '1.5708<x
                flag1 = -flag1
                If KeepD > 2.356 Then   '2.356<x
                    x = Subtract_RF(p, x) : Cos_RF = Cos_RFSub(x) 'Cos_RF(p-x)
                Else                   '                                            x<=2.356
                    c = DivD_RF(p, 2.0#) : x = Subtract_RF(x, c)  'x'=x-Pai/2
                    Cos_RF = Sin_RFSub(x)     'Cos_RF(x')=Sin_RF(x)
                End If
            Else     '                        1.5707<x<=1.5708
                c = DivD_RF(p, 2.0#) : x = Subtract_RF(x, c)  'x'=x-Pai/2
                Cos_RF = Sin_RFSub(x)

                If x.s > 0 Then flag1 = -flag1
            End If
        ElseIf KeepD > 0.79 Then 'Calculate as Cos_RF(x)=Sin(Pai/2-x), when 0.79 < x < 1.5707.
            If p.s = 0 Then p = Pai_RF(x.n)
            c = DivD_RF(p, 2.0#) : x = Subtract_RF(c, x)  'Calculate 'Pai/2-x'
            Cos_RF = Sin_RFSub(x)
        Else
            Cos_RF = Cos_RFSub(x) 'Calculate as Cos_RF=Cos_sub when x<=0.79
        End If

        ' The canonical zero keeps sign 0.
        Cos_RF.s = CInt(IIf(Cos_RF.e = -2100000000, 0, flag1)) 'A zero value keeps the sign zero, otherwise set the sign value.
        Return Cos_RF
    End Function

    ''' <summary>
    ''' Same reduction as Cos_RF. Sine is odd, so the sign of xx is multiplied into the result at
    ''' the end.
    ''' </summary>
    Private Function Sin_RF(ByRef xx As XGFloat) As XGFloat
        'Find the sine of an angular measure in radians.

        Dim KeepD As Double, Ksn As Double, x As XGFloat
        Dim c As XGFloat, p As New XGFloat(xx.n), flag1 As Short : Sin_RF = New XGFloat(xx.n)

        'Check the orthography.
        If xx.x < 0 Then Sin_RF.x = -1 : Return Sin_RF
        x = xx.Clone() : x.s = 1

        Arrange_RF(x)
        If x.s = 0 Then Return Sin_RF
        If x.e > 10 Then
            MsgBox("Sinの多倍長計算における指定角度の絶対値が大き過ぎます。")
            Sin_RF.x = -1 : Return Sin_RF
        End If

        flag1 = 1

        KeepD = (x.m(0) + x.m(1) / c10e10) * 10.0# ^ x.e
        If KeepD >= 3.141592653 Then
            p = Pai_RF(x.n) : c = Div_RF(x, p) : c = Fix_RF(c)
            Ksn = Fix((c.m(0) + c.m(1) / c10e10 + 0.1) * 10.0# ^ c.e) : c = Multipl_RF(c, p)
            x = Subtract_RF(x, c) : If Ksn Mod 2 = 1 Then flag1 = -1
            KeepD = (x.m(0) + x.m(1) / c10e10) * 10.0# ^ x.e
        End If

        ' At 2.356 and above, sin(pi − x) is used; from 0.79 to 2.356, cos(x − pi/2) is used.
        If KeepD >= 2.356 Then  'Calculate as Sin_RF (Pai-x)=Sin_RF(x) when 2.356<=x<=3.14
            If p.s = 0 Then p = Pai_RF(x.n)
            c = Subtract_RF(p, x) : Sin_RF = Sin_RFSub(c)
        ElseIf KeepD < 0.79 Then  'Calculating Sin_RF=Sin_sub only when 0<=x<0.79
            Sin_RF = Sin_RFSub(x)
        Else  '                                        0.79<=x<=2.356
            If p.s = 0 Then p = Pai_RF(x.n)
            c = DivD_RF(p, 2.0#) : c = Subtract_RF(x, c)
            Sin_RF = Cos_RFSub(c)
        End If

        Sin_RF.s = CInt(IIf(Sin_RF.e = -2100000000, 0, (flag1 * xx.s))) 'A zero value keeps the sign zero.
        Return Sin_RF
    End Function

    ''' <summary>
    ''' Computes the series 1 − x²/2 + x⁴/4! − … in blocks of 30 terms, which needs only one full
    ''' division per block. After block Ia, e = (2Ia+60)! and Cz = 1/e. ct(j) =
    ''' (2Ia+60)!/(2(Ia+j))!, so term Ia+j equals x^(2(Ia+j))·Cz·ct(j). Example: the first block (Ia
    ''' = 1) has e = 62!, and j = 1 gives x⁴/4!.
    ''' </summary>
    Private Function Cos_RFSub(ByRef x As XGFloat) As XGFloat
        'Find the cosine value of x by the Taylor series. The divisors are prepared for blocks of
        '30 terms and the terms are added until convergence.

        Dim Nsize As Short, Cz As XGFloat
        Nsize = x.n
        Cz = New XGFloat(Nsize)

        Dim j As Integer
        Dim d As XGFloat, c As New XGFloat(Nsize), p As XGFloat, e As New XGFloat(Nsize), t As New XGFloat(Nsize)
        Dim ct(29) As XGFloat
        For j = 0 To 29 : ct(j) = New XGFloat(Nsize) : Next j

        c.ReSet(Nsize, 1, 0, 1.0#)
        p = Multipl_RF(x, x) : d = p.Clone() : e.ReSet(Nsize, 1, 0, 2.0#)
        Cos_RFSub = DivD_RF(d, 2.0#) : Cos_RFSub = Subtract_RF(c, Cos_RFSub)

        Dim Ia As Integer
        For Ia = 1 To 600 Step 30

            'elementary sum operation execution phase (30 terms per block)
            ct(29).ReSet(Nsize, 1, 0, (2.0# * (Ia + 30) - 1.0#) * 2.0# * (Ia + 30))

            ' The factor pairs (2k−1)(2k) are multiplied downward from k = Ia+30, so ct(0) =
            ' (2Ia+60)!/(2Ia)!.
            For j = 29 To 1 Step -1
                ct(j - 1) = MultiplD_RF(ct(j), (2.0# * (Ia + j) - 1.0#) * 2.0# * (Ia + j))
            Next j

            e = Multipl_RF(e, ct(0))  'Division calculation needs to be performed each time.
            Cz = Div_RF(c, e)

            ' The sign alternates with the term index Ia+j. ct(30) would be 1, so that
            ' multiplication is skipped.
            For j = 1 To 30
                d = Multipl_RF(d, p) : t = Multipl_RF(d, Cz)
                If j <> 30 Then t = Multipl_RF(t, ct(j))
                If (Ia + j) Mod 2 = 0 Then
                    Cos_RFSub = Add_RF(Cos_RFSub, t)
                Else
                    Cos_RFSub = Subtract_RF(Cos_RFSub, t)
                End If
            Next j
            ' Convergence is checked only at block ends. Twenty blocks reach term 601, after which
            ' the flag is set.
            If (Cos_RFSub.e - t.e > 10.0# * (Cos_RFSub.n + 1.9#)) Then Exit For

        Next Ia

        If Ia > 600 Then  'No convergence within 600 terms.
            MsgBox("Cosの多倍長計算:十分に収斂しませんでした。")
            Cos_RFSub.x = -1
        End If

        Return Cos_RFSub
    End Function

    ''' <summary>
    ''' Same block scheme as Cos_RFSub, with factor pairs (2k)(2k+1) and e starting at 3!. Term Ia+j
    ''' is x^(2(Ia+j)+1)/(2(Ia+j)+1)!. For example, Ia = 1 and j = 1 give x⁵/5!.
    ''' </summary>
    Private Function Sin_RFSub(ByRef x As XGFloat) As XGFloat
        'Find the sine value of x by the Taylor series. The divisors are prepared for blocks of
        '30 terms and the terms are added until convergence.

        Dim Nsize As Short
        Dim x2 As XGFloat
        Nsize = x.n : x2 = New XGFloat(Nsize)

        Dim j As Integer
        Dim d As XGFloat, c As New XGFloat(Nsize), p As XGFloat, e As New XGFloat(Nsize), t As XGFloat
        Dim ct(29) As XGFloat
        Sin_RFSub = x.Clone()
        For j = 0 To 29 : ct(j) = New XGFloat(Nsize) : Next j

        c.ReSet(Nsize, 1, 0, 1.0#)

        d = Multipl_RF(x, x) : p = Multipl_RF(x, d) : e.ReSet(Nsize, 1, 0, 6.0#)
        t = DivD_RF(p, 6.0#) : Sin_RFSub = Subtract_RF(Sin_RFSub, t)
        ' If x − x³/6 is exactly zero, the result is returned at once.
        If Sin_RFSub.s = 0 Then Return Sin_RFSub

        Dim Ia As Integer

        'elementary addition/subtraction algorithm component (30 terms per block)
        For Ia = 1 To 600 Step 30

            ct(29).ReSet(Nsize, 1, 0, (2.0# * (Ia + 30) * (2.0# * (Ia + 30) + 1.0#)))
            For j = 29 To 1 Step -1
                ct(j - 1) = MultiplD_RF(ct(j), (2.0# * (Ia + j) * (2.0# * (Ia + j) + 1.0#)))
            Next j
            e = Multipl_RF(e, ct(0)) 'Division calculation needs to be performed each time.
            x2 = Div_RF(c, e)

            For j = 1 To 30
                p = Multipl_RF(p, d) : t = Multipl_RF(p, x2)
                If j <> 30 Then t = Multipl_RF(t, ct(j))
                If (Ia + j) Mod 2 = 0 Then
                    Sin_RFSub = Add_RF(Sin_RFSub, t)
                Else
                    Sin_RFSub = Subtract_RF(Sin_RFSub, t)
                End If
            Next j
            If (Sin_RFSub.e - t.e > 10.0# * (Sin_RFSub.n + 1.9#)) Then Exit For 'Judging end with exponent of numerical value

        Next Ia

        If Ia > 600 Then  'No convergence within 600 terms.
            MsgBox("十分に収斂しませんでした。", , "Sinの多倍長計算") : Sin_RFSub.x = -1
        End If

        Return Sin_RFSub
    End Function

    ''' <summary>
    ''' Reduces by whole multiples of pi, the period of tan, and then uses tan = √(1 − cos²)/cos.
    ''' The square root is never negative, so the result's sign comes from the cosine, times the
    ''' sign of xx as tan is odd.
    ''' </summary>
    Private Function Tan_RF(ByRef xx As XGFloat) As XGFloat
        'Find the tangent value.

        Dim Nsize As Short
        Nsize = xx.n
        Dim x As XGFloat, p As New XGFloat(Nsize) : Tan_RF = New XGFloat(Nsize)

        'Check the orthography.
        If xx.x < 0 Then Tan_RF.x = -1 : Return Tan_RF 'Return on error code.
        x = xx.Clone() : x.s = 1  '  Set the initial value of symbol and plus.

        Arrange_RF(x)
        If x.s = 0 Then Return Tan_RF  'If the value x is zero then return zero.
        If x.e > 10 Then
            MsgBox("Tanの多倍長計算における指定角度の絶対値が大き過ぎます。")
            Tan_RF.x = -1 : Return Tan_RF
        End If

        If (x.m(0) + x.m(1) / c10e10) * 10.0# ^ x.e >= 3.141592653 Then   '3.141592653<=|x|
            p = Pai_RF(x.n) : Tan_RF = Div_RF(x, p) : Tan_RF = Fix_RF(Tan_RF)
            Tan_RF = Multipl_RF(Tan_RF, p) : x = Subtract_RF(x, Tan_RF) : Arrange_RF(x)
        End If
        Tan_RF = Cos_RF(x) : Tan_RF = Tan_RFSub(Tan_RF) : Tan_RF.s *= xx.s 'Calculate from the cosine value
        Return Tan_RF

    End Function

    Private Function Tan_RFSub(ByRef x As XGFloat) As XGFloat
        'Find the tangent from the cosine value x: tan = sqr(1-x*x)/x

        Dim Nsize As Short, t1 As XGFloat
        Nsize = x.n : t1 = New XGFloat(Nsize) : Tan_RFSub = New XGFloat(Nsize)

        t1.ReSet(Nsize, 1, 0, 1.0#)

        ' A cosine of exactly zero has no tangent and sets the flag.
        If x.s = 0 Then Tan_RFSub.x = -1 : Return Tan_RFSub

        Tan_RFSub = Multipl_RF(x, x) : Tan_RFSub = Subtract_RF(t1, Tan_RFSub) : Tan_RFSub = Sqr_RF(Tan_RFSub)
        Tan_RFSub = Div_RF(Tan_RFSub, x) : Return Tan_RFSub


    End Function

    ''' <summary>
    ''' Newton iteration on tan t = x: t ← t + (x − tan t)/(1 + tan²t), starting from the Double
    ''' arctangent of |x|. The sign of xx is applied at the end, and at most 101 passes run.
    ''' </summary>
    Private Function Atn_RF(ByRef xx As XGFloat) As XGFloat
        'Find the arctangent with a Newton iteration starting from the double precision value.

        Dim Nsize As Short, x As XGFloat, t As XGFloat, t1 As XGFloat, t2 As XGFloat, td As XGFloat, tt As XGFloat
        Dim int1 As Integer

        Nsize = xx.n : t = New XGFloat(Nsize)
        Atn_RF = New XGFloat(Nsize) : x = xx.Clone()

        '   Check the orthography.
        If xx.x < 0 Then Atn_RF.x = -1 : Return Atn_RF ' Return on error code.
        Arrange_RF(x) : If x.s = 0 Then Return Atn_RF
        x.s = 1 : t1 = New XGFloat(Nsize) : t1.ReSet(Nsize, 1, 0, 1.0#)

        ' Below 10·(n+3) digits, x³/3 falls past the last word, so arctan x equals x.
        If (x.e < -10 * (x.n + 3)) Then  'Extremely small value
            Atn_RF = x.Clone() : Atn_RF.s = xx.s : Return Atn_RF
        End If

        ' For a very large x, arctan x approaches pi/2. The low int1 digits of pi/2 are dropped,
        ' and when int1 is negative pi/2 itself is returned.
        If x.e > 5 * (x.n + 3) Then  'In case of an extremely large x, Pai/2 is given first and then the exponent is corrected.
            t = Pai_RF(x.n) : Atn_RF = DivD_RF(t, 2.0#)
            int1 = 10 * (x.n + 3) - x.e
            If int1 < 0 Then Atn_RF.s = xx.s : Return Atn_RF
            Atn_RF = ArrangeC_RF(Atn_RF, int1)
        Else
            Dim dv = Math.Abs(x.m(0) + x.m(1) / c10e10)
            Atn_RF.e = 0 : Atn_RF.m(1) = Math.Atan(dv * 10.0# ^ x.e)
            Atn_RF.m(0) = Fix(Atn_RF.m(1)) : Atn_RF.m(1) = Fix((Atn_RF.m(1) - Atn_RF.m(0)) * c10e10)
            If Atn_RF.m(0) = 0.0# Then Atn_RF.m(0) = Atn_RF.m(1) : Atn_RF.m(1) = 0.0# : Atn_RF.e -= 10
            Atn_RF.s = 1
            t = Tan_RF(Atn_RF)
            t2 = Multipl_RF(t, t)
            t = Subtract_RF(x, t) : td = Add_RF(t1, t2)
            t2 = Div_RF(t, td) : t2 = Add_RF(Atn_RF, t2)


            'When Atn_RF exceeds Pai/2 radians in the previous step
            If (t2.m(0) + t2.m(1) / c10e10) * 10.0# ^ t2.e > 1.570796326 Then

                ' A Newton step taken near pi/2 went past it, where tan changes sign. int1 is the
                ' decimal exponent of x: x = 1e25, stored as 100000 × 10^20, gives 25.
                td = Pai_RF(x.n) : t = DivD_RF(td, 2.0#) : int1 = Fix(Math.Log10(Math.Abs(x.m(0))) + x.e + 0.00000000001)
                int1 = (t2.n + 3) * 10 - int1

                If int1 > 0 Then

                    t2 = ArrangeC_RF(t, int1) : td = Tan_RF(t2) : tt = Subtract_RF(x, td)
                    ' If tan at the truncated start is still below x, one more digit of pi/2 is
                    ' kept.
                    If tt.s > 0 Then t2 = ArrangeC_RF(t, int1 - 1)
                Else
                    Atn_RF = t : Atn_RF.s = xx.s : Return Atn_RF
                End If
            End If

            Atn_RF = t2.Clone()
        End If

        For int1 = 0 To 100 '                          Atn_RF convergence
            t = Tan_RF(Atn_RF) : t2 = Multipl_RF(t, t) : td = Subtract_RF(x, t)
            t = Add_RF(t1, t2) : tt = Div_RF(td, t) : Atn_RF = Add_RF(Atn_RF, tt)

            If (CDbl(Atn_RF.e) - tt.e > 10.0# * (x.n + 1.9#)) Then Exit For
        Next int1

        If int1 > 100 Then
            MsgBox("十分に収斂しませんでした。", , "Tan-1の多倍長計算") : Atn_RF.x = -1
        End If

        Atn_RF.s = xx.s
        Return Atn_RF
    End Function

    ''' <summary>
    ''' Uses Sin⁻¹x = Tan⁻¹(x/√(1 − x²)). |x| = 1 gives ±pi/2 directly, |x| &gt; 1 is rejected, and
    ''' 0 gives 0.
    ''' </summary>
    Private Function Asn_RF(ByRef x As XGFloat) As XGFloat
        'Sin^-1(x)=Tan^-1(x/sqr(1-x*x))

        Dim Nsize As Short, t1 As XGFloat, t As XGFloat
        Nsize = x.n
        t1 = New XGFloat(Nsize) : Asn_RF = New XGFloat(Nsize)

        If x.x < 0 Then Asn_RF.x = -1 : Return Asn_RF

        t1.ReSet(Nsize, 1, 0, 1.0#)
        If x.s = 0 Then Return Asn_RF
        t = Multipl_RF(x, x) : t = Subtract_RF(t1, t)
        If t.s = 0 Then Asn_RF = Pai_RF(x.n) : Asn_RF = DivD_RF(Asn_RF, 2.0#) : Asn_RF.s = x.s : Return Asn_RF
        If t.s = -1 Then  'Check orthography
            MsgBox("絶対値が１よりも大きな数字の逆正弦は求められません。", , "Sin-1の多倍長計算")
            Asn_RF.x = -1 : Return Asn_RF
        End If

        t = Div_RF(x, Sqr_RF(t)) : Asn_RF = Atn_RF(t) : Return Asn_RF

    End Function

    ''' <summary>
    ''' x = 1 gives the newly constructed value, x = −1 gives pi, and x = 0 gives pi/2. For a
    ''' negative x the arctangent is negative, so adding pi puts the result between pi/2 and pi.
    ''' </summary>
    Private Function Acs_RF(ByRef x As XGFloat) As XGFloat
        'Acs_RF=Atn(sqr(1-x*x)/x)

        Dim t1 As XGFloat, t As XGFloat, Nsize As Short
        Nsize = x.n : t1 = New XGFloat(Nsize) : Acs_RF = New XGFloat(Nsize)

        If x.x < 0 Then Acs_RF.x = -1 : Return Acs_RF

        t1.ReSet(Nsize, 1, 0, 1.0#) : t = Multipl_RF(x, x) : t = Subtract_RF(t1, t)

        If t.s = 0 Then
            If (x.s = -1) Then Acs_RF = Pai_RF(x.n)
        ElseIf t.s = -1 Then
            MsgBox("絶対値が１よりも大きな数字の逆余弦は求められません。", , "Cos-1の多倍長計算")
            Acs_RF.x = -1 : Return Acs_RF
        Else
            If x.s = 0 Then
                Acs_RF = Pai_RF(x.n) : Acs_RF = DivD_RF(Acs_RF, 2.0#)
            Else
                t = Sqr_RF(t) : t = Div_RF(t, x) : Acs_RF = Atn_RF(t)
                If x.s = -1 Then t = Pai_RF(x.n) : Acs_RF = Add_RF(t, Acs_RF)
            End If
        End If

        Return Acs_RF
    End Function
    '―――――――――――――――――――――――――――――――
    'Exponential function
    'Natural logarithm function
    'Hyperbolic function
    '―――――――――――――――――――――――――――――――

    Private Function Exp_RF(ByRef x As XGFloat) As XGFloat
        'Natural number e (Napier number) by its series, then raised to the power x.

        Dim p As Integer, Nsize As Short
        ' Builds e from Σ 1/k!, starting at 2 = 1/0! + 1/1!, then raises it to x with PowerX_RF.
        ' |x| of 1.01e12 or more is rejected, and at most 10001 terms are summed. x is normalized
        ' in place.
        Dim y As XGFloat
        Nsize = x.n : y = New XGFloat(Nsize) : Exp_RF = New XGFloat(Nsize)

        If x.x < 0 Then Exp_RF.x = -1 : Return Exp_RF 'Return on error code.
        Arrange_RF(x) 'Check vs the maximum digits exponent.
        If x.e > 10 Or (x.e = 10 And x.m(0) > 100) Then
            MsgBox("自然対数の底eのべき乗が大き過ぎて取り扱えません。", , "自然対数の底eのべき乗の多倍長計算")
            Exp_RF.x = -1 : Return Exp_RF
        End If
        If x.s = 0 Then Exp_RF.ReSet(x.n, 1, 0, 1.0#) : Return Exp_RF 'Case where power value is 0 (e^0=1)
        Exp_RF.ReSet(x.n, 1, 0, 2.0#) : y.ReSet(x.n, 1, 0, 1.0#) : p = 1

        '        ----------------------------
        '        Taylor series expansion.
        '        ----------------------------

        Do
            p += 1 : y = DivD_RF(y, p) : Exp_RF = Add_RF(Exp_RF, y)
        Loop Until (CDbl(Exp_RF.e) - y.e > 10.0# * (Exp_RF.n + 1.9#)) OrElse p > 10000
        If p > 10000 Then MsgBox("十分に収斂しませんでした。", , "自然対数の底eのの多倍長計算") : Exp_RF.x = -1

        y.ReSet(x.n, 1, 0, 1.0#)
        ' For x = 1 the power step is skipped.
        If Subtract_RF(x, y).s <> 0 Then Exp_RF = PowerX_RF(Exp_RF, x) 'Raise e to the power x unless x=1.

        Return Exp_RF

    End Function

    ''' <summary>
    ''' Uses ln t = L − ln(1 + u), where L is an integer estimate and u = e^L/t − 1 is small;
    ''' ln(1+u) = u − u²/2 + u³/3 − …. For x &lt; 1 the work is done on 1/x and the sign is set
    ''' negative at the end. x = 1 returns zero, and a zero or negative x sets the flag.
    ''' </summary>
    Private Function Loge_RF(ByRef x As XGFloat) As XGFloat
        'Find the natural logarithm of x.
        'An approximate integer value is corrected by a series expansion.

        Dim int1 As Integer, OP1 As Integer, Nsize As Short
        Dim yv As New XGFloat(x.n), x0 As XGFloat
        Dim t As XGFloat, tf As XGFloat
        Nsize = x.n : Loge_RF = New XGFloat(Nsize)

        yv.ReSet(x.n, 1, 0, 1.0#) 'yv=1.0#

        If x.x < 0 Then Loge_RF.x = -1 : Return Loge_RF 'Return on error code
        Arrange_RF(x) : If x.s <= 0 Then
            MsgBox("対数計算は正の値を取り扱います。", , "多倍長の対数計算") : Loge_RF.x = -1 : Return Loge_RF
        End If

        'For x < 1, ln(x) = -ln(1/x) is calculated.

        OP1 = 1 : t = x.Clone() : tf = Subtract_RF(t, yv)
        If tf.s <> 0 Then
            If tf.s < 0 Then OP1 = -1 : t = Div_RF(yv, t)

            If t.e > 930000000 Then
                MsgBox("計算結果がオーバーフローしました（求める対数が範囲を超えています）。", , "自然対数の多倍長計算")
                Loge_RF.x = -1
            Else
                ' Assigning the Double to an Integer rounds to the nearest value, with halves
                ' going to even.
                int1 = Math.Log(t.m(0) + t.m(1) / c10e10) + t.e * Math.Log(10.0#) - 0.14384
                If int1 >= 0 Then
                    Loge_RF.ReSet(x.n, 1, 0, int1)
                Else
                    Loge_RF.ReSet(x.n, -1, 0, -int1)
                End If
                tf = Exp_RF(Loge_RF) : t = Div_RF(tf, t) : tf = Subtract_RF(t, yv)
                x0 = tf.Clone()
                Loge_RF = Subtract_RF(Loge_RF, x0) 'Correction Calculation
                int1 = 1
                Do
                    int1 += 1 : yv.ReSet(x.n, (-1.0#) ^ (int1 - 1), 0, int1)
                    x0 = Multipl_RF(x0, tf) : t = DivD_RF(x0, int1)
                    ' Even terms enter with their sign flipped, so the subtraction builds L − u +
                    ' u²/2 − u³/3 ….
                    t.s *= CInt(IIf(int1 Mod 2 = 0, -1, 1)) : Loge_RF = Subtract_RF(Loge_RF, t)
                Loop Until (CDbl(Loge_RF.e) - t.e > 10.0# * (Loge_RF.n + 1.9#)) OrElse int1 > 100000000
                If int1 > 100000000 Then
                    MsgBox("十分に収斂しませんでした。", , "自然対数の多倍長計算") : Loge_RF.x = -1
                End If

                Loge_RF.s = OP1

            End If
        End If

        Return Loge_RF
    End Function

    ''' <summary>
    ''' ln 10 is recomputed on every call.
    ''' </summary>
    Private Function Log10_RF(ByRef x As XGFloat) As XGFloat
        'Common logarithm. Calculate Common logarithm from the natural logarithm.

        Dim ys10 As New XGFloat(x.n), t As XGFloat

        ys10.ReSet(x.n, 1, 0, 10.0#) : t = Loge_RF(x) : Log10_RF = Loge_RF(ys10) : Log10_RF = Div_RF(t, Log10_RF)

        Return Log10_RF

    End Function

    Private Function Sinh_RF(ByRef x As XGFloat) As XGFloat
        'Hyperbolic sine: sinh(x)=(e^x-e^-x)/2

        Dim t As XGFloat, tm As XGFloat

        ' x goes ByRef into Exp_RF and is normalized in place; −x is built on a copy.
        Sinh_RF = Exp_RF(x) : tm = x.Clone() : tm.s = -tm.s : t = Exp_RF(tm)
        tm = Subtract_RF(Sinh_RF, t) : Sinh_RF = DivD_RF(tm, 2.0#)

        Return Sinh_RF

    End Function

    Private Function Cosh_RF(ByRef x As XGFloat) As XGFloat
        'Hyperbolic cosine: cosh(x)=(e^x+e^-x)/2

        Dim t As XGFloat, tm As XGFloat

        Cosh_RF = Exp_RF(x) : tm = x.Clone() : tm.s = -tm.s : t = Exp_RF(tm)
        tm = Add_RF(Cosh_RF, t) : Cosh_RF = DivD_RF(tm, 2.0#)

        Return Cosh_RF

    End Function

    Private Function Tanh_RF(ByRef x As XGFloat) As XGFloat
        'Hyperbolic tangent function: tanh(x)=(e^x-e^-x) / (e^x + e^-x)

        Dim t As XGFloat, tp As XGFloat, tm As XGFloat

        Tanh_RF = Exp_RF(x) : tp = x.Clone() : tp.s = -tp.s : t = Exp_RF(tp)
        tm = Subtract_RF(Tanh_RF, t) : tp = Add_RF(Tanh_RF, t) : Tanh_RF = Div_RF(tm, tp)

        Return Tanh_RF

    End Function

    Private Function Asinh_RF(ByRef x As XGFloat) As XGFloat
        'Inverse hyperbolic sine function: 
        'Formula of inverse function Asinh(x)=ln(x+sqr(x*x+1))

        Dim t1 As XGFloat, ts As XGFloat, Nsize As Short
        Nsize = x.n : t1 = New XGFloat(Nsize) : Asinh_RF = New XGFloat(Nsize)
        If x.x < 0 Then Asinh_RF.x = -1 : Return Asinh_RF

        t1.ReSet(Nsize, 1, 0, 1.0#)

        If x.s = 0 Then Return Asinh_RF
        ts = Multipl_RF(x, x) : ts = Add_RF(ts, t1) : ts = Sqr_RF(ts) : ts = Add_RF(x, ts)
        Asinh_RF = Loge_RF(ts) : Return Asinh_RF

    End Function

    Private Function Acosh_RF(ByRef x As XGFloat) As XGFloat
        'Inverse hyperbolic cosine function: 
        'Formula of inverse function Acosh(x)=ln(x+sqr(x*x-1))

        Dim t1 As XGFloat, ts As XGFloat, Nsize As Short
        Nsize = x.n : t1 = New XGFloat(Nsize) : Acosh_RF = New XGFloat(Nsize)
        If x.x < 0 Then Acosh_RF.x = -1 : Return Acosh_RF

        t1.ReSet(Nsize, 1, 0, 1.0#)

        ' A solution needs x ≥ 1, that is, x² − 1 not negative and x not negative. x = 1 gives ln
        ' 1 = 0.
        ts = Multipl_RF(x, x) : t1 = Subtract_RF(ts, t1)

        'No solution on the negative side
        If t1.s = -1 Or x.s = -1 Then
            MsgBox("この範囲には Acosh の解はありません。", , "Cosh-1の多倍長計算")
            Acosh_RF.x = -1 : Return Acosh_RF
        End If

        ts = Sqr_RF(t1) : ts = Add_RF(x, ts) : Acosh_RF = Loge_RF(ts) 'Find the value
        Return Acosh_RF
    End Function

    Private Function Atanh_RF(ByRef x As XGFloat) As XGFloat
        'Inverse hyperbolic tangent function:
        'Formula of inverse function Atanh(x)=ln((1+x)/(1-x))/2

        Dim t1 As XGFloat, tp As XGFloat, tm As XGFloat, Nsize As Short
        Nsize = x.n : t1 = New XGFloat(Nsize) : Atanh_RF = New XGFloat(Nsize)
        If x.x < 0 Then Atanh_RF.x = -1 : Return Atanh_RF
        t1.ReSet(Nsize, 1, 0, 1.0#) : tp = Add_RF(t1, x) : t1 = Subtract_RF(t1, x)

        ' A solution needs −1 < x < 1, so that both 1 + x and 1 − x are positive.
        If (tp.s <= 0 Or t1.s <= 0) Then   'Necessary Limitation
            MsgBox("この範囲には Atanh の解はありません。", , "Tanh-1の多倍長計算")
            Atanh_RF.x = -1 : Return Atanh_RF
        Else
            tm = Div_RF(tp, t1) : tp = Loge_RF(tm) : Atanh_RF = DivD_RF(tp, 2.0#)
        End If

        Return Atanh_RF
    End Function

    '―――――――――――――――――――――――――――――――――――
    'Special function block
    '	Factorial:	x! = x * (x-1) * (x-2) * ...* 2 * 1
    '	Truncation: Fix(x)
    '	Round to nearest integer:　Round(x)  Fix(x+0.5)
    '	Remainder of multiple number :	Mod(a As Extend Floating Form, b As Extend floating form)
    '――――――――――――――――――――――――――――――――

    Private Function Factorial_RF(ByVal xd2 As Double, ByVal n As Short) As XGFloat
        'Number in increasing order. The upper limit is 1,000,000.
        Dim int1 As Integer

        Factorial_RF = New XGFloat(n)
        Factorial_RF.ReSet(n, 1, 0, 1.0#)
        If xd2 < 0.0# Or xd2 > 1000000.0# Then 'Out of the range 0 to 1,000,000
            MsgBox("多倍長の階乗は1,000,000以下の正の値を取り扱います。", , "多倍長の階乗計算")
            Factorial_RF.x = -1
        Else
            ' Math.Round sends halves to even, so 2.5 computes 2!.
            Dim y2 = Math.Round(xd2)
            If y2 <> xd2 Then MsgBox("階乗計算は小数部を丸めた( " & y2 & "! ）を計算します。")
            For int1 = 1 To y2
                Factorial_RF = MultiplD_RF(Factorial_RF, int1)
            Next int1
        End If

        Return Factorial_RF
    End Function

    ''' <summary>
    ''' Truncates toward zero. With e a multiple of 10, word k holds the digits worth 10^(e−10k), so
    ''' the words after e/10 are the fraction. Example: 123.45 (m(0) = 123, m(1) = 4500000000, e =
    ''' 0) keeps only m(0).
    ''' </summary>
    Private Function Fix_RF(ByRef a As XGFloat) As XGFloat
        'Round down for numerical values of 0 or more, and round up for numerical values of 0 or less.

        Dim KeepZ2 As Integer, int1 As Integer, Nsize As Short
        Nsize = a.n : Fix_RF = New XGFloat(Nsize)

        If a.s <> 0 Then
            Arrange_RF(a) : Fix_RF = a.Clone()

            '   Truncation processing at the decimal point
            KeepZ2 = Int((Fix_RF.e + 0.1) / 10.0#)
            ' A negative e means |a| < 1, which gives zero. When e/10 reaches n+3, there are no
            ' fraction words to clear.
            If KeepZ2 < Fix_RF.n + 3 Then
                If KeepZ2 < 0 Then
                    KeepZ2 = -1
                    Fix_RF.e = -2100000000 : Fix_RF.s = 0
                End If
                For int1 = KeepZ2 + 1 To Fix_RF.n + 3 : Fix_RF.m(int1) = 0.0# : Next int1
            End If

        End If
        Return Fix_RF

    End Function

    Private Function Round_RF(ByRef a As XGFloat) As XGFloat
        'Numeric rounding　Round(3.3)=3.0# Round(3.5)=4.0# Round(4.5)=5.0# Round(-3.3)=-3.0# Round(-3.5)=-4.0# Round(-4.5)=-5.0#
        'The method of operation is to add 5 to the first digit below the decimal point and then truncate.

        Dim KeepZ2 As Integer, Nsize As Short
        Nsize = a.n : Round_RF = New XGFloat(Nsize)

        If a.s <> 0 Then
            Arrange_RF(a)
            Round_RF = a.Clone()
            KeepZ2 = Int((Round_RF.e + 0.1) / 10.0#)
            If KeepZ2 < Round_RF.n + 3 Then
                ' Half a word is added to the first fraction word, and Fix_RF carries it, so
                ' halves round away from zero: for 3.5, m(1) reaches 1e10 and the result is 4.
                ' With e = −10, the first fraction word is m(0); smaller values give zero.
                If KeepZ2 >= -1 Then Round_RF.m(KeepZ2 + 1) += 5000000000.0# 'Add 5 to one lower position of the applicable digit. 
                'Ensure that the Fix function is executed in all cases.
                Round_RF = Fix_RF(Round_RF)
            End If
        End If
        Return Round_RF

    End Function

    ''' <summary>
    ''' Computes a − b·Fix(a/b), with the remainder taking the sign of a as VB Mod does: −7 mod 3 =
    ''' −1.
    ''' </summary>
    Private Function Mod_RF(ByRef a As XGFloat, ByRef b As XGFloat) As XGFloat
        'The remainder of the extended floating type value.

        Dim Nsize As Short
        Nsize = a.n : Mod_RF = New XGFloat(Nsize)

        If a.s <> 0 Then
            If b.s = 0 Then
                MsgBox("除算値がゼロです。", , "多倍長商の余り計算") : Mod_RF.x = -1 : Return Mod_RF
            Else
                Mod_RF = Subtract_RF(a, (Multipl_RF(b, Fix_RF(Div_RF(a, b)))))
                If Mod_RF.s Then
                    ' The remainder takes b's sign only for the comparison; a remainder equal to
                    ' b, left by a quotient one short, becomes zero.
                    Mod_RF.s = b.s
                    If Subtract_RF(Mod_RF, b).s = 0 Then
                        Mod_RF.ReSet(a.n, 0, 0, 0.0#)
                    Else
                        Mod_RF.s = a.s
                    End If
                End If
            End If
        End If
        Return Mod_RF

    End Function

    ''' <summary>
    ''' Computes a^b for any b. An integer b goes to Power_RF and b = 1/n goes to Root_RF. Otherwise
    ''' b is split into its 10-digit words, and a^b is the product over the words of
    ''' a^(m(k)·10^(e−10k)). a = 0 returns zero, b = 0 gives 1, and b with an exponent above 10 is
    ''' rejected. Both a and b are normalized in place.
    ''' </summary>
    Private Function PowerX_RF(ByRef a As XGFloat, ByRef b As XGFloat) As XGFloat
        'The b-power of a is calculated (b is an extended floating point type value)
        'A zero value of a returns zero.

        Dim Nsize As Short
        Nsize = a.n

        Dim bc As New XGFloat(Nsize), bn As XGFloat
        Dim ze As New XGFloat(Nsize), KeepD As Double, Ksn As Short, Kb As Short, Kc As Short
        Dim KeepZ As Long : PowerX_RF = New XGFloat(Nsize)
        If a.x < 0 Or b.x < 0 Then PowerX_RF.x = -1 : Return PowerX_RF 'Return on error code

        Arrange_RF(a) : Arrange_RF(b)

        If a.s <> 0 Then
            If b.s = 0 Then  'a^0=1.0#
                PowerX_RF.ReSet(a.n, 1, 0, 1.0#)
            ElseIf b.e > 10 Then  'Out of range error
                MsgBox("べき乗指数の絶対値が大きすぎて取り扱えません。", , "多倍長の累乗計算")
                PowerX_RF.x = -1
            Else
                ' After normalization, only e = 0 or e = −10 can hold a small integer or a 1/n.
                ' The 0.001 guards the Double conversion. A difference more than 10·n digits below
                ' b counts as exact.
                If b.e = 0 Or b.e = -10 Then   'Check whether b is an integer or the reciprocal of an integer
                    KeepD = (b.m(0) + b.m(1) / c10e10) * 10.0# ^ b.e
                    If KeepD >= 1.0# Then
                        KeepD = Fix(KeepD + 0.001) : ze.ReSet(b.n, b.s, 0, KeepD)
                        ze = Subtract_RF(b, ze)
                        If b.e - ze.e > 10 * b.n Then 'b is an integer
                            KeepD *= b.s
                            PowerX_RF = Power_RF(a, KeepD) : Exit Function
                        End If
                    Else ' a^x=a^-1/x x<1
                        KeepD = Fix(1.0# / KeepD + 0.001) : bc.ReSet(b.n, b.s, 0, 1.0#)
                        ze.ReSet(b.n, b.s, 0, KeepD) : ze = Div_RF(bc, ze) : ze = Subtract_RF(b, ze)
                        If b.e - ze.e > 10 * b.n Then 'b is the reciprocal of an integer
                            KeepD *= b.s
                            PowerX_RF = Root_RF(a, KeepD) : Exit Function
                        End If
                    End If
                End If

                If a.s < 0 Then
                    MsgBox("負の値の累乗計算は整数値のべき数のみを取り扱います。")
                    PowerX_RF.x = -1 : Return PowerX_RF
                End If

                'Estimate the exponent of the result.
                KeepZ = (b.m(0) + b.m(1) / c10e10) * 10.0# ^ (b.e) * (Math.Log10(a.m(0)) + (a.e))
                ' KeepZ estimates the decimal exponent of the result as b·log10|a|. Above 2e9,
                ' this is reported as overflow.
                If (Math.Abs(KeepZ) > 2000000000) Then
                    MsgBox("計算結果がオーバーフローしました。", , "多倍長の累乗計算")
                    PowerX_RF.x = -1
                Else

                    'Calculate the power for the first element of b, then multiply the powers of the
                    'repeated 1/10^10 roots for each following element of b.
                    bn = a.Clone()
                    ' After this, bn = a^(10^e) for the head word of b. For a negative e, each
                    ' pass takes one 1e10th root; e = 10 is handled by raising to 1e10 below.
                    For KeepZ = b.e To -10 Step 10 : bn = Root1E10_RF(bn) : Next KeepZ
                    If KeepZ < 0 Then
                        bn = Root_RF(bn, 10.0# ^ (-KeepZ))
                    ElseIf KeepZ > 0 Then
                        bn = Power_RF(bn, (10.0# ^ KeepZ))
                    End If
                    PowerX_RF = Power_RF(bn, b.m(0))

                    ' Each later word of b sits 10 digits lower, so bn takes one more 1e10th root
                    ' per word, plus one for every zero word skipped.
                    Kb = 0
                    For Kc = 1 To b.n + 3
                        If b.m(Kc) = 0.0# Then Kb += 1 : Continue For
                        For Ksn = 0 To Kb
                            bn = Root1E10_RF(bn)
                        Next Ksn
                        Kb = 0 : bc = Power_RF(bn, b.m(Kc)) : PowerX_RF = Multipl_RF(PowerX_RF, bc)
                    Next Kc

                    'When b.s is a negative number, that is, when b is inverted and divided.
                    If b.s < 0 Then
                        ' A negative b takes the reciprocal.
                        ze.ReSet(a.n, 1, 0, 1.0#) : PowerX_RF = Div_RF(ze, PowerX_RF)
                    End If
                End If
            End If
        End If
        Return PowerX_RF
    End Function

    ''' <summary>
    ''' Newton iteration r ← r + (x − r^(1e10))/(1e10·r^(1e10−1)).
    ''' </summary>
    Private Function Root1E10_RF(ByRef x As XGFloat) As XGFloat
        '1.0E+10th root of x (Extend floating form value) by a Newton iteration.

        Dim int1 As Short, KeepZ As Integer, Nsize As Short
        Nsize = x.n : Root1E10_RF = New XGFloat(Nsize)
        Dim ya = New XGFloat(Nsize) : Dim ze As New XGFloat(Nsize)

        Root1E10_RF.ReSet(Nsize, 1, 0, 1.0#) : ya.ReSet(Nsize, 1, 10, 1.0#)
        ze.ReSet(Nsize, 1, 0, 1.0#)

        'Part of the initial value setting is carried out.
        If x.m(0) = 1 And x.m(1) = 0.0# Then
            ' For x = 1 + u with a small u, (1+u)^(1e−10) ≈ 1 + u·1e−10, so each word of u moves
            ' down one place.
            For int1 = 2 To x.n + 3 : Root1E10_RF.m(int1 + 1) = x.m(int1) : Next int1
        Else
            KeepZ = Fix(x.e / c10e10)
            Root1E10_RF.m(1) = (x.m(0) + x.m(1) / c10e10) ^ (1.0# / c10e10)
            Root1E10_RF.m(1) *= 10.0# ^ (x.e / c10e10 - KeepZ)
            Root1E10_RF.m(0) = Fix(Root1E10_RF.m(1))
            Root1E10_RF.m(1) = Fix((Root1E10_RF.m(1) - Root1E10_RF.m(0)) * c10e10) : Root1E10_RF.e = KeepZ
        End If

        Do
            ' Adding 10 to e multiplies by 1e10, which supplies the derivative's factor without a
            ' multiplication.
            ze = Power1E10M1_RF(Root1E10_RF) : ya = Multipl_RF(ze, Root1E10_RF) : ze.e += 10
            ya = Subtract_RF(x, ya) : ze = Div_RF(ya, ze) : Root1E10_RF = Add_RF(Root1E10_RF, ze)
        Loop Until CDbl(Root1E10_RF.e) - ze.e > (Root1E10_RF.n + 1.9#) * 10.0#
        Return Root1E10_RF
    End Function

    Private Function Power1E10M1_RF(ByRef x As XGFloat) As XGFloat
        'x to the power of (10^10 - 1), used by Root1E10_RF.
        'The exponent is decomposed into powers of 2 given in mm, and the result is obtained
        'by repeated squaring of x.

        Dim int1 As Short, int2 As Short
        Dim y As XGFloat, x1 As XGFloat, mm() As Short
        ' mm lists the set bits of 9999999999: 1023 + 253952 + 524288 + 67108864 + 268435456 +
        ' 1073741824 + 8589934592. int2 = 19 is the last entry.
        mm = New Short() {0, 1, 2, 3, 4, 5, 6, 7, 8, 9, 13, 14, 15, 16, 17, 19, 26, 28, 30, 33}

        y = New XGFloat(x.n) : y.ReSet(x.n, 1, 0, 1.0#) : x1 = x.Clone()
        int2 = 0 : int1 = 0
        Do
            If mm(int2) = int1 Then
                y = Multipl_RF(y, x1) : If int2 = 19 Then Exit Do
                int2 += 1
            End If
            x1 = Multipl_RF(x1, x1) : int1 += 1

        Loop Until int1 > 33
        Return y
    End Function
End Module
