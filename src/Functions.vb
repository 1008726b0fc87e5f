''' <summary>
''' Shows a dialog of calculator function buttons that shares its angle unit and inverse setting
''' with the main DBigCalculator form. On load it wraps each of the 21 buttons in a CBtnClass
''' holding the button, a "BF"-prefixed character string and an action code, then rescales every
''' control by the main form's Scl percentage. Each activation copies the angle unit, inverse flag
''' and colours from DBigCalculator and sets boWriteBack. On closing, the two settings are written
''' back unless Cancel cleared the flag first. The angle-unit box only keeps Degree, Gradian or
''' Radian.
''' </summary>
Friend Class Functions
    ''' <summary>
    ''' Holds 21 wrappers (indexes 0 to 20), one per button, in the same order as CtlName and
    ''' cColQueue.
    ''' </summary>
    Private ReadOnly CBtnCls(20) As CBtnClass       '画面左のボタンクラス11/09
    Private ReadOnly tlTip As New ToolTip           'データ No.65 Add(ヘルプ)
    ''' <summary>
    ''' True from activation until Cancel is clicked; FormClosing copies settings back to the main
    ''' form only while it is True.
    ''' </summary>
    Private boWriteBack As Boolean
    Private Sub Functions_Load(sender As Object, e As EventArgs) Handles Me.Load
        Dim n As Short    '11/09
        Dim cColQueue As New Collection
        ' Button labels by index; index n here must describe the button added n-th to cColQueue.
        Dim CtlName() As String = New String(20) {}
        ' These per-control arrays have 31 slots, so the scaling loops below need the form to have
        ' at most 31 top-level controls.
        Dim CtlFontSize() As Single = New Single(30) {}
        Dim CtlHeight() As Single = New Single(30) {}
        Dim CtlWidth() As Single = New Single(30) {}
        Dim CtlLeft() As Single = New Single(30) {}
        Dim CtlTop() As Single = New Single(30) {}
        Dim CtlAnchor() As Single = New Single(30) {}
        tlTip.AutoPopDelay = 5000               '表示時間 5秒Add(ヘルプ)
        tlTip.InitialDelay = 500                '最初に表示されるまでの時間 0.5秒Add(ヘルプ)
        tlTip.ReshowDelay = 500                 '次に表示するまでの時間 0.5秒Add(ヘルプ)
        tlTip.ShowAlways = True                 '常に表示Add(ヘルプ)
        tlTip.SetToolTip(Me.cmbCancel, "関数の指示をキャンセル")
        tlTip.SetToolTip(Me.cbInverse, "逆関数の指定チェック")
        tlTip.SetToolTip(Me.cmbRDG, "角度の単位の選択")

        CtlName(0) = "Pai"          'ボタンの表示文字11/09
        CtlName(1) = "Mod"          'ボタンの表示文字11/09
        CtlName(2) = "^"            '11/09
        CtlName(3) = "^3"           '11/09
        CtlName(4) = "√"            '11/09
        CtlName(5) = "3√"           '11/09
        CtlName(6) = "Sin"          '11/09
        CtlName(7) = "Cos"          '11/09
        CtlName(8) = "Tan"          '11/09
        CtlName(9) = "Sinh"         '11/09
        CtlName(10) = "Cosh"        '11/09
        CtlName(11) = "Tanh"        '11/09
        CtlName(12) = "e^"          '11/09
        CtlName(13) = "Ln"          '11/09
        CtlName(14) = "Log"         '11/09
        CtlName(15) = "!"           '11/09
        CtlName(16) = "Abs"         '11/09
        CtlName(17) = "Round"       '11/09
        CtlName(18) = "Fix"         '11/09
        CtlName(19) = "("           'データ No.65 修正
        CtlName(20) = ")"           'データ No.65 修正

        '左のボタンのコマンド変数のコレクションを作成11/09
        cColQueue.Add(cmbPai) '１０：Pai   
        cColQueue.Add(cmbMod) '１１：Mod
        cColQueue.Add(cmbxy) '　１：xのy乗
        cColQueue.Add(cmbx3) '　２：xの３乗
        cColQueue.Add(cmbRoot) '　３：２乗根
        cColQueue.Add(cmb3Root) '　４：３乗根
        cColQueue.Add(cmbSin) '　　５：Sin
        cColQueue.Add(cmbCos) '　　６：Cos
        cColQueue.Add(cmbTan) '　　７：Tan
        cColQueue.Add(cmbSinh) '　　８：Sinh
        cColQueue.Add(cmbCosh) '　　９：Cosh
        cColQueue.Add(cmbTanh) '　０１：Tanh
        cColQueue.Add(cmbEx) '　　　２：exp
        cColQueue.Add(cmbLn) '　　　３：Ln
        cColQueue.Add(cmbLog) '　　　４：Log
        cColQueue.Add(cmbFactorial) '　１５：階乗
        cColQueue.Add(cmbAbs) '　　　　６：絶対値
        cColQueue.Add(cmbRound) '　　　７：四捨五入
        cColQueue.Add(cmbFix) '　　　　８：整数化
        cColQueue.Add(cmbLParenthesis) '１３：左括弧
        cColQueue.Add(cmbRParenthesis) '１４：右括弧

        For n = 0 To 20
            CBtnCls(n) = New CBtnClass
            With CBtnCls(n)
                ' Collection items are 1-based, so item n + 1 is the button for CtlName(n).
                .m_Cmd = cColQueue.Item(n + 1)    '戻り値を指定
                ' For example, index 6 gives "BFSin".
                .m_Cha = "BF" & CtlName(n)    '実際のキャラクタ（□でないキャラクタなどを指定）
            End With
        Next n

        '以下、CtlName(){}に対応するボタン処理（アクション・ナンバー）を指定
        CBtnCls(0).m_Act = "nPai"   'Pai      '11/09
        CBtnCls(1).m_Act = "c2b"    'Mod      '11/09
        CBtnCls(2).m_Act = "c2c"    'x^y      '11/09
        CBtnCls(3).m_Act = "c1a"    'x^3      '11/09
        '　　　　　　　　　　"c1p"　　√    'x^1/2'11/09
        '　　　　　　　　　　"c1p"　　3√　　'x^.3'11/09

        For n = 4 To 18                               '三角関数他　11/09
            CBtnCls(n).m_Act = "c1p"
        Next n

        '角度の単位、逆関数にかかわらない　　　　　　'11/09
        For n = 6 To 11 '共通のものへ「A」	        '11/09
            CBtnCls(n).m_Act = CBtnCls(n).m_Act & "a"
        Next n

        ' Replaces the "c1p" the factorial button got from the 4 to 18 loop.
        CBtnCls(15).m_Act = "c1a"                       '11/09
        CBtnCls(19).m_Act = "cep"                       '左括弧　　　 <ep>はexe.parenthesisの短縮形'11/09
        CBtnCls(20).m_Act = "cea"                       '右括弧　　　 <ea>はexe.angleの短縮形　　 '11/09

        Dim FormRate As Single                                                           '11/09
        '「動的」に改定する。　　<ラベルのレイアウト不備>     <ssからラベル改定> 11/09
        For n = 0 To (Me.Controls.Count - 1)                                             '11/09
            ' Design sizes are all recorded before any control is changed, so each control is
            ' scaled from its original values.
            CtlFontSize(n) = Me.Controls(n).Font.Size '＜1＞フォントの大きさ             '11/09
            CtlHeight(n) = Me.Controls(n).Height      '＜2＞高さ                         '11/09
            CtlWidth(n) = Me.Controls(n).Width        '＜3＞横幅                         '11/09
            CtlLeft(n) = Me.Controls(n).Left          '＜4＞左座標                       '11/09
            CtlTop(n) = Me.Controls(n).Top            '＜5＞上座標                       '11/09
            CtlAnchor(n) = Me.Controls(n).Anchor      '＜6＞アンカー状態                 '11/09
        Next n '                                                                         '11/09

        ' Scl is a percentage. For example, at Scl 150 (rate 1.5), a 9-point font becomes 13.5,
        ' Left 100 becomes 150, and Top 80 becomes 30 + 50 × 1.5 = 105, leaving the top 30 pixels
        ' unscaled.
        FormRate = DBigCalculator.Scl / 100                                              '11/09
        For n = 0 To (Me.Controls.Count - 1)                                             '11/09
            With Me.Controls(n)                                                          '11/09
                ' Anchors are pinned to Top and Left while the form itself is resized below, so
                ' that resize does not drag or stretch the controls just placed.
                .Anchor = AnchorStyles.Top + AnchorStyles.Left                            '11/09
                ' MenuStrip1 keeps its size, font and position; only its anchor is changed and
                ' later restored.
                If .Name <> "MenuStrip1" Then                                            '11/09
                    .Font = New System.Drawing.Font(Me.Controls(n).Font.FontFamily, CtlFontSize(n) * FormRate, Me.Controls(n).Font.Style)
                    .Height = CtlHeight(n) * FormRate                                    '11/09
                    .Width = CtlWidth(n) * FormRate                                       '11/09
                    .Left = CtlLeft(n) * FormRate                                        '11/09
                    .Top = 30 + (CtlTop(n) - 30) * FormRate                              '11/09
                End If
            End With          'まず、表示の大きさを決定する                              '11/09
        Next n

        ' The form is sized to enclose lbMaker, with a right margin of 35 × √rate. For example, at
        ' a rate of 1.5 the margin is about 42.9 pixels.
        Me.Width = lbMaker.Left + lbMaker.Width + 35 * Math.Sqrt(FormRate)                '11/09
        Me.Height = 30 + lbMaker.Top + lbMaker.Height + 10                                '11/09

        '　オブジェクト毎にアンカープロパティーを処理してまとまった動きになるようにしてから刀などに応じてサイズも変わるようにしている
        For n = 0 To (Me.Controls.Count - 1)                                             '11/09
            ' The saved anchors come back only after the form has its final size, so later user
            ' resizing follows the designed anchoring.
            Me.Controls(n).Anchor = CtlAnchor(n)                                         '11/09
        Next n '                                                                         '11/09
    End Sub

    Private Sub cmbCancel_Click(sender As Object, e As EventArgs) Handles cmbCancel.Click
        ' Clearing the flag makes FormClosing skip the write-back. Closing by any other means
        ' leaves it True, so the changes are kept.
        Me.boWriteBack = False
        Me.Close()
    End Sub

    Private Sub Functions_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        ' Activated fires each time the form gains focus, so the local angle and inverse values
        ' are reloaded from the main form each time.
        cmbRDG.Text = DBigCalculator.lbAngle.Text '元の画面情報をここに引き渡す－１
        cbInverse.Checked = DBigCalculator.cbInverse.Checked '元の画面情報をここに引き渡す－２
        Call Functions_Color()
        ' Re-arms the write-back after any earlier Cancel.
        Me.boWriteBack = True
    End Sub

    Private Sub Functions_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        If boWriteBack Then
            'この画面で行われた変更を元に返す(dWorksとそしてlbAngleへ)－１
            DBigCalculator.lbAngle.Text = cmbRDG.Text
            'この画面で行われた変更を元に返す(dWorksとそしてcbInverseへ)－２
            DBigCalculator.cbInverse.Checked = cbInverse.Checked
        End If
    End Sub
    Private Sub Functions_Color()
        ' Copies the main form's background colour and its FColorTag foreground colour so the
        ' dialog matches the main form's colour scheme.
        Me.BackColor = DBigCalculator.BackColor
        Dim FColorTag As Color = DBigCalculator.FColorTag
        lbRDG.ForeColor = FColorTag         '角度の単位ラベル＝＞前景色
        cbInverse.ForeColor = FColorTag     '文字色（＝＞黒）変更
        lbInverse.ForeColor = FColorTag     '文字色（＝＞黒）変更
        lbFunctionsTitle.ForeColor = FColorTag     '文字色（＝＞黒）変更
        lbMaker.ForeColor = FColorTag       '文字色（＝＞黒）変更
    End Sub

    '角度の単位選択に関わるコントローラのイベント
    Private Sub cmbRDG_TextChanged(sender As Object, e As EventArgs) Handles cmbRDG.TextChanged
        ' Any other text, including an empty string or "degree" in lower case, is reset to
        ' "Radian". That assignment raises TextChanged once more and then passes the check.
        If cmbRDG.Text <> "Degree" And cmbRDG.Text <> "Gradian" AndAlso cmbRDG.Text <> "Radian" Then
            cmbRDG.Text = "Radian"
        End If
    End Sub
End Class
