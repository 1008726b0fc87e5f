Imports dBigCalculator_VBNET.Calculator

''' <summary>The formula rules of FormulaExe: arranging, classes, checks and evaluation order.</summary>
Public Class FormulaExeTests
    Implements IClassFixture(Of Started)

    ''' <summary>
    ''' Class fixture shared by every test here; the constructor leaves its form in formula mode.
    ''' </summary>
    Private ReadOnly S As Started

    Public Sub New(started As Started)
        S = started
        ' The mode menu raises a confirmation, answered Yes. Testing the label first keeps a later
        ' construction from clicking the menu again once the form is already in formula mode.
        If S.C.Get(Function() F.lbMode.Text) <> "数式計算" Then S.C.Run(Sub() F.数式計算ToolStripMenuItem.PerformClick(), "Yes")
    End Sub

    ' FmArrange's result and the tagged text it leaves on the form.
    Private Function Arranged(formula As String, ParamArray answers() As Object) As String
        Dim text As String = Nothing
        ' Joins the arranged text and the tagged form with " |". In the tagged form each number
        ' literal becomes a Ynn tag, numbered in order.
        S.C.Run(Sub() text = FmArrange(formula, F.Xn) & " |" & F.tbFormulaTag, answers)
        Return text
    End Function

    ' FmCheck's code, and the message it showed if any.
    Private Function Checked(tagged As String, ParamArray answers() As Object) As String
        Dim code As Short
        S.C.Run(Sub()
                    Dim parts(100) As String, kend As Short
                    code = FmCheck(tagged, parts, kend)
                End Sub, answers)
        Return code & " " & String.Join("", S.C.Said)
    End Function

    ' The formula written into the formula box and executed with Exec, as a user does.
    Private Function Exec(formula As String, ParamArray answers() As Object) As String
        S.C.Run(Sub()
                    ' Clearing first means each Exec starts from an empty formula.
                    Click(F.cmbClear)
                    F.tbFormula.Text = formula
                    Click(F.cmbEqual)
                End Sub, answers)
        Return S.C.Get(Function() F.tbNum.Text)
    End Function

    <Fact>
    Sub FmArrange_FunctionsConstantsAndXnn()
        ' x5 becomes X05 and the literal 30 becomes tag Y01. The value behind Y01 is read back
        ' from Xn(101) below (2e+3 → 2000).
        Assert.Equal(" Sin 30 + X05 * Pai | Sin Y01 + X05 * Pai", Arranged("sin30+x5*pai"))
        Assert.Equal(" Sinh-1 2e+3 | Sinh-1 Y01", Arranged("SINH-1 2e+3"))
        Assert.Equal("2000.000000", S.C.Get(Function() SjToMj_X2C(F.Xn(101))))
        ' A leading minus stays with its number, so -3 is one literal, Y01.
        Assert.Equal(" -3 + 4 | Y01 + Y02", Arranged("-3+4"))
        ' A bare x is taken as X00 and an index of 100 or more as X99, each with a message
        ' answered OK. An unknown token such as q is dropped.
        Assert.Equal(" X00 + 1 | X00 + Y01", Arranged("x+1", "OK"))
        Assert.Contains("X00とします", S.C.Said.Single())
        Assert.Equal(" X99 + 1 | X99 + Y01", Arranged("x123+1", "OK"))
        Assert.Contains("100以上(123)", S.C.Said.Single())
        Assert.Equal(" 1 + | Y01 +", Arranged("1+q", "OK"))
        Assert.Contains("(q)", S.C.Said.Single())
    End Sub

    <Fact>
    Sub FmPickUp_Classes()
        ' Classes pair with tokens in order: Y01→1, X01 and Z01→2, +→3, * and Mod→4, ^→5, ^2→6,
        ' !→13, Sin-1→7, Abs→12, (→8, )→9, Pai→11, and the empty string→10.
        Assert.Equal(Of Short)({1, 2, 2, 3, 4, 4, 5, 6, 13, 7, 12, 8, 9, 11, 10},
                               S.C.Get(Function() {"Y01", "X01", "Z01", "+", "*", "Mod", "^", "^2", "!", "Sin-1", "Abs", "(", ")", "Pai", ""}.Select(AddressOf FmPickUp).ToArray()))
        Dim unknown As Short
        ' An unknown token also yields 10, but it raises a message naming it.
        S.C.Run(Sub() unknown = FmPickUp("foo"), "OK")
        Assert.Equal(10, unknown)
        Assert.Contains("foo", S.C.Said.Single())
    End Sub

    <Fact>
    Sub FmCheck_ErrorPaths()
        ' A well-formed tagged formula returns 0 with no message. An empty one returns 2, and Abs
        ' followed directly by an operator returns -1.
        Assert.Equal("0 ", Checked(" ( Y01 + Y02 ) * Y03"))
        Assert.Equal("2 数式チェック: 数式に何も入っていません。", Checked("", "OK"))
        Assert.Contains("最後尾の ""+"" の後ろには数値", Checked(" Y01 +", "OK"))
        Assert.Contains("先頭の ""*"" 前に数値", Checked(" * Y01", "OK"))
        Assert.Contains("括弧の対応が正しくありません", Checked(" Y01 ) + ( Y02", "OK"))
        Assert.Contains("括弧の対応が正しくとれていません", Checked(" ( Y01 + Y02", "OK"))
        Assert.Contains("演算子が連続している( + * )", Checked(" Y01 + * Y02", "OK"))
        Assert.Contains("右括弧の後に演算子を介さずに数値", Checked(" ( Y01 ) Y02", "OK"))
        Assert.StartsWith("-1 ", Checked(" Abs - Y01", "OK"))
    End Sub

    <Fact>
    Sub Evaluation_FunctionsThenTimesDivideThenPlusMinus()
        ' 4^2 = 16 first, then 3*16 = 48, then 2 + 48 = 50.
        Assert.Equal("50. ", Exec("2+3*4^2"))
        ' 3! = 6 is taken before the power, giving 2^6 = 64.
        Assert.Equal("64. ", Exec("2^3!"))
        Assert.Equal("6. ", Exec("√9*2"))
        Assert.Equal("2. ", Exec("8/2*1/2"))
        ' -2 is one literal, so the result is (-2)^2 = 4.
        Assert.Equal("4. ", Exec("-2^2"))
        Assert.Equal("20. ", Exec("(2+3)*4"))
        Assert.Equal("6. ", Exec("2*(+3)"))
        Assert.Equal("5. ", Exec("Abs(1-6)"))
    End Sub
End Class
