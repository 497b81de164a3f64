' Stand-in for the DevExpress UI library, which no package registry serves: the rich text
' document, its server and its control, with only the members that the project's files use. The
' document is a list of runs of text, each with a font name and size; it reads and writes RTF and
' writes MHT.
Imports System.Text
Imports DevExpress.XtraRichEdit.API.Native

Namespace DevExpress.XtraRichEdit.API.Native
    Public Class DocumentPosition
        Friend ReadOnly Offset As Integer
        Friend Sub New(offset As Integer)
            Me.Offset = offset
        End Sub
    End Class

    Public Class DocumentRange
        Public ReadOnly Property Start As DocumentPosition
        Public ReadOnly Property [End] As DocumentPosition
        Friend Sub New(start As Integer, [end] As Integer)
            Me.Start = New DocumentPosition(start)
            Me.End = New DocumentPosition([end])
        End Sub
    End Class

    ''' <summary>The font of a range; what is set takes effect on Document.EndUpdateCharacters.</summary>
    Public Class CharacterProperties
        Friend ReadOnly Range As DocumentRange
        Public Property FontName As String
        Public Property FontSize As Single?
        Friend Sub New(range As DocumentRange)
            Me.Range = range
        End Sub
    End Class

    ''' <summary>
    ''' A run keeps only text, font name and size, so bold, colours, paragraph formats, tables and
    ''' pictures met in RTF are dropped and never written back, while the DevExpress document keeps
    ''' them.
    ''' </summary>
    Friend Class TextRun
        Public Text As String
        Public FontName As String
        Public FontSize As Single
        Public Sub New(text As String, fontName As String, fontSize As Single)
            Me.Text = text
            Me.FontName = fontName
            Me.FontSize = fontSize
        End Sub
    End Class

    Public Class Document
        Friend Const DefaultFontName As String = "Calibri"
        Friend Const DefaultFontSize As Single = 11
        Private _runs As New List(Of TextRun)
        ''' <summary>Raised when the content is replaced by an empty document.</summary>
        Friend Event EmptyCreated As EventHandler
        Friend Event Changed As EventHandler

        Public Property Text As String
            Get
                Return String.Concat(_runs.Select(Function(r) r.Text))
            End Get
            Set(value As String)
                Replace(New List(Of TextRun) From {New TextRun(If(value, ""), DefaultFontName, DefaultFontSize)})
            End Set
        End Property

        Public Property RtfText As String
            Get
                Return RtfFormat.Write(_runs)
            End Get
            Set(value As String)
                Replace(RtfFormat.Read(If(value, "")))
            End Set
        End Property

        ''' <summary>A MIME multipart/related document whose HTML part holds the text, a paragraph a line.</summary>
        Public ReadOnly Property MhtText As String
            Get
                ' The MHT built here holds only the plain text, one paragraph per line, without
                ' fonts or sizes, whereas the DevExpress export carries the document's formatting
                ' too.
                Dim html As New StringBuilder("<html><head><meta http-equiv=""Content-Type"" content=""text/html; charset=utf-8""></head><body>" & vbCrLf)
                For Each paragraph In Text.Split({vbCrLf, vbLf, vbCr}, StringSplitOptions.None)
                    html.Append("<p>").Append(System.Net.WebUtility.HtmlEncode(paragraph)).Append("</p>" & vbCrLf)
                Next
                html.Append("</body></html>")
                Const boundary As String = "----=_NextPart_RichEdit"
                Return "MIME-Version: 1.0" & vbCrLf &
                       "Content-Type: multipart/related; boundary=""" & boundary & """; type=""text/html""" & vbCrLf & vbCrLf &
                       "--" & boundary & vbCrLf &
                       "Content-Type: text/html; charset=""utf-8""" & vbCrLf &
                       "Content-Transfer-Encoding: 8bit" & vbCrLf & vbCrLf &
                       html.ToString & vbCrLf & vbCrLf &
                       "--" & boundary & "--" & vbCrLf
            End Get
        End Property

        Public ReadOnly Property Range As DocumentRange
            Get
                Return New DocumentRange(0, Text.Length)
            End Get
        End Property

        Public Sub InsertText(position As DocumentPosition, text As String)
            Dim index = SplitAt(position.Offset)
            If index < _runs.Count AndAlso _runs(index).Text.Length = 0 Then
                ' An empty run holds the format set on an empty range; the text takes it.
                _runs(index).Text = text
            Else
                Dim format = If(index > 0, _runs(index - 1), If(index < _runs.Count, _runs(index), New TextRun("", DefaultFontName, DefaultFontSize)))
                _runs.Insert(index, New TextRun(text, format.FontName, format.FontSize))
            End If
            RaiseEvent Changed(Me, EventArgs.Empty)
        End Sub

        Public Sub InsertRtfText(position As DocumentPosition, rtfText As String)
            _runs.InsertRange(SplitAt(position.Offset), RtfFormat.Read(rtfText))
            RaiseEvent Changed(Me, EventArgs.Empty)
        End Sub

        Public Function BeginUpdateCharacters(range As DocumentRange) As CharacterProperties
            Return New CharacterProperties(range)
        End Function

        Public Sub EndUpdateCharacters(properties As CharacterProperties)
            Dim first = SplitAt(properties.Range.Start.Offset)
            Dim last = SplitAt(properties.Range.End.Offset)
            If first = last Then
                ' An empty range keeps its format in an empty run for the text inserted there.
                _runs.Insert(first, New TextRun("", DefaultFontName, DefaultFontSize))
                last += 1
            End If
            For i = first To last - 1
                If properties.FontName IsNot Nothing Then _runs(i).FontName = properties.FontName
                If properties.FontSize.HasValue Then _runs(i).FontSize = properties.FontSize.Value
            Next
            RaiseEvent Changed(Me, EventArgs.Empty)
        End Sub

        Private Sub Replace(runs As List(Of TextRun))
            _runs = runs.Where(Function(r) r.Text.Length > 0).ToList
            If _runs.Count = 0 Then RaiseEvent EmptyCreated(Me, EventArgs.Empty)
            RaiseEvent Changed(Me, EventArgs.Empty)
        End Sub

        ''' <summary>Splits the run at a text offset; returns the index of the run that starts there.</summary>
        Private Function SplitAt(offset As Integer) As Integer
            Dim start = 0
            For i = 0 To _runs.Count - 1
                Dim run = _runs(i)
                If offset <= start Then Return i
                If offset < start + run.Text.Length Then
                    _runs.Insert(i + 1, New TextRun(run.Text.Substring(offset - start), run.FontName, run.FontSize))
                    run.Text = run.Text.Substring(0, offset - start)
                    Return i + 1
                End If
                start += run.Text.Length
            Next
            Return _runs.Count
        End Function
    End Class

    ''' <summary>Reads and writes the runs of a document as RTF.</summary>
    Friend Module RtfFormat
        Private ReadOnly SkippedDestinations As New HashSet(Of String) From {
            "colortbl", "stylesheet", "info", "pict", "header", "footer", "headerl", "headerr", "footerl", "footerr",
            "listtable", "listoverridetable", "rsidtbl", "generator", "xmlnstbl", "themedata", "colorschememapping",
            "latentstyles", "datastore", "fldinst", "object", "filetbl", "revtbl", "pgdsctbl"}

        Function Write(runs As List(Of TextRun)) As String
            Dim fonts = runs.Select(Function(r) r.FontName).Distinct.ToList
            If fonts.Count = 0 Then fonts.Add(Document.DefaultFontName)
            Dim rtf As New StringBuilder("{\rtf1\ansi\ansicpg1252\deff0{\fonttbl")
            For i = 0 To fonts.Count - 1
                rtf.Append("{\f").Append(i).Append("\fnil\fcharset0 ").Append(fonts(i)).Append(";}")
            Next
            rtf.Append("}" & vbCrLf & "\uc1\pard")
            If runs.Count = 0 Then rtf.Append("\f0\fs").Append(CInt(Document.DefaultFontSize * 2)).Append(" ")
            For Each run In runs
                rtf.Append("\f").Append(fonts.IndexOf(run.FontName)).Append("\fs").Append(CInt(run.FontSize * 2)).Append(" ")
                Dim text = run.Text.Replace(vbCrLf, vbLf).Replace(vbCr, vbLf)
                For Each c In text
                    Select Case c
                        Case "\"c, "{"c, "}"c : rtf.Append("\"c).Append(c)
                        Case ControlChars.Lf : rtf.Append("\par ")
                        Case ControlChars.Tab : rtf.Append("\tab ")
                        Case Else
                            If AscW(c) > 127 Then
                                rtf.Append("\u").Append(If(AscW(c) > 32767, AscW(c) - 65536, AscW(c))).Append("?")
                            Else
                                rtf.Append(c)
                            End If
                    End Select
                Next
            Next
            Return rtf.Append("}").ToString
        End Function

        Private Structure ReadState
            Public Font As Integer
            Public Size As Single
            Public Skip As Boolean
            Public InFontTable As Boolean
            Public UnicodeSkip As Integer
        End Structure

        Function Read(rtf As String) As List(Of TextRun)
            Dim runs As New List(Of TextRun)
            Dim fonts As New Dictionary(Of Integer, String)
            Dim fontName As New StringBuilder
            Dim codePage = Encoding.GetEncoding(1252)
            Dim defaultFont = 0
            Dim state As New ReadState With {.Size = 12, .UnicodeSkip = 1}
            Dim stack As New Stack(Of ReadState)
            Dim fallbackLeft = 0

            Dim emit = Sub(text As String)
                           If state.Skip Then Return
                           If state.InFontTable Then
                               For Each c In text
                                   If c = ";"c Then
                                       fonts(state.Font) = fontName.ToString.Trim
                                       fontName.Clear()
                                   Else
                                       fontName.Append(c)
                                   End If
                               Next
                               Return
                           End If
                           If fallbackLeft > 0 Then
                               fallbackLeft -= 1
                               Return
                           End If
                           Dim name As String = Nothing
                           If Not fonts.TryGetValue(state.Font, name) Then name = Document.DefaultFontName
                           If runs.Count > 0 AndAlso runs.Last.FontName = name AndAlso runs.Last.FontSize = state.Size Then
                               runs.Last.Text &= text
                           Else
                               runs.Add(New TextRun(text, name, state.Size))
                           End If
                       End Sub

            Dim i = 0
            Do While i < rtf.Length
                Dim c = rtf(i)
                i += 1
                Select Case c
                    Case "{"c
                        stack.Push(state)
                        fallbackLeft = 0
                    Case "}"c
                        If stack.Count > 0 Then state = stack.Pop()
                        fallbackLeft = 0
                    Case ControlChars.Cr, ControlChars.Lf
                    Case "\"c
                        If i >= rtf.Length Then Exit Do
                        Dim symbol = rtf(i)
                        If Not Char.IsLetter(symbol) Then
                            i += 1
                            Select Case symbol
                                Case "'"c
                                    Dim value = Convert.ToByte(rtf.Substring(i, 2), 16)
                                    i += 2
                                    emit(codePage.GetString({value}))
                                Case "*"c : state.Skip = True
                                Case "~"c : emit(ChrW(160))
                                Case "_"c : emit("-")
                                Case "\"c, "{"c, "}"c : emit(symbol)
                                Case ControlChars.Cr, ControlChars.Lf : emit(vbCrLf)
                            End Select
                            Continue Do
                        End If
                        Dim wordStart = i
                        Do While i < rtf.Length AndAlso Char.IsLetter(rtf(i))
                            i += 1
                        Loop
                        Dim word = rtf.Substring(wordStart, i - wordStart)
                        Dim paramStart = i
                        If i < rtf.Length AndAlso rtf(i) = "-"c Then i += 1
                        Do While i < rtf.Length AndAlso Char.IsDigit(rtf(i))
                            i += 1
                        Loop
                        Dim hasParam = i > paramStart
                        Dim param = If(hasParam, CInt(rtf.Substring(paramStart, i - paramStart)), 0)
                        If i < rtf.Length AndAlso rtf(i) = " "c Then i += 1
                        Select Case word
                            Case "par", "line", "sect" : emit(vbCrLf)
                            Case "tab" : emit(vbTab)
                            Case "u"
                                emit(ChrW(If(param < 0, param + 65536, param)))
                                fallbackLeft = state.UnicodeSkip
                            Case "uc" : state.UnicodeSkip = param
                            Case "ansicpg" : codePage = Encoding.GetEncoding(param)
                            Case "deff" : defaultFont = param
                            Case "fonttbl" : state.InFontTable = True
                            Case "f" : state.Font = param
                            Case "fs" : state.Size = param / 2.0F
                            Case "plain"
                                state.Font = defaultFont
                                state.Size = 12
                            Case "emdash" : emit(ChrW(&H2014))
                            Case "endash" : emit(ChrW(&H2013))
                            Case "bullet" : emit(ChrW(&H2022))
                            Case "lquote" : emit(ChrW(&H2018))
                            Case "rquote" : emit(ChrW(&H2019))
                            Case "ldblquote" : emit(ChrW(&H201C))
                            Case "rdblquote" : emit(ChrW(&H201D))
                            Case Else
                                If SkippedDestinations.Contains(word) Then state.Skip = True
                        End Select
                    Case Else
                        emit(c)
                End Select
            Loop
            Return runs
        End Function
    End Module
End Namespace

Namespace DevExpress.XtraRichEdit
    Public Class MhtExportOptions
        ''' <summary>
        ''' EmbedImages is stored but never read in this stub, since MhtText ignores the export
        ''' options, unlike DevExpress, where it decides how pictures go into the MHT.
        ''' </summary>
        Public Property EmbedImages As Boolean
    End Class

    Public Class ExportOptions
        Public ReadOnly Property Mht As New MhtExportOptions
    End Class

    Public Class RichEditOptions
        Public ReadOnly Property Export As New ExportOptions
    End Class

    ''' <summary>A rich text document without a window.</summary>
    Public Class RichEditDocumentServer
        Implements IDisposable
        Public ReadOnly Property Document As New Document
        Public ReadOnly Property Options As New RichEditOptions
        Public Event EmptyDocumentCreated As EventHandler

        Public Sub New()
            AddHandler Document.EmptyCreated, Sub() RaiseEvent EmptyDocumentCreated(Me, EventArgs.Empty)
        End Sub

        ''' <summary>
        ''' Dispose does nothing in this stub, whereas the DevExpress server releases its document
        ''' and resources.
        ''' </summary>
        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class

    ''' <summary>A rich text editor window; it shows the text of its document.</summary>
    Public Class RichEditControl
        Inherits RichTextBox
        Public ReadOnly Property Document As New Document
        Public Event EmptyDocumentCreated As EventHandler

        Public Sub New()
            AddHandler Document.EmptyCreated, Sub() RaiseEvent EmptyDocumentCreated(Me, EventArgs.Empty)
            ' This stub shows only Document.Text, the plain text, in the underlying RichTextBox,
            ' copying it after each change, and text typed into the box never reaches Document;
            ' the DevExpress control draws the formatted document itself and edits it directly.
            AddHandler Document.Changed, Sub() Text = Document.Text
        End Sub
    End Class
End Namespace
