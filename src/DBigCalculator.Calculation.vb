' Handles formula-mode and sequential-calculation keys for the calculator form. Operator, function
' and bracket keys edit the space-separated formula in tbFormula. Once a sub-expression is
' complete, it is either split by FormulaExe.FmCheck or taken whole, then evaluated by FmDFunc,
' FmDmdm and FmDas in that order, each returning 0 on success, onto the Zn stack counted by nz.
' The result is stored in the free Xn slot chosen by nx1Up and replaced in the text by its label,
' such as X05. Xn(i).x = 1 marks a free slot, lbIR's text doubles as the input state that other
' handlers test, and tbNum_TextChanged uses tbNum.Tag to ignore the changes it makes itself.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports System.Management

Partial Public Class DBigCalculator
    Inherits System.Windows.Forms.Form

#Region "Global variant definition"
#End Region

#Region "Local variant definition"

#End Region

    'Selectable keys,fixed keys,else key,number key pushed
    Public Sub cmbCal2(ByVal c As String, ByVal ca As String)
        'Variant = Variant + Number(etc.)
        '           A = Digit digit digit Fomire
        If tbFormula.Text = "" Then Exit Sub
        ' Handles binary operator keys. c is the operator text and ca picks the mode: "c2a"
        ' evaluates the whole term since the last "(", "c2b" evaluates only the part after the
        ' last "+", "-" or "(", and anything else just appends c. nz is reset so each evaluation
        ' starts with an empty Zn stack.
        nz = 0
        Dim ic As Short
        Dim It As Short
        Dim Fp As Short
        Dim Fo As String
        Dim Fa As String

        ' Gets the index of the last space-separated token; for example, " X00 +" splits into "",
        ' "X00" and "+", giving 2.
        Fp = VB.UBound(VB.Split(tbFormula.Text, " ")) 'end number
        Fo = VB.Split(tbFormula.Text, " ")(Fp) 'end formula
        Fp = FormulaExe.FmPickUp(Fo)
        ' Class 2 is a number or variable token, so any other class means the formula ends in an
        ' operator. In "c2a" mode that operator and the space before it are cut off (ic - 2) and
        ' Fp is forced to 2 so evaluation continues. In other modes the old operator is replaced
        ' by c, so " X00 +" with c "*" becomes " X00 *".
        If Fp <> 2 Then '2 is number find
            ic = VB.InStrRev(tbFormula.Text, Fo)
            If ca = "c2a" Then
                tbFormula.Text = VB.Left(tbFormula.Text, ic - 2)
                Fp = 2 '2 + etc.  formula exe supression
            Else
                tbFormula.Text = VB.Left(tbFormula.Text, ic - 1) & c
                Exit Sub
            End If
        End If
        If ca = "c2a" Then
            ' With no "(" It is 0, so Mid from position 1 takes the whole formula.
            It = VB.InStrRev(tbFormula.Text, "(")
            Fo = VB.Mid(tbFormula.Text, It + 1)
            If Fo = "" Then Exit Sub

            ' A four-character remainder, such as a leading space plus a label like X01, is a lone
            ' operand with nothing to evaluate, so the operator is simply appended.
            If (Fp = 2) And (VB.Len(Fo) = 4) Then 'end formula=variant
                ' A slot still marked free has not yet received the typed number, so it is filled
                ' from tbNum before use.
                If Xn(nx).x = 1 Then Xn(nx) = NumBox()
                tbFormula.Text = tbFormula.Text & " " & c
                lbIR.Text = "Next Input"
                Exit Sub
            End If

            ' Fa is the copy handed to the evaluators, while Fo keeps the original text so it can
            ' be found and replaced afterwards.
            Fa = Fo
            If Xn(nx).x = 1 Then Xn(nx) = NumBox()
            ' The three evaluators run in sequence, each only if the previous one returned 0; a
            ' nonzero result falls through to the error block after the If.
            It = FormulaExe.FmDFunc(Fa, MemoAE, Xn, nz, Zn)
            If It = 0 Then
                It = FormulaExe.FmDmdm(Fa, MemoAE, Xn, nz, Zn)
                If It = 0 Then
                    It = FormulaExe.FmDas(Fa, MemoAE, Xn, nz, Zn)
                    If It = 0 Then 'Not error
                        ' nx1Up moves nx to a free slot before ResultXnSet stores Zn(nz - 1) there
                        ' and refreshes lbX, which the Replace below then reads.
                        nx1Up()
                        ResultXnSet(Fo)
                        tbFormula.Text = VB.Replace(tbFormula.Text, Fo, " " & lbX.Text) & " " & c 'By Math Formula
                        Exit Sub
                    End If
                End If
            End If
        ElseIf ca = "c2b" Then
            '==============================================================================
            '[+,-]Variant Multiplier [/] Number(etc.)
            'X0 + A (X0 X1 X2) Multiplier
            '
            'Set the Part of A (Variant Multiplier) of Desired Position of Formla
            '==============================================================================
            It = VB.InStrRev(tbFormula.Text, "(")
            ' It becomes the rightmost of "(", "+" and "-", so Fo is the trailing multiplicative
            ' term. For example, " X00 + X01 * X02" gives Fo = " X01 * X02", leaving the additive
            ' part for later.
            ic = VB.InStrRev(tbFormula.Text, "+")
            If ic > It Then It = ic
            ic = VB.InStrRev(tbFormula.Text, "-")
            If ic > It Then It = ic
            Fo = VB.Mid(tbFormula.Text, It + 1)

            If (Fp = 2) And (VB.Len(Fo) = 4) Then
                If Xn(nx).x = 1 Then Xn(nx) = NumBox()
                tbFormula.Text = tbFormula.Text & " " & c
                ' Formats the slot number as two digits: nx = 7 gives "X07" and nx = 42 gives
                ' "X42".
                lbX.Text = "X" & VB.Right("0" & nx, 2)
                lbIR.Text = "Next Input"
                Exit Sub
            End If

            Fa = Fo
            If Xn(nx).x = 1 Then Xn(nx) = NumBox()
            ' Only function and multiply/divide evaluation runs here, because the text after the
            ' last "+" or "-" holds neither.
            It = FormulaExe.FmDFunc(Fa, MemoAE, Xn, nz, Zn)
            If It = 0 Then
                It = FormulaExe.FmDmdm(Fa, MemoAE, Xn, nz, Zn)
                If It = 0 Then 'Not error
                    nx1Up()
                    ResultXnSet(Fo)
                    tbFormula.Text = VB.Replace(tbFormula.Text, Fo, " " & lbX.Text) & " " & c
                    Exit Sub
                End If
            End If
        Else
            ' Any other ca only appends the operator, after storing a pending typed number.
            If Xn(nx).x = 1 Then Xn(nx) = NumBox()
            tbFormula.Text = tbFormula.Text & " " & c 'By Math Formula
            lbX.Text = "X" & VB.Right("0" & nx, 2)
            lbIR.Text = "Next Input"
            Exit Sub
        End If

        ' Reached only when an evaluator returned nonzero: the slot is freed again, lbX.Tag is
        ' marked "Err." and focus returns to the number box.
        Xn(nx).x = 1
        lbX.Tag = "Err."
        tbFormula.Focus()
        tbNum.Focus()
    End Sub
    'Selectable keys,fixed keys,else key
    Public Sub cmbCal1(ByVal c As String, ByVal ca As String)
        '==============================================================================
        '[+,-] Variant*2 [/] Number(etc.)
        'X0 ≒ + X0*2 / 2
        'X0 ≒ + X0*2  / X1   
        'X0 ≒ + X0*2 [/ 1/Dgm(2 ...)] Set the Part of A (Variant*2) of Desired Position of Formla
        '==============================================================================
        '
        If tbFormula.Text = "" Then Exit Sub
        ' Handles one-operand function keys on the current variable shown in lbX. It only acts
        ' when the formula ends in a number or variable token (class 2); otherwise nothing
        ' changes.
        nz = 0
        Dim It As Short
        Dim Fp As Short
        Dim Fo As String
        Dim Fa As String

        Fp = VB.UBound(VB.Split(tbFormula.Text, " ")) 'end number
        Fo = VB.Split(tbFormula.Text, " ")(Fp) 'end formula
        If FormulaExe.FmPickUp(Fo) = 2 Then
            If ca = "c1a" Then
                ' "c1a" builds a postfix expression, " X03 " followed by c, which FmDFunc alone
                ' evaluates.
                Fo = " " & lbX.Text & " " & c
                Fa = Fo
                If Xn(nx).x = 1 Then Xn(nx) = NumBox()
                It = FormulaExe.FmDFunc(Fa, MemoAE, Xn, nz, Zn)
                If It <> 0 Then GoTo ERR_P
                nx1Up()
                ResultXnSet(Fo)
            Else
                Fo = ""
                ' With the inverse box ticked, a "c1pa" key becomes its inverse by appending "-1"
                ' to the symbol, and the box is cleared so the inverse applies only once.
                If ca = "c1pa" And cbInverse.Checked = True Then
                    Fo = "-1"
                    cbInverse.Checked = False
                End If

                ' Other keys build a prefix expression: the symbol (with "-1" if inverted)
                ' followed by the label, such as " c X03".
                Fo = " " & c & Fo & " " & lbX.Text
                Fa = Fo
                If Xn(nx).x = 1 Then Xn(nx) = NumBox()
                It = FormulaExe.FmDFunc(Fa, MemoAE, Xn, nz, Zn)
                If It <> 0 Then GoTo ERR_P
                nx1Up()
                ResultXnSet(Fo)
            End If
            lbX.Text = "X" & VB.Right("0" & nx, 2)
            ' Re-reads the formula's last token. If it is still an operand it is replaced by the
            ' new label, so " X00 - 1 * 2 + 3" ends in the label instead of 3; otherwise the label
            ' is appended.
            Fp = VB.UBound(VB.Split(tbFormula.Text, " ")) 'end number
            Fo = VB.Split(tbFormula.Text, " ")(Fp) 'end formula
            If FormulaExe.FmPickUp(Fo) = 2 Then
                '  X0 - 1 * 2 + 3
                '  X0 - 1 * 2 + X1
                tbFormula.Text = VB.Left(tbFormula.Text, Len(tbFormula.Text) - Len(Fo)) & lbX.Text
            Else
                '  X0 - 1 * 2 + X1 /
                '  X0 - 1 * 2 + X1 X2 
                tbFormula.Text = tbFormula.Text & " " & lbX.Text
            End If
            Exit Sub
ERR_P:
            ' Error path shared by both branches: it frees the slot and flags lbX.Tag as cmbCal2
            ' does.
            Xn(nx).x = 1
            lbX.Tag = "Err."
            tbFormula.Focus()
            tbNum.Focus()
        End If
    End Sub
    '
    Public Sub cmbCalce(ByVal c As String, ByVal ca As String)
        '==============================================================================
        '+ () + - / ... () -
        'X0 + X0 (+X1 -X2/ 1/X3 X4 ) Bracket
        'X0 + X0 (+X1 -X2/ 1/X3...0 )  ion
        'Set the Part InBracket of Desired Position of Formla
        '==============================================================================
        '
        Dim It As Short
        ' Handles bracket keys. "cep" appends c only after a token that is not class 2 or 11, and
        ' ignores it otherwise. With a non-empty formula not ending in class 3, 4 or 5, "cea"
        ' closes and evaluates the innermost bracket, while any other ca closes every open bracket
        ' and evaluates the whole formula. Wa receives the pieces FmCheck splits out, and the
        ' loops treat Nz2 as the last piece index.
        Dim Fp As Short
        Dim Fa As Short
        Dim Fo As Short
        Dim Fe As String
        Dim Wa(100) As String
        Dim Nz2 As Short
        '
        If ca = "cep" Then '() inside blank set and normal end
            Fp = VB.UBound(VB.Split(tbFormula.Text, " "))
            Fo = FormulaExe.FmPickUp(VB.Split(tbFormula.Text, " ")(Fp))
            If Not (Fo = 2 Or Fo = 11) Then
                tbFormula.Text = tbFormula.Text & " " & c
                Exit Sub
            End If
        ElseIf tbFormula.Text <> "" Then
            Fp = VB.UBound(VB.Split(tbFormula.Text, " "))
            Fo = FormulaExe.FmPickUp(VB.Split(tbFormula.Text, " ")(Fp))
            If Not (Fo = 3 Or Fo = 4 Or Fo = 5) Then '(+,-,/,...,^,-)
                If ca = "cea" Then
                    '================================================================================================================================================
                    '+ () + - / ...X0  (X0 X1 + X2 / ... X3) + - / 
                    'is last "(" position find Second last"(" position find Second last"(" set ion
                    'X0 + X0 (+X1 -X2 / ... X3 X4 ) Set the Part Bracket of Desired Position of Formla
                    '================================================================================================================================================
                    '
                    Fo = VB.InStrRev(tbFormula.Text, "(")
                    ' Without any "(" there is no bracket to close.
                    If Fo = 0 Then Exit Sub
                    ' The bracket term starts after the nearest "+", "-" or "(" before the last
                    ' "(", so a leading multiplier or function name is included. For example, "
                    ' X00 + 2 ( X01 - X02" gives Fo = 6 and Fe = " 2 ( X01 - X02 )".
                    Fp = VB.InStrRev(tbFormula.Text, "+", Fo)
                    Fa = VB.InStrRev(tbFormula.Text, "-", Fo)
                    Fo = VB.InStrRev(tbFormula.Text, "(", Fo - 1)
                    If Fa > Fp Then Fp = Fa
                    If Fp > Fo Then Fo = Fp
                    '
                    tbFormula.Text = tbFormula.Text & " )"
                    Fe = VB.Mid(tbFormula.Text, Fo + 1)
                    '
                    '===================================================================
                    FormulaExe.FmCheck(Fe, Wa, Nz2)
                    '===================================================================
                    nz = Nz2
                    If Xn(nx).x = 1 Then Xn(nx) = NumBox()
                    ' nz starts at Nz2 and, after each piece, its top result Zn(nz - 1) is copied
                    ' into Zn(Fa). Any evaluator error jumps to ERR_P2.
                    For Fa = 0 To Nz2
                        It = FormulaExe.FmDFunc(Wa(Fa), MemoAE, Xn, nz, Zn)
                        If It <> 0 Then GoTo ERR_P2
                        It = FormulaExe.FmDmdm(Wa(Fa), MemoAE, Xn, nz, Zn)
                        If It <> 0 Then GoTo ERR_P2
                        It = FormulaExe.FmDas(Wa(Fa), MemoAE, Xn, nz, Zn)
                        If It <> 0 Then GoTo ERR_P2
                        Zn(Fa) = Zn(nz - 1)
                    Next
                    '
                    nx1Up()
                    '
                    ResultXnSet(Fe)

                    ' Replaces the bracket term, including its closing " )", with the new label.
                    tbFormula.Text = VB.Replace(tbFormula.Text, Fe, " " & lbX.Text)
                Else
                    '================================================================================================================================================
                    '+ () + - / ... X0 (X0 X1 + X2  / ... X3 X4 ) + - / 
                    'is all bracket close
                    'X0 + X0 (+X1 -X2 / ... X3 X4 ) Set the Part Bracket of Desired Position of Formla
                    '================================================================================================================================================
                    '
                    Fa = 0
Loophihyou:
                    ' Appends one " )" for each "(" found. InStr resumes one past the last match,
                    ' and the appended text contains no "(", so it never adds to the count.
                    Fa = VB.InStr(Fa + 1, tbFormula.Text, "(")
                    If Fa <> 0 Then
                        tbFormula.Text = tbFormula.Text & " )"
                        GoTo Loophihyou
                    End If
                    Fe = tbFormula.Text
                    '===================================================================
                    FormulaExe.FmCheck(Fe, Wa, Nz2)
                    '===================================================================
                    nz = Nz2
                    If Xn(nx).x = 1 Then Xn(nx) = NumBox()
                    For Fa = 0 To Nz2
                        It = FormulaExe.FmDFunc(Wa(Fa), MemoAE, Xn, nz, Zn)
                        If It <> 0 Then GoTo ERR_P2
                        It = FormulaExe.FmDmdm(Wa(Fa), MemoAE, Xn, nz, Zn)
                        If It <> 0 Then GoTo ERR_P2
                        It = FormulaExe.FmDas(Wa(Fa), MemoAE, Xn, nz, Zn)
                        If It <> 0 Then GoTo ERR_P2
                        Zn(Fa) = Zn(nz - 1)
                    Next
                    '
                    nx1Up()
                    '
                    ResultXnSet(Fe)
                    ' The whole formula has been evaluated, so it collapses to just the new label.
                    tbFormula.Text = " " & lbX.Text
                End If
                Exit Sub
ERR_P2:
                ' Error path: frees the slot and flags lbX.Tag "Err.".
                Xn(nx).x = 1
                lbX.Tag = "Err."
                tbFormula.Focus()
                tbNum.Focus()
            End If
        End If
    End Sub
    '
    Public Sub ResultXnSet(ByVal Formla As String)
        ' Zn(nz - 1) is the top of the evaluator stack, the final value, and it is stored in the
        ' current slot. XnSt gets the string XnStSet builds from Formla, lbIR shows "= " plus the
        ' formula, and tbNum shows the value converted to text, which raises tbNum_TextChanged
        ' when the text differs.
        Xn(nx) = Zn(nz - 1)
        XnSt(nx) = XnStSet(Formla)
        lbIR.Text = "= " & Formla 'End calculate and set
        lbX.Text = "X" & VB.Right("0" & nx, 2)
        tbNum.Text = SjToMj_X2C(Xn(nx)) 'Result Trans to string
    End Sub
    '
    Public Sub nx1Up()
        ' Records the current slot with ProcessAdd, skipped while nx is negative, then advances nx
        ' until it reaches a free slot (x = 1).
        If nx >= 0 Then ProcessAdd(nx)
Memoai:
        nx = nx + 1
        ' At 100 the numbering wraps. Every slot from 0 to 100 is marked free, each "X" plus two
        ' digits still in the formula marks its slot used again, and the search restarts from 0.
        ' For example, with " X00 + X01" left in the formula, nx ends at 2.
        If nx = 100 Then
            Dim Ym As Short
            Dim Fa As Short
            Dim Fo As String
            '----------------------------------------------
            For Ym = 0 To 100
                Xn(Ym).x = 1
            Next
            Fo = tbFormula.Text
            Fa = 1
            '---------------------------------------variant search and set
            Do While Fa > 0
                Fa = VB.InStr(Fa, Fo, "X")
                If Fa = 0 Then Exit Do
                ' Val of the two characters after "X" gives the slot number, and Fa + 3 steps past
                ' the label.
                Xn(Val(VB.Mid(Fo, Fa + 1, 2))).x = 0
                Fa = Fa + 3
            Loop
            '----------------------------------------------
            nx = 0
            '1st 0-1-2-3-4-5-6-7-8-9-10-...100-0
            '2nd 1-2-3-4-5-6-7-8-9-10-...100-0
        End If
        If Xn(nx).x <> 1 Then GoTo ERR_PN1
        Exit Sub
ERR_PN1:
        GoTo Memoai
    End Sub
    '
    Private Sub ExecFormula(ByVal Formla As String)
        ' Evaluates the complete formula held in tbFormulaTag, overwriting the Formla argument.
        ' FmCheck returns 0 when the text splits into pieces Wa(0..It), and each piece is
        ' evaluated as in cmbCalce. An evaluator error leaves through Exit_S without changing the
        ' display.
        Dim It As Short
        Dim Fa As Short
        Dim Wa(100) As String

        Formla = tbFormulaTag '<-------------------------------------
        If FormulaExe.FmCheck(Formla, Wa, It) = 0 Then
            nz = It
            For Fa = 0 To It
                If FormulaExe.FmDFunc(Wa(Fa), MemoAE, Xn, nz, Zn) <> 0 Then GoTo Exit_S
                If FormulaExe.FmDmdm(Wa(Fa), MemoAE, Xn, nz, Zn) <> 0 Then GoTo Exit_S
                If FormulaExe.FmDas(Wa(Fa), MemoAE, Xn, nz, Zn) <> 0 Then GoTo Exit_S
                Zn(Fa) = Zn(nz - 1)
            Next Fa
            '変数リセットサーチ
            For Fa = 0 To 100
                ' The result goes into the lowest free slot. If none of the 101 slots is free, a
                ' limit message is shown and nothing is stored.
                If Xn(Fa).x = 1 Then GoTo 変数セット
            Next Fa
            Call MsgBoxBC("変数の数が制限を越えています(<100)。", MsgBoxStyle.OkOnly, "数式モードの変数入力中")
            Exit Sub
変数セット:
            nx = Fa
            Xn(nx) = Zn(nz - 1) 'Set the new variant
            XnSt(nx) = XnStSet(tbFormula.Text)  'Combine the formula and equal sign to the variant character string.
            Call ProcessAdd(nx)
            ' nxs keeps the order in which results were stored, and nxmax counts them.
            nxmax += 1 : nxs(nxmax) = nx

            lbIR.Text = "計算結果（次[C]で新規、[Exec]で式を見直して繰り返し）" 'New
            lbX.Text = "X" & VB.Right("0" & nx, 2)
            tbNum.Text = SjToMj_X2C(Xn(nx))
        Else
            ' When FmCheck fails, the form goes back to the formula-input state with the value and
            ' label cleared.
            lbX.Tag = "Err."
            lbX.Text = ""
            lbIR.Text = "数式の入力中"
            tbNum.Text = ""
            tbFormula.Focus()
        End If
Exit_S:
    End Sub

    '---------------------------------Formla analyzes the number of variables used formula beginning of X - final reflection to the search variables used
    Private Sub XnnInputPrepare(ByVal Formla As String, ByRef nxmax As Short, ByRef nxs() As Short)
        '
        'Formla=tbFormula.Texts-------------------------------------------------------------------

        nxmax = 0
        ' Collects the distinct two-digit variable numbers referenced in Formla into
        ' nxs(1..nxmax), in order of first appearance; nxs(0) is not used. For example, " X03 +
        ' X01 * X03" gives nxs(1) = 3, nxs(2) = 1 and nxmax = 2. Reaching 100 entries shows a
        ' limit message and stops.
        Dim Fa As Short
        Dim It As Short
        Dim It2 As Short
        '
        'top=0 case
        '---------------------------------------variant search and set
        Fa = 1
        While Fa > 0
            Fa = VB.InStr(Fa, Formla, "X")
            If Fa = 0 Then Exit While
            ' Moving one past the "X" both points Mid at the digits and makes the next InStr start
            ' after this match.
            Fa = Fa + 1
            It2 = Val(VB.Mid(Formla, Fa, 2))
            For It = 1 To nxmax
                If It2 = nxs(It) Then GoTo XnOKA
            Next
            nxmax = nxmax + 1
            If nxmax >= 100 Then
                Call MsgBoxBC("数式内の変数の数が制限を越えました（<100）。", MsgBoxStyle.OkOnly, "数式モードの変数入力準備")
                Exit Sub
            End If
            nxs(nxmax) = It2
XnOKA:

        End While
    End Sub
    '
    Private Sub FormulatingSet()
        ' Switches the memory buttons to formula-editing captions and tooltips. The lbIR text set
        ' here is the state tbFormula_MouseDown checks before allowing edits.
        lbIR.Text = "数式の入力中"
        cmbMemoReCall.Text = "A"
        cmbMemoClear.Text = "X"
        cmbMemoPlus.Text = "newX"
        tlTip.SetToolTip(cmbMemoReCall, "数式へメモリを表す記号Ａを記入") 'Put Memory symbol A to Formla
        tlTip.SetToolTip(cmbMemoClear, "数式へ変数頭記号のＸを記入") 'Put Variant symbol X to Formla
        tlTip.SetToolTip(cmbMemoPlus, "数式へ新たな変数Ｘ**を記入") ' Put New Variant X** to Formla
    End Sub
    '
    Public Function NumBox() As XGFloat
        ' Converts the number box text with MjToSj_C2X. As a side effect, XnSt(nx) of the current
        ' slot is set from lbIR's text, so callers assign the result to Xn(nx) of that same slot.
        NumBox = MjToSj_C2X(tbNum.Text) 'Number enter and set String to Read in BigReal
        XnSt(nx) = XnStSet(lbIR.Text)  ' The contents of the input (lbIR.Text) is set in the character string of I-th X variable.
    End Function
    '
    Public Sub cmbNumAdd(ByVal s As String)
        ' The first digit typed outside the "Input" state starts a new number. In "逐次計算" mode
        ' TopNum also takes a slot and adds its label to the formula; otherwise TopNum2 only
        ' clears the box.
        If lbIR.Text <> "Input" Then
            If lbMode.Text = "逐次計算" Then
                TopNum()
            Else
                TopNum2()
            End If
        End If
        tbNum.Text = tbNum.Text & s
    End Sub
    '
    Public Sub TopNum()
        ' Takes a new slot and label. When the formula ends in an operand (class 2), that token
        ' and its leading space are dropped first, so " X00 + X01" becomes " X00 + X02" (if slot 2
        ' is next free) rather than gaining a second operand.
        nx1Up()
        lbIR.Text = "Input"
        lbX.Text = "X" & VB.Right("0" & nx, 2)
        If tbFormula.Text <> "" Then
            Dim Fp As Short
            Dim Cm As String

            Fp = VB.UBound(VB.Split(tbFormula.Text, " ")) 'last number
            Cm = VB.Split(tbFormula.Text, " ")(Fp) 'last number
            If FormulaExe.FmPickUp(Cm) = 2 Then
                'last number is 2 equal
                tbFormula.Text = VB.Left(tbFormula.Text, Len(tbFormula.Text) - Len(Cm) - 1) 'last number is drop
            End If
        End If
        tbFormula.Text = tbFormula.Text & " " & lbX.Text
        tbNum.Text = ""
    End Sub
    '
    Public Sub TopNum2()
        '
        lbIR.Text = "Input"
        ' Unlike TopNum, this makes no slot or formula change; the typed number is picked up later
        ' by NumBox when a key finds the slot free.
        tbNum.Text = ""
    End Sub
    '
    Private Sub tbNum_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles tbNum.TextChanged
        'Begin Math=F,waru=J'SearchFchangeJ
        If tbNum.Tag = False Then
            ' Tag False means the text was just written by this handler itself. The flag is reset
            ' and that event is ignored, which stops the rewrite below from being reformatted
            ' again.
            tbNum.Tag = True
            Exit Sub
        Else
            Dim It As Short
            Dim Fp As short 'string length
            Dim Fa As short
            Dim Fo As String
            Dim Ca As String
            Dim Ba As String
            Dim Buf As String
            Dim Sy As String

            Buf = tbNum.Text
            Fo = Buf
            Fp = VB.Len(Fo)
            ' An emptied box needs no formatting.
            If Fp = 0 Then Exit Sub 'Push Delkey to a char

            Ba = ""
            'character refusal space={ } <- revice 2021/12/15
            For Fa = 1 To Fp
                Ca = VB.Mid(Fo, Fa, 1)
                ' Spaces and line breaks are removed first, including the group spaces this
                ' handler inserts, so each pass reformats from bare characters.
                If Ca <> " " And Ca <> vbLf And Ca <> vbCr Then Ba = Ba & Ca
            Next Fa

            'lower case E->e
            Fa = VB.InStr(1, Ba, "E")
            ' Only the first "E" is lowered.
            If Fa <> 0 Then Ba = VB.Left(Ba, Fa - 1) & "e" & VB.Mid(Ba, Fa + 1)
            'exponential seach
            Fa = VB.InStr(1, Ba, "e")
            If Fa = 1 Then
                'e head=error
                If tbNum.Text <> "" Then tbNum.Tag = False
                tbNum.Text = ""
                Exit Sub
            Else
                'e exsist
                Fo = ""
                If Fa <> 0 Then
                    Fo = VB.Mid(Ba, Fa)
                    Ba = VB.Left(Ba, Fa - 1)
                    Fa = VB.Len(Fo)
                    ' A missing exponent sign is made explicit: "e5" becomes "e+5".
                    If Fa > 1 Then
                        Ca = VB.Mid(Fo, 2, 1)
                        If Ca <> "-" And Ca <> "+" Then
                            Fo = "e+" & VB.Mid(Fo, 2)
                        End If
                    End If
                    Fa = VB.Len(Fo)
                    ' More than four characters means a three-digit exponent such as "e+123".
                    ' While typing it is cut to "e+12"; for a displayed result only a range
                    ' message is shown.
                    If Fa > 4 Then
                        If lbIR.Text = "Input" Then
                            Fo = VB.Left(Fo, 4)
                        Else
                            Call MsgBoxBC("計算結果が表示範囲外です。", MsgBoxStyle.OkOnly, "数値欄表示")
                        End If
                    End If
                End If
                'Seisuubu
                Fp = VB.Len(Ba)
                ' Warns when the mantissa exceeds Ksize1 plus three characters, but still formats
                ' it.
                If Fp > Ksize1 + 3 Then
                    Call MsgBoxBC("入力数値が表示桁数を越えています。", MsgBoxStyle.OkOnly, "数値欄表示")
                End If 'e seach and seisuu part
                Fa = VB.InStr(1, Ba, ".")
                ' Without a decimal point the whole mantissa is the integer part, and Ba becomes
                ' empty.
                If Fa = 0 Then Fa = Fp + 1 'Not Point to point maxsize
                Ca = VB.Left(Ba, Fa - 1)  'Seisuu part
                Ba = VB.Mid(Ba, Fa) 'Syousuu part
                'nondisplay when integer part is zero
                If Fa = 1 Then 'no seisuu part
                    ' Fa = 1 means the text starts with ".", so a zero integer part is supplied;
                    ' with Fa = 2, a lone "-" becomes "-0".
                    Ca = "0"
                ElseIf Fa = 2 Then 'seisuuu part one character
                    If VB.Left(Ca, 1) = "-" Then Ca = "-0" 'code"-"
                ElseIf Fa > 3 Then 'seisuu part 3 character
                    'comma section display
                    For It = Fa - 4 To 0 Step -3
                        ' Inserts a space after every third digit counted from the right:
                        ' "1234567" (Fa = 8) takes It = 4 then 1, giving "1 234 567". When It
                        ' reaches 0 a leading space appears, which the LTrim below removes.
                        Ca = VB.Left(Ca, It) & " " & VB.Mid(Ca, It + 1)
                    Next It
                End If
                Ca = VB.LTrim(Ca)
                ' Drops one leading zero from integer parts of two or more characters, so "05"
                ' becomes "5".
                If Fa > 2 And VB.Left(Ca, 1) = "0" Then Ca = VB.Mid(Ca, 2) '0201
                'Same Return Label1
                'Syousuu section display
                Fp = VB.Len(Ba)
                ' Sy starts with the point and up to three decimals, and the rest is appended in
                ' three-character steps.
                Sy = VB.Left(Ba, 4)
                If Fp > 3 Then
                    For Fa = 4 To Fp - 1 Step 3
                        Sy = Sy & VB.Mid(Ba, Fa + 1, 3)
                    Next Fa
                End If
                '
                If lbIR.Text <> "Input" Then
                    Fp = VB.Len(Sy)
                    '1-----R/hidden 0
                    Do
                        ' For results (not "Input"), trailing zeros and spaces are trimmed, so
                        ' ".500" becomes ".5". The point itself stays, and an empty Sy ends the
                        ' loop because Right then returns "".
                        Ba = VB.Right(Sy, 1)
                        If Ba = "0" Or Ba = " " Then
                            Fp = Fp - 1 : Sy = VB.Left(Sy, Fp)
                        End If
                    Loop Until Ba <> "0" And Ba <> " " '1-----
                End If

                Ba = Ca
                If Sy <> "" Then Ba = Ba & Sy
                ' The exponent part, possibly empty, always follows a single space.
                Ba = Ba & " " & Fo
                If Ba <> Buf Then
                    ' Tag goes False only when the assignment will really change the text and so
                    ' raise the event this handler must ignore.
                    If tbNum.Text <> Ba Then tbNum.Tag = False 'changed WaruA vbWakaranaeyo
                    tbNum.Text = Ba
                End If
            End If
            tbNum.Focus()
            ' Keeps the caret at the end so typing continues after the reformatted text.
            tbNum.SelectionStart = VB.Len(tbNum.Text)
        End If 'End Math=F, divided J,Search F change J
    End Sub

    Private Sub tbNum_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs) Handles tbNum.MouseDown
        ' Right-click unlocks manual editing of the number box only in the "Input" state;
        ' otherwise a notice is shown.
        If e.Button = System.Windows.Forms.MouseButtons.Right Then
            If lbIR.Text = "Input" Then
                tbNum.ReadOnly = False
            Else
                Call MsgBoxBC("「Input」時以外では右クリック無効です。", MsgBoxStyle.OkOnly, "数値欄操作")
            End If
        End If
    End Sub

    Private Sub tbFormula_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs) Handles tbFormula.MouseDown
        ' The formula box likewise unlocks only while lbIR shows "数式の入力中", the state
        ' FormulatingSet sets.
        If e.Button = System.Windows.Forms.MouseButtons.Right Then
            If lbIR.Text = "数式の入力中" Then
                tbFormula.ReadOnly = False
            Else
                Call MsgBoxBC("「数式の入力中」以外では右クリック無効です。", MsgBoxStyle.OkOnly, "数式欄操作")
            End If
        End If
    End Sub

    Private Sub 数式欄縮小()
        ' Shrinks the form by 18 pixels, which 数式欄拡大 reverses.
        Me.Height = Me.Height - 18
    End Sub

    Private Sub 数式欄拡大()
        Me.Height = Me.Height + 18
    End Sub

    Private Sub 数式欄源サイズ()
        ' Restoring the formula area's size is left to ChangeBCSize.
        ChangeBCSize()
    End Sub

    Private Sub 電卓源サイズ()
        'Formula reflesh-home position-Button source size
        Scl = 100
        ' Scl 100 is the base scale, and GeneralType runs before ChangeBCSize applies the size.
        lbSize.Text = Scl & "%"
        GeneralType()
        ChangeBCSize()
    End Sub

    Public Sub BigBigCal_Color(ByVal BCColorH As Color, ByVal FColor As Color)
        '
        ' BCColorH = back
        'FColor
        '---------------------------------------set color
        BackColor = BCColorH
        ' FColorTag records the font colour in a field, while the labels below take it directly.
        FColorTag = FColor  'set Font Color
        lbX.ForeColor = FColor
        lbIR.ForeColor = FColor
        lbDigits0.ForeColor = FColor
        lbMaker.ForeColor = FColor
        lbAngle0.ForeColor = FColor
        cbInverse.ForeColor = FColor
        lbSize0.ForeColor = FColor
        lbMode0.ForeColor = FColor
        ' With a background of exactly RGB 224, 224, 224, lbX and lbIR are overridden to RGB 0,
        ' 128, 0 regardless of FColor.
        If BCColorH = Color.FromArgb(224, 224, 224) Then
            lbX.ForeColor = Color.FromArgb(0, 128, 0)
            lbIR.ForeColor = Color.FromArgb(0, 128, 0)
        End If
    End Sub
End Class
