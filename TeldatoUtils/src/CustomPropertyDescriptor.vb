' Exposes one property of a fixed source object under its own name and, optionally, its own
' category, so that a property grid or binding can show it as if it belonged to any component.
' Each constructor looks the target property up by name on the source and keeps its descriptor.
' Every type, read-only and value member then forwards to that descriptor and the stored source,
' ignoring the component it is passed. WriteXml writes the property under its display name, either
' into an XmlDocument node or into an XElement. ReadXML reads such an element back, so only
' writable value-type properties and writable value-type children round-trip.
Option Compare Text

Imports System.ComponentModel
Imports System.Xml
Imports System.Xml.Linq

Public Class CustomPropertyDescriptor
    Inherits System.ComponentModel.PropertyDescriptor

#Region "Declarations"
    ''' <summary>
    ''' Name shown to callers; it can differ from the targetPath used to find the real property.
    ''' </summary>
    Private m_Name As String
    ''' <summary>
    ''' Left Nothing by the first constructor; Nothing or empty makes Category fall back to the base
    ''' value.
    ''' </summary>
    Private m_Category As String
    ''' <summary>
    ''' Set once in the constructor and never Nothing afterwards, because the constructor throws
    ''' when the lookup fails.
    ''' </summary>
    Private m_SourcePropertyDescriptor As System.ComponentModel.PropertyDescriptor
    ''' <summary>
    ''' Object whose property is read and written; every value method uses it in place of the
    ''' component argument.
    ''' </summary>
    Private m_Source As Object
#End Region

#Region "Constructor"
    Public Sub New(ByVal source As Object, ByVal name As String, ByVal targetPath As String)
        ' No attributes are handed to the base, so base members such as Category report their
        ' defaults.
        MyBase.New(name, Nothing)
        Me.m_Name = name
        Me.m_Source = source
        ' The collection indexer returns Nothing for a name the source does not have, which the
        ' next check turns into an exception.
        m_SourcePropertyDescriptor = TypeDescriptor.GetProperties(source)(targetPath)
        If Me.SourcePropertyDescriptor Is Nothing Then
            Throw New Exception("Can't bind to the source with the " & targetPath & " property")
        End If
    End Sub
    ''' <summary>
    ''' Same as the first constructor, plus a category that overrides the base one when it is not
    ''' empty.
    ''' </summary>
    Public Sub New(ByVal source As Object, ByVal name As String, ByVal targetPath As String, ByVal Category As String)
        MyBase.New(name, Nothing)
        Me.m_Name = name
        Me.m_Category = Category
        Me.m_Source = source
        m_SourcePropertyDescriptor = TypeDescriptor.GetProperties(source)(targetPath)
        If Me.SourcePropertyDescriptor Is Nothing Then
            Throw New Exception("Can't bind to the source with the " & targetPath & " property")
        End If
    End Sub
#End Region

#Region "Properties"
    ''' <summary>
    ''' Example: Category "Allgemein" returns "Allgemein"; Nothing or "" returns the base category,
    ''' which has no attribute to take it from.
    ''' </summary>
    Public Overrides ReadOnly Property Category() As String
        Get
            If String.IsNullOrEmpty(m_Category) Then
                Return MyBase.Category
            Else
                Return m_Category
            End If
        End Get
    End Property
    Public Overrides ReadOnly Property Name() As String
        Get
            Return m_Name
        End Get
    End Property
    ''' <summary>
    ''' Reports the source object's type, not the type of whatever object lists this descriptor.
    ''' </summary>
    Public Overrides ReadOnly Property ComponentType() As System.Type
        Get
            Return Me.SourcePropertyDescriptor.ComponentType
        End Get
    End Property
    Public Overrides ReadOnly Property IsReadOnly() As Boolean
        Get
            Return Me.SourcePropertyDescriptor.IsReadOnly
        End Get
    End Property
    Public Overrides ReadOnly Property PropertyType() As System.Type
        Get
            Return Me.SourcePropertyDescriptor.PropertyType
        End Get
    End Property
#End Region

#Region "Private Propertys"
    Private ReadOnly Property SourcePropertyDescriptor() As System.ComponentModel.PropertyDescriptor
        Get
            Return Me.m_SourcePropertyDescriptor
        End Get
    End Property
    Private ReadOnly Property Source() As Object
        Get
            Return m_Source
        End Get
    End Property
#End Region

#Region "Value Methods"
    ''' <summary>
    ''' The component argument is ignored, so one instance stays tied to the single source object
    ''' given at construction.
    ''' </summary>
    Public Overrides Function GetValue(ByVal component As Object) As Object
        Return Me.SourcePropertyDescriptor.GetValue(Me.Source)
    End Function
    Public Overrides Function CanResetValue(ByVal component As Object) As Boolean
        Return Me.SourcePropertyDescriptor.CanResetValue(Me.Source)
    End Function
    Public Overrides Sub ResetValue(ByVal component As Object)
        Me.SourcePropertyDescriptor.ResetValue(Me.Source)
    End Sub
    Public Overrides Sub SetValue(ByVal component As Object, ByVal value As Object)
        Me.SourcePropertyDescriptor.SetValue(Me.Source, value)
    End Sub
    Public Overrides Function ShouldSerializeValue(ByVal component As Object) As Boolean
        Return Me.SourcePropertyDescriptor.ShouldSerializeValue(Me.Source)
    End Function
#End Region

    ''' <summary>
    ''' Speichert alle Werte als XML Nodes ab.
    ''' </summary>
    ''' <param name="docXML">XML Dokument, in dem ein RootNode vorhanden sein musz.</param>
    ''' <param name="Node">XML Node </param>
    Public Sub WriteXml(ByRef docXML As XmlDocument, ByRef Node As XmlNode)
        Dim item As PropertyDescriptor
        Dim node2 As XmlNode

        ' The element is named after Name, so Name must be a valid XML name or CreateElement
        ' throws.
        Dim newNode As XmlNode = docXML.CreateElement(Name)
        Node.AppendChild(newNode)

        Dim outString As String

        Dim obj As Object
        ' Only a writable value type (numbers, Boolean, enums, structures) gets its own text.
        ' Example: a Double 1.5 is written as "1.5" whatever the current culture is.
        If Not SourcePropertyDescriptor.IsReadOnly And SourcePropertyDescriptor.PropertyType.IsValueType Then
            obj = SourcePropertyDescriptor.GetValue(m_Source)
            outString = SourcePropertyDescriptor.Converter.ConvertToInvariantString(obj)
            newNode.AppendChild(docXML.CreateTextNode(outString))
        End If

        Dim s As String
        Dim o As Object
        ' Child properties are those of the property's type. Example: a Point property exposed as
        ' "Pos" with value (10, 20) gives a Pos element holding the converted text, followed by
        ' the child elements X = 10 and Y = 20.
        For Each item In SourcePropertyDescriptor.GetChildProperties
            If item.PropertyType.IsValueType And Not item.IsReadOnly Then
                ' The source value is fetched again for each child, and the child is read from
                ' that value.
                o = item.GetValue(SourcePropertyDescriptor.GetValue(m_Source))
                s = item.Converter.ConvertToInvariantString(o)
                node2 = docXML.CreateElement(item.Name)
                node2.AppendChild(docXML.CreateTextNode(s))

                newNode.AppendChild(node2)
            End If
        Next


    End Sub

    ''' <summary>
    ''' Speichert alle Werte als XElements ab.
    ''' </summary>
    ''' <param name="rootElement">Root Element</param>
    Public Sub WriteXml(ByRef rootElement As XElement)
        Dim item As PropertyDescriptor
        Dim element2 As XElement

        ' The string converts to an XName, so the same naming rule as for CreateElement applies.
        Dim Element As XElement = New XElement(Name)
        rootElement.Add(Element)

        Dim outString As String

        Dim obj As Object
        If Not SourcePropertyDescriptor.IsReadOnly And SourcePropertyDescriptor.PropertyType.IsValueType Then
            obj = SourcePropertyDescriptor.GetValue(m_Source)
            outString = SourcePropertyDescriptor.Converter.ConvertToInvariantString(obj)
            ' The text is set before any child element is added, so it comes first, as in the
            ' XmlDocument overload.
            Element.SetValue(outString)
        End If

        Dim s As String
        Dim o As Object
        ' Same child selection as the XmlDocument overload, so both produce the same element
        ' layout.
        For Each item In SourcePropertyDescriptor.GetChildProperties
            If item.PropertyType.IsValueType And Not item.IsReadOnly Then
                o = item.GetValue(SourcePropertyDescriptor.GetValue(m_Source))
                s = item.Converter.ConvertToInvariantString(o)
                element2 = New XElement(item.Name)
                element2.SetValue(s)

                Element.Add(element2)
            End If
        Next


    End Sub

    ''' <summary>
    ''' Liest Werte aus XML Element ein
    ''' </summary>
    ''' <param name="rootXML"></param>
    Public Sub ReadXML(ByRef rootXML As XElement)
        ' Takes the first direct child whose local name equals Name. Option Compare Text makes the
        ' comparison ignore case, and namespaces are not checked. When there is no match, nothing
        ' is changed.
        Dim rootElement As XElement = rootXML.Elements.Where(Function(a) (a.Name.LocalName = Name)).FirstOrDefault
        If rootElement Is Nothing Then Exit Sub

        Dim obj As Object
        ' As in WriteXml, only a writable value type has its own text; a string or read-only
        ' property keeps its value.
        If Not SourcePropertyDescriptor.IsReadOnly And SourcePropertyDescriptor.PropertyType.IsValueType Then
            ' Only the element's own text nodes are joined, so the text of child elements is left
            ' out. Example: a Pos element holding "10, 20" with child X = 10 yields "10, 20", not
            ' "10, 2010".
            obj = SourcePropertyDescriptor.Converter.ConvertFromInvariantString(String.Concat(rootElement.Nodes.OfType(Of XText).Select(Function(t) t.Value)))
            SourcePropertyDescriptor.SetValue(m_Source, obj)
        End If


        Dim element2 As XElement
        Dim tmpString As String
        Dim tmpValue As String
        Dim item As PropertyDescriptor
        Dim tmpObj As Object
        ' Child properties belong to the property's value, which is written back afterwards unless
        ' the property is read-only. A structure is held as ValueType: passed on as Object,
        ' Visual Basic would copy it first.
        Dim owner As Object = SourcePropertyDescriptor.GetValue(m_Source)
        ' Nothing when the value is a reference type or Nothing; the code then sets children on
        ' owner directly.
        Dim structureOwner As ValueType = TryCast(owner, ValueType)
        ' Elements whose name matches no writable value-type child are skipped. If a name occurs
        ' twice, the later element's value is the one kept.
        For Each element2 In rootElement.Elements
            tmpString = element2.Name.LocalName
            tmpValue = element2.Value
            For Each item In SourcePropertyDescriptor.GetChildProperties
                ' With Option Compare Text the name match ignores case, so an element named "x"
                ' still sets the child X.
                If item.Name = tmpString AndAlso item.PropertyType.IsValueType AndAlso Not item.IsReadOnly Then
                    tmpObj = item.Converter.ConvertFromInvariantString(tmpValue)
                    If structureOwner IsNot Nothing Then item.SetValue(structureOwner, tmpObj) Else item.SetValue(owner, tmpObj)
                End If
            Next
        Next
        ' If(structureOwner, owner) writes back the changed structure when there is one, and
        ' otherwise the reference-type value.
        If Not SourcePropertyDescriptor.IsReadOnly Then SourcePropertyDescriptor.SetValue(m_Source, If(structureOwner, owner))

    End Sub

End Class
