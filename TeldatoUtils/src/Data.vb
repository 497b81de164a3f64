' Static helpers for enums, XML serialization, tick-based IDs, semicolon CSV, a version file and
' hex strings. Enum constants become rows or EnumElement items: the number, the member name and a
' caption from GetEnumDescription. XML helpers go through XmlSerializer in memory, optionally with
' XmlAttributeOverrides that must match between serializing and deserializing. CSV text is written
' from an object list's public properties and read back into an all-string DataTable. Option
' Compare Text makes every = and <> between strings here case-insensitive, including the
' element-name checks in ReadVersionFile.
Option Compare Text

Imports System.Xml.Serialization
Imports System.ComponentModel


Public Class Data

    ''' <summary>
    ''' List.Contains uses the element type's default equality, so reference types without an Equals
    ''' override are only deduplicated by identity; the check is a linear scan.
    ''' </summary>
    Public Shared Sub AddToListAndVerify(Of t)(ByVal List As Generic.List(Of t), ByVal element As t)
        If Not List.Contains(element) Then
            List.Add(element)
        End If
    End Sub

    ''' <summary>
    ''' Each constant becomes one row, and its value is converted to Int32, so values outside the
    ''' Int32 range fail the loop. An alias (two names, one value) yields two rows carrying the same
    ''' name from GetName.
    ''' </summary>
    Public Shared Function EnumToTable(EnumType As Type) As System.Data.DataTable
        Dim table As New DataTable
        table.Columns.Add("Value", GetType(Int32))
        table.Columns.Add("Name", GetType(String))
        table.Columns.Add("Caption", GetType(String))

        Dim row As DataRow
        Dim value As Int32
        For Each value In [Enum].GetValues(EnumType)
            row = table.NewRow
            row("Value") = value
            row("Name") = [Enum].GetName(EnumType, value)
            ' Enum.ToObject turns the plain integer back into a typed constant so
            ' GetEnumDescription can find its declared field.
            row("Caption") = GetEnumDescription(CType([Enum].ToObject(EnumType, value), [Enum]))
            table.Rows.Add(row)
        Next

        Return table
    End Function

    Public Shared Function EnumToList(EnumType As Type) As List(Of EnumElement)
        Dim list As New List(Of EnumElement)

        Dim value As Int32
        For Each value In [Enum].GetValues(EnumType)
            list.Add(New EnumElement() With {.Value = value, .Name = [Enum].GetName(EnumType, value), .Caption = GetEnumDescription(CType([Enum].ToObject(EnumType, value), [Enum]))})
        Next

        Return list
    End Function

    ''' <summary>
    ''' The constant's ToString name selects its field. A DescriptionAttribute text wins, else
    ''' underscores become spaces, e.g. Not_Started gives "Not Started". A value that is not one
    ''' named member, such as combined flags printing as "A, B", has no such field and fieldInfo is
    ''' Nothing.
    ''' </summary>
    Public Shared Function GetEnumDescription(EnumConstant As [Enum]) As String
        Dim result As String
        Dim fieldInfo As System.Reflection.FieldInfo = EnumConstant.GetType().GetField(EnumConstant.ToString())

        Dim attributes() As DescriptionAttribute = CType(fieldInfo.GetCustomAttributes(GetType(System.ComponentModel.DescriptionAttribute), False), System.ComponentModel.DescriptionAttribute())
        If attributes.Length > 0 Then
            result = attributes(0).Description
        Else
            result = EnumConstant.ToString.Replace("_", " ")
        End If

        Return result
    End Function

    ''' <summary>
    ''' The serializer is built for the runtime type, not Object. Ending the Using flushes the
    ''' writer into Sb before it is read, and because StringWriter reports UTF-16, the XML
    ''' declaration names that encoding.
    ''' </summary>
    Public Shared Function SerializeToXML(Data As Object) As String
        Dim s As New XmlSerializer(Data.GetType)
        Dim Sb As New System.Text.StringBuilder

        Using traceTextWriter As New System.IO.StringWriter(Sb)
            s.Serialize(traceTextWriter, Data)
        End Using
        Return Sb.ToString
    End Function

    Public Shared Function SerializeToXML(Data As Object, att As XmlAttributeOverrides) As String
        Dim s As New XmlSerializer(Data.GetType, att)
        Dim Sb As New System.Text.StringBuilder

        Using traceTextWriter As New System.IO.StringWriter(Sb)
            s.Serialize(traceTextWriter, Data)
        End Using
        Return Sb.ToString
    End Function

    ''' <summary>
    ''' CheckCharacters = False lets the reader accept characters outside the legal XML range
    ''' instead of throwing. A root element that does not match T makes Deserialize throw.
    ''' </summary>
    Public Shared Function DeserializeObject(Of T)(XMLdata As String) As T
        Dim s As New XmlSerializer(GetType(T))

        Dim o As Object
        Using sr As New IO.StringReader(XMLdata)
            Using reader = Xml.XmlReader.Create(sr, New Xml.XmlReaderSettings() With {.CheckCharacters = False})
                o = s.Deserialize(reader)
            End Using
        End Using

        Return CType(o, T)
    End Function

    Public Shared Function DeserializeObject(Of T)(XMLdata As String, att As XmlAttributeOverrides) As T
        Dim s As New XmlSerializer(GetType(T), att)

        Dim o As Object
        Using sr As New IO.StringReader(XMLdata)
            Using reader = Xml.XmlReader.Create(sr, New Xml.XmlReaderSettings() With {.CheckCharacters = False})
                o = s.Deserialize(reader)
            End Using
        End Using

        Return CType(o, T)
    End Function

    ''' <summary>
    ''' The digits of the current UTC tick count are read in pairs from the left while two remain. A
    ''' pair 00–61 indexes keychars directly, e.g. 42 gives "Q". A pair above 61 is split into two
    ''' single-digit indexes, e.g. 87 gives "i" then "h". The result length therefore varies with
    ''' the digits.
    ''' </summary>
    Public Shared Function uniqueID() As String
        Dim keychars As String = "abcdefghijklmnopqrstuvwxyzABCDEFGHIJKLMNOPQRSTUVWXYZ0123456789"
        Dim Ticks As String = DateTime.UtcNow.Ticks.ToString
        Dim All As String = ""
        For t As Long = 0 To keychars.Length - 1 Step 2
            If (t + 2) <= Ticks.Length Then
                Dim X As Integer = Integer.Parse(Ticks.Substring(CInt(t), 2))
                If X > (keychars.Length - 1) Then
                    Dim p1 As Double = Double.Parse(X.ToString.Substring(0, 1))
                    Dim p2 As Double = Double.Parse(X.ToString.Substring(1, 1))
                    All &= keychars(Convert.ToInt32(p1))
                    All &= keychars(Convert.ToInt32(p2))
                Else
                    All &= keychars(X)
                End If
            End If
        Next

        Return All
    End Function

    ''' <summary>
    ''' Data must really be a List(Of Object); DirectCast fails with InvalidCastException on, for
    ''' example, a List(Of String). The defaults are semicolon, CR LF and the double quote.
    ''' </summary>
    Public Shared Function EncodeCSV(ByVal Data As Object) As String
        Return EncodeCSV(DirectCast(Data, Generic.List(Of Object)), ";", vbNewLine, """")
    End Function

    Public Shared Function EncodeCSV(ByVal Data As Generic.List(Of Object), ColDel As String, RowDel As String, StringDel As String) As String

        Dim output As String = ""
        Dim line As String = ""
        Dim p As Reflection.PropertyInfo
        Dim p2 As Reflection.PropertyInfo
        Dim o As Object
        Dim value As String

        ' An empty list has no type to take a header from, so it gives an empty CSV.
        If Data.Count = 0 Then Return ""

        ' Output Header
        For Each p In Data.Item(0).GetType.GetProperties
            ' Header names are written without the quoting applied to values.
            line &= p.Name & ColDel
        Next
        output &= line & RowDel


        ' Output Data
        For Each o In Data
            line = ""
            For Each p2 In Data.Item(0).GetType.GetProperties
                ' Nothing gives an empty field. A value holding a delimiter, StringDel or a line
                ' break is enclosed in StringDel, which is doubled inside it.
                value = Convert.ToString(p2.GetValue(o))
                If Not String.IsNullOrEmpty(StringDel) AndAlso (value.Contains(ColDel) OrElse value.Contains(RowDel) OrElse value.Contains(StringDel) OrElse value.Contains(vbCr) OrElse value.Contains(vbLf)) Then
                    value = StringDel & value.Replace(StringDel, StringDel & StringDel) & StringDel
                End If
                line &= value & ColDel
            Next
            output &= line & RowDel
        Next


        Return output
    End Function

    ''' <summary>
    ''' HasHeadline True takes the first line as column names. With False, columns are named "Column
    ''' 0", "Column 1", … and the first line is kept as data.
    ''' </summary>
    Public Structure CSVOptions
        Public HasHeadline As Boolean
    End Structure
    Public Shared Function DecodeCSV(ByVal CSV As String) As System.Data.DataTable
        Return DecodeCSV(CSV, New CSVOptions With {.HasHeadline = True})
    End Function

    ''' <summary>
    ''' CR LF is preferred as the row break, then CR, then LF. All columns are String, and the first
    ''' line fixes the column count, so a later row may have at most that many fields.
    ''' </summary>
    Public Shared Function DecodeCSV(ByVal CSV As String, Options As CSVOptions) As System.Data.DataTable
        Dim RowDel As String = vbNewLine
        If CSV.Contains(vbNewLine) Then
            RowDel = vbNewLine
        ElseIf CSV.Contains(vbCr) Then
            RowDel = vbCr
        Else
            RowDel = vbLf
        End If
        Dim ColDel As String = ";"

        Dim FirstLine As Boolean = True
        Dim SzCount As Long
        Dim CoCount As Long
        Dim TaCount As Long

        Dim DT As New System.Data.DataTable

        ' Only the first character of RowDel is used, so CR LF rows split on CR. The LF left at
        ' the start of the next row is removed by the field Trim.
        For Each r As String In CSV.Split(CChar(RowDel))
            If FirstLine = True Then
                ' Splitt By...
                For Each ch As Char In r.ToArray
                    If ch = ";" Then SzCount += 1
                    If ch = "," Then CoCount += 1
                    If ch = vbTab Then TaCount += 1
                Next
                ' Ties keep the semicolon: "a,b;c" counts one comma and one semicolon, so ";" is
                ' used; a tab wins only with strictly more tabs than both.
                If CoCount > SzCount Then ColDel = ","
                If TaCount > CoCount AndAlso TaCount > SzCount Then ColDel = vbTab

                Dim ColNum As Long = 0
                For Each s As String In r.Split(CChar(ColDel))
                    If Options.HasHeadline = True Then
                        ' DataTable rejects a repeated header name with DuplicateNameException,
                        ' and an empty name gets an automatic one.
                        DT.Columns.Add(s.Trim)
                    Else
                        DT.Columns.Add("Column " & ColNum)
                        ColNum += 1
                    End If
                Next
                FirstLine = False
                ' Without a headline the first line falls through; FirstLine is already False
                ' here, so it and every later line reach the row code.
                If Options.HasHeadline = True Then Continue For
            End If

            If FirstLine = False OrElse Options.HasHeadline = False Then
                ' Blank lines are skipped, including the empty piece after a final row break.
                If Not String.IsNullOrWhiteSpace(r) Then
                    Dim ColIndex As Integer = 0
                    Dim Row As System.Data.DataRow = DT.NewRow
                    For Each s As String In r.Split(CChar(ColDel))
                        Dim s2 As String = s.Trim
                        ' Only one pair of surrounding quotes is removed; doubled quotes inside
                        ' stay doubled. The length check keeps a lone quote character as it is.
                        If s2.StartsWith("""") And s2.EndsWith("""") And s2.Length > 1 Then
                            s2 = s2.Remove(0, 1)
                            s2 = s2.Remove(s2.Length - 1, 1)
                        End If
                        Row(ColIndex) = s2
                        ColIndex += 1
                    Next

                    DT.Rows.Add(Row)
                End If
            End If
        Next
        Return DT
    End Function

    Public Structure VersionInfo
        Public AppVersion As Version
        Public ConnectionDBVersion As Version
    End Structure
    ''' <summary>
    ''' The file AppVersion.xml is looked for in the application's own directory.
    ''' </summary>
    Public Shared Function ReadVersionFile() As VersionInfo
        Return ReadVersionFile(My.Application.Info.DirectoryPath & "\AppVersion.xml")
    End Function

    ''' <summary>
    ''' Both versions default to the running assembly's version. The first direct child of the root
    ''' named Version, then the first named DBConnectionDLL, override them. Any load or
    ''' Version.Parse failure, e.g. a bare "3", is only logged, so a value read before the failure
    ''' stays set.
    ''' </summary>
    Public Shared Function ReadVersionFile(VersionInfoFile As String) As VersionInfo
        Debugging.WriteLine("ReadVersionFile()")
        Dim Info As New VersionInfo
        Info.AppVersion = My.Application.Info.Version
        Info.ConnectionDBVersion = My.Application.Info.Version
        If System.IO.File.Exists(VersionInfoFile) Then
            Debugging.WriteLine("    Lese Info-Datei...")
            Try
                Dim doc As XElement = XElement.Load(VersionInfoFile)

                Dim items = From item In doc.Elements Where item.Name.LocalName = "Version" Select item
                Dim xVersion As Xml.Linq.XElement = items.FirstOrDefault

                If xVersion IsNot Nothing Then
                    If Not String.IsNullOrWhiteSpace(xVersion.Value) Then
                        Info.AppVersion = Version.Parse(xVersion.Value)
                    End If
                End If


                items = From item In doc.Elements Where item.Name.LocalName = "DBConnectionDLL" Select item
                xVersion = items.FirstOrDefault

                If xVersion IsNot Nothing Then
                    If Not String.IsNullOrWhiteSpace(xVersion.Value) Then
                        Info.ConnectionDBVersion = Version.Parse(xVersion.Value)
                    End If
                End If
            Catch ex As Exception
                Debugging.WriteLine("    Fehler bei ReadVersionFile:")
                Debugging.WriteLine(ex.ToString)
            End Try
        End If

        Debugging.WriteLine("    AppVersion: " & Info.AppVersion.ToString)
        Return Info
    End Function

    ''' <summary>
    ''' Two characters per byte, parsed as base 16 in any letter case, e.g. "0aFF" gives {10, 255}.
    ''' The input length must be even, since an odd last character cannot supply a two-character
    ''' substring.
    ''' </summary>
    Public Shared Function StringToByteArray(ByVal hex As String) As Byte()

        Dim NumberChars As Integer = hex.Length

        Dim bytes((NumberChars \ 2) - 1) As Byte
        For i As Integer = 0 To NumberChars - 1 Step 2
            bytes(i \ 2) = Convert.ToByte(hex.Substring(i, 2), 16)
        Next

        Return bytes

    End Function

    Public Shared Function ByteArrayToString(ByVal ba As Byte()) As String

        ' BitConverter gives "0A-FF"; removing the dashes leaves uppercase "0AFF", which
        ' StringToByteArray reads back.
        Dim hex As String = BitConverter.ToString(ba)
        Return hex.Replace("-", "")

    End Function

    ''' <summary>
    ''' Item type returned by EnumToList. The two-argument constructor uses the caption as the name
    ''' as well.
    ''' </summary>
    Public Class EnumElement
        Sub New()

        End Sub
        Sub New(Caption As String, Value As Long)
            Me.Value = Value
            Me.Caption = Caption
            Me.Name = Caption
        End Sub
        Sub New(Caption As String, Value As Long, Name As String)
            Me.Value = Value
            Me.Caption = Caption
            Me.Name = Name
        End Sub
        Public Property Value As Long
        Public Property Name As String
        Public Property Caption As String

    End Class
End Class
