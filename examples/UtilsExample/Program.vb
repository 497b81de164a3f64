Imports Teldato.Utils

''' <summary>
''' Calls a few TeldatoUtils jobs on the text and the formula given on the command line.
''' Usage: UtilsExample.exe "some text" "formula"
''' </summary>
Module Program
    Sub Main(args As String())
        Dim input = If(args.Length > 0, args(0), "Grüße an info@example.com und team@example.org")
        Dim formula = If(args.Length > 1, args(1), "2+3*(4-1)^2")

        Console.WriteLine("Text:              " & input)
        Console.WriteLine("WordWrap(20):      " & Text.WordWrap(input, 20).Replace(vbCrLf, " | "))
        Console.WriteLine("Mail addresses:    " & String.Join(", ", Text.SplitMailAdress(input)))
        Console.WriteLine("Valid file name:   " & Files.GetValidFileName(input))
        Dim rtf = Text.TextToRTF(input)
        Console.WriteLine("RTF:               " & rtf.Replace(vbCrLf, " "))
        Console.WriteLine("Back from RTF:     " & Text.RTFToText(rtf))

        Dim parser As New MathParser()
        Dim result = parser.ParseMath(formula)
        Console.WriteLine("Formula:           " & formula & " = " & If(parser.GetErr, "error: " & parser.GetErrDesc, result.ToString))
        Console.WriteLine("Week of year now:  " & DateTimeHelper.GetWeekOfYear(Date.Today))
    End Sub
End Module
