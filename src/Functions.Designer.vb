<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Functions
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Functions))
        Me.lbFunctionsTitle = New System.Windows.Forms.Label()
        Me.cbInverse = New System.Windows.Forms.CheckBox()
        Me.cmbRParenthesis = New System.Windows.Forms.Button()
        Me.cmbLParenthesis = New System.Windows.Forms.Button()
        Me.cmbLog = New System.Windows.Forms.Button()
        Me.cmbLn = New System.Windows.Forms.Button()
        Me.cmbEx = New System.Windows.Forms.Button()
        Me.cmbMod = New System.Windows.Forms.Button()
        Me.cmbPai = New System.Windows.Forms.Button()
        Me.cmbFix = New System.Windows.Forms.Button()
        Me.cmbTanh = New System.Windows.Forms.Button()
        Me.cmbCosh = New System.Windows.Forms.Button()
        Me.cmbRound = New System.Windows.Forms.Button()
        Me.cmbCancel = New System.Windows.Forms.Button()
        Me.cmbTan = New System.Windows.Forms.Button()
        Me.cmbCos = New System.Windows.Forms.Button()
        Me.cmbAbs = New System.Windows.Forms.Button()
        Me.cmbxy = New System.Windows.Forms.Button()
        Me.cmb3Root = New System.Windows.Forms.Button()
        Me.cmbx3 = New System.Windows.Forms.Button()
        Me.cmbFactorial = New System.Windows.Forms.Button()
        Me.cmbSinh = New System.Windows.Forms.Button()
        Me.cmbSin = New System.Windows.Forms.Button()
        Me.lbMaker = New System.Windows.Forms.Label()
        Me.cmbRDG = New System.Windows.Forms.ComboBox()
        Me.lbInverse = New System.Windows.Forms.Label()
        Me.lbRDG = New System.Windows.Forms.Label()
        Me.cmbRoot = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'lbFunctionsTitle
        '
        Me.lbFunctionsTitle.AutoSize = True
        Me.lbFunctionsTitle.Font = New System.Drawing.Font("Arial", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbFunctionsTitle.ForeColor = System.Drawing.Color.Blue
        Me.lbFunctionsTitle.Location = New System.Drawing.Point(32, 24)
        Me.lbFunctionsTitle.Name = "lbFunctionsTitle"
        Me.lbFunctionsTitle.Size = New System.Drawing.Size(136, 29)
        Me.lbFunctionsTitle.TabIndex = 0
        Me.lbFunctionsTitle.Text = "関数のボタン"
        '
        'cbInverse
        '
        Me.cbInverse.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cbInverse.AutoSize = True
        Me.cbInverse.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbInverse.ImageKey = "(なし)"
        Me.cbInverse.Location = New System.Drawing.Point(120, 202)
        Me.cbInverse.Name = "cbInverse"
        Me.cbInverse.Size = New System.Drawing.Size(76, 28)
        Me.cbInverse.TabIndex = 0
        Me.cbInverse.TabStop = False
        Me.cbInverse.Text = "Arc_"
        Me.cbInverse.UseVisualStyleBackColor = True
        '
        'cmbRParenthesis
        '
        Me.cmbRParenthesis.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmbRParenthesis.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.cmbRParenthesis.Font = New System.Drawing.Font("Arial", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbRParenthesis.Location = New System.Drawing.Point(555, 74)
        Me.cmbRParenthesis.Name = "cmbRParenthesis"
        Me.cmbRParenthesis.Size = New System.Drawing.Size(100, 50)
        Me.cmbRParenthesis.TabIndex = 41
        Me.cmbRParenthesis.TabStop = False
        Me.cmbRParenthesis.Text = ")"
        Me.cmbRParenthesis.UseVisualStyleBackColor = True
        '
        'cmbLParenthesis
        '
        Me.cmbLParenthesis.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmbLParenthesis.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.cmbLParenthesis.Font = New System.Drawing.Font("Arial", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbLParenthesis.Location = New System.Drawing.Point(449, 74)
        Me.cmbLParenthesis.Name = "cmbLParenthesis"
        Me.cmbLParenthesis.Size = New System.Drawing.Size(100, 50)
        Me.cmbLParenthesis.TabIndex = 39
        Me.cmbLParenthesis.TabStop = False
        Me.cmbLParenthesis.Text = "("
        Me.cmbLParenthesis.UseVisualStyleBackColor = True
        '
        'cmbLog
        '
        Me.cmbLog.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmbLog.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.cmbLog.Font = New System.Drawing.Font("Arial", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbLog.Location = New System.Drawing.Point(343, 241)
        Me.cmbLog.Name = "cmbLog"
        Me.cmbLog.Size = New System.Drawing.Size(100, 50)
        Me.cmbLog.TabIndex = 37
        Me.cmbLog.TabStop = False
        Me.cmbLog.Text = "Log"
        Me.cmbLog.UseVisualStyleBackColor = True
        '
        'cmbLn
        '
        Me.cmbLn.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmbLn.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.cmbLn.Font = New System.Drawing.Font("Arial", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbLn.Location = New System.Drawing.Point(449, 241)
        Me.cmbLn.Name = "cmbLn"
        Me.cmbLn.Size = New System.Drawing.Size(100, 50)
        Me.cmbLn.TabIndex = 38
        Me.cmbLn.TabStop = False
        Me.cmbLn.Text = "Ln"
        Me.cmbLn.UseVisualStyleBackColor = True
        '
        'cmbEx
        '
        Me.cmbEx.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmbEx.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.cmbEx.Font = New System.Drawing.Font("Arial", 21.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbEx.Location = New System.Drawing.Point(237, 242)
        Me.cmbEx.Name = "cmbEx"
        Me.cmbEx.Size = New System.Drawing.Size(100, 50)
        Me.cmbEx.TabIndex = 45
        Me.cmbEx.TabStop = False
        Me.cmbEx.Text = "e^x"
        Me.cmbEx.UseVisualStyleBackColor = True
        '
        'cmbMod
        '
        Me.cmbMod.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmbMod.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.cmbMod.Font = New System.Drawing.Font("Arial", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbMod.Location = New System.Drawing.Point(25, 241)
        Me.cmbMod.Name = "cmbMod"
        Me.cmbMod.Size = New System.Drawing.Size(100, 50)
        Me.cmbMod.TabIndex = 46
        Me.cmbMod.TabStop = False
        Me.cmbMod.Text = "Mod"
        Me.cmbMod.UseVisualStyleBackColor = True
        '
        'cmbPai
        '
        Me.cmbPai.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmbPai.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.cmbPai.Font = New System.Drawing.Font("Arial", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbPai.Location = New System.Drawing.Point(25, 72)
        Me.cmbPai.Name = "cmbPai"
        Me.cmbPai.Size = New System.Drawing.Size(100, 50)
        Me.cmbPai.TabIndex = 44
        Me.cmbPai.TabStop = False
        Me.cmbPai.Text = "Pai"
        Me.cmbPai.UseVisualStyleBackColor = True
        '
        'cmbFix
        '
        Me.cmbFix.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmbFix.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.cmbFix.Font = New System.Drawing.Font("Arial", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbFix.Location = New System.Drawing.Point(555, 242)
        Me.cmbFix.Name = "cmbFix"
        Me.cmbFix.Size = New System.Drawing.Size(100, 50)
        Me.cmbFix.TabIndex = 42
        Me.cmbFix.TabStop = False
        Me.cmbFix.Text = "Fix"
        Me.cmbFix.UseVisualStyleBackColor = True
        '
        'cmbTanh
        '
        Me.cmbTanh.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmbTanh.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.cmbTanh.Font = New System.Drawing.Font("Arial", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbTanh.Location = New System.Drawing.Point(449, 186)
        Me.cmbTanh.Name = "cmbTanh"
        Me.cmbTanh.Size = New System.Drawing.Size(100, 50)
        Me.cmbTanh.TabIndex = 43
        Me.cmbTanh.TabStop = False
        Me.cmbTanh.Text = "Tanh"
        Me.cmbTanh.UseVisualStyleBackColor = True
        '
        'cmbCosh
        '
        Me.cmbCosh.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmbCosh.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.cmbCosh.Font = New System.Drawing.Font("Arial", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbCosh.Location = New System.Drawing.Point(343, 187)
        Me.cmbCosh.Name = "cmbCosh"
        Me.cmbCosh.Size = New System.Drawing.Size(100, 50)
        Me.cmbCosh.TabIndex = 40
        Me.cmbCosh.TabStop = False
        Me.cmbCosh.Text = "Cosh"
        Me.cmbCosh.UseVisualStyleBackColor = True
        '
        'cmbRound
        '
        Me.cmbRound.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmbRound.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.cmbRound.Font = New System.Drawing.Font("Arial", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbRound.Location = New System.Drawing.Point(555, 186)
        Me.cmbRound.Name = "cmbRound"
        Me.cmbRound.Size = New System.Drawing.Size(100, 50)
        Me.cmbRound.TabIndex = 29
        Me.cmbRound.TabStop = False
        Me.cmbRound.Text = "Round"
        Me.cmbRound.UseVisualStyleBackColor = True
        '
        'cmbCancel
        '
        Me.cmbCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmbCancel.BackColor = System.Drawing.SystemColors.Control
        Me.cmbCancel.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 14.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmbCancel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmbCancel.Location = New System.Drawing.Point(449, 24)
        Me.cmbCancel.Name = "cmbCancel"
        Me.cmbCancel.Size = New System.Drawing.Size(206, 33)
        Me.cmbCancel.TabIndex = 30
        Me.cmbCancel.Text = "キャンセル "
        Me.cmbCancel.UseVisualStyleBackColor = False
        '
        'cmbTan
        '
        Me.cmbTan.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmbTan.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.cmbTan.Font = New System.Drawing.Font("Arial", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbTan.Location = New System.Drawing.Point(449, 130)
        Me.cmbTan.Name = "cmbTan"
        Me.cmbTan.Size = New System.Drawing.Size(100, 50)
        Me.cmbTan.TabIndex = 28
        Me.cmbTan.TabStop = False
        Me.cmbTan.Text = "Tan"
        Me.cmbTan.UseVisualStyleBackColor = True
        '
        'cmbCos
        '
        Me.cmbCos.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmbCos.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.cmbCos.Font = New System.Drawing.Font("Arial", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbCos.Location = New System.Drawing.Point(343, 131)
        Me.cmbCos.Name = "cmbCos"
        Me.cmbCos.Size = New System.Drawing.Size(100, 50)
        Me.cmbCos.TabIndex = 26
        Me.cmbCos.TabStop = False
        Me.cmbCos.Text = "Cos"
        Me.cmbCos.UseVisualStyleBackColor = True
        '
        'cmbAbs
        '
        Me.cmbAbs.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmbAbs.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.cmbAbs.Font = New System.Drawing.Font("Arial", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbAbs.Location = New System.Drawing.Point(555, 130)
        Me.cmbAbs.Name = "cmbAbs"
        Me.cmbAbs.Size = New System.Drawing.Size(100, 50)
        Me.cmbAbs.TabIndex = 27
        Me.cmbAbs.TabStop = False
        Me.cmbAbs.Text = "Abs"
        Me.cmbAbs.UseVisualStyleBackColor = True
        '
        'cmbxy
        '
        Me.cmbxy.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmbxy.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.cmbxy.Font = New System.Drawing.Font("Arial", 21.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbxy.Location = New System.Drawing.Point(343, 73)
        Me.cmbxy.Name = "cmbxy"
        Me.cmbxy.Size = New System.Drawing.Size(100, 50)
        Me.cmbxy.TabIndex = 34
        Me.cmbxy.TabStop = False
        Me.cmbxy.Text = "x^y"
        Me.cmbxy.UseVisualStyleBackColor = True
        '
        'cmb3Root
        '
        Me.cmb3Root.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmb3Root.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.cmb3Root.Font = New System.Drawing.Font("MS UI Gothic", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmb3Root.Location = New System.Drawing.Point(237, 73)
        Me.cmb3Root.Name = "cmb3Root"
        Me.cmb3Root.Size = New System.Drawing.Size(100, 50)
        Me.cmb3Root.TabIndex = 35
        Me.cmb3Root.TabStop = False
        Me.cmb3Root.Text = "3√"
        Me.cmb3Root.UseVisualStyleBackColor = True
        '
        'cmbx3
        '
        Me.cmbx3.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmbx3.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.cmbx3.Font = New System.Drawing.Font("Arial", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbx3.Location = New System.Drawing.Point(131, 72)
        Me.cmbx3.Name = "cmbx3"
        Me.cmbx3.Size = New System.Drawing.Size(100, 50)
        Me.cmbx3.TabIndex = 33
        Me.cmbx3.TabStop = False
        Me.cmbx3.Text = "x^3"
        Me.cmbx3.UseVisualStyleBackColor = True
        '
        'cmbFactorial
        '
        Me.cmbFactorial.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmbFactorial.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.cmbFactorial.Font = New System.Drawing.Font("Arial", 21.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbFactorial.Location = New System.Drawing.Point(131, 241)
        Me.cmbFactorial.Name = "cmbFactorial"
        Me.cmbFactorial.Size = New System.Drawing.Size(100, 50)
        Me.cmbFactorial.TabIndex = 31
        Me.cmbFactorial.TabStop = False
        Me.cmbFactorial.Text = "x!"
        Me.cmbFactorial.UseVisualStyleBackColor = True
        '
        'cmbSinh
        '
        Me.cmbSinh.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmbSinh.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.cmbSinh.Font = New System.Drawing.Font("Arial", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbSinh.Location = New System.Drawing.Point(237, 187)
        Me.cmbSinh.Name = "cmbSinh"
        Me.cmbSinh.Size = New System.Drawing.Size(100, 50)
        Me.cmbSinh.TabIndex = 32
        Me.cmbSinh.TabStop = False
        Me.cmbSinh.Text = "Sinh"
        Me.cmbSinh.UseVisualStyleBackColor = True
        '
        'cmbSin
        '
        Me.cmbSin.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmbSin.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.cmbSin.Font = New System.Drawing.Font("Arial", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbSin.Location = New System.Drawing.Point(237, 131)
        Me.cmbSin.Name = "cmbSin"
        Me.cmbSin.Size = New System.Drawing.Size(100, 50)
        Me.cmbSin.TabIndex = 36
        Me.cmbSin.TabStop = False
        Me.cmbSin.Text = "Sin"
        Me.cmbSin.UseVisualStyleBackColor = True
        '
        'lbMaker
        '
        Me.lbMaker.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lbMaker.AutoSize = True
        Me.lbMaker.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbMaker.ForeColor = System.Drawing.Color.DimGray
        Me.lbMaker.Location = New System.Drawing.Point(575, 305)
        Me.lbMaker.Name = "lbMaker"
        Me.lbMaker.Size = New System.Drawing.Size(74, 19)
        Me.lbMaker.TabIndex = 64
        Me.lbMaker.Text = "Lumenfield "
        '
        'cmbRDG
        '
        Me.cmbRDG.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbRDG.ForeColor = System.Drawing.Color.Teal
        Me.cmbRDG.Items.AddRange(New Object() {"Degree", "Radian", "Gradian"})
        Me.cmbRDG.Location = New System.Drawing.Point(120, 148)
        Me.cmbRDG.MaxDropDownItems = 3
        Me.cmbRDG.Name = "cmbRDG"
        Me.cmbRDG.Size = New System.Drawing.Size(111, 30)
        Me.cmbRDG.TabIndex = 0
        Me.cmbRDG.TabStop = False
        Me.cmbRDG.Text = "Radian"
        '
        'lbInverse
        '
        Me.lbInverse.AutoSize = True
        Me.lbInverse.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbInverse.Location = New System.Drawing.Point(34, 197)
        Me.lbInverse.Name = "lbInverse"
        Me.lbInverse.Size = New System.Drawing.Size(60, 32)
        Me.lbInverse.TabIndex = 65
        Me.lbInverse.Text = "逆関数" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "   指定"
        '
        'lbRDG
        '
        Me.lbRDG.AutoSize = True
        Me.lbRDG.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbRDG.Location = New System.Drawing.Point(34, 147)
        Me.lbRDG.Name = "lbRDG"
        Me.lbRDG.Size = New System.Drawing.Size(60, 32)
        Me.lbRDG.TabIndex = 66
        Me.lbRDG.Text = "角度の" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "   単位"
        '
        'cmbRoot
        '
        Me.cmbRoot.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmbRoot.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.cmbRoot.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbRoot.Location = New System.Drawing.Point(449, 297)
        Me.cmbRoot.Name = "cmbRoot"
        Me.cmbRoot.Size = New System.Drawing.Size(43, 23)
        Me.cmbRoot.TabIndex = 67
        Me.cmbRoot.TabStop = False
        Me.cmbRoot.Text = "√"
        Me.cmbRoot.UseVisualStyleBackColor = False
        Me.cmbRoot.Visible = False
        '
        'Functions
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(235, Byte), Integer), CType(CType(235, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(682, 332)
        Me.Controls.Add(Me.cmbRoot)
        Me.Controls.Add(Me.lbRDG)
        Me.Controls.Add(Me.lbInverse)
        Me.Controls.Add(Me.cbInverse)
        Me.Controls.Add(Me.cmbRDG)
        Me.Controls.Add(Me.lbMaker)
        Me.Controls.Add(Me.cmbRParenthesis)
        Me.Controls.Add(Me.cmbLParenthesis)
        Me.Controls.Add(Me.cmbLog)
        Me.Controls.Add(Me.cmbLn)
        Me.Controls.Add(Me.cmbEx)
        Me.Controls.Add(Me.cmbMod)
        Me.Controls.Add(Me.cmbPai)
        Me.Controls.Add(Me.cmbFix)
        Me.Controls.Add(Me.cmbTanh)
        Me.Controls.Add(Me.cmbCosh)
        Me.Controls.Add(Me.cmbRound)
        Me.Controls.Add(Me.cmbCancel)
        Me.Controls.Add(Me.cmbTan)
        Me.Controls.Add(Me.cmbCos)
        Me.Controls.Add(Me.cmbAbs)
        Me.Controls.Add(Me.cmbxy)
        Me.Controls.Add(Me.cmb3Root)
        Me.Controls.Add(Me.cmbx3)
        Me.Controls.Add(Me.cmbFactorial)
        Me.Controls.Add(Me.cmbSinh)
        Me.Controls.Add(Me.cmbSin)
        Me.Controls.Add(Me.lbFunctionsTitle)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Functions"
        Me.Text = "  表示の大きな電卓_VB.NET_Functions"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lbFunctionsTitle As Label
    Friend WithEvents cbInverse As CheckBox
    Friend WithEvents cmbRParenthesis As Button
    Friend WithEvents cmbLParenthesis As Button
    Friend WithEvents cmbLog As Button
    Friend WithEvents cmbLn As Button
    Friend WithEvents cmbEx As Button
    Friend WithEvents cmbMod As Button
    Friend WithEvents cmbPai As Button
    Friend WithEvents cmbFix As Button
    Friend WithEvents cmbTanh As Button
    Friend WithEvents cmbCosh As Button
    Friend WithEvents cmbRound As Button
    Friend WithEvents cmbCancel As Button
    Friend WithEvents cmbTan As Button
    Friend WithEvents cmbCos As Button
    Friend WithEvents cmbAbs As Button
    Friend WithEvents cmbxy As Button
    Friend WithEvents cmb3Root As Button
    Friend WithEvents cmbx3 As Button
    Friend WithEvents cmbFactorial As Button
    Friend WithEvents cmbSinh As Button
    Friend WithEvents cmbSin As Button
    Friend WithEvents lbMaker As Label
    Friend WithEvents cmbRDG As ComboBox
    Friend WithEvents lbInverse As Label
    Friend WithEvents lbRDG As Label
    Friend WithEvents cmbRoot As Button
End Class
