Imports System.ComponentModel
Imports System.Xml.Serialization
Imports Teldato.Utils

Public Class DataTests

    ''' <summary>
    ''' Gaps in the values, a Description on one member and an underscore in another cover the ways
    ''' EnumToTable and EnumToList derive names and captions.
    ''' </summary>
    Public Enum Payment
        Paid = 1
        <Description("Open invoice")> Open = 2
        Not_Paid = 5
    End Enum

    Public Class Person
        Public Property Name As String
        Public Property Age As Integer
    End Class

    <Fact>
    Public Sub AddToListAndVerifyAddsOnlyNewElements()
        Dim list As New List(Of String) From {"a"}
        ' A value already in the list is not added again, so only b is appended.
        Data.AddToListAndVerify(list, "a")
        Data.AddToListAndVerify(list, "b")
        Assert.Equal({"a", "b"}, list)
    End Sub

    <Fact>
    Public Sub EnumsBecomeRowsWithDescriptionCaptions()
        Dim table = Data.EnumToTable(GetType(Payment))
        Assert.Equal({"Value", "Name", "Caption"}, table.Columns.Cast(Of DataColumn).Select(Function(c) c.ColumnName))
        Assert.Equal({1, 2, 5}, table.Rows.Cast(Of DataRow).Select(Function(r) CInt(r("Value"))))
        ' The caption is the Description text where one is set, otherwise the member name with
        ' underscores turned into spaces: Not_Paid gives Not Paid.
        Assert.Equal({"Paid", "Open invoice", "Not Paid"}, table.Rows.Cast(Of DataRow).Select(Function(r) CStr(r("Caption"))))

        Dim list = Data.EnumToList(GetType(Payment))
        Assert.Equal({"Paid", "Open", "Not_Paid"}, list.Select(Function(element) element.Name))
        ' Value holds the member's number, so the third entry, Not_Paid, has 5 rather than its
        ' index 2.
        Assert.Equal(5, list(2).Value)
        Assert.Equal("Open invoice", Data.GetEnumDescription(Payment.Open))
        Assert.Equal("Not Paid", Data.GetEnumDescription(Payment.Not_Paid))
    End Sub

    <Fact>
    Public Sub SerializeToXmlRoundTripsWithAndWithoutOverrides()
        Dim ann As New Person With {.Name = "Ann", .Age = 30}
        Dim xml = Data.SerializeToXML(ann)
        Assert.Contains("<Name>Ann</Name>", xml)
        Assert.Equal(30, Data.DeserializeObject(Of Person)(xml).Age)

        Dim attributeOverrides As New XmlAttributeOverrides
        attributeOverrides.Add(GetType(Person), "Name", New XmlAttributes With {.XmlAttribute = New XmlAttributeAttribute("FullName")})
        Dim renamed = Data.SerializeToXML(ann, attributeOverrides)
        Assert.Contains("FullName=""Ann""", renamed)
        Assert.Equal("Ann", Data.DeserializeObject(Of Person)(renamed, attributeOverrides).Name)
        ' Read without the overrides, the serializer looks for a Name element, finds only the
        ' FullName attribute and leaves Name as Nothing.
        Assert.Null(Data.DeserializeObject(Of Person)(renamed).Name)
    End Sub

    <Fact>
    Public Sub UniqueIdUsesOnlyLettersAndDigits()
        Dim id = Data.uniqueID()
        Assert.NotEmpty(id)
        ' The id is passed as the message so that a failing run shows it.
        Assert.True(id.All(Function(c) Char.IsLetterOrDigit(c)), id)
    End Sub

    <Fact>
    Public Sub EncodeCsvWritesHeaderAndRows()
        Dim people As New List(Of Object) From {New Person With {.Name = "Ann", .Age = 30}, New Person With {.Name = "Bob", .Age = 41}}
        ' Each field, the last one too, is followed by the delimiter, and each row, the header of
        ' property names included, ends with the line separator; the second and third arguments
        ' replace the semicolon and the newline.
        Assert.Equal("Name;Age;" & vbNewLine & "Ann;30;" & vbNewLine & "Bob;41;" & vbNewLine, Data.EncodeCSV(people))
        Assert.Equal("Name,Age,|Ann,30,|Bob,41,|", Data.EncodeCSV(people, ",", "|", """"))

        ' Delimiters, quotes and line breaks stay inside a quoted field; Nothing is an empty field.
        Dim odd As New List(Of Object) From {New Person With {.Name = "Doe; ""J""", .Age = 1}, New Person With {.Name = "A" & vbLf & "B"}, New Person With {.Age = 2}}
        ' Doe; "J" holds the delimiter and quotes, so it is wrapped in quotes with each inner
        ' quote doubled; a line feed also forces quotes; a Name of Nothing becomes an empty field
        ' and an unset Age is written as 0.
        Assert.Equal("Name;Age;" & vbNewLine & """Doe; """"J"""""";1;" & vbNewLine & """A" & vbLf & "B"";0;" & vbNewLine & ";2;" & vbNewLine, Data.EncodeCSV(odd))
        ' An empty list gives an empty string, without even a header row.
        Assert.Equal("", Data.EncodeCSV(New List(Of Object)))
    End Sub

    <Fact>
    Public Sub DecodeCsvFindsTheSeparatorAndHeadline()
        For Each separator In {";", ",", vbTab}
            ' Each separator is found from the text alone; the quotes around Ann are removed, the
            ' space before 30 is dropped and the blank line adds no row.
            Dim table = Data.DecodeCSV("Name" & separator & "Age" & vbNewLine & """Ann""" & separator & " 30" & vbNewLine & vbNewLine & "Bob" & separator & "41")
            Assert.Equal({"Name", "Age"}, table.Columns.Cast(Of DataColumn).Select(Function(c) c.ColumnName))
            Assert.Equal({"Ann", "30", "Bob", "41"}, table.Rows.Cast(Of DataRow).SelectMany(Function(r) r.ItemArray.Cast(Of String)))
        Next

        ' Without a headline the columns are named Column 0 and Column 1 and the first line is
        ' data; a lone carriage return separates the rows.
        Dim noHeadline = Data.DecodeCSV("a;b" & vbCr & "c;d", New Data.CSVOptions With {.HasHeadline = False})
        Assert.Equal({"Column 0", "Column 1"}, noHeadline.Columns.Cast(Of DataColumn).Select(Function(c) c.ColumnName))
        Assert.Equal(2, noHeadline.Rows.Count)
        Assert.Equal("c", noHeadline.Rows(1)(0))

        Dim lineFeeds = Data.DecodeCSV("Name;Age" & vbLf & "Ann;30" & vbLf & "Bob;41")
        Assert.Equal({"Ann", "30", "Bob", "41"}, lineFeeds.Rows.Cast(Of DataRow).SelectMany(Function(r) r.ItemArray.Cast(Of String)))
    End Sub

    <Fact>
    Public Sub ReadVersionFileReadsBothVersionsOrKeepsTheDefault()
        Dim file = IO.Path.Combine(TestFolders.NewTempFolder(), "AppVersion.xml")
        IO.File.WriteAllText(file, "<AppVersion><Version>2.3.4.5</Version><DBConnectionDLL>1.2.0</DBConnectionDLL></AppVersion>")
        Dim info = Data.ReadVersionFile(file)
        Assert.Equal(New Version(2, 3, 4, 5), info.AppVersion)
        Assert.Equal(New Version(1, 2, 0), info.ConnectionDBVersion)

        ' A file that does not exist gives a default AppVersion, which ConnectionDBVersion repeats
        ' and which equals the AppVersion of the call without a path.
        Dim missing = Data.ReadVersionFile(file & ".missing")
        Assert.NotNull(missing.AppVersion)
        Assert.Equal(missing.AppVersion, missing.ConnectionDBVersion)
        Assert.Equal(missing.AppVersion, Data.ReadVersionFile().AppVersion)
    End Sub

    <Fact>
    Public Sub HexStringsConvertBothWays()
        ' Hex digits are read in either case and written in upper case, two per byte.
        Assert.Equal(New Byte() {10, 255}, Data.StringToByteArray("0aFF"))
        Assert.Equal("0AFF", Data.ByteArrayToString({10, 255}))
    End Sub

End Class
