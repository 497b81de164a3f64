Imports Teldato.Utils

Public Class MathParserTests

    <Fact>
    Public Sub ParseMathFollowsPrecedenceAndBrackets()
        Dim parser As New MathParser()
        Assert.Equal(7D, parser.ParseMath("1 + 2*3"))
        ' Exponents group from the left: (2^3)^2 = 8^2 = 64, where right grouping would give 2^9 =
        ' 512.
        Assert.Equal(64D, parser.ParseMath("2^3^2"))
        Assert.Equal(9D, parser.ParseMath("(1+2)*3"))
        ' The parser is given no unary minus here, so a negative is written as 0-2, and 5-(0-2) =
        ' 7.
        Assert.Equal(7D, parser.ParseMath("5-(0-2)"))
        Assert.Equal(2.5D, parser.ParseMath("10/4"))
        ' % is the remainder: 7 = 2*3 + 1 gives 1.
        Assert.Equal(1D, parser.ParseMath("7%3"))
        ' R rounds the left operand to the number of places on its right: 3.14159 to 2 places is
        ' 3.14.
        Assert.Equal(3.14D, parser.ParseMath("3.14159R2"))
        Assert.False(parser.GetErr)
    End Sub

    <Fact>
    Public Sub ParseMathKnowsFunctionsVariablesAndConstants()
        Dim parser As New MathParser(New Dictionary(Of String, Double) From {{"RATE", 0.5}})
        Assert.Equal(6D, parser.ParseMath("sqr(16)+ABS(0-2)"))
        Assert.Equal(2D, parser.ParseMath("LOG10(100)"))
        Assert.Equal(0D, parser.ParseMath("sin(0)"))
        ' SetX takes an expression, not a number, so "2+3" stands for 5 when $X is read.
        parser.SetX("2+3")
        parser.SetY("4")
        parser.SetZ("(1)")
        ' With X = 5, Y = 4 and Z = 1 the sum is 5*4+1 = 21.
        Assert.Equal(21D, parser.ParseMath("$X*$Y+$Z"))
        ' Names from the constructor's dictionary are used without a $ prefix: 0.5*4 = 2.
        Assert.Equal(2D, parser.ParseMath("RATE*4"))
        Assert.Equal(CDec(Math.Round(Math.PI * 2, 4)), Math.Round(parser.ParseMath("$PI*2"), 4))
    End Sub

    <Fact>
    Public Sub ParseMathReportsErrors()
        Dim parser As New MathParser()
        ' On an error ParseMath returns 0, and GetErr and GetErrDesc report it.
        Assert.Equal(0D, parser.ParseMath("SQR(0-1)"))
        Assert.True(parser.GetErr)
        Assert.StartsWith("Error #4: Argument for 'SQR'", parser.GetErrDesc)

        Assert.Equal(0D, parser.ParseMath("2&3"))
        Assert.Equal("Syntax Error #2: Unknown character: '&'", parser.GetErrDesc)

        Assert.Equal(0D, parser.ParseMath("1+A"))
        Assert.StartsWith("Syntax Error #1: Not a number", parser.GetErrDesc)

        Assert.Equal(0D, parser.ParseMath("2*(1+2"))
        Assert.StartsWith("Syntax Error #6: Missing ')'", parser.GetErrDesc)

        ' Empty input gives 0 with no error, and GetErr is False again after the errors above, so
        ' each call clears the previous error state.
        Assert.Equal(0D, parser.ParseMath(""))
        Assert.False(parser.GetErr)
    End Sub

End Class
