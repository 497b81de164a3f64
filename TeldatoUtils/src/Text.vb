' String helpers: truncating, word wrapping, extracting e-mail addresses, splitting on delimiters
' while honouring quotes, and joining arrays. It also converts between plain text, RTF and MHT,
' and between text and UTF-8 bytes. Each RTF method builds a temporary RichEditDocumentServer and
' attaches EmptyDocumentCreated so new empty documents get the Tahoma 9 default. It then loads the
' content, reads the result and detaches the handler before the server is disposed. A string
' counts as RTF when it starts with "{\rtf".
Imports System.IO
Imports System.Text
Imports System.Text.RegularExpressions
Imports Microsoft.VisualBasic.FileIO
Imports DevExpress.XtraRichEdit
Imports DevExpress.XtraRichEdit.API.Native

Public Class Text
    Public Shared Function LimitTextLength(Text As String, Lengt As Integer) As String
        If Text Is Nothing Then Return Nothing
        ' Text with exactly Lengt characters also passes through, since Substring(0, Length)
        ' returns it whole. A negative Lengt reaches Substring, which throws
        ' ArgumentOutOfRangeException.
        If Text.Length < Lengt Then Return Text

        Return Text.Substring(0, Lengt)
    End Function

    Public Shared Function WordWrap(Text As String, Lengt As Integer) As String
        If Text Is Nothing Then Return Nothing

        Dim LineLen As Integer

        Dim NewText As String = ""
        Dim sequence As String

        For Each sequence In Text.Split(" ")
            ' LineLen counts each word plus its separating space. For "aa bb cc" with Lengt 5:
            ' "aa" gives LineLen 3, "bb" fits because 3+2=5 and gives 6, and "cc" moves to a new
            ' line. The result always starts with a space or line break, and a word longer than
            ' Lengt gets its own line without being split.
            If LineLen + sequence.Length <= Lengt Then
                NewText &= " " & sequence
                LineLen += sequence.Length + 1
            Else
                NewText &= vbNewLine & sequence
                LineLen = sequence.Length + 1
            End If
        Next

        Return NewText
    End Function


    Public Shared Function SplitMailAdress(Mailadressen As String) As List(Of String)
        Dim MailAdressenFound = New List(Of String)

        If String.IsNullOrWhiteSpace(Mailadressen) Then
            Return MailAdressenFound
        End If


        Const MatchEmailPattern As String = _
            "([A-Z0-9._%+-]+@[A-Z0-9.-]+\.[A-Z]+)"

        ' Case is ignored, so upper- and lower-case addresses both match the A-Z classes.
        ' Groups(0) is the whole match, and addresses come back in the order they appear.
        Dim r As New Regex(MatchEmailPattern, RegexOptions.IgnoreCase Or RegexOptions.Multiline)
        For Each m As Match In r.Matches(Mailadressen)
            MailAdressenFound.Add(m.Groups(0).Value)
        Next

        Return MailAdressenFound
    End Function


    Public Shared Function QuoteSplit(ByVal parseString As String, ByVal ParamArray Delimiters() As String) As List(Of String)

        Dim encoding As New UTF8Encoding()
        Dim output As String() = Nothing

        Using ms As New MemoryStream(encoding.GetBytes(parseString))
            ' ReadFields reads only the first record, so anything after the first line break is
            ' ignored. QuoteSplit("a,""b,c""", ",") returns "a" and "b,c". Empty input makes
            ' ReadFields return Nothing, which the List constructor rejects with
            ' ArgumentNullException.
            Using MyReader As New TextFieldParser(ms)
                MyReader.Delimiters = Delimiters
                MyReader.HasFieldsEnclosedInQuotes = True
                output = MyReader.ReadFields()
            End Using
        End Using

        Return New List(Of String)(output)

    End Function

    Public Shared Function MergeTextArray(Value() As String, Delimeter As String) As String
        Dim Merged As String = String.Empty

        If Value Is Nothing Then Return String.Empty
        If Value.Count = 0 Then Return String.Empty


        ' Null and empty entries are skipped, and the delimiter goes only between kept entries.
        ' {"a", "", "b"} with ";" gives "a;b".
        For Each Entry In Value
            If Not String.IsNullOrEmpty(Entry) Then
                If Not String.IsNullOrEmpty(Merged) Then
                    Merged &= Delimeter
                End If

                Merged &= Entry
            End If
        Next

        Return Merged
    End Function

#Region "RTF Functions"

    Public Shared Function TextToRTF(Text As String) As String
        If String.IsNullOrEmpty(Text) OrElse Text.StartsWith("{\rtf") Then Return Text

        Using RichEdit1 As New RichEditDocumentServer()
            AddHandler RichEdit1.EmptyDocumentCreated, AddressOf EmptyDocumentCreated
            RichEdit1.Document.Text = Text
            ' Applying the font after setting Text restyles the whole plain text as Tahoma 9.
            SetDefaultRichTextFont(RichEdit1)
            TextToRTF = RichEdit1.Document.RtfText
            RemoveHandler RichEdit1.EmptyDocumentCreated, AddressOf EmptyDocumentCreated
        End Using
    End Function

    Public Shared Function RTFToText(Text As String) As String
        ' Non-RTF input is returned as is, so calling this on plain text is harmless.
        If String.IsNullOrEmpty(Text) OrElse Not Text.StartsWith("{\rtf") Then Return Text

        Using RichEdit1 As New RichEditDocumentServer()
            AddHandler RichEdit1.EmptyDocumentCreated, AddressOf EmptyDocumentCreated
            RichEdit1.Document.RtfText = Text
            SetDefaultRichTextFont(RichEdit1)
            RTFToText = RichEdit1.Document.Text
            RemoveHandler RichEdit1.EmptyDocumentCreated, AddressOf EmptyDocumentCreated
        End Using

    End Function

    Public Shared Sub SetDefaultRichTextFont(RichEdit As RichEditControl)
        ' BeginUpdateCharacters must be paired with EndUpdateCharacters for the changes to apply.
        ' The same body is repeated for RichEditDocumentServer because the two types share no
        ' overload here.
        Dim cp As CharacterProperties = RichEdit.Document.BeginUpdateCharacters(RichEdit.Document.Range)
        cp.FontName = "Tahoma"
        cp.FontSize = 9
        RichEdit.Document.EndUpdateCharacters(cp)
    End Sub

    Public Shared Sub SetDefaultRichTextFont(RichEdit As RichEditDocumentServer)
        Dim cp As CharacterProperties = RichEdit.Document.BeginUpdateCharacters(RichEdit.Document.Range)
        cp.FontName = "Tahoma"
        cp.FontSize = 9
        RichEdit.Document.EndUpdateCharacters(cp)
    End Sub

    Public Shared Function AddTextToRTF(TextToAdd As String, OriginalRTF As String) As String
        If String.IsNullOrEmpty(TextToAdd) Then Return OriginalRTF

        ' RTF input goes through InsertRtfText so its formatting is kept, while plain input goes
        ' through InsertText.
        If TextToAdd.StartsWith("{\rtf") Then
            ' RTF Ziel Text

            ' Add RTF to Convert to New DocumentServer
            ' Add Text to it.
            ' return RTF

            Using RichEdit1 As New RichEditDocumentServer()
                AddHandler RichEdit1.EmptyDocumentCreated, AddressOf EmptyDocumentCreated

                If Not String.IsNullOrEmpty(OriginalRTF) Then
                    RichEdit1.Document.RtfText = OriginalRTF
                End If

                ' A line break is added only when the existing document already has text, so
                ' appending to an empty original does not start with a blank line.
                If Not String.IsNullOrEmpty(RichEdit1.Document.Text) Then
                    RichEdit1.Document.InsertText(RichEdit1.Document.Range.End, vbNewLine)
                End If

                RichEdit1.Document.InsertRtfText(RichEdit1.Document.Range.End, TextToAdd)

                ' With no original, the whole document is reset to Tahoma 9, including the
                ' inserted RTF's own fonts. An existing original keeps its formatting.
                If String.IsNullOrEmpty(OriginalRTF) Then SetDefaultRichTextFont(RichEdit1)
                RemoveHandler RichEdit1.EmptyDocumentCreated, AddressOf EmptyDocumentCreated
                Return RichEdit1.Document.RtfText
            End Using

        Else
            ' PlainText nach RTF Blockweise

            Using RichEdit1 As New RichEditDocumentServer()
                AddHandler RichEdit1.EmptyDocumentCreated, AddressOf EmptyDocumentCreated

                If Not String.IsNullOrEmpty(OriginalRTF) Then
                    RichEdit1.Document.RtfText = OriginalRTF
                End If

                If Not String.IsNullOrEmpty(RichEdit1.Document.Text) Then
                    RichEdit1.Document.InsertText(RichEdit1.Document.Range.End, vbNewLine)
                End If

                RichEdit1.Document.InsertText(RichEdit1.Document.Range.End, TextToAdd)
                If String.IsNullOrEmpty(OriginalRTF) Then SetDefaultRichTextFont(RichEdit1)
                RemoveHandler RichEdit1.EmptyDocumentCreated, AddressOf EmptyDocumentCreated
                Return RichEdit1.Document.RtfText
            End Using
        End If

    End Function

    Public Shared Function RTFToMHT(RTFSource As String) As String
        ' Empty input gives Nothing rather than an empty string. No font default is applied, and
        ' images are embedded in the MHT output.
        If String.IsNullOrEmpty(RTFSource) Then Return Nothing

        Using RichEdit1 As New RichEditDocumentServer()
            RichEdit1.Options.Export.Mht.EmbedImages = True
            RichEdit1.Document.RtfText = RTFSource
            RTFToMHT = RichEdit1.Document.MhtText
        End Using

    End Function


    Public Shared Sub EmptyDocumentCreated(sender As Object, e As EventArgs)
        ' The handler is public so RichEditControl instances elsewhere can attach it too. Senders
        ' of any other type are ignored.
        Dim r = TryCast(sender, RichEditControl)
        If r IsNot Nothing Then
            SetDefaultRichTextFont(r)
        ElseIf TypeOf sender Is RichEditDocumentServer Then
            SetDefaultRichTextFont(DirectCast(sender, RichEditDocumentServer))
        End If
    End Sub

#End Region

#Region "Convert"
    Public Shared Function TextToByte(Text As String) As Byte()
        ' Whitespace-only text yields Nothing rather than bytes, so ByteToText(TextToByte("  "))
        ' returns Nothing instead of "  ".
        If String.IsNullOrWhiteSpace(Text) = True Then Return Nothing

        Dim encoding As New UTF8Encoding()
        Return encoding.GetBytes(Text)
    End Function

    Public Shared Function ByteToText(data() As Byte) As String
        If data Is Nothing = True Then Return Nothing
        Dim encoding As New UTF8Encoding()
        Return encoding.GetString(data)
    End Function

#End Region

End Class
