' Switches the calculator form between a keyboard-only layout and the full button layout, rescales
' every control by the percentage in Scl, and keeps the form height in step with the formula box.
' The layout mode is kept as the " (Keyboard Type)" suffix on the form title, which ChangeBCSize
' and the SizeChanged handler read back. MeHeight is a flag shared by the SizeChanged handler and
' the height changes it makes itself, so a resize the handler causes is not corrected twice.
Partial Public Class DBigCalculator
    Inherits System.Windows.Forms.Form

    'Windows フォーム デザイナで必要です。

    Private Sub KeyBoardType()
        Dim FormRate As Single
        ' Scl is a percentage, so Scl = 150 gives FormRate = 1.5.
        FormRate = Scl / 100
        ' Keeping the first 15 characters drops any earlier suffix so it is never added twice; the
        ' 15-character Strings.Right checks elsewhere match "(Keyboard Type)" without its leading
        ' space.
        Me.Text = Strings.Left(Me.Text, 15) & " (Keyboard Type)"
        cmbClear.Visible = False
        cmbClearEntry.Visible = False
        cmbBack.Visible = False
        cmbNum0.Visible = False
        cmbNum1.Visible = False
        cmbNum2.Visible = False
        cmbNum3.Visible = False
        cmbNum4.Visible = False
        cmbNum5.Visible = False
        cmbNum6.Visible = False
        cmbNum7.Visible = False
        cmbNum8.Visible = False
        cmbNum9.Visible = False
        cmbPlus.Visible = False
        cmbMinus.Visible = False
        cmbMultipl.Visible = False
        cmbDiv.Visible = False
        cmbEqual.Visible = False
        cmbRoot.Visible = False
        cmbx2.Visible = False
        cmbDMS.Visible = False
        cmbExp.Visible = False
        cmbPoint.Visible = False
        cmbPlusMinus.Visible = False
        cmb1ByNum.Visible = False
        cmbFunctions.Visible = False
        cmbMemoClear.Visible = False
        cmbMemoReCall.Visible = False
        cmbMemoPlus.Visible = False
        ' Anchoring to top-left only while the form height changes stops tbFormula from
        ' stretching; the bottom anchor is restored afterwards so later user resizes do stretch
        ' it.
        tbFormula.Anchor = AnchorStyles.Top Or AnchorStyles.Left
        ' At Scl = 100 this is 285 plus the formula box height.
        Me.Height = 60 + 225 * FormRate + tbFormula.Height
        tbFormula.Anchor = AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Left

        ' The status labels are placed from the new bottom edge, e.g. a 385-pixel form at FormRate
        ' 1 puts cbInverse at 385 - 30 - 65 = 290.
        cbInverse.Top = Me.Height - 30 - 65 * FormRate
        cbInverse.Left = 505 * FormRate
        lbInverse.Top = Me.Height - 30 - 45 * FormRate
        lbInverse.Left = 505 * FormRate
        lbAngle0.Top = Me.Height - 30 - 65 * FormRate
        lbAngle.Top = Me.Height - 30 - 45 * FormRate
        lbDigits0.Top = Me.Height - 30 - 65 * FormRate
        lbDigits.Top = Me.Height - 30 - 45 * FormRate
        lbMode0.Top = Me.Height - 30 - 65 * FormRate
        lbMode.Top = Me.Height - 30 - 45 * FormRate
        lbSize0.Top = Me.Height - 30 - 65 * FormRate
        lbSize.Top = Me.Height - 30 - 45 * FormRate
    End Sub
    Public Sub GeneralType()
        Dim FormRate As Single
        FormRate = Scl / 100
        Me.Text = Strings.Left(Me.Text, 15)
        tbFormula.Anchor = AnchorStyles.Top Or AnchorStyles.Left
        ' The full layout is 510 scaled pixels tall plus the formula box, against 225 for the
        ' keyboard layout.
        Me.Height = 30 + 510 * FormRate + tbFormula.Height
        tbFormula.Anchor = AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Left
        cmbClear.Visible = True
        cmbClearEntry.Visible = True
        cmbBack.Visible = True
        cmbNum0.Visible = True
        cmbNum1.Visible = True
        cmbNum2.Visible = True
        cmbNum3.Visible = True
        cmbNum4.Visible = True
        cmbNum5.Visible = True
        cmbNum6.Visible = True
        cmbNum7.Visible = True
        cmbNum8.Visible = True
        cmbNum9.Visible = True
        cmbPlus.Visible = True
        cmbMinus.Visible = True
        cmbMultipl.Visible = True
        cmbDiv.Visible = True
        cmbEqual.Visible = True
        cmbRoot.Visible = True
        cmbx2.Visible = True
        cmbDMS.Visible = True
        cmbExp.Visible = True
        cmbPoint.Visible = True
        cmbPlusMinus.Visible = True
        cmb1ByNum.Visible = True
        cmbFunctions.Visible = True
        cmbMemoClear.Visible = True
        cmbMemoReCall.Visible = True
        cmbMemoPlus.Visible = True

        ' Same bottom-relative placement as the keyboard layout, with larger offsets and the
        ' Inverse controls moved back to the left.
        cbInverse.Top = Me.Height - 30 - 262 * FormRate
        cbInverse.Left = 27 * FormRate
        lbInverse.Top = Me.Height - 30 - 243 * FormRate
        lbInverse.Left = 27 * FormRate
        lbAngle0.Top = Me.Height - 30 - 317 * FormRate
        lbAngle.Top = Me.Height - 30 - 299 * FormRate
        lbDigits0.Top = Me.Height - 30 - 317 * FormRate
        lbDigits.Top = Me.Height - 30 - 299 * FormRate
        lbMode0.Top = Me.Height - 30 - 317 * FormRate
        lbMode.Top = Me.Height - 30 - 299 * FormRate
        lbSize0.Top = Me.Height - 30 - 317 * FormRate
        lbSize.Top = Me.Height - 30 - 299 * FormRate
    End Sub
    ''' <summary>
    ''' Every message shown through this wrapper also sets lbX.Tag to "Err." before returning the
    ''' button the user chose.
    ''' </summary>
    Private Function MsgBoxBC(ByVal MsgSt As String, ByVal Response As Integer, ByVal Title As String) As Integer
        Dim ResC As Integer
        ResC = MsgBox(MsgSt, Response, Title)
        lbX.Tag = "Err."
        Return ResC
    End Function
    Private Sub lbInverse_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbInverse.TextChanged
        ' Whatever text is assigned is replaced, so the label always mirrors the checkbox state.
        If cbInverse.Checked Then
            lbInverse.Text = "ON"
        Else
            lbInverse.Text = "OFF"
        End If
    End Sub

    Private Sub lbAngle_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbAngle.TextChanged
        ' Any value other than Degree or Gradian, including empty text, becomes Radian.
        If lbAngle.Text <> "Degree" And lbAngle.Text <> "Gradian" Then lbAngle.Text = "Radian"
    End Sub

    Private Sub 電卓の形と色クリック()
        電卓の形と色ToolStripMenuItem.ShowDropDown()
    End Sub

    Private Sub 計算の基本クリック()
        計算の基本ToolStripMenuItem.ShowDropDown()
    End Sub

    Private Sub ヘルプクリック()
        ヘルプToolStripMenuItem.ShowDropDown()
    End Sub

    Private Sub dBigCalculator_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.SizeChanged
        ' A non-empty MeHeight means this event came from the handler's own resize. In the "H=0"
        ' case the form shrinks once more by the formula height; that nested event sees "H=00" and
        ' only clears the flag.
        If MeHeight <> "" Then
            If MeHeight = "H=0" Then
                MeHeight = "H=00"
                Me.Height -= tbFormula.Height
            End If
            MeHeight = ""
        Else
            '計算での側のサイズ変更
            If Scl = 0 Then Scl = 100

            Dim FormRate As Single = Scl / 100
            Dim HB As Short = tbFormula.Height
            If HB = 0 Then
                MeHeight = "H=0"
                If Strings.Right(Me.Text, 15) <> "(Keyboard Type)" Then
                    Me.Height = 510 * FormRate + 30
                Else
                    Me.Height = 225 * FormRate + 60
                End If
            Else
                ' The formula box is capped at 275 scaled pixels: at FormRate 1 a 300-pixel box
                ' shrinks the form by 25.
                If HB > 275 * FormRate Then
                    MeHeight = "H=Max"
                    Me.Height = Me.Height - HB + 275 * FormRate
                End If
            End If

        End If

    End Sub

    Public Sub ChangeBCSize()
        Dim FormRate As Single, CI As Short

        FormRate = Scl / 100

        ' The Controls* arrays are indexed by position in Controls, so that order must match the
        ' order in which they were filled.
        For CI = 0 To Controls.Count - 1
            Dim C = Me.Controls(CI)
            ' Top-left anchors keep controls from moving while the form is resized here; the saved
            ' anchors are restored below.
            C.Anchor = AnchorStyles.Top Or AnchorStyles.Left
            If C.Name <> "MenuStrip1" Then
                C.Font = New Font(Me.Controls(CI).Font.FontFamily, ControlsFontSize(CI) * FormRate, Me.Controls(CI).Font.Style)
                C.Height = ControlsHeight(CI) * FormRate
                C.Width = ControlsWidth(CI) * FormRate
                C.Left = ControlsLeft(CI) * FormRate
                ' The top 30 pixels are left unscaled: a base top of 130 at FormRate 1.5 becomes
                ' 30 + 100 * 1.5 = 180.
                C.Top = 30 + (ControlsTop(CI) - 30) * FormRate
            End If
        Next

        ' The right margin grows with the square root of the scale, e.g. 70 pixels at FormRate 4.
        Me.Width = tbNum.Left + tbNum.Width + 35 * Math.Sqrt(FormRate)
        Me.Height = 30 + lbMaker.Top + lbMaker.Height + 10

        Dim i As Short
        For i = 0 To Me.Controls.Count - 1
            Me.Controls(i).Anchor = ControlsAnchor(i)
        Next i
        ' Rescaling sets the full-layout height, so keyboard mode recomputes its height and its
        ' bottom labels.
        If Strings.Right(Me.Text, 15) = "(Keyboard Type)" Then Call KeyBoardType()
    End Sub

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' In the Finally block the base form is disposed even if disposing the components
            ' throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub
End Class
