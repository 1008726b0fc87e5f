' Handles the calculator form's user actions: it formats numbers for the history table, runs the
' clear, back-space and clear-entry buttons, routes keypad and keyboard input, and drives the
' memory buttons. Behaviour depends on lbMode.Text, which is sequential ("逐次計算") or formula
' ("数式計算"), and on the state text in lbIR.Text, such as "Input", "数式の入力中", " Recalled Memo." or
' "計算結果". The handlers share the Xn variable array, the lbP history table with its counter NlbP,
' the formula-variable cursor nx/nx2/nxs/nxmax and the memory MemoAE(0). Form-level KeyDown makes
' the text boxes read-only, and KeyUp clears that and dispatches the key, forwarding it to the
' text-box handlers when they lack focus.
Partial Public Class DBigCalculator
    Inherits Form

#Region "計算の準備"

    '数値の出力文字列を作る-------------------------------------------------------------------------------------------------------
    Private Sub ProcessValue(ByRef a As XGFloat, ByRef st As String, ByRef es As String)
        ' 入力：XGfloat　数
        ' 出力：st　stは文字列の数、es　esはゼロ以外のとき指数を表現する。
        Dim xle As Short
        ' a is ByRef, so the carries below also change the caller's variable. The mantissa is kept
        ' as three 10-digit parts, m(0) to m(2).
        Dim xe As Integer

        xe = a.e
        ' If the lowest part is exactly 9999999999 it is dropped and 1 is carried into m(1); any
        ' overflow of m(1) then carries into m(0).
        If a.m(2) = 9999999999.0# Then
            a.m(2) = 0.0#
            a.m(1) = a.m(1) + 1.0#
        End If
        If a.m(1) > 9999999999.0# Then
            a.m(0) = a.m(0) + Fix(a.m(1) / 1.0E+10)
            a.m(1) = 0.0#
        End If
        ' A zero mantissa prints as "0.", but xe keeps a.e, so an exponent suffix is still
        ' produced when a.e is not zero.
        If a.m(0) + a.m(1) + a.m(2) = 0.0# Then
            st = "0."
        Else
            ' xle remembers how many digits m(0) has; m(1) and m(2) are left-padded to 10 digits
            ' each so that the string is one contiguous digit run.
            st = Trim$(Str$(a.m(0)))
            xle = Len(st)
            st = st & Trim$(Strings.Right("0000000000" & Trim$(Str$(a.m(1))), 10) & Strings.Right("0000000000" & Trim$(Str$(a.m(2))), 10))
            ' For a small negative exponent the point is placed inside the digits; otherwise one
            ' digit is kept before the point. Example: m(0)=123, m(1)=4500000000, m(2)=0, e=-1
            ' gives xle=2, xe=0 and "12.345". With e=5 it gives xe=7 and "1.2345", es "e+7".
            If xe <= 0 And xe > -10 And xle + xe > 0 Then
                xle = xle + xe
                xe = 0
            Else
                xe = xe + xle - 1
                xle = 1
            End If
            st = Strings.Left(st, xle) & "." & Mid$(st, xle + 1)
            If a.s < 0 Then st = "-" & st
            ' Trailing zeros are trimmed, so a whole number keeps its point (e.g. "5.").
            Do While Strings.Right(st, 1) = "0"
                st = Strings.Left(st, Len(st) - 1)
            Loop
        End If

        xle = Len(st)
        ' The result is cut, not rounded, to 15 characters, a count that includes the sign and the
        ' point.
        If xle > 15 Then st = Strings.Left(st, 15)

        ' Str$ already puts a "-" on a negative exponent, so only positive ones get an explicit
        ' "+". A zero exponent, or one at or below -2100000000, gives an empty suffix.
        If xe > 0 Then
            es = "e+" & Trim$(Str$(xe))
        ElseIf xe < 0 And xe > -2100000000 Then
            es = "e" & Trim$(Str$(xe))
        Else
            es = ""
        End If
    End Sub


    '基本のサプルーチン-----------------------------------------------------------------------------------------------------------------------------------------

    Private Sub ProcessAdd(ByVal nx As Short)
        Dim ltme As String = ""
        Dim lbPlef As String = ""

        ' Appends variable nx to the 100-row history lbP. Its columns are the name, the mantissa
        ' text, the exponent text and XnSt(nx). A row is written first and only then is it decided
        ' whether the counter moves on.
        ProcessValue(Xn(nx), lbPlef, ltme)
        ' For example, nx=5 gives "X05".
        lbP(NlbP, 0) = "X" & Strings.Right("0" & Trim$(Str$(nx)), 2)   '記入２文字にする.
        lbP(NlbP, 1) = lbPlef
        lbP(NlbP, 2) = ltme
        lbP(NlbP, 3) = XnSt(nx)
        ' Row 99 wraps the counter to 0, so the oldest rows are overwritten next. Row 0 has no
        ' predecessor and always advances. A row equal to the one before keeps NlbP, so the next
        ' call overwrites it and consecutive duplicates are not kept.
        If NlbP = 99 Then
            NlbP = 0
        ElseIf NlbP = 0 Then
            NlbP = 1
        ElseIf lbP(NlbP, 0) = lbP(NlbP - 1, 0) And lbP(NlbP, 1) = lbP(NlbP - 1, 1) And lbP(NlbP, 2) = lbP(NlbP - 1, 2) And lbP(NlbP, 3) = lbP(NlbP - 1, 3) Then
            Return
        Else
            NlbP += 1S
        End If
    End Sub

#End Region

#Region "メインメニュー"

    ' メイメニュー　について-----------------------------------------------------------------------------------------------------------------------------
    Private Sub ヘルプの表示ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ヘルプの表示ToolStripMenuItem.Click
        HelpOpen()
    End Sub

    Private Sub バージョン情報ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles バージョン情報ToolStripMenuItem.Click
        VersionInfo()
    End Sub

#End Region

#Region "アクション"

    Private Sub cmbClear_Click(sender As Object, e As EventArgs) Handles cmbClear.Click
        '全て消去ボタン
        nx = -1
        ' All 201 variables are reset, and x=1 marks them as holding no entered value; the formula
        ' input path tests exactly that flag before offering a recall.
        For n As Short = 0 To 200
            Xn(n).ReSet(Nsize, 0, 0, 0.0#)
            Xn(n).x = 1
        Next

        tbNum.Text = ""
        tbFormula.Text = ""

        ' The mode decides the prompt text: sequential mode asks for a value, formula mode goes
        ' back to formula editing through FormulatingSet.
        If lbMode.Text = "逐次計算" Then
            lbIR.Text = "（入力値　または　計算結果）"
            lbX.Text = "数値"
        Else
            lbX.Text = ""
            lbIR.Text = "数式の入力中"
            Call FormulatingSet()
        End If
        cbInverse.Checked = False
        ' Empties the whole history and restarts it at row 0.
        NlbP = 0
        For ni As Short = 0 To 99
            For nj As Short = 0 To 3
                lbP(ni, nj) = ""
            Next nj
        Next ni

        ' Clearing the tag ends the edit state; while cmbBack.Tag ends in "Edit", the action
        ' handlers in this class return at once.
        cmbBack.Tag = ""
        tbFormula.BackColor = Color.FromKnownColor(KnownColor.Window)

        If lbMode.Text = "逐次計算" Then Call tbNum.Focus()
        If lbMode.Text = "数式計算" Then Call tbFormula.Focus()
    End Sub

    Private Sub cmbClearEntry_Click(sender As Object, e As EventArgs) Handles cmbClearEntry.Click
        '逐次計算で入力値を消去する
        If Strings.Right(cmbBack.Tag, 4) = "Edit" Then Return

        ' A selection means the user may expect a partial delete, but this key always clears the
        ' whole formula, so the user is asked to confirm.
        If tbFormula.SelectionLength <> 0 And lbIR.Text = "数式の入力中" Then
            ' Cancel abandons the clear.
            If MsgBoxBC("CEボタン（Delキー）は入力値全体を消去します。" & vbLf &
                        "部分的に消去する場合は入力エディトモードに入ってから行って下さい。" & vbLf &
                        "入力値全体を消去していいですか。", MsgBoxStyle.OkCancel, "入力値の消去") = MsgBoxResult.Cancel Then
                Return
            End If
        End If

        If lbMode.Text = "逐次計算" Then
            ' In sequential mode only a number being typed can be cleared.
            If lbIR.Text <> "Input" Then Return
            tbNum.Text = ""
        Else
            If lbIR.Text = "数式の入力中" Then
                tbFormula.Text = ""
                Return
            End If

            ' During variable input, setting the state to "Input" makes the next execute step
            ' store the typed value through NumBox instead of keeping a recalled one.
            If Strings.Left(lbIR.Text, 5) <> "Input" And Strings.Left(lbIR.Text, 15) <> " Recalled Memo." Then Return
            lbIR.Text = "Input"
            tbNum.Text = ""
        End If
    End Sub

    Private Sub cmbBack_Click(sender As Object, e As EventArgs) Handles cmbBack.Click
        'BACK SPACE

        If Strings.Right(cmbBack.Tag, 4) = "Edit" Then Return
        If lbIR.Text = "Input" Then 'Bachコマンドは入力時のみONである

            Dim xe As String = RTrim$(tbNum.Text)

            ' When the display holds this message text instead of a number, there is nothing to
            ' shorten.
            If InStr(1, xe, "表示できません") <> 0 Then Return
            '最終一文字どけるだけの事であるが桁の整合は取らない
            Dim xlen As Short = Len(xe)
            If xlen = 0 Then Return

            tbNum.Text = Strings.Left(xe, xlen - 1)
        ElseIf lbIR.Text = "数式の入力中" Then

            Dim xe As String = RTrim$(tbFormula.Text)
            Dim xlen As Short = Len(xe)
            If xlen = 0 Then Return

            ' In formula entry the last character is removed and the caret is kept at the end of
            ' the formula.
            tbFormula.Text = Strings.Left(xe, xlen - 1)
            tbFormula.Focus()
            tbFormula.SelectionStart = Len(tbFormula.Text)
            tbFormula.ScrollToCaret()
        End If
    End Sub

    Public Sub CmdBtn_Control(ByVal CtbChar As String, ByVal CtbAct As String)
        '上からcmbNumPAI,cmbNumPM,cmbNum1Byx,cmbNumAdd（数字テンキー）,cmbCalce（逆関数の実行）,cmbCal1,cmbCal2のコマンドの RunAction 'に .'入っています
        '逐次計算のボタン処理

        If Strings.Right(cmbBack.Tag, 4) = "Edit" Then Return

        ' CtbAct selects the action: "n1" adds a character, "nPai", "nPM" and "n1Byx" are special
        ' keys, and the prefixes "c2", "c1" and "ce" go to the calculation routines.
        If lbMode.Text = "逐次計算" Then
            If CtbAct = "n1" Then
                ' And binds tighter than Or, so a second point is refused only while lbIR is
                ' "Input", but a second "e" is refused in any state.
                If lbIR.Text = "Input" And
                    CtbChar = "." And InStr(1, tbNum.Text, ".") <> 0 Or
                    CtbChar = "e+" And InStr(1, tbNum.Text, "e") <> 0 Then Return

                Call cmbNumAdd(CtbChar)
            ElseIf CtbAct = "nPai" Then
                Call cmbNumPai()
            ElseIf CtbAct = "nPM" Then
                If tbNum.Text = "" Then Return
                Call cmbNumPM()
            ElseIf CtbAct = "n1Byx" Then
                If tbNum.Text = "" Then Return
                Call cmbNum1Byx()
            ElseIf Strings.Left(CtbAct, 2) = "c2" Then
                Call cmbCal2(CtbChar, CtbAct)
            ElseIf Strings.Left(CtbAct, 2) = "c1" Then
                Call cmbCal1(CtbChar, CtbAct)
            ElseIf Strings.Left(CtbAct, 2) = "ce" Then
                Call cmbCalce(CtbChar, CtbAct)
            End If
            ' Keeps the end of the formula text visible after each sequential step.
            tbFormula.SelectionStart = Len(tbFormula.Text)
            tbFormula.ScrollToCaret()
        Else
            '数式処理の処理
            If CtbAct = "n1" Then
                ' In formula mode a character goes into the number box while a variable value is
                ' being entered, or is appended to the formula while it is being typed.
                If lbIR.Text = "Input" Or Strings.Left(lbIR.Text, 15) = " Recalled Memo." Then
                    If (lbIR.Text = "Input" And
                    CtbChar = "." And InStr(1, tbNum.Text, ".") <> 0 Or
                    CtbChar = "e+" And InStr(1, tbNum.Text, "e") <> 0) Then Return

                    Call cmbNumAdd(CtbChar)
                    Return
                ElseIf lbIR.Text = "数式の入力中" Then
                    tbFormula.Text = tbFormula.Text & CtbChar
                    tbFormula.Focus()
                    tbFormula.SelectionStart = Len(tbFormula.Text)
                    tbFormula.ScrollToCaret()
                    Return
                End If

            ElseIf CtbAct = "nPM" Then
                ' The sign key also works during formula entry, even with an empty number box.
                If tbNum.Text <> "" Or lbIR.Text = "数式の入力中" Then
                    Call cmbNumPM()
                    Return
                End If

            ElseIf CtbAct = "n1Byx" Then
                If tbNum.Text <> "" Then
                    Call cmbNum1Byx()
                    Return
                End If
            ElseIf CtbAct = "cee" Then
                ' The "cee" key has three roles: after a result it goes back to formula editing;
                ' during formula entry it starts the variable prompts; during variable input it
                ' stores the value and moves on.
                If Strings.Left(lbIR.Text, 4) = "計算結果" Then
                    tbNum.Text = ""
                    lbX.Text = ""
                    lbIR.Text = "数式の入力中"
                    tbFormula.Focus()

                    Call FormulatingSet()
                    tbFormula.SelectionLength = 0
                    tbFormula.SelectionStart = Len(tbFormula.Text)

                ElseIf Strings.Left(lbIR.Text, 5) <> "Input" And Strings.Left(lbIR.Text, 15) <> " Recalled Memo." And tbFormula.Text <> "" Then

#Disable Warning BC42016 ' 暗黙的な変換 'ルートオブジェクト' から 'TextBox' です。
                    ' Restores the memory captions and tooltips, since in formula entry these
                    ' buttons insert text into the formula instead.
                    cmbMemoClear.Text = "MC"
                    cmbMemoReCall.Text = "MR"
                    cmbMemoPlus.Text = "M+"
                    tlTip.SetToolTip(cmbMemoClear, "メモリの消去")
                    tlTip.SetToolTip(cmbMemoPlus, "メモリへ加算")
                    tlTip.SetToolTip(cmbMemoReCall, "メモリの呼び出し")

                    ' The formula is rearranged using the current variables; XnnInputPrepare then
                    ' fills nxmax with the count of variables to ask for and nxs with their
                    ' indices, starting at nxs(1).
                    Dim x As String = FmArrange(tbFormula.Text, Xn)
#Enable Warning BC42016 ' 暗黙的な変換 'ルートオブジェクト' から 'TextBox' です。
                    tbFormula.Text = x

                    XnnInputPrepare(tbFormula.Text, nxmax, nxs)

                    tbNum.Focus()
                    'XnSt()の設定 済み　（計算時）

                    '未だX変数が全て記入されておらず、Recall状態であったら
                    If nxmax < 100 Then
                        If nxmax = 0 Then
                            lbIR.Text = "Input Terminated"
                            Call ExecFormula(tbFormula.Text)
                            Return
                        Else
                            nx2 = 1
                            nx = nxs(nx2)
                            lbX.Text = "X" & Strings.Right("0" & CStr(nx), 2)
                            lbIR.Text = " Recalled Memo.X"
                            ' A variable that already holds a value (x not 1) is shown as a
                            ' recalled memo, so the user can accept it; otherwise a fresh input is
                            ' asked for.
                            If Xn(nx).x <> 1 Then
                                tbNum.Text = SjToMj_X2C(Xn(nx))
                            Else
                                lbIR.Text = "Input"
                            End If
                        End If
                    Else
                        Return
                    End If
                ElseIf Strings.Left(lbIR.Text, 5) = "Input" Or Strings.Left(lbIR.Text, 15) = " Recalled Memo." Then
                    ' A typed value is stored; a recalled one is already in Xn(nx). The value is
                    ' logged to the history, then the cursor moves to the next listed variable,
                    ' and once past nxmax the formula is run.
                    If lbIR.Text = "Input" Then Xn(nx) = NumBox()
                    Call ProcessAdd(nx)
                    nx2 += 1S
                    nx = nxs(nx2)
                    If nx2 > nxmax Then
                        lbIR.Text = "Input Terminated"
                        Call ExecFormula(tbFormula.Text)
                    Else
                        lbX.Text = "X" & Strings.Right("0" & CStr(nx), 2)
                        tbNum.Text = ""
                        lbIR.Text = " Recalled Memo.X"
                        If Xn(nx).x <> 1 Then
                            tbNum.Text = SjToMj_X2C(Xn(nx))
                        Else
                            lbIR.Text = "Input"
                        End If
                    End If
                End If
                If lbIR.Text = "数式の入力中" Then
                    tbFormula.Focus()
                    Return
                End If
            ElseIf lbIR.Text = "数式の入力中" Then
                ' Function and operator keys append their token after a space. With inverse
                ' checked, "c1pa" adds "-1" after the token and clears the inverse box.
                tbFormula.Text = tbFormula.Text & " " & CtbChar
                If CtbAct = "c1pa" And cbInverse.Checked = True Then
                    tbFormula.Text = tbFormula.Text & "-1"
                    cbInverse.Checked = False
                End If
                tbFormula.Focus()
                tbFormula.SelectionStart = Len(tbFormula.Text)
                tbFormula.ScrollToCaret()
                Return
            End If
        End If
    End Sub

    Private Sub cmbFunctions_Click(sender As Object, e As EventArgs) Handles cmbFunctions.Click
        ' In formula mode the function dialog is offered only while the formula is being typed.
        ' The dialog is modal and is disposed once it closes.
        If lbMode.Text = "数式計算" And lbIR.Text <> "数式の入力中" Then Return

        FuncF = New Functions
        FuncF.ShowDialog()
        FuncF.Dispose()

    End Sub

#End Region

#Region "メモモリ"

    Private Sub cmbMemoClear_Click(sender As Object, e As EventArgs) Handles cmbMemoClear.Click
        'メモリの消去
        If lbIR.Text = "数式の入力中" Then
            ' During formula entry this button inserts a variable marker instead of clearing
            ' memory.
            tbFormula.Text = tbFormula.Text & " X"
            tbFormula.Focus()
            tbFormula.SelectionStart = Len(tbFormula.Text)
            Return
        End If
        ' Resets the memory and removes the green highlight that marks a non-zero memory.
        MemoAE(0).ReSet(Nsize, 0, 0, 0.0#)
        cmbMemoReCall.BackColor = Color.FromKnownColor(KnownColor.Control)
    End Sub

    Private Sub cmbMemoReCall_Click(sender As Object, e As EventArgs) Handles cmbMemoReCall.Click
        'メモリの呼び出し
        Dim n As Short
        If lbMode.Text = "逐次計算" Then
            ' In sequential mode, when no number is being typed, TopNum runs first.
            If Strings.Left(lbIR.Text, 5) <> "Input" Then Call TopNum()
        ElseIf lbIR.Text = "数式の入力中" Then
            ' During formula entry this button inserts " A" instead of recalling memory.
            tbFormula.Text = tbFormula.Text & " A"
            tbFormula.Focus()
            tbFormula.SelectionStart = Len(tbFormula.Text)
            Return
        End If

        lbIR.Text = " Recalled Memo."
        tbNum.Text = SjToMj_X2C(MemoAE(0))
        ' The target index comes from the last two characters of lbX, e.g. "X05" gives 5; a
        ' non-numeric label gives Val 0, so index 0.
        n = Val(Strings.Right(lbX.Text, 2))
        Xn(n) = MemoAE(0)
        XnSt(n) = XnStSet(lbIR.Text)
    End Sub

    Private Sub cmbMemoPlus_Click(sender As Object, e As EventArgs) Handles cmbMemoPlus.Click
        'メモリへの加算
        Dim x As XGFloat
        Dim n As Short
        If lbIR.Text <> "数式の入力中" Then
            If (InStr(1, tbNum.Text, "ﾟ") <> 0) Then
                Call MsgBoxBC(" 度分秒表示のときはメモリ加算できません。", MsgBoxStyle.OkOnly, "メモリへの加算")
                Return
            End If
            n = Val(Strings.Right(lbX.Text, 2))
            ' x = 0 selects the stored value of the variable; any other flag parses the text on
            ' display.
            If Xn(n).x = 0 Then
                x = Xn(n)
            Else
                x = MjToSj_C2X(tbNum.Text)
            End If
            ' Adds the chosen value into MemoAE(0), which is both an input and the destination.
            Call Functs("+", MemoAE(0), x, MemoAE(0))
            MemoAToE_ControlTipText()
            ' The recall button turns green whenever the memory's s field is not 0.
            If MemoAE(0).s = 0 Then
                cmbMemoReCall.BackColor = Color.FromKnownColor(KnownColor.Control)
            Else
                cmbMemoReCall.BackColor = Color.FromArgb(192, 255, 192)
            End If
            Return
        End If
        Dim pos As Short, NewX As String
        ' Finds the lowest index whose variable is unset (x = 1) and whose name does not yet
        ' appear in the formula. Example: with " X00 + X01" and both unset, 0 and 1 are skipped
        ' and " X02" is appended.
        For n = 0 To 99
            If Xn(n).x = 1 Then
                pos = 1
                Do
                    ' InStr returns 0 when no further X exists, which makes pos 1 and ends the
                    ' scan.
                    pos = InStr(pos, tbFormula.Text, "X") + 1S
                    If pos <> 1 Then
                        ' Each "X" is checked against its two following characters; if they are
                        ' not numeric, a single digit is also compared for indices below 10. A
                        ' match jumps to the next index.
                        If IsNumeric(Mid(tbFormula.Text, pos, 2)) Then
                            If n = CDbl(Mid(tbFormula.Text, pos, 2)) Then Continue For
                        ElseIf n < 10 Then
                            If IsNumeric(Mid(tbFormula.Text, pos, 1)) Then
                                If n = CDbl(Mid(tbFormula.Text, pos, 1)) Then Continue For
                            End If
                        End If
                    End If
                Loop Until pos <= 1
                Exit For
            Else
                Continue For
            End If
        Next
        ' Falling off the loop means no free index was found, so a bare " X" is appended.
        If n > 99 Then
            Call MsgBoxBC("Ｘ変数は00～99使用済みです、Xのみを記入します。", MsgBoxStyle.OkOnly, "未使用Ｘ変数の記入")
            NewX = " X"
        Else
            NewX = " X" & Strings.Right("0" & CStr(n), 2)
        End If
        tbFormula.Text = tbFormula.Text & NewX
        tbFormula.Focus()
        tbFormula.SelectionStart = Len(tbFormula.Text)
    End Sub

    Private Sub MemoAToE_ControlTipText()
        ' The recall button's tooltip shows the memory value as text produced by MemoFloat.
        tlTip.SetToolTip(cmbMemoReCall, MemoFloat(MemoAE(0)))
    End Sub

#End Region

#Region "バリ"

    Private Sub cbInverse_CheckedChanged(sender As Object, e As EventArgs) Handles cbInverse.CheckedChanged
#Disable Warning BC42016
        ' The label is flipped here; lbInverse_TextChanged then sets it from Checked, so the two
        ' always agree.
        If lbInverse.Text = "OFF" Then
            lbInverse.Text = "ON"
        Else
            lbInverse.Text = "OFF"
        End If
#Enable Warning BC42016
    End Sub

#End Region

#Region "キーボードによる入力の処理"

    Private Sub dBigCalculator_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        'キーボードで入力の場合、KeyDown→KeyPress→KeyUp の順にコントロールは移行する
        'キーボード入力中はTextboxはReadonlyとし、
        'キーボードの入力はShiftの左右で戻し、Keyup　から処理する
        tbNum.ReadOnly = True
        tbFormula.ReadOnly = True
        ' Clearing the tag here means an "Err." tag set later in the keystroke is seen by KeyUp,
        ' which then swallows one Return.
        lbX.Tag = ""
        '数式の入力中
        If lbIR.Text = "数式の入力中" Then
            ' Keys pressed while focus is elsewhere on the form are forwarded, so they act as if
            ' typed in the active box.
            If tbFormula.Focused = False Then tbFormula_KeyDown(Nothing, e)
        Else
            If tbNum.Focused = False Then Call tbNum_KeyDown(Nothing, e)
        End If
    End Sub

    Private Sub dBigCalculator_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Me.KeyPress
        If lbIR.Text = "数式の入力中" Then
            If tbFormula.Focused = False Then tbFormula_KeyPress(Nothing, e)
        Else
            If tbNum.Focused = False Then Call tbNum_KeyPress(Nothing, e)
        End If
    End Sub

    Private Sub dBigCalculator_KeyUp(sender As Object, e As KeyEventArgs) Handles Me.KeyUp

        ' Alt combinations are left to the menus.
        If e.Alt Then Return

        tbNum.ReadOnly = False
        tbFormula.ReadOnly = False

        '挿入、削除、バックスペースは
        If e.Control = True Then
            ' Handled, so that tbNum_KeyUp does not run the same memory key a second time.
            If e.KeyCode = Keys.Delete Then Call cmbMemoClear_Click(Nothing, Nothing) : e.Handled = True : Return
            If e.KeyCode = Keys.P Then Call cmbMemoPlus_Click(Nothing, Nothing) : e.Handled = True : Return
            If e.KeyCode = Keys.R Then Call cmbMemoReCall_Click(Nothing, Nothing) : e.Handled = True : Return
            ' Ctrl+G, D and H open form panels, and Ctrl with the arrow keys resizes the formula
            ' field or the calculator. Any other Ctrl combination is ignored.
            If e.KeyCode = Keys.G Then Call 電卓の形と色クリック() : Return
            If e.KeyCode = Keys.D Then Call 計算の基本クリック() : Return
            If e.KeyCode = Keys.H Then Call ヘルプクリック() : Return
            If e.KeyCode = Keys.Up Then Call 数式欄縮小() : Return
            If e.KeyCode = Keys.Down Then Call 数式欄拡大() : Return
            If e.KeyCode = Keys.Left Then Call 数式欄源サイズ() : Return
            If e.KeyCode = Keys.Right Then Call 電卓源サイズ() : Return
            Return
        End If

        ' Return after an error message is used up here once, so it does not start another
        ' calculation.
        If (e.KeyCode = Keys.Return Or e.KeyCode = Keys.Separator) And lbX.Tag = "Err." Then
            lbX.Tag = ""
            e.Handled = True
            Return
        End If

        '電卓表示中にCommand1～Command22コントロールに直接行うRunActionの処理
        For nk As Short = 0 To 12
            If e.KeyCode = KeyCTOCbtn(1, nk) Then
                Dim nb As Short = KeyCTOCbtn(0, nk)
                If nk > 9 And e.Shift Then nb += 3S
                CBtnCls(nb).m_CmdBtn_Click(Nothing, Nothing)
                Return
            End If
        Next
        If e.KeyCode = Keys.Back Then Call cmbBack_Click(Nothing, Nothing)
        If e.KeyCode = Keys.F6 Then Call cmbFE_Click(Nothing, Nothing)
        If e.KeyCode = Keys.F7 Then Call cmbDMS_Click(Nothing, Nothing)
        If e.KeyCode = Keys.Escape Then Call cmbClear_Click(Nothing, Nothing)
        If e.KeyCode = Keys.Delete Then Call cmbClearEntry_Click(Nothing, Nothing)

        If (lbMode.Text = "逐次計算" Or lbMode.Text = "数式計算" And lbIR.Text = "数式の入力中") And e.KeyCode = Keys.I And e.Shift Then
            If cbInverse.Checked = False Then
                cbInverse.Checked = True
            Else
                cbInverse.Checked = False
            End If
            e.Handled = True
            Return
        End If

        If lbIR.Text = "数式の入力中" Then
            If tbFormula.Focused = False Then Call tbFormula_KeyUp(Nothing, e)
        Else
            If tbNum.Focused = False Then Call tbNum_KeyUp(Nothing, e)
        End If

    End Sub

    Private Sub tbNum_KeyDown(sender As Object, e As KeyEventArgs) Handles tbNum.KeyDown
        ' Read-only stops the key from typing into the box directly; the button mapped in KeyPress
        ' handles it, and KeyUp clears the flag.
        If e.Alt = False Then tbNum.ReadOnly = True
    End Sub

    Private Sub tbNum_KeyPress(sender As Object, e As KeyPressEventArgs) Handles tbNum.KeyPress

        'キーコードで得られたボタンのクリックする

        Dim code As Short = Asc(e.KeyChar)      '0～66,96～122
        Dim n As Short

        ' Only printable codes 33 to 122 are mapped, and only while a number may be entered.
        If (lbMode.Text = "逐次計算" Or lbMode.Text = "数式計算" And (lbIR.Text = "Input" Or Strings.Left(lbIR.Text, 15) = " Recalled Memo.")) And (code >= 33 And code <= 122) Then
            ' Lower-case letters (97 to 122) are folded to upper case by subtracting 32, so both
            ' cases reach the same button.
            If code >= 97 Then code -= 32S
            n = CharCToCBtn(code)
            ' A negative result from CharCToCBtn means the character has no button.
            If n >= 0 Then CBtnCls(n).m_CmdBtn_Click(Nothing, Nothing)
        End If

    End Sub
#End Region

End Class
