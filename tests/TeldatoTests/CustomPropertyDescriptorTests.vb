Imports System.Xml
Imports System.Xml.Linq
Imports Teldato.Utils

Public Class CustomPropertyDescriptorTests

    Public Class Machine
        Public Property Speed As Integer = 5
        Public Property Origin As Point = New Point(1, 2)
        Public Property Label As String = "m1"
    End Class

    <Fact>
    Public Sub DescriptorIsARenamedViewOfTheSourceProperty()
        Dim source As New Machine
        ' The arguments are the source object, the name shown for the property, the source
        ' property it reads and writes, and a category; the asserts show the descriptor keeps the
        ' source property's type.
        Dim renamed As New CustomPropertyDescriptor(source, "Geschwindigkeit", "Speed", "Antrieb")
        Assert.Equal("Geschwindigkeit", renamed.Name)
        Assert.Equal("Antrieb", renamed.Category)
        Assert.Equal(GetType(Integer), renamed.PropertyType)
        ' GetValue and SetValue ignore the component passed in and use the source given to the
        ' constructor, so a fresh Object or Nothing still reaches source.
        Assert.Equal(5, renamed.GetValue(New Object))
        renamed.SetValue(Nothing, 9)
        Assert.Equal(9, source.Speed)
        ' xUnit's Assert.Throws matches the exact type, so a missing source property must raise a
        ' plain Exception from the constructor.
        Assert.Throws(Of Exception)(Function() New CustomPropertyDescriptor(source, "x", "Missing"))
    End Sub

    <Fact>
    Public Sub WriteXmlAndReadXmlRoundTripValuesAndChildValues()
        Dim source As New Machine With {.Speed = 7, .Origin = New Point(-7, 13)}
        Dim speed As New CustomPropertyDescriptor(source, "Speed", "Speed")
        Dim origin As New CustomPropertyDescriptor(source, "Origin", "Origin")
        Dim label As New CustomPropertyDescriptor(source, "Label", "Label")

        Dim doc As New XmlDocument
        Dim root As XmlNode = doc.AppendChild(doc.CreateElement("Settings"))
        speed.WriteXml(doc, root)
        origin.WriteXml(doc, root)
        ' A Point is written as its converter text, followed by one child element for each of its
        ' X and Y properties.
        Assert.Equal("<Settings><Speed>7</Speed><Origin>-7, 13<X>-7</X><Y>13</Y></Origin></Settings>", doc.OuterXml)

        Dim element As New XElement("Settings")
        speed.WriteXml(element)
        origin.WriteXml(element)
        label.WriteXml(element)
        Assert.Equal(XElement.Parse(doc.OuterXml.Replace("</Settings>", "<Label /></Settings>")).ToString, element.ToString)

        Dim target As New Machine
        ' The child elements override the text 0, 0, and the lower-case x still sets X, so the
        ' point read back is (8, 9).
        Dim read As XElement = XElement.Parse("<Settings><Speed>11</Speed><Origin>0, 0<x>8</x><Y>9</Y></Origin></Settings>")
        Call New CustomPropertyDescriptor(target, "Speed", "Speed").ReadXML(read)
        Call New CustomPropertyDescriptor(target, "Origin", "Origin").ReadXML(read)
        Assert.Equal(11, target.Speed)
        Assert.Equal(New Point(8, 9), target.Origin)

        ' Only the element's own text is the value, not its children's text joined to it.
        Dim copy As New Machine
        Call New CustomPropertyDescriptor(copy, "Origin", "Origin").ReadXML(element)
        Assert.Equal(New Point(-7, 13), copy.Origin)

        ' A string gets no text from WriteXml, so reading its empty element keeps the value.
        Call New CustomPropertyDescriptor(copy, "Label", "Label").ReadXML(element)
        Assert.Equal("m1", copy.Label)
    End Sub

End Class
