' Runs the calculator form's start-up and handles its menus, and keeps settings in a
' seven-character type string. Load picks that string: it uses the saved setting when the C:
' drive's type and serial match the saved drive text, and otherwise uses the default "A00D100"
' after the user accepts the start-up dialog. Load then records each control's designer geometry
' and decodes the string into layout, mode, colour, digits, angle and scale. After that it builds
' the lookup tables that link formula tokens, buttons, characters and keys to action codes,
' allocates the XGFloat work values and resets the calculator. The exit path builds the same
' string again from the current labels and saves it, so the character positions used there must
' stay in step with the decoding in Load. Most menu handlers only change label text (lbMode,
' lbDigits, lbAngle), which the rest of the calculator reads as its current settings.
Partial Public Class DBigCalculator
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' If the dialog is declined or the drive query throws, the form closes and Exit Sub skips all
    ''' table set-up below, so nothing after the Try block may be assumed to have run at closing
    ''' time.
    ''' </summary>
    Private Sub dBigCalculator_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        'Show Copyright
        '２００１／６／２６から初期バージョン１．０．００にて実運用開始
        Dim Col As New Collection, ColM As New Collection
        Dim HJ(40) As String
        Dim XDKey As System.Management.ManagementObject, XDType As String

        Try
            'An appropriate type is selected if there is no setting file.
            'If there is one then it is confirmed from a drive
            '2001/09/06 Edition 1.1.00     Microsoft Visual Basic.NET
            '2005/08/28 Edition 1.2.000    Microsoft Visual Basic 2005
            '2010/04/23 Edition 2.0.00
            BgBgCType = "A00D100"
            ' Asks WMI for the C: logical disk, so drive type 3 with serial ABCD1234 gives the
            ' text "Volume Type3, Serial ABCD1234".
            XDKey = New System.Management.ManagementObject("Win32_LogicalDisk=""C:""")
            XDType = "Volume Type" & CStr(XDKey.Properties("DriveType").Value) & ", Serial " & CStr(XDKey.Properties("VolumeSerialNumber").Value)
            ' The saved type is used only when this drive text equals the one stored on an earlier
            ' accepted run, so a different volume shows the dialog again and starts from the
            ' default type.
            If XDType = My.Settings.Drive Then
                BgBgCType = My.Settings.Type
                'start up without Copyright display 
            Else
                ' Answering Yes stores the drive text, and it only persists because the exit
                ' handler calls My.Settings.Save.
                If MsgBox("表示の大きな電卓_VB.NETをご利用いただきありがとうございます。" & vbLf & vbLf & "ご利用に先立って、次の項目についてご了承をお願いします。　　" & "DrateRia" & vbLf & vbLf & vbLf & "①このソフトを利用して生じたどのような障害についても補償ができません。" & vbLf & vbLf & "②このソフトに対するご意見、ご質問は作者ホームページからお願いします。" & vbLf & vbLf & "③このソフト内に重大な欠陥を認めたときは、作者への連絡をお願いします。" & vbLf & vbLf & vbLf, _
                        vbYesNo, "表示の大きな電卓_VB.NETの起動") = vbNo Then
                    Close()
                    Exit Sub
                Else
                    My.Settings.Drive = XDType
                End If
            End If
        Catch ex As Exception
            ' Any exception from the WMI query or from settings access ends start-up here.
            MsgBox("表示の大きな電卓_VB.NETの起動時エラーです。" & vbLf & ex.Message, vbOKOnly, "表示の大きな電卓_VB.NETの起動")
            Close()
            Exit Sub
        End Try

        Dim J As Short
        ' Takes a snapshot of each top-level control, indexed by its position in Me.Controls,
        ' before any scaling or layout change below, so these arrays hold the designer values;
        ' controls nested in containers are not included.
        For J = 0 To Me.Controls.Count - 1
            ControlsFontSize(J) = Controls(J).Font.Size '2010/4/25 Edition Integer→Single
            ControlsHeight(J) = Controls(J).Height
            ControlsWidth(J) = Controls(J).Width
            ControlsLeft(J) = Controls(J).Left
            ControlsTop(J) = Controls(J).Top
            ControlsAnchor(J) = Controls(J).Anchor
        Next

        'An appropriate size or color based on the description of BgBgCTypeIs then output from an initial reading
        Scl = Val(Strings.Right(BgBgCType, 3))
        If Scl < 20 Or Scl > 300 Then Scl = 100
        lbSize.Text = CStr(Scl) & "%"
        lbMode.Text = "逐次計算"
        ' The first character selects the layout and mode: A is the general layout in sequential
        ' mode, B the general layout in formula mode, J the keyboard layout in formula mode, and
        ' any other letter, K included, the keyboard layout in sequential mode.
        If Strings.Left(BgBgCType, 1) = "A" Or Strings.Left(BgBgCType, 1) = "B" Then
            GeneralType()
            If Strings.Left(BgBgCType, 1) = "B" Then
                lbMode.Text = "数式計算"
            End If
        Else
            KeyBoardType()
            If Strings.Left(BgBgCType, 1) = "J" Then lbMode.Text = "数式計算"
        End If
        If lbMode.Text = "数式計算" Then
            数式計算セット()
        Else
            逐次計算セット()
        End If
        ChangeBCSize()
        MeHeight = ""
        ' The second character is a colour digit from 0 to 9 that is replayed through the matching
        ' menu handler, and any other character leaves the colour unchanged while still being kept
        ' in BCColor for saving.
        BCColor = Mid(BgBgCType, 2, 1)
        If BCColor = "0" Then 白ToolStripMenuItem_Click1(Nothing, Nothing)
        If BCColor = "1" Then 赤ToolStripMenuItem_Click1(Nothing, Nothing)
        If BCColor = "2" Then 黒ToolStripMenuItem_Click1(Nothing, Nothing)
        If BCColor = "3" Then 青ToolStripMenuItem_Click1(Nothing, Nothing)
        If BCColor = "4" Then シアンToolStripMenuItem_Click1(Nothing, Nothing)
        If BCColor = "5" Then 浅黄ToolStripMenuItem_Click1(Nothing, Nothing)
        If BCColor = "6" Then ピンクToolStripMenuItem_Click1(Nothing, Nothing)
        If BCColor = "7" Then 緑ToolStripMenuItem_Click1(Nothing, Nothing)
        If BCColor = "8" Then 黄ToolStripMenuItem_Click1(Nothing, Nothing)
        If BCColor = "9" Then 藤ToolStripMenuItem_Click1(Nothing, Nothing)
        ' The third character: "0" gives 10 digits, "8" gives 8 digits, and anything else gives
        ' 12, which the exit handler writes back as "2".
        If Mid(BgBgCType, 3, 1) = "0" Then
            lbDigits.Text = "10"
        ElseIf Mid(BgBgCType, 3, 1) = "8" Then
            lbDigits.Text = "8"
        Else
            lbDigits.Text = "12"
        End If
        ' The fourth character: R gives Radian, G gives Gradian, and anything else Degree; the
        ' exit handler saves the first letter of lbAngle, so D, R and G keep their values between
        ' runs.
        lbAngle.Text = "Degree"
        If Mid(BgBgCType, 4, 1) = "R" Then lbAngle.Text = "Radian"
        If Mid(BgBgCType, 4, 1) = "G" Then lbAngle.Text = "Gradian"

        'Tool tips
        tlTip.AutoPopDelay = 5000
        tlTip.InitialDelay = 500
        tlTip.ReshowDelay = 500
        tlTip.ShowAlways = True
        tlTip.SetToolTip(tbNum, "数値表示欄")
        tlTip.SetToolTip(tbFormula, "数式表示欄")
        tlTip.SetToolTip(cmbClear, "入力値及びメモリを消去し計算を初期化")  'Tool tips for butons
        tlTip.SetToolTip(cmbClearEntry, "入力値の消去")
        tlTip.SetToolTip(cmbBack, "入力値の１文字消去")
        tlTip.SetToolTip(cmbMemoClear, "メモリの消去")
        tlTip.SetToolTip(cmbMemoPlus, "メモリへ加算")
        tlTip.SetToolTip(cmbMemoReCall, "メモリの呼び出し")
        tlTip.SetToolTip(cmbDMS, "数値欄数値の度分秒への変換")
        tlTip.SetToolTip(lbIR, "変数の内容又は現在の状況の表示")
        tlTip.SetToolTip(lbX, "変数名の表示")
        tlTip.SetToolTip(cbInverse, "逆関数の指定チェック")
        tlTip.SetToolTip(lbMode, "現在の計算モード")
        tlTip.SetToolTip(lbDigits, "現在の有効桁数")
        tlTip.SetToolTip(lbAngle, "現在の角度の単位")
        tlTip.SetToolTip(lbSize, "現在の電卓サイズの拡大／縮小率")
        '***
        'Initialize variables'name
        Ksize = 50            '2001/06/20 Edition Up
        ' Ksize1 is read from lbDigits, so this line must come after the digits decode above.
        Ksize1 = CType(lbDigits.Text, Short) '2010/04/23 Edition　「Short」追加
        Nsize = 5

        'Initialize Mj
        nx = -1
        'buttons
        Mj(0) = "A"      '"Variable"
        Mj(1) = "B"      'Will be replaced by a variable name at less-than BChg processing later
        Mj(2) = "C"
        Mj(3) = "D"
        Mj(4) = "E"
        Mj(5) = "X"
        Mj(6) = "Pai"
        Mj(7) = "+"      '"Binary operations"
        Mj(8) = "-"
        Mj(9) = "*"
        Mj(10) = "/"
        Mj(11) = "Mod"  'function
        Mj(12) = "^"
        Mj(13) = "^2"
        Mj(14) = "^3"
        Mj(15) = "!"
        Mj(16) = "√"
        Mj(17) = "3√"     'function--
        Mj(18) = "Sin"     'Will be replaced by Sin^-1 from SinI at less than Binary Process later
        Mj(19) = "Cos"
        Mj(20) = "Tan"
        Mj(21) = "Sin-1"
        Mj(22) = "Cos-1"
        Mj(23) = "Tan-1"
        Mj(24) = "Sinh"
        Mj(25) = "Cosh"
        Mj(26) = "Tanh"
        Mj(27) = "Sinh-1"
        Mj(28) = "Cosh-1"
        Mj(29) = "Tanh-1"   'function--
        Mj(30) = "Ln"
        Mj(31) = "Log"
        Mj(32) = "e^"
        Mj(33) = "Abs"
        Mj(34) = "Round"
        Mj(35) = "Fix"
        Mj(36) = "("        '"Parenthesis"    '  '29
        Mj(37) = ")"        '30
        Mj(38) = " "        'BC number display space + BC mark display space         '31


        'initialize NMJ: the number of characters of each Mj
        For J = 0 To 38
            NMj(J) = 1
        Next
        NMj(6) = 3    'Pai
        NMj(11) = 3    'Mod
        NMj(13) = 2
        NMj(14) = 2
        NMj(17) = 2
        NMj(18) = 3
        NMj(19) = 3
        NMj(20) = 3
        NMj(21) = 5
        NMj(22) = 5
        NMj(23) = 5
        NMj(24) = 4
        NMj(25) = 4
        NMj(26) = 4
        NMj(27) = 6
        NMj(28) = 6
        NMj(29) = 6
        NMj(30) = 2
        NMj(31) = 3
        NMj(32) = 2
        NMj(33) = 3
        NMj(34) = 5
        NMj(35) = 3

        'Input data of button (Displayable 40 numbers)
        For J = 0 To 9
            ' Chr(48 + J) gives the digit characters "0" to "9"; HJ indexes follow the order in
            ' which the buttons are added to Col below, not the Mj order.
            HJ(J) = Chr(48 + J)
        Next
        HJ(10) = "."     'Button 11 "Point" (Because Dim of Mj differ, not be in agreement completely)
        HJ(11) = "e+"    'Button 12
        HJ(12) = "Pai"   'Button 13
        HJ(13) = "+/-"
        HJ(14) = "1/x"
        'According to character
        'If these strings are displayed, key click action
        HJ(15) = "+"      '"Binary operations"
        HJ(16) = "-"
        HJ(17) = "*"
        HJ(18) = "/"
        HJ(19) = "Mod"  'function
        HJ(20) = "^"
        HJ(21) = "^2"
        HJ(22) = "^3"
        HJ(23) = "√"
        HJ(24) = "3√"     'function--
        'process at first Is INverse
        HJ(25) = "Sin"    '２0    'function
        HJ(26) = "Cos"
        HJ(27) = "Tan"
        HJ(28) = "Sinh"   '20
        HJ(29) = "Cosh"
        HJ(30) = "Tanh"
        HJ(31) = "e^"
        HJ(32) = "Ln"
        HJ(33) = "Log"    'function--
        HJ(34) = "!"
        HJ(35) = "Abs"
        HJ(36) = "Round"
        HJ(37) = "Fix"
        HJ(38) = "("        '"Parenthesis"
        HJ(39) = ")"
        HJ(40) = "="

        'Initial values
        Col.Add(cmbNum0)
        Col.Add(cmbNum1)
        Col.Add(cmbNum2)
        Col.Add(cmbNum3)
        Col.Add(cmbNum4)
        Col.Add(cmbNum5)
        Col.Add(cmbNum6)
        Col.Add(cmbNum7)
        Col.Add(cmbNum8)
        Col.Add(cmbNum9)
        Col.Add(cmbPoint)
        Col.Add(cmbExp)
        Col.Add(cmbPai)
        Col.Add(cmbPlusMinus)
        Col.Add(cmb1ByNum)
        Col.Add(cmbPlus)
        Col.Add(cmbMinus)
        Col.Add(cmbMultipl)
        Col.Add(cmbDiv)
        Col.Add(cmbMod)
        Col.Add(cmbxy)
        Col.Add(cmbx2)
        Col.Add(cmbx3)
        Col.Add(cmbRoot)
        Col.Add(cmb3Root)      '21
        Col.Add(cmbSin)
        Col.Add(cmbCos)
        Col.Add(cmbTan)
        Col.Add(cmbSinh)
        Col.Add(cmbCosh)
        Col.Add(cmbTanh)
        Col.Add(cmbEx)
        Col.Add(cmbLn)
        Col.Add(cmbLog)
        Col.Add(cmbFactorial)
        Col.Add(cmbAbs)
        Col.Add(cmbRound)
        Col.Add(cmbFix)
        Col.Add(cmbLParenthesis)
        Col.Add(cmbRParenthesis)
        Col.Add(cmbEqual)    '40
        For J = 0 To 40
            CBtnCls(J) = New CBtnClass
            With CBtnCls(J)
                .m_Cmd = Col.Item(J + 1)
                ' m_Cha is "BS" plus the button text, e.g. button 12 gives "BSPai".
                .m_Cha = "BS" & HJ(J)
            End With
        Next
        ' Indexes 0 to 11 (the digits, the point and the exponent) share the number-entry action
        ' "n1".
        For J = 0 To 11  'Number to Dot
            CBtnCls(J).m_Act = "n1"
        Next
        CBtnCls(12).m_Act = "nPai"       'Pai
        CBtnCls(13).m_Act = "nPM"        'Reverse Sign
        CBtnCls(14).m_Act = "n1Byx"      '1/x
        CBtnCls(15).m_Act = "c2a"        'Plus
        CBtnCls(16).m_Act = "c2a"        'Minus
        CBtnCls(17).m_Act = "c2b"        'Multiplication
        CBtnCls(18).m_Act = "c2b"        'Division
        CBtnCls(19).m_Act = "c2b"        'Remainder
        CBtnCls(20).m_Act = "c2c"        'xy
        CBtnCls(21).m_Act = "c1a"        'x2
        CBtnCls(22).m_Act = "c1a"        'x3
        ' Buttons 23 to 37 first get "c1p", then 25 to 30 (Sin to Tanh) get "a" appended, which
        ' makes "c1pa", and button 34 (!) is then overwritten with "c1a", so these three steps
        ' must keep this order.
        For J = 23 To 37
            CBtnCls(J).m_Act = "c1p"        'other functions
        Next
        For J = 25 To 30
            CBtnCls(J).m_Act = CBtnCls(J).m_Act & "a"
        Next J      'inverse function
        CBtnCls(34).m_Act = "c1a"          '!
        CBtnCls(38).m_Act = "cep" 'Where you want parentheses
        CBtnCls(39).m_Act = "cea" 'Parenthesized Formula ends
        CBtnCls(40).m_Act = "cee" 'Calculations are complete

        'Initialize list CHTOBC -->'Register Characters corresponding to button number
        For J = 0 To 96
            ' -1 marks a character code with no button; only codes 0 to 96 are set here, so the
            ' letters matched are upper case only.
            CharCToCBtn(J) = -1
        Next
        For J = 48 To 57
            ' A digit character maps to its own button, e.g. "7" is code 55 and 55 - 48 gives
            ' button 7.
            CharCToCBtn(J) = J - 48
        Next
        CharCToCBtn(46) = 10 '.
        CharCToCBtn(69) = 11 'E
        CharCToCBtn(80) = 12 'P
        CharCToCBtn(43) = 15 '+
        CharCToCBtn(45) = 16 '-
        CharCToCBtn(42) = 17 '*
        CharCToCBtn(47) = 18 '/
        CharCToCBtn(37) = 19 '%
        CharCToCBtn(94) = 20 '^
        ' Character X goes to button 31, which by the HJ order is the "e^" button, and N and L
        ' follow as Ln and Log.
        CharCToCBtn(88) = 31 'X
        CharCToCBtn(78) = 32 'N
        CharCToCBtn(76) = 33 'L
        CharCToCBtn(33) = 34 'なし'!   --->Display in NDtlNum when staying  number
        CharCToCBtn(65) = 35 'A
        CharCToCBtn(82) = 36 'R
        CharCToCBtn(70) = 37 'F
        CharCToCBtn(40) = 38 'Parentheses expression(
        CharCToCBtn(41) = 39 'Parentheses expression)
        CharCToCBtn(61) = 40 '=

        'initialize KeyCTOCbtn
        KeyCTOCbtn(0, 0) = 21    ' ^2  21
        ' Row 0 of each column holds a button index and row 1 the code matched against it; columns
        ' 6 and 7 both reach "=" (button 40), columns 10 to 12 reach Sin, Cos and Tan, and columns
        ' 8 and 9 are never set here.
        KeyCTOCbtn(1, 0) = 113   ' q
        KeyCTOCbtn(0, 1) = 22     ' ^3  22
        KeyCTOCbtn(1, 1) = 114    ' w
        KeyCTOCbtn(0, 2) = 23     ' √  23
        KeyCTOCbtn(1, 2) = 115    ' s
        KeyCTOCbtn(0, 3) = 24     ' 3√  24
        KeyCTOCbtn(1, 3) = 116    ' t
        KeyCTOCbtn(0, 4) = 14     ' 1/x 14
        KeyCTOCbtn(1, 4) = 119    ' x
        KeyCTOCbtn(0, 5) = 13     ' -1  13
        KeyCTOCbtn(1, 5) = 120    ' -1
        KeyCTOCbtn(0, 6) = 40      ' =  40
        KeyCTOCbtn(1, 6) = 13       ' ENTER
        KeyCTOCbtn(0, 7) = 40      ' =  40
        KeyCTOCbtn(1, 7) = 108    ' l
        KeyCTOCbtn(0, 10) = 25    'SinI  18
        KeyCTOCbtn(1, 10) = 83     'S
        KeyCTOCbtn(0, 11) = 26    'CosI  19
        KeyCTOCbtn(1, 11) = 67     'C
        KeyCTOCbtn(0, 12) = 27    'TanI  20
        KeyCTOCbtn(1, 12) = 84     'T

        'Initialize variables
        For J = 0 To 200
            ' Xn gets entries 0 to 200 and Zn gets 1 to 100, with Zn(0) not created here, and all
            ' use precision Nsize; they must exist before cmbClear_Click runs below.
            Xn(J) = New XGFloat(Nsize)
        Next
        For J = 1 To 100
            Zn(J) = New XGFloat(Nsize)
        Next
        MemoAE(0) = New XGFloat(Nsize)
        ' Resets the input and memory state, then NlbP = 0 leaves the history menu empty.
        cmbClear_Click(Nothing, Nothing)
        NlbP = 0
        tbNum.SelectionStart = Len(tbNum.Text)   'Cursor last position
    End Sub

    Private Sub 終了ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 終了ToolStripMenuItem.Click
        'Confirm setting changes prior to closing for calculation start-up next time
        Dim TypeC As String                       '2010/04/13 Edition
        ' The keyboard layout is detected from the form title, so "J30R085" is what keyboard
        ' formula mode with colour 3, 10 digits, Radian and 85% gives.
        If InStr(Me.Text, " (Keyboard Type)") = 0 Then
            TypeC = "A"
            If lbMode.Text = "数式計算" Then TypeC = "B"
        Else
            TypeC = "K"
            If lbMode.Text = "数式計算" Then TypeC = "J"
        End If
        TypeC &= BCColor
        If lbDigits.Text = "10" Then
            TypeC &= "0"
        ElseIf lbDigits.Text = "8" Then
            TypeC &= "8"
        Else
            TypeC &= "2"
        End If
        TypeC &= Strings.Left(lbAngle.Text, 1)
        ' Adding "00" and keeping the last three characters gives a fixed width, so 85 becomes
        ' "0085" and then "085", and 100 becomes "00100" and then "100".
        TypeC &= Strings.Right("00" + CStr(Scl), 3)
        ' The type is written only when it changed, but Save always runs so a newly accepted drive
        ' value is kept. BCColor is still Nothing when Load closed the form before reading the type.
        If TypeC <> BgBgCType And BCColor IsNot Nothing Then My.Settings.Type = TypeC    'Preservation
        My.Settings.Save()
        'save
        Dispose()
    End Sub
    ''' <summary>
    ''' Closing the window goes through the same save path as the exit menu.
    ''' </summary>
    Private Sub dBigCalculator_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        終了ToolStripMenuItem_Click(Nothing, Nothing)
    End Sub

    Private Sub 普通の電卓ToolStripMenuItem_Click1(sender As Object, e As EventArgs) Handles 普通の電卓ToolStripMenuItem.Click
        ' The form height changes by the old formula-box height minus the new one, so a box of 60
        ' before and 40 after adds 20 to the form.
        Dim FormulaHeight As Short
        FormulaHeight = tbFormula.Height
        GeneralType()    'Change from Keyboard-only type
        ChangeBCSize()
        Me.Height += FormulaHeight - tbFormula.Height
    End Sub

    Private Sub キーボード専用ToolStripMenuItem_Click1(sender As Object, e As EventArgs) Handles キーボード専用ToolStripMenuItem.Click
        ' Unlike the general-layout switch, this handler makes no height correction.
        KeyBoardType()
    End Sub

    Private Sub サイズ変更ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles サイズ変更ToolStripMenuItem.Click
        ' The size dialog is modal and is disposed as soon as it closes.
        Dim Frm As New Adjuster      '2010/4/20 Edition　変更
        'Call up form
        Frm.ShowDialog()
        'Release form
        Frm.Dispose()
    End Sub

    Private Sub 色指定フォームToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 色指定フォームToolStripMenuItem.Click
        Dim Frm As New DBCColor
        'Call up form
        Frm.ShowDialog()
        'Release form
        Frm.Dispose()
    End Sub

    Private Sub 白ToolStripMenuItem_Click1(sender As Object, e As EventArgs) Handles 白ToolStripMenuItem.Click
        ' Each colour item calls the matching radio-button handler on the DBCColor default
        ' instance, so the menu and the dialog share one colour path; Load calls these with
        ' Nothing, so those handlers must not depend on sender.
        DBCColor.rbColorW_Click(Nothing, Nothing)
    End Sub
    Private Sub ピンクToolStripMenuItem_Click1(sender As Object, e As EventArgs) Handles ピンクToolStripMenuItem.Click
        DBCColor.rbColorP_Click(Nothing, Nothing)
    End Sub
    Private Sub 黄ToolStripMenuItem_Click1(sender As Object, e As EventArgs) Handles 黄ToolStripMenuItem.Click
        DBCColor.rbColorY_Click(Nothing, Nothing)
    End Sub
    Private Sub 藤ToolStripMenuItem_Click1(sender As Object, e As EventArgs) Handles 藤ToolStripMenuItem.Click
        DBCColor.rbColorZ_Click(Nothing, Nothing)
    End Sub
    Private Sub 浅黄ToolStripMenuItem_Click1(sender As Object, e As EventArgs) Handles 浅黄ToolStripMenuItem.Click
        DBCColor.rbColorJ_Click(Nothing, Nothing)
    End Sub
    Private Sub 緑ToolStripMenuItem_Click1(sender As Object, e As EventArgs) Handles 緑ToolStripMenuItem.Click
        DBCColor.rbColorG_Click(Nothing, Nothing)
    End Sub
    Private Sub 黒ToolStripMenuItem_Click1(sender As Object, e As EventArgs) Handles 黒ToolStripMenuItem.Click
        DBCColor.rbColorD_Click(Nothing, Nothing)
    End Sub
    Private Sub 青ToolStripMenuItem_Click1(sender As Object, e As EventArgs) Handles 青ToolStripMenuItem.Click
        DBCColor.rbColorN_Click(Nothing, Nothing)
    End Sub
    Private Sub 赤ToolStripMenuItem_Click1(sender As Object, e As EventArgs) Handles 赤ToolStripMenuItem.Click
        DBCColor.rbColorR_Click(Nothing, Nothing)
    End Sub
    Private Sub シアンToolStripMenuItem_Click1(sender As Object, e As EventArgs) Handles シアンToolStripMenuItem.Click
        DBCColor.rbColorI_Click(Nothing, Nothing)
    End Sub

    Private Sub 逐次計算ToolStripMenuItem_Click1(sender As Object, e As EventArgs) Handles 逐次計算ToolStripMenuItem.Click
        Dim Reply As Short
        ' Switching to the mode that is already active only shows a notice, and declining the
        ' confirmation leaves everything unchanged.
        If lbMode.Text = "逐次計算" Then
            MsgBoxBC("ただいま、逐次計算実行中です。", MsgBoxStyle.OkOnly, "計算モードの変更")
            Exit Sub
        End If
        Reply = MsgBoxBC( _
            "計算モードを逐次計算モードに切り替えます。" & vbCr & _
                  "一般的な電卓と同様に、演算子や関数が入力される毎に計算をします。" & vbCr & _
                  "関数計算は数値入力が先行し関数指定は後からとなります。" & vbCr & _
                  "入力数値には、Xと２桁の数字で表した変数名が自動的に付けられます。" & vbCr & _
                  "計算結果にも変数名が付けられ、その内容を示す数式も表示されます。" & vbCr & _
                  "また、現在の数式は数式欄へ表示されるので確認ができます。", _
            MsgBoxStyle.YesNo, "計算モードの変更")
        If Reply = MsgBoxResult.No Then Exit Sub
        逐次計算セット()
    End Sub
    Private Sub 逐次計算セット()
        'Setting  of Set up Direct calculation mode
        Dim FormRate As Single
        ' The caption font scales with Scl, e.g. 150% gives 22 × 1.5 = 33 points.
        FormRate = Scl / 100
        cmbEqual.Text = "＝"
        cmbEqual.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 22 * FormRate, System.Drawing.FontStyle.Bold)
        cmbMemoClear.Text = "MC"
        cmbMemoReCall.Text = "MR"
        cmbMemoPlus.Text = "M+"
        tlTip.SetToolTip(cmbMemoClear, "メモリの消去")
        tlTip.SetToolTip(cmbMemoPlus, "メモリへ加算")
        tlTip.SetToolTip(cmbMemoReCall, "メモリの呼び出し")
        ' The formula box is left out of the Tab order in sequential mode, and both mode set-ups
        ' end with cmbClear_Click, so a switch discards the current input.
        tbFormula.TabStop = False
        lbMode.Text = "逐次計算"   '2010/4/14 Edition
        cmbClear_Click(Nothing, Nothing)
    End Sub

    Private Sub 数式計算ToolStripMenuItem_Click1(sender As Object, e As EventArgs) Handles 数式計算ToolStripMenuItem.Click
        Dim Reply As Short
        ' This is the mirror of the sequential-mode switch: it refuses if formula mode is already
        ' active and does nothing if the user declines.
        If lbMode.Text = "数式計算" Then
            MsgBoxBC("ただいま、数式計算実行中です。", MsgBoxStyle.OkOnly, "計算モードの変更")
            Exit Sub
        End If
        Reply = MsgBoxBC( _
            "計算モードを数式計算モードに切り替えます。" & vbCr & _
                "数式欄に数式を記入後 Execボタンをクリックします。" & vbCr & _
                "Xと２桁の数字で表示した変数が数式内にあれば入力要求があります。" & vbCr & _
                "入力すべき変数がなければ、即計算が実行され結果が表示されます。" & vbCr & _
                "変数の入力は、対応する数を数値欄へ記入後 Execボタンをクリックします。" & vbCr & _
                "全ての変数を入力し終われば計算が実行され結果が表示されます。" & vbCr & _
                "なお、メモリ内の数値を用いる場合は、あらかじめ保存しておきます。", _
            MsgBoxStyle.YesNo, "計算モードの変更")
        If Reply = MsgBoxResult.No Then Exit Sub
        数式計算セット()
    End Sub
    Private Sub 数式計算セット()
        'Setting  of Set up Formula calculation mode
        Dim FormRate As Single
        ' Formula mode relabels "=" as Exec, calls FormulatingSet, and lets the formula box take
        ' focus with Tab.
        FormRate = Scl / 100
        cmbEqual.Text = "Exec"
        cmbEqual.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 22 * FormRate, System.Drawing.FontStyle.Bold)
        FormulatingSet()
        tbFormula.TabStop = True
        lbMode.Text = "数式計算" '2010/4/14 Edition
        cmbClear_Click(Nothing, Nothing)
    End Sub

    Private Sub 有効８桁ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 有効８桁ToolStripMenuItem.Click       'For 8 digit calculator
        Dim Size As Single
        ' The number font size is Scl × 0.72, e.g. 72 points at 100% or 36 points at 50%; each
        ' digit count uses its own font face.
        Size = Scl * 0.72
        lbDigits.Text = "8" 'This text is used for checking at processing
        ' Ksize1 and lbDigits are updated together because they describe the same setting.
        Ksize1 = 8  '2010/4/14 Edition
        tbNum.Font = New System.Drawing.Font("Arial", Size, System.Drawing.FontStyle.Bold)
    End Sub

    Private Sub 有効１０桁ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 有効１０桁ToolStripMenuItem.Click     'For 10 digit calculator
        Dim Size As Single
        Size = Scl * 0.72
        lbDigits.Text = "10" 'This text is used for checking at processing
        Ksize1 = 10  '2010/4/14 Edition
        tbNum.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", Size, System.Drawing.FontStyle.Bold)
    End Sub

    Private Sub 有効１２桁ToolStripMenuItem_Click1(sender As Object, e As EventArgs) Handles 有効１２桁ToolStripMenuItem.Click     'For 12 digit calculator
        Dim Size As Single
        Size = Scl * 0.72
        lbDigits.Text = "12" 'This text is used for checking at processing
        Ksize1 = 12  '2010/4/14 Edition
        tbNum.Font = New System.Drawing.Font("Arial Narrow", Size, System.Drawing.FontStyle.Bold)
    End Sub

    Private Sub DegreeToolStripMenuItem_Click1(sender As Object, e As EventArgs) Handles DegreeToolStripMenuItem.Click
        ' The angle unit is kept only as label text, and its first letter is what gets saved.
        lbAngle.Text = "Degree"
    End Sub

    Private Sub RadianToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles RadianToolStripMenuItem.Click
        lbAngle.Text = "Radian"
    End Sub

    Private Sub GradianToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles GradianToolStripMenuItem.Click
        lbAngle.Text = "Gradian"
    End Sub

    Private Sub 計算履歴PToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 計算履歴ToolStripMenuItem.Click
        Dim Frm As New ProcessForm
        'Call up form
        If NlbP = 0 Then Frm.Dispose() : Exit Sub
        ' In sequential mode, when lbIR is not "Input" and Xn(nx).x is 0, the current entry is
        ' first passed to ProcessAdd, so nx must index a valid Xn here.
        If lbMode.Text = "逐次計算" And lbIR.Text <> "Input" And Xn(nx).x = 0 Then
            ProcessAdd(nx)
        End If
        Frm.ShowDialog()
        'Release form
        Frm.Dispose()
    End Sub

End Class
