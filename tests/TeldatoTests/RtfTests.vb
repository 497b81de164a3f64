Imports Teldato.Utils

Public Class RtfTests

    Private Const ArialRtf As String = "{\rtf1\ansi\ansicpg1252\deff0{\fonttbl{\f0\fnil\fcharset0 Arial;}}{\colortbl ;\red255\green0\blue0;}" &
        "{\*\generator Riched20 10.0;}{\info{\author x}}\viewkind4\uc1\pard\f0\fs20 Gr\'fc\'dfe\par zweite\tab Zeile \u8364?\par}"

    <Fact>
    Public Sub TextGoesToRtfAndBackWhole()
        Dim text = "Grüße {a}\back" & vbCrLf & "b"
        Dim rtf = Teldato.Utils.Text.TextToRTF(text)
        Assert.StartsWith("{\rtf1", rtf)
        Assert.Contains("Gr\u252?\u223?e \{a\}\\back\par b", rtf)
        ' Reading the RTF back gives the input exactly, including its CRLF.
        Assert.Equal(text, Teldato.Utils.Text.RTFToText(rtf))
    End Sub

    <Fact>
    Public Sub ConvertersPassThroughWhatIsAlreadyConverted()
        ' Input that is already RTF is returned unchanged, plain text passes through RTFToText
        ' unchanged, and empty text stays empty.
        Assert.Equal(ArialRtf, Teldato.Utils.Text.TextToRTF(ArialRtf))
        Assert.Equal("plain", Teldato.Utils.Text.RTFToText("plain"))
        Assert.Equal("", Teldato.Utils.Text.TextToRTF(""))
    End Sub

    <Fact>
    Public Sub RtfToTextSkipsTablesAndDecodesCharacters()
        Assert.Equal("Grüße" & vbCrLf & "zweite" & vbTab & "Zeile €" & vbCrLf, Teldato.Utils.Text.RTFToText(ArialRtf))
    End Sub

    <Fact>
    Public Sub NewDocumentsAreWrittenInTahomaNinePoint()
        Dim rtf = Teldato.Utils.Text.TextToRTF("x")
        ' \fs counts half points, so \fs18 is 9 points.
        Assert.Contains("{\f0\fnil\fcharset0 Tahoma;}", rtf)
        Assert.Contains("\f0\fs18 x", rtf)

        ' A new empty control gets the font too, and the text inserted next takes it.
        Using editor As New DevExpress.XtraRichEdit.RichEditControl
            ' The handler is attached before the document is emptied on the next line, so that the
            ' emptying reaches it.
            AddHandler editor.EmptyDocumentCreated, AddressOf Teldato.Utils.Text.EmptyDocumentCreated
            editor.Document.Text = ""
            editor.Document.InsertText(editor.Document.Range.End, "Hallo")
            Assert.Contains("Tahoma", editor.Document.RtfText)
            Assert.Contains("\fs18 Hallo", editor.Document.RtfText)
        End Using
    End Sub

    <Fact>
    Public Sub AddTextToRtfAppendsWithABreakOnlyAfterText()
        ' With Nothing or "" as the original, only the new text is left, and an empty original
        ' gives a new Tahoma document.
        Assert.Equal("new", Teldato.Utils.Text.RTFToText(Teldato.Utils.Text.AddTextToRTF("new", Nothing)))
        Assert.Contains("Tahoma", Teldato.Utils.Text.AddTextToRTF("new", ""))
        Assert.Equal("new", Teldato.Utils.Text.RTFToText(Teldato.Utils.Text.AddTextToRTF(Teldato.Utils.Text.TextToRTF("new"), "")))
        ' Empty new text returns the original string unchanged.
        Assert.Equal("orig", Teldato.Utils.Text.AddTextToRTF("", "orig"))

        Dim original = Teldato.Utils.Text.TextToRTF("Grüße")
        ' A non-empty original gets one line break before the added plain or RTF text.
        Assert.Equal("Grüße" & vbCrLf & "plain", Teldato.Utils.Text.RTFToText(Teldato.Utils.Text.AddTextToRTF("plain", original)))
        Assert.Equal("Grüße" & vbCrLf & "rich {x}", Teldato.Utils.Text.RTFToText(Teldato.Utils.Text.AddTextToRTF(Teldato.Utils.Text.TextToRTF("rich {x}"), original)))

        ' The original's font and size stay, and the added text takes them on.
        Dim added = Teldato.Utils.Text.AddTextToRTF("mehr", ArialRtf)
        Assert.Contains("Arial", added)
        Assert.DoesNotContain("Tahoma", added)
        Assert.Contains("\fs20 Gr\u252?\u223?e", added)
        ' ArialRtf's text already ends in \par, that is CRLF, and the append adds another break,
        ' so two CRLFs come before "mehr".
        Assert.EndsWith(vbCrLf & vbCrLf & "mehr", Teldato.Utils.Text.RTFToText(added))
    End Sub

    <Fact>
    Public Sub RtfToMhtHoldsTheEscapedTextAsHtml()
        Dim mht = Teldato.Utils.Text.RTFToMHT(Teldato.Utils.Text.TextToRTF("a < b & c" & vbCrLf & "Grüße"))
        Assert.StartsWith("MIME-Version: 1.0", mht)
        Assert.Contains("Content-Type: multipart/related", mht)
        ' < and & become entities, non-ASCII characters become numeric references, and each line
        ' becomes its own <p> element, with CRLF between them.
        Assert.Contains("<p>a &lt; b &amp; c</p>" & vbCrLf & "<p>Gr&#252;&#223;e</p>", mht)
        ' Empty RTF gives Nothing, not an empty MHT.
        Assert.Null(Teldato.Utils.Text.RTFToMHT(""))
    End Sub

End Class
