Imports dBigCalculator_VBNET.Calculator

''' <summary>Text to number and back (MjToSj_C2X, SjToMj_X2C), MemoFloat and XnStSet.</summary>
Public Class ConversionTests
    Implements IClassFixture(Of Started)

    ''' <summary>
    ''' Class fixture shared by the tests here, so display settings changed in one test carry into
    ''' the next. The digit test below restores ten digits for that reason.
    ''' </summary>
    Private ReadOnly S As Started

    Public Sub New(started As Started)
        S = started
    End Sub

    ' Sign, exponent and the first two words of the parsed text, before any normalizing.
    Private Function Parsed(text As String) As String
        ' The expected words read as value = (m(0) + m(1)/10^10) × 10^e. For example, "
        ' 12345678901" gives (1234567890 + 1000000000/10^10) × 10^1 = 12345678901.
        Return S.C.Get(Function()
                           Dim x = MjToSj_C2X(text)
                           Return x.s & " " & x.e & " " & x.m(0) & " " & x.m(1)
                       End Function)
    End Function

    Private Function Shown(text As String) As String
        Return S.C.Get(Function()
                           Dim x = MjToSj_C2X(text)
                           Return SjToMj_X2C(x)
                       End Function)
    End Function

    <Fact>
    Sub MjToSj_C2X_SignsPointsExponentsAndZero()
        ' -123.45 expects 1234500000 × 10^-7 with the sign kept apart as -1. Leading blanks and a
        ' trailing vbCrLf are tolerated.
        Assert.Equal("-1 -7 1234500000 0", Parsed("-123.45"))
        Assert.Equal("1 -9 500000000 0", Parsed(".5"))
        Assert.Equal("1 -6 1500000000 0", Parsed("1.5e+3"))
        Assert.Equal("1 1 1234567890 1000000000", Parsed(" 12345678901" & vbCrLf))
        ' 0.000 expects sign 0, exponent -2100000000 and both words 0.
        Assert.Equal("0 -2100000000 0 0", Parsed("0.000"))
    End Sub

    <Fact>
    Sub SjToMj_X2C_FixedExponentFormsDigitsAndErrorValue()
        ' At ten digits, 123.45 prints in fixed form padded to ten significant digits
        ' (123.4500000), while 1e15 and 0.00123 switch to exponent form.
        Assert.Equal({"123.4500000", "0.5000000000", "1.000000000E+15", "1.230000000E-03", "-1234567890", "0.0"},
                     {Shown("123.45"), Shown("0.5"), Shown("1e15"), Shown("0.00123"), Shown("-1234567890"), Shown("0")})
        ' Eight significant digits give 2.7182818; twelve pad 3.14159265 with zeros.
        S.C.Run(Sub() F.有効８桁ToolStripMenuItem.PerformClick())
        Assert.Equal("2.7182818", Shown("2.718281828"))
        S.C.Run(Sub() F.有効１２桁ToolStripMenuItem.PerformClick())
        Assert.Equal("3.14159265000", Shown("3.14159265"))
        ' Restores ten digits so later tests in this fixture see them.
        S.C.Run(Sub() F.有効１０桁ToolStripMenuItem.PerformClick())
        Assert.Equal("正常値でないため表示できません。", S.C.Get(Function()
                                                             Dim x = MjToSj_C2X("1")
                                                             ' An x of -1 makes SjToMj_X2C return the
                                                             ' not-normal-value message instead of digits.
                                                             x.x = -1
                                                             Return SjToMj_X2C(x)
                                                         End Function))
    End Sub

    <Fact>
    Sub MemoFloat_AndXnStSet()
        ' A fresh XGFloat(5) prints 0.0; normalized values print ten digits, then "..." and a
        ' signed exponent.
        Assert.Equal({"0.0", "1.5000000000...e+0", "-1.0000000000...e-10", "1.0000000000...e+20"},
                     S.C.Get(Function() {MemoFloat(New XGFloat(5)), MemoFloat(N("1.5")), MemoFloat(N("-1e-10")), MemoFloat(N("1e20"))}))
        ' XnStSet drops leading blanks and one leading "=", so "==3" keeps its second "=".
        Assert.Equal({"1+2", "=3", ""}, {XnStSet(" = 1+2"), XnStSet("==3"), XnStSet("  ")})
    End Sub

    ' A normalized value, as the calculator keeps its memory.
    Private Shared Function N(text As String) As XGFloat
        Dim x = MjToSj_C2X(text)
        Arrange_RF(x)
        Return x
    End Function
End Class
