' Evaluates arithmetic expressions written as text and returns the result as a Decimal. ParseMath
' removes spaces, upper-cases the text and substitutes the $ tokens and any supplied constants. It
' then converts decimal separators to the current culture's separator. After that it reduces the
' innermost bracket group again and again, applying any function name written right before the
' bracket, until no brackets remain. ParseMathX evaluates the bracket-free result by splitting it
' into number and operator arrays and applying one operator at a time through DoMath. Failures do
' not throw: they set a shared error flag and description and yield 0, so callers check GetErr
' after each call.
Option Compare Text
Public Class MathParser
    ''' <summary>
    ''' Values substituted for $X, $Y and $Z; they stay 0 until SetX, SetY or SetZ is called.
    ''' </summary>
    Private mathX As Decimal
    Private mathY As Decimal
    Private mathZ As Decimal
    ''' <summary>
    ''' Cleared at the start of every ParseMath call and set by any failing step; the description
    ''' below is never cleared, so it is meaningful only while this flag is set.
    ''' </summary>
    Private mathError As Boolean
    Private mathErrorDesc As String

    ''' <summary>
    ''' Name/value pairs substituted as plain text after the $ tokens into the upper-cased
    ''' expression, so names must be upper case and must not occur inside a function name or another
    ''' name.
    ''' </summary>
    Private Constanten As Dictionary(Of String, Double) = Nothing

    Sub New()

    End Sub

    Sub New(ByVal Constanten As Dictionary(Of String, Double))
        Me.Constanten = Constanten
    End Sub

    Public Function GetErr() As Boolean
        Return (mathError)
    End Function
    Public Function GetErrDesc() As String
        Return (mathErrorDesc)
    End Function

    ''' <summary>
    ''' Evaluates the expression at once and keeps the result, so $X in later expressions uses it;
    ''' the call also resets the error flag, so check GetErr right after it.
    ''' </summary>
    Public Sub SetX(ByVal varValue As String)
        mathX = ParseMath(varValue)
    End Sub
    Public Sub SetY(ByVal varValue As String)
        mathY = ParseMath(varValue)
    End Sub
    Public Sub SetZ(ByVal varValue As String)
        mathZ = ParseMath(varValue)
    End Sub

    ''' <summary>
    ''' Applies one binary operator: "R" rounds exp1 to exp2 decimal places (5.678 R 2 gives 5.68)
    ''' and "^" is computed in Double and converted back to Decimal. An unknown operator sets the
    ''' error flag, which ParseMathX reports as an unknown character.
    ''' </summary>
    Public Function DoMath(ByVal exp1 As Decimal, ByVal exp2 As Decimal, _
    ByVal doStr As String) As Decimal

        Select Case doStr
            Case "+"
                Return exp1 + exp2
            Case "-"
                Return exp1 - exp2
            Case "*"
                Return exp1 * exp2
            Case "%"
                Return exp1 Mod exp2
            Case "/"
                If exp2 <> 0 Then Return exp1 / exp2
            Case "^"
                Return exp1 ^ exp2
            Case "R"
                Return Math.Round(exp1, CInt(exp2))
            Case Else
                mathError = True
        End Select

    End Function

    Public Function ParseMath(ByVal mathExpr As String) As Decimal
        Dim isFun As Boolean, funStr As String
        Dim fixConst As String
        Dim mpVal As Double
        Dim fBr As Integer, lBr As Integer
        Dim toRepl As Integer
        Dim ci As System.Globalization.CultureInfo
        '$E  = Euler Number
        '$PI = PI
        '$X  = mathX
        '$Y  = mathY
        '$Z  = mathZ

        mathError = False
        ' Removing spaces and upper-casing first lets tokens and function names match whatever
        ' case the caller wrote.
        mathExpr = UCase(Replace(mathExpr, " ", ""))
        ' An empty expression yields 0 without setting the error flag.
        If Len(mathExpr) = 0 Then Return 0
        mathExpr = UCase(Replace(mathExpr, "$E", CStr(Math.E)))
        mathExpr = UCase(Replace(mathExpr, "$PI", CStr(Math.PI)))

        ' The fields are written by CStr in the current culture; the separator replacement below
        ' unifies them with the rest of the text.
        mathExpr = UCase(Replace(mathExpr, "$X", CStr(mathX)))
        mathExpr = UCase(Replace(mathExpr, "$Y", CStr(mathY)))
        mathExpr = UCase(Replace(mathExpr, "$Z", CStr(mathZ)))

        If Me.Constanten IsNot Nothing Then
            ' Alle zusätzlich definierten MathConstanten ersetzen
            For Each keyvalue In Me.Constanten
                mathExpr = UCase(Replace(mathExpr, keyvalue.Key, CStr(keyvalue.Value)))
            Next
        End If


        ci = System.Globalization.CultureInfo.CurrentCulture

        ' Both '.' and ',' become the culture's decimal separator so the later text-to-Decimal
        ' conversions accept them; with a comma culture "1.5+2,5" becomes "1,5+2,5", so neither
        ' character can act as a thousands separator.
        mathExpr = UCase(Replace(mathExpr, ".", ci.NumberFormat.CurrencyDecimalSeparator))
        mathExpr = UCase(Replace(mathExpr, ",", ci.NumberFormat.CurrencyDecimalSeparator))

        If InStr(mathExpr, "(") = 0 Then GoTo EvalExpr
        ' Each pass replaces one innermost bracket group by its value, so nesting is resolved from
        ' the inside out.
        Do While InStr(mathExpr, "(") <> 0
            lBr = InStr(mathExpr, ")")
            fBr = InStr(mathExpr, "(")
            ' A '(' with no ')' after it cannot be reduced.
            If lBr < fBr Then
                mathErrorDesc = "Syntax Error #6: Missing ')' in: '" & mathExpr & "'"
                mathError = True
                Return 0
            End If
            ' Moves fBr to the last '(' before the first ')', which pairs with it; in
            ' "2*(3+(4-1))" lBr is 10, fBr moves from 3 to 6, "(4-1)" gives 3 and the text becomes
            ' "2*(3+3)".
            Do
                isFun = False
                toRepl = InStr(fBr + 1, mathExpr, "(")
                If toRepl > lBr Or toRepl = 0 Then
                    fixConst = Mid(mathExpr, fBr, lBr - fBr + 1)
                    mpVal = CDbl(ParseMathX(Mid(fixConst, 2, Len(fixConst) - 2)))

                    funStr = ""
                    ' Longer names are tested first, and isFun stops a shorter match from applying
                    ' again, since "ACOS" ends in "COS"; LOG10 needs five characters before the
                    ' bracket, hence fBr >= 6.
                    If fBr >= 6 Then
                        If Mid(mathExpr, fBr - 5, 5) = "LOG10" Then
                            mpVal = Math.Log10(mpVal)
                            funStr = "LOG10"
                            isFun = True
                        End If
                    End If
                    If fBr >= 5 And Not isFun Then
                        Select Case Mid(mathExpr, fBr - 4, 4)
                            Case "ACOS"
                                mpVal = Math.Acos(mpVal)
                                funStr = "ACOS"
                                isFun = True
                            Case "ASIN"
                                mpVal = Math.Asin(mpVal)
                                funStr = "ASIN"
                                isFun = True
                            Case "ATAN"
                                mpVal = Math.Atan(mpVal)
                                funStr = "ATAN"
                                isFun = True
                        End Select
                    End If
                    ' LOG is the natural logarithm, SQR the square root, and the trigonometric
                    ' functions work in radians.
                    If fBr >= 4 And Not isFun Then
                        Select Case Mid(mathExpr, fBr - 3, 3)
                            Case "LOG"
                                mpVal = Math.Log(mpVal)
                                funStr = "LOG"
                            Case "ABS"
                                mpVal = Math.Abs(mpVal)
                                funStr = "ABS"
                            Case "SQR"
                                mpVal = Math.Sqrt(mpVal)
                                funStr = "SQR"
                            Case "COS"
                                mpVal = Math.Cos(mpVal)
                                funStr = "COS"
                            Case "SIN"
                                mpVal = Math.Sin(mpVal)
                                funStr = "SIN"
                            Case "TAN"
                                mpVal = Math.Tan(mpVal)
                                funStr = "TAN"
                        End Select
                    End If
                    ' For example, SQR(-1) gives NaN and LOG(0) negative infinity; funStr is empty
                    ' for a plain bracket group.
                    If Double.IsNaN(mpVal) Or Double.IsInfinity(mpVal) Then
                        mathErrorDesc = "Error #4: Argument for '" & _
                            funStr & "' results in: '" & mpVal & "'"
                        mathError = True
                        Return 0
                    End If

                    ' The function name and bracket group are replaced together, and every
                    ' identical occurrence is replaced at once.
                    mathExpr = Replace(mathExpr, funStr & fixConst, _
                        CStr(mpVal))
                    If mathError Then Return 0

                    ' A substituted negative value can leave doubled signs, e.g. "5-(0-2)" becomes
                    ' "5--2" and then "5+2".
                    mathExpr = Replace(mathExpr, "--", "+")
                    mathExpr = Replace(mathExpr, "++", "+")
                    mathExpr = Replace(mathExpr, "-+", "-")
                    mathExpr = Replace(mathExpr, "+-", "-")
                    Exit Do
                Else
                    fBr = toRepl
                End If
            Loop
        Loop


EvalExpr:
        Try
            ParseMath = ParseMathX(mathExpr)
        Catch ex As ArgumentOutOfRangeException
            mathError = True
            mathErrorDesc = "Error #5: Argument 'mathDigits' " & _
                "out of range: ParseMath()"
            ParseMath = 0
        End Try


    End Function

    ''' <summary>
    ''' The start of the text, and any character right after an operator, always go into a number,
    ''' so a leading or unary sign stays with its operand: "3*-2" gives numbers "3" and "-2" and
    ''' operator "*".
    ''' </summary>
    Private Function ParseMathX(ByVal expr As String) As Decimal

        Dim mpChar As String, seqSt As Integer, lpCnt As Integer, shiftIdx As Integer
        Dim idxNm As Integer, idxOp As Integer
        Dim mathNum() As String = Nothing, mathOp() As String = Nothing
        Dim mathRet As String = Nothing, OpSeq() As Short = Nothing

        ' A plain number is returned directly, converted from text to Decimal.
        If IsNumeric(expr) Then Return (expr)

        ' seqSt records whether the previous character belonged to a number (0) or an operator
        ' (1); starting at 2 makes the first character open number 0.
        idxOp = -1 : idxNm = -1 : seqSt = 2


        For lpCnt = 1 To Len(expr)
            mpChar = Mid(expr, lpCnt, 1)
            If IsNumeric(mpChar) Or mpChar = "." Or mpChar = "," Or seqSt = 1 Or lpCnt = 1 Then
                If seqSt <> 0 Then seqSt = 0 : idxNm = idxNm + 1
                ' The arrays are kept one slot longer than used, so the trailing OpSeq entry stays
                ' 0 and the last operator always qualifies in the reduction scan.
                ReDim Preserve mathNum(idxNm + 1)
                mathNum(idxNm) = mathNum(idxNm) & mpChar
            Else
                If seqSt <> 1 Then seqSt = 1 : idxOp = idxOp + 1
                ReDim Preserve mathOp(idxOp + 1)
                ReDim Preserve OpSeq(idxOp + 1)
                mathOp(idxOp) = mathOp(idxOp) & mpChar
            End If
        Next lpCnt

        ' Without an operator the text is one malformed token, e.g. "1.2.3".
        If idxOp < 0 Then
            mathErrorDesc = "Syntax Error #1: Not a number: '" & expr & "'"
            mathError = True
            Return 0
        End If

        With Me
            Do
                ' Precedence levels: + and - are 1, * / % are 2, ^ and R are 3; unknown operators
                ' get 1 and fail later in DoMath.
                For lpCnt = 0 To idxOp
                    Select Case mathOp(lpCnt)
                        Case "+", "-"
                            OpSeq(lpCnt) = 1
                        Case "*", "/", "%"
                            OpSeq(lpCnt) = 2
                        Case "^", "R"
                            OpSeq(lpCnt) = 3
                        Case Else
                            OpSeq(lpCnt) = 1
                    End Select
                Next lpCnt

                Do
                    For lpCnt = 0 To idxOp
                        ' The first operator ranking at least as high as the next one is applied,
                        ' giving precedence and left-to-right order: in "2+3*4" the + is skipped,
                        ' 3*4 gives 12, then 2+12 gives 14.
                        If OpSeq(lpCnt + 1) <= OpSeq(lpCnt) And OpSeq(lpCnt) >= 1 Then

                            Try
                                ' The text operands are converted to Decimal for DoMath, and the
                                ' result is written back as text into the right-hand slot.
                                mathNum(lpCnt + 1) = CStr(.DoMath(mathNum(lpCnt), _
                                mathNum(lpCnt + 1), mathOp(lpCnt)))
                            Catch ex As OverflowException
                                .mathErrorDesc = "Syntax Error #3: Overflow at: " & _
                                mathNum(lpCnt) & " " & mathOp(lpCnt) & " " & _
                                mathNum(lpCnt + 1)
                                .mathError = True
                                Return (0)
                            Catch
                                .mathErrorDesc = "Syntax Error #1: Not a " & _
                                "number: either '" & mathNum(lpCnt) & "' or '" & _
                                mathNum(lpCnt + 1) & "'"
                                .mathError = True
                                Return (0)
                            End Try

                            If .mathError Then
                                .mathErrorDesc = "Syntax Error #2: Unknown " & _
                                "character: '" & mathOp(lpCnt) & "'"
                                Return (0)
                            End If

                            ' Shifting left drops the used operand and operator, moves the result
                            ' into slot lpCnt and zeroes the vacated OpSeq entries.
                            For shiftIdx = lpCnt To idxOp
                                mathNum(shiftIdx) = mathNum(shiftIdx + 1)
                                mathOp(shiftIdx) = mathOp(shiftIdx + 1)
                                OpSeq(shiftIdx) = OpSeq(shiftIdx + 1)
                                OpSeq(shiftIdx + 1) = 0
                            Next shiftIdx

                            mathNum(shiftIdx) = mathNum(shiftIdx + 1)

                            idxOp = idxOp - 1 : idxNm = idxNm - 1
                            ' Only one operator is applied per pass; the outer loop then
                            ' recomputes levels for the shortened arrays.
                            Exit Do
                        End If
                    Next lpCnt
                Loop

                ' The remaining tokens are joined into text only to test whether a single number
                ' is left.
                mathRet = ""
                For lpCnt = 0 To idxOp
                    mathRet = mathRet & mathNum(lpCnt) & mathOp(lpCnt)
                Next
                mathRet = mathRet & mathNum(lpCnt)

            Loop While Not IsNumeric(mathRet)

        End With

        ' CDec parses in the current culture, matching the separator conversion done in ParseMath.
        Return CDec(mathRet)

    End Function

End Class
