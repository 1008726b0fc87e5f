Imports dBigCalculator_VBNET.Calculator

''' <summary>
''' One test a job of the calculator, each on a fresh first start, driven through its buttons,
''' menus, dialogs and key handlers, and read as a user reads the window.
''' </summary>
Public Class JobTests

    ''' <summary>
    ''' Reads the window as one line: register label, state label, number box and formula box, e.g.
    ''' "X02 =  X00 + X01 [42. ] [ X02]".
    ''' </summary>
    Private Shared Function Screen(c As Calculator) As String
        Return c.Get(Function() F.lbX.Text & " " & F.lbIR.Text & " [" & F.tbNum.Text & "] [" & F.tbFormula.Text & "]")
    End Function

    <Fact>
    Sub StepCalculation_TimesBeforePlus_NamesAndDigitGroups()
        ' Each test takes its own FirstStart instance and disposes it through Using.
        Using c = FirstStart()
            ' 12 + 30 =: the inputs become X00 and X01, and their sum becomes X02, which is also
            ' the new formula.
            c.Run(Sub() Click(F.cmbNum1, F.cmbNum2, F.cmbPlus, F.cmbNum3, F.cmbNum0, F.cmbEqual))
            Assert.Equal("X02 =  X00 + X01 [42. ] [ X02]", Screen(c))
            c.Run(Sub() Click(F.cmbClear, F.cmbNum1, F.cmbNum2, F.cmbNum3, F.cmbNum4, F.cmbNum5, F.cmbNum6, F.cmbNum7,
                              F.cmbPlus, F.cmbNum3, F.cmbMultipl))
            ' After *, the pending formula X00 + X01 * waits for the next operand, and 3 is still
            ' shown.
            Assert.Equal("X01 Next Input [3 ] [ X00 + X01 *]", Screen(c))
            c.Run(Sub() Click(F.cmbNum8, F.cmbMinus, F.cmbNum4, F.cmbDiv, F.cmbNum2, F.cmbEqual))
            ' Pressing - evaluates the pending X00 + X01 * X02 into X03 = 1234567 + 24 = 1234591.
            ' Then X06 = X03 - 4/2 = 1234589, shown in groups of three.
            Assert.Equal("X06 =  X03 - X04 / X05 [1 234 589. ] [ X06]", Screen(c))
        End Using
    End Sub

    <Fact>
    Sub OneOperandKeys_AndZeroHasNoReciprocal()
        Using c = FirstStart()
            ' √2 is printed with ten significant digits.
            c.Run(Sub() Click(F.cmbNum2, F.cmbRoot))
            Assert.Equal("X01 =  √ X00 [1.414213562 ] [ X01]", Screen(c))
            c.Run(Sub() Click(F.cmbClear, F.cmbNum3, F.cmbx2, F.cmbPlusMinus))
            ' x² gives X01 = 9, then ± makes X02 = -X01.
            Assert.Equal("X02 = - X01 [-9. ] [ X02]", Screen(c))
            c.Run(Sub() Click(F.cmbClear, F.cmbNum4, F.cmb1ByNum))
            ' 1/x applied to a typed value replaces the input itself: X00 stays in the input state
            ' and holds 0.25.
            Assert.Equal("X00 Input(1/x) [0.25 ] [ X00]", Screen(c))
            c.Run(Sub() Click(F.cmbClear))
            ' The key p enters the constant Pai.
            c.Run(Sub() Press("p"))
            Assert.Equal("X00 =  Pai [3.141592654 ] [ X00]", Screen(c))
            ' 1/x of 0 shows a message, answered OK, and the input 0 is left unchanged.
            c.Run(Sub() Click(F.cmbClear, F.cmbNum0, F.cmb1ByNum), "OK")
            Assert.Equal("逆数の計算: ゼロの逆数はとれません。", c.Said.Single())
            Assert.Equal("X00 Input [0 ] [ X00]", Screen(c))
        End Using
    End Sub

    <Fact>
    Sub FunctionsDialog_ArcAndAngleGoBack_CancelKeepsThem()
        Using c = FirstStart()
            ' Sin of 30 in the default degree unit gives 0.5.
            c.Run(Sub() Click(F.cmbNum3, F.cmbNum0, F.cmbFunctions), Sub() Dialog(Of Functions).cmbSin.PerformClick())
            Assert.Equal("X01 =  Sin X00 [0.5 ] [ X01]", Screen(c))
            c.Run(Sub() Click(F.cmbClear, F.cmbNum1, F.cmbFunctions), Sub()
                                                                       Dialog(Of Functions).cbInverse.Checked = True
                                                                       Dialog(Of Functions).cmbRDG.Text = "Radian"
                                                                       Dialog(Of Functions).cmbTan.PerformClick()
                                                                   End Sub)
            ' Inverse with Radian picks Tan-1: atan 1 = 0.7853981634. The chosen unit carries back
            ' to the main form, while its inverse box comes back unchecked.
            Assert.Equal("X01 =  Tan-1 X00 [0.7853981634 ] [ X01] Radian False", Screen(c) & c.Get(Function() " " & F.lbAngle.Text & " " & F.cbInverse.Checked))
            c.Run(Sub() Click(F.cmbClear, F.cmbNum5, F.cmbFunctions), Sub() Dialog(Of Functions).cmbFactorial.PerformClick())
            Assert.Equal("X01 =  X00 ! [120. ] [ X01]", Screen(c))
            ' Mod takes two operands: 7 Mod is completed by the following 3 and Equal, giving 1.
            c.Run(Sub() Click(F.cmbClear, F.cmbNum7, F.cmbFunctions), Sub() Dialog(Of Functions).cmbMod.PerformClick())
            c.Run(Sub() Click(F.cmbNum3, F.cmbEqual))
            Assert.Equal("X02 =  X00 Mod X01 [1. ] [ X02]", Screen(c))
            c.Run(Sub() Click(F.cmbClear, F.cmbNum2, F.cmbFunctions), Sub()
                                                                       Dialog(Of Functions).cbInverse.Checked = True
                                                                       Dialog(Of Functions).cmbSin.PerformClick()
                                                                   End Sub, "OK", "OK")
            Assert.Contains("( Sin-1 )計算が正常に行われませんでした。", c.Said.Last())
            c.Run(Sub() Click(F.cmbFunctions), Sub()
                                                   Dialog(Of Functions).cmbRDG.Text = "Gradian"
                                                   Dialog(Of Functions).cmbCancel.PerformClick()
                                               End Sub)
            ' Cancel discards the Gradian choice, leaving Radian, and no Functions window stays
            ' visible.
            Assert.Equal("Radian 0", c.Get(Function() F.lbAngle.Text & " " & Application.OpenForms.OfType(Of Functions).Count(Function(w) w.Visible)))
        End Using
    End Sub

    <Fact>
    Sub Brackets_ClosedByTheKeyOrByEquals()
        Using c = FirstStart()
            c.Run(Sub() Click(F.cmbNum2, F.cmbMultipl, F.cmbFunctions), Sub() Dialog(Of Functions).cmbLParenthesis.PerformClick())
            c.Run(Sub() Click(F.cmbNum3, F.cmbPlus, F.cmbNum4, F.cmbFunctions), Sub() Dialog(Of Functions).cmbRParenthesis.PerformClick())
            ' The closing-bracket key evaluates 2 * (3 + 4) = 14.
            Assert.Equal("X03 =  X00 * ( X01 + X02 ) [14. ] [ X03]", Screen(c))
            c.Run(Sub() Click(F.cmbClear, F.cmbNum2, F.cmbMultipl, F.cmbFunctions), Sub() Dialog(Of Functions).cmbLParenthesis.PerformClick())
            ' Equal closes the bracket that is still open and gives the same result and label.
            c.Run(Sub() Click(F.cmbNum3, F.cmbPlus, F.cmbNum4, F.cmbEqual))
            Assert.Equal("X03 =  X00 * ( X01 + X02 ) [14. ] [ X03]", Screen(c))
            c.Run(Sub() Click(F.cmbClear, F.cmbNum5, F.cmbFunctions), Sub() Dialog(Of Functions).cmbRParenthesis.PerformClick())
            ' A closing bracket with none open changes nothing, so 5 stays as input.
            Assert.Equal("X00 Input [5 ] [ X00]", Screen(c))
        End Using
    End Sub

    <Fact>
    Sub FormulaMode_ExecAsksForXnnAndNamesTheFault()
        Using c = FirstStart()
            ' 7 goes to memory before the mode switch, and the formula below reads it as A.
            c.Run(Sub() Click(F.cmbNum7, F.cmbMemoPlus))
            c.Run(Sub() F.数式計算ToolStripMenuItem.PerformClick(), "Yes")
            Assert.Equal("数式計算 Exec", c.Get(Function() F.lbMode.Text & " " & F.cmbEqual.Text))
            c.Run(Sub() Click(F.cmbNum2, F.cmbPlus, F.cmbNum3, F.cmbMultipl, F.cmbNum4, F.cmbEqual))
            ' Formula mode shows the formula as typed, 2 + 3 * 4, with the result 14.
            Assert.Equal("X00 計算結果（次[C]で新規、[Exec]で式を見直して繰り返し） [14. ] [ 2 + 3 * 4]", Screen(c))
            ' In formula mode the memory keys write names: M+ writes the next Xnn (X00), MR writes
            ' A, and MC writes X, which the digit 5 completes to X05.
            c.Run(Sub() Click(F.cmbClear, F.cmbMemoPlus, F.cmbPlus, F.cmbMemoReCall, F.cmbMultipl, F.cmbMemoClear, F.cmbNum5, F.cmbEqual))
            Assert.Equal("X00 Input [] [ X00 + A * X05]", Screen(c))
            ' Exec asks for X00 with an empty number box; 10 and Exec then move the request on to
            ' X05.
            c.Run(Sub() Click(F.cmbNum1, F.cmbNum0, F.cmbEqual))
            Assert.Equal("X05 Input [] [ X00 + A * X05]", Screen(c))
            c.Run(Sub() Click(F.cmbNum3, F.cmbEqual))
            ' With 3 for X05 and A = 7 from memory, the result is 10 + 7 * 3 = 31.
            Assert.Equal("X01 計算結果（次[C]で新規、[Exec]で式を見直して繰り返し） [31. ] [ X00 + A * X05]", Screen(c))
            c.Run(Sub() Click(F.cmbClear, F.cmbNum2, F.cmbPlus, F.cmbEqual), "OK")
            Assert.Equal("数式チェック: 数式の最後尾の ""+"" の後ろには数値が必要です。", c.Said.Single())
            ' After a failed check, the formula stays in the box for correction and the state
            ' label reads 数式の入力中.
            Assert.Equal(" 数式の入力中 [] [ 2 +]", Screen(c))
        End Using
    End Sub

    <Fact>
    Sub Memory_InStepAndFormulaMode()
        Using c = FirstStart()
            ' 7 M+ then 5 M+ sums memory to 12. MR shows it, and the MR button turns (192, 255,
            ' 192).
            c.Run(Sub() Click(F.cmbNum7, F.cmbMemoPlus, F.cmbClear, F.cmbNum5, F.cmbMemoPlus, F.cmbClear, F.cmbMemoReCall))
            Assert.Equal("X00  Recalled Memo. [12. ] [ X00] Color [A=255, R=192, G=255, B=192]", Screen(c) & c.Get(Function() " " & F.cmbMemoReCall.BackColor.ToString()))
            c.Run(Sub() Click(F.cmbMemoClear, F.cmbClear, F.cmbMemoReCall))
            Assert.Equal("X00  Recalled Memo. [0. ] [ X00]", Screen(c))
            c.Run(Sub() F.数式計算ToolStripMenuItem.PerformClick(), "Yes")
            c.Run(Sub() Click(F.cmbMemoClear, F.cmbPlus, F.cmbMemoReCall, F.cmbPlus, F.cmbMemoPlus))
            Assert.Equal(" X + A + X00", c.Get(Function() F.tbFormula.Text))
            c.Run(Sub() Click(F.cmbPlus, F.cmbMemoPlus))
            ' Each further M+ writes the next free name, here X01 after X00.
            Assert.Equal(" X + A + X00 + X01", c.Get(Function() F.tbFormula.Text))
        End Using
    End Sub

    <Fact>
    Sub Editing_ClearEntryBackAndEditMode()
        Using c = FirstStart()
            c.Run(Sub() Click(F.cmbNum1, F.cmbNum2, F.cmbNum3, F.cmbBack))
            Assert.Equal("X00 Input [12 ] [ X00]", Screen(c))
            ' CE empties only the number box; the X00 input stays active.
            c.Run(Sub() Click(F.cmbClearEntry))
            Assert.Equal("X00 Input [] [ X00]", Screen(c))
            c.Run(Sub() Click(F.cmbNum9, F.cmbPlus, F.cmbClear))
            ' C after a pending + resets everything, including the formula box and the register
            ' label.
            Assert.Equal("数値 （入力値　または　計算結果） [] []", Screen(c))
            c.Run(Sub() F.数式計算ToolStripMenuItem.PerformClick(), "Yes")
            c.Run(Sub() Click(F.cmbNum1, F.cmbPlus, F.cmbNum2))
            c.Run(Sub() F.tbFormula.Focus())
            ' Shift+Ctrl+Enter in the formula box asks to enter edit mode, answered Yes. Back's
            ' Tag becomes fEdit, and the box turns (176, 248, 248).
            c.Run(Sub() Press(Keys.Shift Or Keys.Control Or Keys.Enter), "Yes")
            Assert.Equal("fEdit Color [A=255, R=176, G=248, B=248]", c.Get(Function() F.cmbBack.Tag & " " & F.tbFormula.BackColor.ToString()))
            c.Run(Sub() Click(F.cmbNum3, F.cmbBack, F.cmbClearEntry))
            Assert.Equal("1 +2", c.Get(Function() F.tbFormula.Text))
            ' The same keys leave edit mode without a prompt. Back then removes the last item,
            ' leaving 1 +, and the box colour returns to Window.
            c.Run(Sub() Press(Keys.Shift Or Keys.Control Or Keys.Enter))
            c.Run(Sub() Click(F.cmbBack))
            Assert.Equal(" Color [Window] 1 +", c.Get(Function() F.cmbBack.Tag & " " & F.tbFormula.BackColor.ToString() & " " & F.tbFormula.Text))
        End Using
    End Sub

    <Fact>
    Sub DmsAndFixedExponent()
        Using c = FirstStart()
            ' 12.51 to DMS: 0.51 × 60 = 30.6 minutes and 0.6 × 60 = 36 seconds, shown as 12ﾟ_
            ' 30'_36.
            c.Run(Sub() Click(F.cmbNum1, F.cmbNum2, F.cmbPoint, F.cmbNum5, F.cmbNum1, F.cmbDMS))
            Assert.Equal("X00 Input [DMS] [12ﾟ_ 30'_36.] [ X00]", Screen(c))
            ' A sign change is refused while the value is shown as degrees, minutes and seconds.
            c.Run(Sub() Click(F.cmbPlusMinus), "OK")
            Assert.Equal("符号逆転: 度分秒表示の符号逆転はできません", c.Said.Single())
            ' F7 goes back to decimal. F6 toggles the exponent form 1.251 e+1 and back.
            c.Run(Sub() Press(Keys.F7))
            Assert.Equal("X00 Input [12.51 ] [ X00]", Screen(c))
            c.Run(Sub() Press(Keys.F6))
            Assert.Equal("X00 Input [1.251 e+1] [ X00]", Screen(c))
            c.Run(Sub() Press(Keys.F6))
            Assert.Equal("X00 Input [12.51 ] [ X00]", Screen(c))
            c.Run(Sub() Click(F.cmbClear, F.cmbPoint, F.cmbNum0, F.cmbNum5, F.cmbPlusMinus))
            ' -0.05 becomes -5. e-2 and back again, while 0 stays 0 under F6.
            c.Run(Sub() Press(Keys.F6))
            Assert.Equal("-5. e-2", c.Get(Function() F.tbNum.Text))
            c.Run(Sub() Press(Keys.F6))
            Assert.Equal("-0.05 ", c.Get(Function() F.tbNum.Text))
            c.Run(Sub() Click(F.cmbClear, F.cmbNum0))
            c.Run(Sub() Press(Keys.F6))
            Assert.Equal("0 ", c.Get(Function() F.tbNum.Text))
        End Using
    End Sub

    <Fact>
    Sub DigitsAngleUnitAndInverseLabel()
        Using c = FirstStart()
            c.Run(Sub() F.有効８桁ToolStripMenuItem.PerformClick())
            ' With eight digits 1/3 prints eight 3s; with twelve digits it prints twelve.
            c.Run(Sub() Click(F.cmbNum1, F.cmbDiv, F.cmbNum3, F.cmbEqual))
            Assert.Equal("8 [0.33333333 ]", c.Get(Function() F.lbDigits.Text & " [" & F.tbNum.Text & "]"))
            c.Run(Sub() F.有効１２桁ToolStripMenuItem.PerformClick())
            c.Run(Sub() Click(F.cmbClear, F.cmbNum1, F.cmbDiv, F.cmbNum3, F.cmbEqual))
            Assert.Equal("12 [0.333333333333 ]", c.Get(Function() F.lbDigits.Text & " [" & F.tbNum.Text & "]"))
            c.Run(Sub() F.RadianToolStripMenuItem.PerformClick())
            ' Escape clears, then 1 and s give Sin of 1 radian = 0.841470984808 at twelve digits.
            c.Run(Sub() Press(Keys.Escape, "1s"))
            Assert.Equal("Radian [0.841470984808 ]", c.Get(Function() F.lbAngle.Text & " [" & F.tbNum.Text & "]"))
            c.Run(Sub() F.GradianToolStripMenuItem.PerformClick())
            ' 100 gradians are a right angle, so Sin gives 1.
            c.Run(Sub() Press(Keys.Escape, "100s"))
            Assert.Equal("Gradian [1. ]", c.Get(Function() F.lbAngle.Text & " [" & F.tbNum.Text & "]"))
            Assert.Equal("Radian", c.Get(Function()
                                             F.lbAngle.Text = "Grad"
                                             Return F.lbAngle.Text
                                         End Function))
            ' With cbInverse checked the label reads ON, and it still reads ON after OFF is
            ' written to it.
            Assert.Equal("ON ON", c.Get(Function()
                                            F.cbInverse.Checked = True
                                            Dim shown = F.lbInverse.Text
                                            F.lbInverse.Text = "OFF"
                                            Return shown & " " & F.lbInverse.Text
                                        End Function))
        End Using
    End Sub

    <Fact>
    Sub History_ListAndWaysBack()
        Using c = FirstStart()
            c.Run(Sub() F.計算履歴ToolStripMenuItem.PerformClick())
            ' With no calculations yet, the history menu leaves no visible history window.
            Assert.Equal(0, c.Get(Function() Application.OpenForms.OfType(Of ProcessForm).Count(Function(w) w.Visible)))
            c.Run(Sub() Click(F.cmbNum1, F.cmbDiv, F.cmbNum3, F.cmbEqual))
            Dim rows As New List(Of String)
            c.Run(Sub() F.計算履歴ToolStripMenuItem.PerformClick(), Sub()
                                                                   For Each row As ListViewItem In Dialog(Of ProcessForm).lvProcess.Items
                                                                       rows.Add(String.Join("|", row.SubItems.Cast(Of ListViewItem.ListViewSubItem).Select(Function(x) x.Text)))
                                                                   Next
                                                                   Dialog(Of ProcessForm).btnCancel.PerformClick()
                                                               End Sub)
            ' Rows are newest first. The value is split into mantissa and exponent columns with
            ' fourteen significant digits, followed by the expression or Input.
            Assert.Equal({"X02|3.3333333333333|e-1|X00 / X01", "X01|3.||Input", "X00|1.||Input"}, rows)
            c.Run(Sub() F.計算履歴ToolStripMenuItem.PerformClick(), Sub()
                                                                   Dim p = Dialog(Of ProcessForm)()
                                                                   ' The list's context menu is ContextMenuStrip1, and
                                                                   ' its back-to-calculator item closes the history
                                                                   ' window.
                                                                   Assert.Same(p.ContextMenuStrip1, p.lvProcess.ContextMenuStrip)
                                                                   p.表示の大きな電卓へ戻るToolStripMenuItem.PerformClick()
                                                               End Sub)
            Assert.Equal(0, c.Get(Function() Application.OpenForms.OfType(Of ProcessForm).Count(Function(w) w.Visible)))
        End Using
    End Sub

    <Fact>
    Sub LayoutAndSize()
        Using c = FirstStart()
            Dim look = Function() c.Get(Function() F.Text.EndsWith(" (Keyboard Type)") & " " & F.cmbNum1.Visible & " " & F.lbSize.Text & " " & F.Scl)
            c.Run(Sub() F.キーボード専用ToolStripMenuItem.PerformClick())
            ' The keyboard-only layout hides the digit buttons and marks the title, while the size
            ' stays at 100%.
            Assert.Equal("True False 100% 100", look())
            c.Run(Sub() F.普通の電卓ToolStripMenuItem.PerformClick())
            Assert.Equal("False True 100% 100", look())
            Dim width = c.Get(Function() F.Width)
            c.Run(Sub() F.サイズ変更ToolStripMenuItem.PerformClick(), Sub()
                                                                    Assert.Equal(100, Dialog(Of Adjuster).nudSize.Value)
                                                                    Dialog(Of Adjuster).nudSize.Value = 150
                                                                    Dialog(Of Adjuster).btnOK.PerformClick()
                                                                End Sub)
            Assert.Equal("False True 150% 150", look())
            ' 150% should make the width about 1.5 times the original; the 1.4–1.6 range leaves
            ' room for rounding.
            Assert.InRange(c.Get(Function() F.Width), width * 1.4, width * 1.6)
            c.Run(Sub() F.サイズ変更ToolStripMenuItem.PerformClick(), Sub()
                                                                    Dialog(Of Adjuster).nudSize.Value = 20
                                                                    Dialog(Of Adjuster).btnCancel.PerformClick()
                                                                End Sub)
            ' Cancel discards the 20 typed into the size box.
            Assert.Equal("False True 150% 150", look())
            Dim height = c.Get(Function() F.Height)
            c.Run(Sub() Press(Keys.Control Or Keys.Down))
            ' Ctrl+Down adds 18 to the height and each Ctrl+Up takes 18 off, so two presses end 18
            ' below the start.
            Assert.Equal(height + 18, c.Get(Function() F.Height))
            c.Run(Sub() Press(Keys.Control Or Keys.Up, Keys.Control Or Keys.Up))
            Assert.Equal(height - 18, c.Get(Function() F.Height))
            c.Run(Sub() Press(Keys.Control Or Keys.Right))
            ' Ctrl+Right resets the scale to 100%.
            Assert.Equal("False True 100% 100", look())
        End Using
    End Sub

    <Fact>
    Sub Colours_FormAndDirectMenu()
        Using c = FirstStart()
            c.Run(Sub() F.色指定フォームToolStripMenuItem.PerformClick(), Sub()
                                                                       ' rbColorN sets colour number 3: a Navy back colour
                                                                       ' and a state-label red component of 224. Return
                                                                       ' closes the dialog.
                                                                       Dialog(Of DBCColor).rbColorN.PerformClick()
                                                                       Dialog(Of DBCColor).btnReturn.PerformClick()
                                                                   End Sub)
            Assert.Equal("3 Navy 224 0", c.Get(Function() F.BCColor & " " & F.BackColor.Name & " " & F.lbIR.ForeColor.R & " " & Application.OpenForms.OfType(Of DBCColor).Count(Function(w) w.Visible)))
            c.Run(Sub() F.赤ToolStripMenuItem.PerformClick())
            ' The red menu sets colour number 1, with back colour red 192 and green 0.
            Assert.Equal("1 192 0", c.Get(Function() F.BCColor & " " & F.BackColor.R & " " & F.BackColor.G))
            c.Run(Sub() F.終了ToolStripMenuItem.PerformClick())
        End Using
        ' Reload reads the settings back from storage after the exit menu, so the assertion sees
        ' what was saved rather than the in-memory copy.
        My.MySettings.Default.Reload()
        Assert.Equal("A10D100", My.MySettings.Default.Type)
    End Sub

    <Fact>
    Sub Keyboard()
        Using c = FirstStart()
            ' Typed keys match the buttons: 12+30= gives the same screen as the click test.
            c.Run(Sub() Press("12+30="))
            Assert.Equal("X02 =  X00 + X01 [42. ] [ X02]", Screen(c))
            ' Parentheses typed directly, with Enter as equals, give 2 * 7 = 14.
            c.Run(Sub() Press(Keys.Escape, "2*(3+4)", Keys.Enter))
            Assert.Equal("[14. ]", c.Get(Function() "[" & F.tbNum.Text & "]"))
            c.Run(Sub() Press(Keys.Escape, "2", Keys.F4))
            Assert.Equal("X01 =  √ X00 [1.414213562 ] [ X01]", Screen(c))
            ' F4 is square root, F2 squares and F9 changes the sign, so 3 gives -9.
            c.Run(Sub() Press(Keys.Escape, "3", Keys.F2, Keys.F9))
            Assert.Equal("X02 = - X01 [-9. ] [ X02]", Screen(c))
            c.Run(Sub() Press(Keys.Escape, "1S"))
            Assert.Equal("X01 =  Sinh X00 [1.175201194 ] [ X01]", Screen(c))
            c.Run(Sub() Press(Keys.Escape, "0.5", Keys.Shift Or Keys.I, "s"))
            Assert.Equal("X01 =  Sin-1 X00 [30. ] [ X01]", Screen(c))
            ' Escape clears the first job, so only Log of 100 = 2 is shown.
            c.Run(Sub() Press(Keys.Escape, "2.5r", Keys.Escape, "100l"))
            Assert.Equal("X01 =  Log X00 [2. ] [ X01]", Screen(c))
            c.Run(Sub() Press(Keys.Escape, "123", Keys.Back))
            Assert.Equal("X00 Input [12 ] [ X00]", Screen(c))
            c.Run(Sub() Press(Keys.Delete))
            Assert.Equal("X00 Input [] [ X00]", Screen(c))
            ' Ctrl+P adds 5 to memory and Ctrl+R recalls it after Escape. Ctrl+Delete clears
            ' memory, so the next recall shows 0.
            c.Run(Sub() Press("5", Keys.Control Or Keys.P, Keys.Escape, Keys.Control Or Keys.R))
            Assert.Equal("[5. ]", c.Get(Function() "[" & F.tbNum.Text & "]"))
            c.Run(Sub() Press(Keys.Control Or Keys.Delete, Keys.Control Or Keys.R))
            Assert.Equal("[0. ]", c.Get(Function() "[" & F.tbNum.Text & "]"))
            Assert.True(c.Get(Function()
                                  ' Ctrl+G opens the shape-and-colour drop-down, which is hidden
                                  ' again inside the same call so it does not stay open.
                                  Press(Keys.Control Or Keys.G)
                                  Dim shown = F.電卓の形と色ToolStripMenuItem.DropDown.Visible
                                  F.電卓の形と色ToolStripMenuItem.HideDropDown()
                                  Return shown
                              End Function))
        End Using
    End Sub

    <Fact>
    Sub VersionBox()
        Using c = FirstStart()
            c.Run(Sub() F.バージョン情報ToolStripMenuItem.PerformClick(), "OK")
            Assert.StartsWith("バージョン情報: ", c.Said.Single())
            Assert.Contains(": V1.02", c.Said.Single())
        End Using
    End Sub
End Class
