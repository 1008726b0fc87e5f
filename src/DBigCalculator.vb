' A partial Windows Forms class that declares the form's shared state as public and private
' fields. Most fields are fixed-size arrays. In Visual Basic the number given is the last index,
' so each array holds one more element than that number. The constructor only runs
' InitializeComponent.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class DBigCalculator
    Inherits Form

    Public BCColor As String
    Public Nsize As Short
    Public Ksize As Short
    Public Ksize1 As Short
    ''' <summary>
    ''' Mj and NMj each have 39 slots, indices 0 to 38.
    ''' </summary>
    Public Mj As String() = New String(38) {}
    Public NMj As Short() = New Short(38) {}
    Public tbFormulaTag As String
    ''' <summary>
    ''' The six Controls arrays each have 66 slots, indices 0 to 65.
    ''' </summary>
    Public ControlsFontSize As Single() = New Single(65) {}
    Public ControlsHeight As Single() = New Single(65) {}
    Public ControlsWidth As Single() = New Single(65) {}
    Public ControlsLeft As Single() = New Single(65) {}
    Public ControlsTop As Single() = New Single(65) {}
    Public ControlsAnchor As Single() = New Single(65) {}
    Public FColorTag As Color

    Private ReadOnly CBtnCls As CBtnClass() = New CBtnClass(40) {}
    Private ReadOnly CharCToCBtn As Short() = New Short(96) {}
    ''' <summary>
    ''' Two rows by thirteen columns, indices (0–1, 0–12).
    ''' </summary>
    Private ReadOnly KeyCTOCbtn As Short(,) = New Short(1, 12) {}
    Private MemoAE As XGFloat() = New XGFloat(4) {}
    Private nx As Short
    Public Xn As XGFloat() = New XGFloat(200) {}
    Private nxmax As Short
    Private nxs As Short() = New Short(100) {}
    Private nx2 As Short
    Public XnSt As String() = New String(100) {}
    Public NlbP As Short
    ''' <summary>
    ''' 100 rows of 4 strings, indices (0–99, 0–3).
    ''' </summary>
    Public lbP As String(,) = New String(99, 3) {}
    Private nz As Short
    Private Zn As XGFloat() = New XGFloat(100) {}
    Private ReadOnly tlTip As ToolTip = New ToolTip()
    Public eProcess As Process = New Process()
    Friend FuncF As Functions
    Public Scl As Short
    Private BgBgCType As String
    Private MeHeight As String
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' The field initializers above have already run before this body runs, so the arrays exist
    ''' when InitializeComponent is called.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub
End Class
