Partial Class DBigCalculator
    Inherits System.Windows.Forms.Form


    Public WithEvents cmbFE As System.Windows.Forms.Button

    Public WithEvents tbNum As System.Windows.Forms.TextBox
    Public WithEvents tbFormula As System.Windows.Forms.TextBox
    Friend WithEvents 電卓の形と色ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 色指定フォームToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 直接色を指定ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 白ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 赤ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 黒ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 青ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents シアンToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 浅黄ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ピンクToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 緑ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 黄ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 藤ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 電卓の形式ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents サイズ変更ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 角度の単位ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 普通の電卓ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents キーボード専用ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 逐次計算ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 数式計算ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 有効８桁ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 有効１０桁ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 有効１２桁ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DegreeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RadianToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GradianToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem

    Public WithEvents lbMode0 As System.Windows.Forms.Label
    Public WithEvents lbDigits As System.Windows.Forms.Label
    Public WithEvents lbInverse As System.Windows.Forms.Label
    Public WithEvents lbAngle As System.Windows.Forms.Label
    Public WithEvents lbSize0 As System.Windows.Forms.Label
    Public WithEvents lbSize As System.Windows.Forms.Label
End Class
