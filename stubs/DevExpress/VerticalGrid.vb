' Stand-in for the DevExpress UI library, which no package registry serves: the property grid,
' built on WinForms' PropertyGrid, with only the members that the project's files use. Before it
' shows an object it raises CustomPropertyDescriptors, and shows the descriptors left in the event.
Imports System.ComponentModel
Imports DevExpress.XtraVerticalGrid.Events

Namespace DevExpress.XtraVerticalGrid.Events
    Public Class CustomPropertyDescriptorsEventArgs
        Inherits EventArgs
        Public ReadOnly Property Source As Object
        Public Property Properties As PropertyDescriptorCollection

        Public Sub New(source As Object, properties As PropertyDescriptorCollection)
            Me.Source = source
            Me.Properties = properties
        End Sub
    End Class

    Public Delegate Sub CustomPropertyDescriptorsEventHandler(sender As Object, e As CustomPropertyDescriptorsEventArgs)
End Namespace

Namespace DevExpress.XtraVerticalGrid
    Public Enum TreeButtonStyle
        [Default]
        Office
    End Enum

    Public Class PGridOptionsBehavior
        Public Property RecordsMouseWheel As Boolean
    End Class

    Public Class PGridOptionsView
        Public Property AutoScaleBands As Boolean
    End Class

    ''' <summary>
    ''' This stub draws through the WinForms PropertyGrid, and TreeButtonStyle, OptionsBehavior and
    ''' OptionsView are stored but never read, while the DevExpress grid applies them to its look
    ''' and scrolling.
    ''' </summary>
    Public Class PropertyGridControl
        Inherits PropertyGrid
        Implements ISupportInitialize
        Private _source As Object
        Public ReadOnly Property OptionsBehavior As New PGridOptionsBehavior
        Public ReadOnly Property OptionsView As New PGridOptionsView
        Public Property TreeButtonStyle As TreeButtonStyle
        Public Event CustomPropertyDescriptors As CustomPropertyDescriptorsEventHandler

        Public Shadows Property SelectedObject As Object
            Get
                Return _source
            End Get
            Set(value As Object)
                _source = value
                MyBase.SelectedObject = If(value Is Nothing, Nothing, New DescribedObject(Me, value))
            End Set
        End Property

        ''' <summary>
        ''' BeginInit and EndInit do nothing in this stub, whereas the DevExpress control holds back
        ''' its updates between the two calls.
        ''' </summary>
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub

        Private Function DescribeProperties(source As Object, attributes As Attribute()) As PropertyDescriptorCollection
            Dim e As New CustomPropertyDescriptorsEventArgs(source, TypeDescriptor.GetProperties(source, attributes))
            RaiseEvent CustomPropertyDescriptors(Me, e)
            Return e.Properties
        End Function

        ''' <summary>Shows the source object with the descriptors that the event handlers chose.</summary>
        Private Class DescribedObject
            Implements ICustomTypeDescriptor
            Private ReadOnly _grid As PropertyGridControl
            Private ReadOnly _source As Object

            Public Sub New(grid As PropertyGridControl, source As Object)
                _grid = grid
                _source = source
            End Sub

            Public Function GetProperties() As PropertyDescriptorCollection Implements ICustomTypeDescriptor.GetProperties
                Return GetProperties(Nothing)
            End Function

            Public Function GetProperties(attributes() As Attribute) As PropertyDescriptorCollection Implements ICustomTypeDescriptor.GetProperties
                Dim chosen = _grid.DescribeProperties(_source, attributes)
                Return New PropertyDescriptorCollection(chosen.Cast(Of PropertyDescriptor).Select(Function(p) New OwnedProperty(p, _source)).ToArray)
            End Function

            Public Function GetPropertyOwner(pd As PropertyDescriptor) As Object Implements ICustomTypeDescriptor.GetPropertyOwner
                Return _source
            End Function

            Public Function GetAttributes() As AttributeCollection Implements ICustomTypeDescriptor.GetAttributes
                Return TypeDescriptor.GetAttributes(_source)
            End Function

            Public Function GetClassName() As String Implements ICustomTypeDescriptor.GetClassName
                Return TypeDescriptor.GetClassName(_source)
            End Function

            Public Function GetComponentName() As String Implements ICustomTypeDescriptor.GetComponentName
                Return TypeDescriptor.GetComponentName(_source)
            End Function

            Public Function GetConverter() As TypeConverter Implements ICustomTypeDescriptor.GetConverter
                Return TypeDescriptor.GetConverter(_source)
            End Function

            Public Function GetDefaultEvent() As EventDescriptor Implements ICustomTypeDescriptor.GetDefaultEvent
                Return TypeDescriptor.GetDefaultEvent(_source)
            End Function

            Public Function GetDefaultProperty() As PropertyDescriptor Implements ICustomTypeDescriptor.GetDefaultProperty
                Return Nothing
            End Function

            Public Function GetEditor(editorBaseType As Type) As Object Implements ICustomTypeDescriptor.GetEditor
                Return TypeDescriptor.GetEditor(_source, editorBaseType)
            End Function

            Public Function GetEvents() As EventDescriptorCollection Implements ICustomTypeDescriptor.GetEvents
                Return TypeDescriptor.GetEvents(_source)
            End Function

            Public Function GetEvents(attributes() As Attribute) As EventDescriptorCollection Implements ICustomTypeDescriptor.GetEvents
                Return TypeDescriptor.GetEvents(_source, attributes)
            End Function
        End Class

        ''' <summary>A descriptor that reads and writes the source object, whatever component the grid passes.</summary>
        Private Class OwnedProperty
            Inherits PropertyDescriptor
            Private ReadOnly _inner As PropertyDescriptor
            Private ReadOnly _source As Object

            Public Sub New(inner As PropertyDescriptor, source As Object)
                MyBase.New(inner)
                _inner = inner
                _source = source
            End Sub

            Public Overrides ReadOnly Property Category As String
                Get
                    Return _inner.Category
                End Get
            End Property

            Public Overrides ReadOnly Property ComponentType As Type
                Get
                    Return _inner.ComponentType
                End Get
            End Property

            Public Overrides ReadOnly Property IsReadOnly As Boolean
                Get
                    Return _inner.IsReadOnly
                End Get
            End Property

            Public Overrides ReadOnly Property PropertyType As Type
                Get
                    Return _inner.PropertyType
                End Get
            End Property

            Public Overrides Function GetValue(component As Object) As Object
                Return _inner.GetValue(_source)
            End Function

            Public Overrides Sub SetValue(component As Object, value As Object)
                _inner.SetValue(_source, value)
            End Sub

            Public Overrides Function CanResetValue(component As Object) As Boolean
                Return _inner.CanResetValue(_source)
            End Function

            Public Overrides Sub ResetValue(component As Object)
                _inner.ResetValue(_source)
            End Sub

            Public Overrides Function ShouldSerializeValue(component As Object) As Boolean
                Return _inner.ShouldSerializeValue(_source)
            End Function
        End Class
    End Class
End Namespace
