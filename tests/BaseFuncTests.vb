Imports dBigCalculator_VBNET.Calculator

''' <summary>The multi-precision rules of BaseFunc, through Functs as the calculator calls it.</summary>
Public Class BaseFuncTests
    Implements IClassFixture(Of Started)

    ''' <summary>
    ''' xUnit builds one Started for the whole class and hands it to the constructor, so every test
    ''' shares one running calculator and any state a test changes, such as the angle unit.
    ''' </summary>
    Private ReadOnly S As Started

    Public Sub New(started As Started)
        S = started
    End Sub

    <Fact>
    Sub AddAndSubtract_CarryBorrowAndSignAcrossExponents()
        ' Words gives sign, a decimal exponent and ten-digit words, with the exponent counting the
        ' first word; 9999999999.9999999999 + 0.0000000001 carries into a new leading word, so the
        ' sum reads 0000000001 at e10, which is 1 × 10^10.
        Assert.Equal("1 e10 0000000001 " & String.Join(" ", Enumerable.Repeat("0000000000", 8)),
                     S.Words("+", "9999999999.9999999999", "0.0000000001"))
        ' 1 − 10^-20 borrows through two words and shifts the exponent down to e-10, where
        ' 9999999999 × 10^-10 is the first word.
        Assert.Equal("1 e-10 9999999999 9999999999 " & String.Join(" ", Enumerable.Repeat("0000000000", 7)),
                     S.Words("-", "1", "0.00000000000000000001"))
        Assert.Equal("-2.000000000", S.Fn("-", "3", "5"))
        Assert.Equal("-2.000000000", S.Fn("+", "-5", "3"))
        Assert.Equal("1.000000000E+30", S.Fn("+", "1e30", "1"))
        ' An exact zero is shown as "0.0", not in the ten-digit form other results take.
        Assert.Equal("0.0", S.Fn("-", "1.5", "1.5"))
    End Sub

    <Fact>
    Sub Multiply_EveryWordPairWithCarries()
        Assert.Equal("-1 e40 1219326311 3702179522 5582990367 4363664056 1880810845 0000000000 0000000000 0000000000 0000000000",
                     S.Words("*", "123456789012345678901234567890", "-98765432109876543210.5"))
        ' One third times three stays below 1, with every kept word 9999999999, so the quotient's
        ' last word is cut rather than rounded up.
        Assert.Equal("1 e-10 " & String.Join(" ", Enumerable.Repeat("9999999999", 9)),
                     S.C.Get(Function()
                                 Dim third As New XGFloat(F.Nsize), z As New XGFloat(F.Nsize)
                                 Functs("/", MjToSj_C2X("1"), MjToSj_C2X("3"), third)
                                 Functs("*", third, MjToSj_C2X("3"), z)
                                 Return Started.Kept(z)
                             End Function))
        Assert.Equal("0.0", S.Fn("*", "0", "7"))
    End Sub

    <Fact>
    Sub Divide_ToTheLastKeptWord_AndZeroIsRefused()
        Assert.Equal("1 e-10 2857142857 1428571428 5714285714 2857142857 1428571428 5714285714 2857142857 1428571428 5714285714",
                     S.Words("/", "2", "7"))
        Assert.Equal("-1.428571429E-51", S.Fn("/", "-1e-30", "7e20"))
        ' The {"OK"} answer clicks that button of the message box Functs opens; "error" stands for
        ' Functs returning -1.
        Assert.Equal("error", S.Fn("/", "1", "0", {"OK"}))
        ' Said holds each answered box as "title: text", so Single also checks that only one box
        ' appeared.
        Assert.Equal("dBigCalculatorVBNET: 多倍長数のゼロでの除算エラー", S.C.Said.Single())
    End Sub

    <Fact>
    Sub Roots_SquareAndCube_NegativeIsRefused()
        ' Only the first eight digits of the ninth word are compared, since the last kept word
        ' need not match the true root in full.
        Assert.StartsWith("1 e0 0000000001 4142135623 7309504880 1688724209 6980785696 7187537694 8073176679 7379907324 78462107",
                          S.Words("√", "2"))
        Assert.Equal("2.000000000", S.Fn("3√", "8"))
        Assert.Equal("error", S.Fn("√", "-4", answers:={"OK"}))
        Assert.Contains("負の値の平方根", S.C.Said.Single())
    End Sub

    <Fact>
    Sub Powers_IntegerFractionalAndNegative()
        Assert.Equal("1024.000000", S.Fn("^", "2", "10"))
        Assert.Equal("0.5000000000", S.Fn("^", "2", "-1"))
        Assert.Equal("1.414213562", S.Fn("^", "2", "0.5"))
        Assert.Equal("5.656854249", S.Fn("^", "2", "2.5"))
        ' The cube of -3 keeps its sign.
        Assert.Equal("-27.00000000", S.Fn("^3", "-3"))
        ' A negative base with a fractional exponent is refused through a message box.
        Assert.Equal("error", S.Fn("^", "-2", "0.3", {"OK"}))
    End Sub

    <Fact>
    Sub Pi_AgreesToTheWordsKept()
        Assert.StartsWith("1 e0 0000000003 1415926535 8979323846 2643383279 5028841971 6939937510 5820974944 5923078164",
                          S.Words("Pai", "0"))
    End Sub

    <Fact>
    Sub Trigonometry_InEachAngleUnit()
        ' The angle unit is form state set by menu clicks, so the click must run on the program's
        ' thread before each group of calls.
        S.C.Run(Sub() F.DegreeToolStripMenuItem.PerformClick())
        Assert.Equal({"0.5000000000", "0.5000000000", "1.000000000", "30.00000000", "60.00000000", "45.00000000"},
                     {S.Fn("Sin", "30"), S.Fn("Cos", "60"), S.Fn("Tan", "45"), S.Fn("Sin-1", "0.5"), S.Fn("Cos-1", "0.5"), S.Fn("Tan-1", "1")})
        Assert.Equal({"-0.5000000000", "-1.000000000"}, {S.Fn("Sin", "210"), S.Fn("Tan", "-45")})
        Assert.Equal("error", S.Fn("Cos-1", "2", answers:={"OK"}))
        S.C.Run(Sub() F.RadianToolStripMenuItem.PerformClick())
        Assert.Equal("0.8414709848", S.Fn("Sin", "1"))
        ' Sin and Cos of 200000 radians check the argument reduction of a large angle.
        Assert.Equal({"-7.145189521E-02", "0.9974440469"}, {S.Fn("Sin", "200000"), S.Fn("Cos", "200000")})
        S.C.Run(Sub() F.GradianToolStripMenuItem.PerformClick())
        Assert.Equal("1.000000000", S.Fn("Sin", "100"))
        ' Degrees are restored so later tests on the shared calculator start in the same unit.
        S.C.Run(Sub() F.DegreeToolStripMenuItem.PerformClick())
    End Sub

    <Fact>
    Sub ExponentialAndLogarithms()
        Assert.Equal("2.718281828", S.Fn("e^", "1"))
        Assert.Equal("2.302585093", S.Fn("Ln", "10"))
        Assert.Equal("3.000000000", S.Fn("Log", "1000"))
        Assert.Equal("-0.6931471806", S.Fn("Ln", "0.5"))
        Assert.Equal("error", S.Fn("Ln", "-1", answers:={"OK"}))
    End Sub

    <Fact>
    Sub HyperbolicAndInverses()
        Assert.Equal({"1.175201194", "1.543080635", "0.7615941560"}, {S.Fn("Sinh", "1"), S.Fn("Cosh", "1"), S.Fn("Tanh", "1")})
        Assert.Equal({"0.8813735870", "1.316957897", "0.5493061443"}, {S.Fn("Sinh-1", "1"), S.Fn("Cosh-1", "2"), S.Fn("Tanh-1", "0.5")})
        Assert.Equal("error", S.Fn("Cosh-1", "0.5", answers:={"OK"}))
        Assert.Equal("error", S.Fn("Tanh-1", "1", answers:={"OK"}))
    End Sub

    <Fact>
    Sub Factorial_RoundsAFractionAndKeepsItsLimits()
        Assert.Equal("120.0000000", S.Fn("!", "5"))
        ' A fraction is rounded, here 1.5 to 2, and a message names the factorial actually taken.
        Assert.Equal("2.000000000", S.Fn("!", "1.5", answers:={"OK"}))
        Assert.Contains("( 2! ）", S.C.Said.Single())
        Assert.Equal("error", S.Fn("!", "-1", answers:={"OK"}))
        ' Both a negative value and 1000001 are refused.
        Assert.Equal("error", S.Fn("!", "1000001", answers:={"OK"}))
    End Sub

    <Fact>
    Sub AbsRoundFixAndMod()
        Assert.Equal("2.500000000", S.Fn("Abs", "-2.5"))
        ' Round takes halves away from zero: 2.5 gives 3 and -2.5 gives -3.
        Assert.Equal({"3.000000000", "-3.000000000", "2.000000000"}, {S.Fn("Round", "2.5"), S.Fn("Round", "-2.5"), S.Fn("Round", "2.49")})
        Assert.Equal({"-2.000000000", "0.0"}, {S.Fn("Fix", "-2.5"), S.Fn("Fix", "0.7")})
        ' The remainder takes the dividend's sign: -7 Mod 3 is -1, while 7 Mod -3 is 1.
        Assert.Equal({"1.000000000", "-1.000000000", "1.000000000", "0.0"},
                     {S.Fn("Mod", "7", "3"), S.Fn("Mod", "-7", "3"), S.Fn("Mod", "7", "-3"), S.Fn("Mod", "6", "3")})
        Assert.Equal("error", S.Fn("Mod", "5", "0", {"OK"}))
    End Sub
End Class
