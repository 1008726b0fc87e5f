' Handles keyboard shortcuts on the number and formula boxes and the number-box buttons for π,
' sign change, reciprocal, degree-minute-second display and fixed/exponent conversion. These
' routines share state held in controls and arrays. lbMode.Text holds the mode, "逐次計算" or "数式計算".
' lbIR.Text holds the input-state label. lbX.Text names the current slot as "X" plus two digits.
' Xn and XnSt hold each slot's value and description, and cmbBack.Tag = "fEdit" marks formula edit
' mode. In sequential mode most buttons call nx1Up to open a new slot, then either replace the
' last token of tbFormula with the new X name or append the name. cmbDMS runs cmbFE first to turn
' exponent text into fixed form.
Partial Public Class DBigCalculator
    Inherits System.Windows.Forms.Form

#Region "--- TextBox Key Up/Down Sub Routines ---"
    ''' <summary>
    ''' Ctrl+Delete, Ctrl+P and Ctrl+R on the number box call the memory clear, add and recall
    ''' handlers directly, passing Nothing for sender and arguments. Any key combination that
    ''' includes Alt is ignored.
    ''' </summary>
    Private Sub tbNum_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles tbNum.KeyUp
        If Not e.Alt Then
            If e.Control Then   'ctrl is pressed
                If e.KeyCode = Keys.Delete Then Call cmbMemoClear_Click(Nothing, Nothing) 'CTRL+DELETE key
                If e.KeyCode = Keys.P Then Call cmbMemoPlus_Click(Nothing, Nothing) 'CTRL+P key
                If e.KeyCode = Keys.R Then Call cmbMemoReCall_Click(Nothing, Nothing) 'CTRL+R key
            End If
        End If
    End Sub
    ''' <summary>
    ''' The formula box is made read-only before each key is handled, so keystrokes cannot edit its
    ''' text. The only exception here is Back or Delete in formula mode while the "fEdit" tag is
    ''' set, which unlock the box so the key can delete text.
    ''' </summary>
    Private Sub tbFormula_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles tbFormula.KeyDown
        If Not e.Alt Then
            If lbMode.Text = "逐次計算" Then
                tbFormula.ReadOnly = True
            Else
                tbFormula.ReadOnly = True
                If cmbBack.Tag = "fEdit" Then
                    If e.KeyCode = Keys.Back Or e.KeyCode = Keys.Delete Then tbFormula.ReadOnly = False 'BACK or DELETE key
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' In formula mode, while the formula is being entered and edit mode is off, each typed
    ''' character is turned into a click on the matching calculator button instead of being typed
    ''' into the box.
    ''' </summary>
    Private Sub tbFormula_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles tbFormula.KeyPress
        Dim lCBnum, code As Short
        code = Asc(e.KeyChar)
        If lbMode.Text = "数式計算" And lbIR.Text = "数式の入力中" Then
            If Not (cmbBack.Tag = "fEdit") Then
                ' Codes 33 to 122 cover the printable characters from "!" to "z". Other keys,
                ' including space, are not mapped.
                If code >= 33 And code <= 122 Then
                    If code >= 97 Then ' a-z key
                        ' Lowercase letters are shifted by 32 to their uppercase codes, for
                        ' example "a" (97) becomes "A" (65), so both cases reach the same button.
                        code = code - 32
                    End If
                    ' CharCToCBtn gives a negative index when no button matches, and the character
                    ' is then dropped.
                    lCBnum = CharCToCBtn(code)
                    If lCBnum >= 0 Then
                        Call CBtnCls(lCBnum).m_CmdBtn_Click(Nothing, Nothing)
                    End If
                End If
            Else
                ' In edit mode the box is unlocked, so the key is typed normally rather than
                ' mapped to a button.
                tbFormula.ReadOnly = False
            End If
        End If
    End Sub
    ''' <summary>
    ''' Shift+Ctrl+Enter (or the Separator key) switches formula edit mode on and off. This works
    ''' only outside sequential mode and without Alt.
    ''' </summary>
    Private Sub tbFormula_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles tbFormula.KeyUp
        Dim i As Short
        If Not lbMode.Text = "逐次計算" Then
            If Not e.Alt Then
                If e.Shift And e.Control And (e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Separator) Then  'shift + ctlr + Enter key
                    If cmbBack.Tag = "fEdit" Then
                        ' Leaving edit mode clears the tag and restores the default window colour,
                        ' which turns button shortcuts back on.
                        cmbBack.Tag = ""
                        tbFormula.BackColor = Color.FromKnownColor(KnownColor.Window)
                    Else
                        ' Edit mode is offered only while the formula is being entered, and only
                        ' after the user confirms the dialog.
                        If lbIR.Text = "数式の入力中" Then
                            i = MsgBoxBC("数式欄のエディトモードへ移行します。" & vbLf & _
                            "キー入力のみ有効です。" & vbLf & _
                            "また、電卓ボタンショートカット機能は利用できません。" & vbLf & _
                            "このモードから抜け出るには、再度Shift+Ctrl+Enterキーを押します。", MsgBoxStyle.YesNo, "数式欄エディトモード")
                            ' Edit mode is entered only when the dialog returns Yes. Any other
                            ' answer leaves the tag and colour unchanged.
                            If i = MsgBoxResult.Yes Then
                                ' The tag is the flag read by the KeyDown, KeyPress and DMS
                                ' handlers. The tinted background shows the user that edit mode is
                                ' active.
                                cmbBack.Tag = "fEdit"
                                tbFormula.BackColor = Color.FromArgb(176, 248, 248)
                                ' Focus moves to the number box and straight back to the formula
                                ' box.
                                tbNum.Focus() : tbFormula.Focus()
                            End If
                        End If
                    End If
                ElseIf Not cmbBack.Tag = "fEdit" Then
                    ' Outside edit mode, Ctrl+X, Ctrl+N and Ctrl+A in the formula box give the
                    ' same memory clear, add and recall actions as Ctrl+Delete, P and R in the
                    ' number box.
                    If e.Control Then   'ctrl is pressed
                        If e.KeyCode = Keys.X Then Call cmbMemoClear_Click(Nothing, Nothing) 'CTRL+X key
                        If e.KeyCode = Keys.N Then Call cmbMemoPlus_Click(Nothing, Nothing) 'CTRL+N key
                        If e.KeyCode = Keys.A Then Call cmbMemoReCall_Click(Nothing, Nothing) 'CTRL+A key
                    End If
                End If
            End If
        End If
    End Sub
#End Region
#Region "--- Number Box Sub Routines ---"
    'Pai Button Click
    Private Sub cmbNumPai()
        ' Xnum is created with Nsize digits and receives π from Functs.
        Dim Xnum As XGFloat = New XGFloat(Nsize)
        Dim ix As Integer
        Dim ia As Short
        ' When the state label starts with "Input", the current slot is overwritten. Otherwise
        ' nx1Up advances nx and lbX becomes "X" plus the last two characters of "0" & nx, for
        ' example nx = 7 gives "X07" and nx = 12 gives "X12".
        If Strings.Left(lbIR.Text, 5) = "Input" Then
        Else
            Call nx1Up() : lbX.Text = "X" & Strings.Right("0" & CStr(nx), 2) 'Add X Index
        End If
        lbIR.Text = "=  Pai"
        ' The last space-separated token of the formula decides whether the new X name replaces
        ' that token or is appended after it.
        ix = UBound(Split(tbFormula.Text, " "))
        If ix = -1 Then
            tbFormula.Text = " " & lbX.Text
        Else
            Dim tgtXa As String = Split(tbFormula.Text, " ")(ix)
            ' When FmPickUp returns 2 for the last token, Replace swaps every occurrence of that
            ' token text in the formula for the X name. Any other result appends the X name after
            ' a space.
            If FmPickUp(tgtXa) = 2 Then
                tbFormula.Text = Replace(tbFormula.Text, tgtXa, lbX.Text)
            Else
                tbFormula.Text = tbFormula.Text & " " & lbX.Text
            End If
        End If
        ' Functs returns -1 on failure. The label and formula have already been updated by that
        ' point, but no slot is written.
        ia = Functs("Pai", Xnum, Xnum, Xnum)
        If ia = -1 Then
            MsgBoxBC("πの計算が正常に行われませんでした。", MsgBoxStyle.OkOnly, "πの計算") : Exit Sub
        Else
            ' The slot index is read back from the last two characters of lbX, for example "X07"
            ' gives 7.
            ix = Val(Strings.Right(lbX.Text, 2))
            Xn(ix) = Xnum : XnSt(ix) = "Pai" : tbNum.Text = SjToMj_X2C(Xnum)
        End If
    End Sub
    Public Sub cmbNumPM() '<----
        Dim i, isStr As Short
        ' Nothing is done while the number box shows the not-a-valid-value text "正常値でない".
        If InStr(1, tbNum.Text, "正常値でない") = 0 Then '<====
            ' A value shown in degree-minute-second form, marked by "ﾟ", cannot change sign.
            If InStr(1, tbNum.Text, "ﾟ") <> 0 Then
                MsgBoxBC("度分秒表示の符号逆転はできません", MsgBoxStyle.OkOnly, "符号逆転") : Exit Sub
            End If
            If Strings.Right(lbIR.Text, 17) = ": Recalled Memo.X" Then
                MsgBoxBC("呼び出したX付変数は符号を逆転して入力できません。" & vbLf & _
                         "いったん、メモリへ入れ、それを呼び出して符号を逆転して下さい。", MsgBoxStyle.OkOnly, "符号逆転") : Exit Sub
            End If
            ' isStr is the position of "e" in the number text. When the text is a fresh entry in
            ' exponent form, the exponent sign is flipped instead of the number's sign.
            isStr = InStr(1, tbNum.Text, "e")
            If lbMode.Text = "逐次計算" Then
                ' In sequential mode, nothing is done while the label reads "Next Input".
                If Not lbIR.Text = "Next Input" Then '<----
                    If isStr = 0 Or lbIR.Text <> "Input" Then
                        ' When no number is being typed, the displayed value becomes the negation
                        ' of a new slot. nx1Up runs first, then the label takes the old X name and
                        ' lbX takes the new one. For example, from X03 the label becomes "= - X03"
                        ' and lbX becomes "X04".
                        If Strings.Left(lbIR.Text, 5) <> "Input" Then
                            i = Val(Strings.Right(lbX.Text, 2)) '0-based
                            ' A slot whose x field is 1 is first rebuilt from the displayed text,
                            ' together with its description, before a new slot is opened.
                            If Xn(i).x = 1 Then
                                Xn(i) = MjToSj_C2X(tbNum.Text)
                                XnSt(i) = XnStSet(lbIR.Text) 'XnSt <======
                            End If
                            Call nx1Up() : lbIR.Text = "= - " & lbX.Text : lbX.Text = "X" & Strings.Right("0" & CStr(nx), 2) 'Add X Index
                            i = UBound(Split(tbFormula.Text, " "))
                            Dim tgtXa As String = Split(tbFormula.Text, " ")(i)
                            If FmPickUp(tgtXa) = 2 Then
                                tbFormula.Text = Replace(tbFormula.Text, tgtXa, lbX.Text)
                            Else
                                tbFormula.Text = tbFormula.Text & " " & lbX.Text
                            End If
                        End If
                        ' The displayed sign is changed by removing a leading "-" or adding one.
                        If Strings.Left(tbNum.Text, 1) = "-" Then
                            tbNum.Text = Mid(tbNum.Text, 2)
                        Else
                            tbNum.Text = "-" & tbNum.Text
                        End If
                        i = Val(Strings.Right(lbX.Text, 2))
                        If Xn(i).x = 0 Then Xn(i).s = -Xn(i).s 'Except of "Xd1=1.-Cnst", "Cnst-Xd2", "Auto"
                        XnSt(i) = XnStSet(lbIR.Text) 'XnSt <=================================================
                    Else
                        ' The character after "e" is replaced by the opposite sign, for example
                        ' "2.0e+5" becomes "2.0e-5". Mid from isStr+2 skips the old sign
                        ' character.
                        If Mid(tbNum.Text, isStr + 1, 1) = "-" Then
                            tbNum.Text = Strings.Left(tbNum.Text, isStr) & "+" & Mid(tbNum.Text, isStr + 2)
                        Else
                            tbNum.Text = Strings.Left(tbNum.Text, isStr) & "-" & Mid(tbNum.Text, isStr + 2)
                        End If
                    End If
                End If
            ElseIf Strings.Left(lbIR.Text, 5) = "Input" Or Strings.Left(lbIR.Text, 15) = " Recalled Memo." Then
                If isStr = 0 Or Strings.Left(lbIR.Text, 15) = " Recalled Memo." Then
                    If Strings.Left(tbNum.Text, 1) = "-" Then
                        tbNum.Text = Mid(tbNum.Text, 2)
                    Else
                        tbNum.Text = "-" & tbNum.Text
                    End If
                    i = Val(Strings.Right(lbX.Text, 2))
                    If Xn(i).x = 0 Then
                        Xn(i).s = -Xn(i).s 'Except of "Xd1=1.-Cnst", "Cnst-Xd2", "Auto"
                        ' For a recalled memo, "(+/-)" is added to the label, so the slot
                        ' description built by XnStSet records the sign change.
                        If Strings.Left(lbIR.Text, 5) <> "Input" Then lbIR.Text = lbIR.Text & "(+/-)"
                        XnSt(i) = XnStSet(lbIR.Text) 'XnSt <===================================
                    End If
                Else 'Exponential Notation
                    If Mid(tbNum.Text, isStr + 1, 1) = "-" Then
                        tbNum.Text = Strings.Left(tbNum.Text, isStr) & "+" & Mid(tbNum.Text, isStr + 2)
                    Else
                        tbNum.Text = Strings.Left(tbNum.Text, isStr) & "-" & Mid(tbNum.Text, isStr + 2)
                    End If
                End If
            ElseIf lbIR.Text = "数式の入力中" Then
                '001 ---------------------------- case "e+67.", "e-5."
                isStr = Len(tbFormula.Text) - 1
                If Strings.Right(tbFormula.Text, 2) = "e+" Then
                    tbFormula.Text = Mid(tbFormula.Text, 1, isStr) & "-"
                ElseIf Strings.Right(tbFormula.Text, 2) = "e-" Then
                    tbFormula.Text = Mid(tbFormula.Text, 1, isStr) & "+"
                End If
            End If
        End If
    End Sub
    Public Sub cmbNum1Byx()
        Dim i, ix As Short
        Dim xnum As XGFloat = New XGFloat(Nsize), tgtNum As XGFloat = New XGFloat(Nsize)
        ' The reciprocal needs a non-empty formula, a valid value and no degree display, and is
        ' skipped while the label reads "Next Input".
        If Not lbIR.Text = "Next Input" Then '<---0; << Next Input X_n Label >>
            If InStr(1, tbNum.Text, "正常値でない") = 0 Then '<===
                If tbFormula.Text <> "" Then
                    If InStr(1, tbNum.Text, "ﾟ") = 0 Then
                        If Strings.Right(lbIR.Text, 17) = ": Recalled Memo.X" Then
                            MsgBoxBC("呼び出したX付変数は逆数をとって入力できません。" & vbLf & _
                                     "いったん、メモリへ入れ、それを呼び出して逆数をとって下さい。", MsgBoxStyle.OkOnly, "逆数") : Exit Sub
                        Else
                            ' The operand is parsed from the displayed text. The stored slot value
                            ' is used instead when its x field is 0 and the label is not exactly
                            ' "Input".
                            tgtNum = MjToSj_C2X(tbNum.Text)
                            ix = Val(Strings.Right(lbX.Text, 2))
                            If Xn(ix).x = 0 And lbIR.Text <> "Input" Then
                                tgtNum = Xn(ix)
                            End If
                            ' A sign field of 0 marks zero, which has no reciprocal.
                            If tgtNum.s = 0 Then
                                MsgBoxBC("ゼロの逆数はとれません。", MsgBoxStyle.OkOnly, "逆数の計算") : Exit Sub
                            Else
                                If lbMode.Text = "逐次計算" Then
                                    ' ReSet makes Xnum equal to 1 with the operand's size, so the
                                    ' "/" call gives Xnum = 1 / tgtNum.
                                    Xnum.ReSet(tgtNum.n, 1, 0, 1.0#)
                                    i = Functs("/", Xnum, tgtNum, Xnum) 'Xnum=1/tgtNum
                                    If i = -1 Then
                                        MsgBoxBC("逆数の計算が正常に行われませんでした。", MsgBoxStyle.OkOnly, "逆数の計算") : Exit Sub
                                    End If
                                    ' This uses the same new-slot pattern as the sign change. A
                                    ' slot flagged x = 1 first stores the operand, then the new
                                    ' slot is labelled "= 1 / Xnn". For a number being typed, the
                                    ' label gains "(1/x)" instead.
                                    If Not Strings.Left(lbIR.Text, 5) = "Input" Then '0; << NEW INPUT ON X_i OR FIRST INPUT >>
                                        If Xn(ix).x = 1 Then
                                            Xn(ix) = tgtNum : XnSt(ix) = XnStSet(lbIR.Text) 'XnSt <----
                                        End If : Call nx1Up() : lbIR.Text = "= 1 / " & lbX.Text : lbX.Text = "X" & Strings.Right("0" & CStr(nx), 2) 'Add X Index
                                    Else
                                        lbIR.Text = lbIR.Text & "(1/x)" '<---
                                    End If
                                    i = UBound(Split(tbFormula.Text, " "))
                                    Dim tgtXa As String = Split(tbFormula.Text, " ")(i)
                                    If FmPickUp(tgtXa) = 2 Then
                                        tbFormula.Text = Replace(tbFormula.Text, tgtXa, lbX.Text)
                                    Else
                                        tbFormula.Text = tbFormula.Text & " " & lbX.Text
                                    End If
                                    ' The index is read again after nx1Up, so the result goes into
                                    ' the new slot rather than the operand's slot.
                                    ix = Val(Strings.Right(lbX.Text, 2))
                                    Xn(ix) = Xnum : XnSt(ix) = XnStSet(lbIR.Text) 'XnSt <----
                                ElseIf Strings.Left(lbIR.Text, 5) = "Input" Or Strings.Left(lbIR.Text, 15) = " Recalled Memo." Then
                                    Xnum.ReSet(tgtNum.n, 1, 0, 1.0#)
                                    i = Functs("/", Xnum, tgtNum, Xnum) 'Xnum=1/tgtNum
                                    If i = -1 Then
                                        MsgBoxBC("逆数の計算が正常に行われませんでした。", MsgBoxStyle.OkOnly, "逆数の計算") : Exit Sub
                                    End If
                                    lbIR.Text = lbIR.Text & "(1/x)" '<---
                                    Xn(ix) = Xnum : XnSt(ix) = XnStSet(lbIR.Text) 'XnSt <----
                                Else
                                    Exit Sub
                                End If
                                tbNum.Text = SjToMj_X2C(Xnum)
                            End If
                        End If
                    Else
                        MsgBoxBC("度分秒表示のときは逆数をとれません", MsgBoxStyle.OkOnly, "逆数")
                    End If
                End If
            End If
        End If
    End Sub
    Private Sub cmbDMS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbDMS.Click
        Dim i, com As Short
        Dim tgtstr, ms, ss As String
        Dim j1 As Double
        Dim Dnum As XGFloat = New XGFloat(Nsize), tgtDnum As XGFloat = New XGFloat(Nsize), XDMS As XGFloat = New XGFloat(Nsize)
        ' Nothing is done while cmbBack.Tag ends in "Edit". In formula mode the conversion is
        ' allowed only when the label starts with the result text "計算結果".
        If Not (Strings.Right(cmbBack.Tag, 4) = "Edit") Then '<---
            tgtstr = tbNum.Text
            If Not (lbMode.Text = "数式計算" And Not Strings.Left(lbIR.Text, 4) = "計算結果") Then '<---
                If InStr(1, tgtstr, "正常値でない") = 0 Then '<===
                    If Not tgtstr = "" Then
                        ' Text already in DMS form is turned back into a decimal from the slot
                        ' value, and " [DMS]" is removed from the label, so the button switches
                        ' between the two displays.
                        If Not InStr(1, tgtstr, "ﾟ") = 0 Then
                            i = Val(Strings.Right(lbX.Text, 2))
                            tbNum.Text = SjToMj_X2C(Xn(i))
                            lbIR.Text = Replace(lbIR.Text, " [DMS]", "")
                        Else
                            ' Exponent text is first expanded to fixed form by cmbFE. If an "e"
                            ' remains, the value was outside cmbFE's range and the conversion
                            ' stops.
                            If Not InStr(1, tgtstr, "e") = 0 Then
                                Call cmbFE_Click(Nothing, Nothing) : tgtstr = tbNum.Text
                                If Not InStr(1, tgtstr, "e") = 0 Then
                                    MsgBoxBC("絶対値が範囲外のため度分秒への変換ができません", MsgBoxStyle.OkOnly, "度分秒への変換") : Exit Sub
                                End If
                            End If
                            ' The text is split at the decimal point. A whole number gets ".0", so
                            ' the fraction becomes "0.0".
                            com = InStr(1, tgtstr, ".")
                            If com = 0 Then
                                com = Len(tgtstr) + 1 : tgtstr = tgtstr & ".0"
                            End If
                            ' The fraction is multiplied by 60 to give minutes, whose whole part
                            ' is taken with Fix. The remainder is multiplied by 60 again to give
                            ' seconds. For example, 12.5 gives 0.5 * 60 = 30 minutes and 0
                            ' seconds.
                            Dnum = MjToSj_C2X("0." & Mid(tgtstr, com + 1)) 'ddd.ddd ---> 0.ddd
                            tgtstr = Strings.Left(tgtstr, com - 1)
                            tgtDnum.ReSet(Nsize, 1, 0, 60.0#) 'tgtDnum = 60
                            i = Functs("*", Dnum, tgtDnum, Dnum) 'Dnum = Dnum * tgtDnum
                            j1 = Fix(Dnum.m(0) * 10.0# ^ Dnum.e)
                            ' Str puts a leading space before a positive number, so the minutes
                            ' appear as " 30" in the result.
                            ms = Str(j1)
                            XDMS.ReSet(Nsize, 1, 0, j1) 'XDMS = j1
                            i = Functs("-", Dnum, XDMS, Dnum) 'Dnum = Dnum - XDMS
                            i = Functs("*", Dnum, tgtDnum, Dnum) 'Dnum = Dnum * tgtDnum
                            ss = SjToMj_X2C(Dnum)
                            com = Len(ss)
                            ' Trailing zeros are removed from the seconds text, for example
                            ' "15.500" becomes "15.5".
                            Do Until Not Strings.Right(ss, 1) = "0"
                                com = com - 1
                                ss = Strings.Left(ss, com)
                            Loop
                            ' The display takes the form degrees, "ﾟ_", minutes, "'_", seconds.
                            tgtstr = tgtstr & "ﾟ_" & ms & "'_" & ss
                            i = Val(Strings.Right(lbX.Text, 2))
                            ' For a slot flagged x = 1 or a fresh entry, the slot is first filled
                            ' from the number box, so the reverse conversion at the "ﾟ" branch can
                            ' restore the value.
                            If Xn(i).x = 1 Or lbIR.Text = "Input" Then Xn(i) = NumBox()
                            ' A False tag lets tbNum_TextChanged pass this text without regrouping
                            ' its digits as a number.
                            tbNum.Tag = False
                            tbNum.Text = tgtstr
                            lbIR.Text = lbIR.Text & " [DMS]"
                        End If
                    End If
                End If
            End If
        End If
    End Sub
    Private Sub cmbFE_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbFE.Click 'FEボタン
        Dim i, j, k, pwa As Short
        Dim vNum As Long
        Dim tgtstr, xstr, ch As String
        tgtstr = tbNum.Text
        If InStr(1, tgtstr, "正常値でない") = 0 Then '<===
            If InStr(1, tgtstr, "ﾟ") = 0 Then
                If Not (lbMode.Text = "数式計算" And Not Strings.Left(lbIR.Text, 4) = "計算結果") Then
                    ' Spaces and line breaks are removed first, so digit grouping in the display
                    ' does not affect the positions counted below.
                    j = Len(tgtstr) : xstr = tgtstr : tgtstr = ""
                    For i = 1 To j
                        ch = Mid(xstr, i, 1)
                        If (Not (ch = " ")) And (Not (ch = vbCr)) And (Not (ch = vbLf)) Then
                            tgtstr = tgtstr & ch
                        End If
                    Next i
                    If Not tgtstr = "" Then
                        j = InStr(1, tgtstr, "e")
                        ' k is the index of the first digit, which is 2 when a minus sign leads
                        ' the text.
                        k = 1 : If Strings.Left(tgtstr, 1) = "-" Then k = 2 'Sign char location
                        ' Fixed to exponent form: the point is removed and j counts the digits
                        ' before it. Each leading zero removed lowers j by one, and trailing zeros
                        ' are then removed. For example, "123.45" becomes "1.2345e2", and "0.05"
                        ' reduces to "5" with j = -1 and becomes "5.e-2".
                        If j = 0 Then   'tgtstr does not include "exx".
                            pwa = InStr(1, tgtstr, ".")
                            tgtstr = Replace(tgtstr, ".", "")
                            j = Len(tgtstr)
                            If pwa <> 0 Then j = pwa - 1
                            Do Until Not Mid(tgtstr, k, 1) = "0"
                                tgtstr = Strings.Left(tgtstr, k - 1) & Mid(tgtstr, k + 1) 'mmm.nnn --> .mmmnnn (Dca, Dcb are alllowed)
                                j = j - 1
                            Loop
                            i = Len(tgtstr)
                            Do Until Not Strings.Right(tgtstr, 1) = "0"
                                i = i - 1
                                tgtstr = Strings.Left(tgtstr, i)
                            Loop
                            ' A text made only of zeros is reduced to nothing here, and the
                            ' display stays as it was.
                            If Len(tgtstr) < k Then Exit Sub 'Zero has no exponent form; nothing is done.
                            tgtstr = Strings.Left(tgtstr, k) & "." & Mid(tgtstr, k + 1) & "e" & CStr(j - k)
                            tbNum.Text = tgtstr
                            Exit Sub
                        Else
                            ' Exponent to fixed form: vNum is the exponent and the mantissa loses
                            ' its point. pwa counts the digits before the old point, and j counts
                            ' all digits.
                            vNum = Val(Mid(tgtstr, j + 1))
                            tgtstr = Strings.Left(tgtstr, j - 1) : j = Len(tgtstr)
                            pwa = InStr(1, tgtstr, ".")
                            If pwa = 0 Then
                                pwa = j   'x' ---> x.'
                            Else
                                tgtstr = Replace(tgtstr, ".", "")
                                pwa = pwa - 1
                                j = j - 1
                            End If
                            ' The conversion runs only when both the integer digits after shifting
                            ' and the fraction digits left after shifting fit within Ksize1 + 1.
                            ' Otherwise the text keeps its "e", which cmbDMS then treats as out of
                            ' range.
                            If (pwa + vNum <= (Ksize1 + 1)) And ((j - pwa) - vNum <= (Ksize1 + 1)) Then
                                If vNum <= 0 Then
                                    ' For a zero or negative exponent, j is the number of zeros
                                    ' needed after "0.". For example, "5.e-2" gives j = 2 - 1 + 1
                                    ' - 1 = 1 and becomes "0.05". When j is negative, the point is
                                    ' moved inside the digits instead.
                                    j = -vNum - pwa + k - 1
                                    If j >= 0 Then
                                        tgtstr = Strings.Left(tgtstr, k - 1) & "0." & New String("0"c, j) & Mid(tgtstr, k)
                                    Else
                                        tgtstr = Strings.Left(tgtstr, pwa + vNum) & "." & Mid(tgtstr, pwa + vNum + 1) 'zzzyyy.xxx
                                    End If
                                Else '0 < vNum
                                    ' For a positive exponent, j is the number of zeros to add
                                    ' before the trailing point. For example, "1.2345e2" gives j =
                                    ' 2 - 5 + 1 = -2, so the point goes after three digits, giving
                                    ' "123.45".
                                    j = vNum - j + pwa
                                    If j >= 0 Then
                                        tgtstr = tgtstr & New String("0"c, j) & "." 'mmmnn'0000x.'
                                    Else
                                        tgtstr = Strings.Left(tgtstr, pwa + vNum) & "." & Mid(tgtstr, pwa + vNum + 1)
                                    End If
                                End If
                                tbNum.Text = tgtstr
                                Exit Sub
                            Else
                                Exit Sub            'Nothig is done.
                            End If
                        End If
                    End If
                End If
            End If
        End If
        Exit Sub 'Nothing is done.
    End Sub
#End Region
End Class
