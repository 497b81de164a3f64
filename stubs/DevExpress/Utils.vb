' Stand-in for the DevExpress UI library, which no package registry serves: the shared
' appearance, enum and look-and-feel types, with only the members that the project's files use.
Namespace DevExpress.Utils
    Public Enum DefaultBoolean
        [True]
        [False]
        [Default]
    End Enum

    Public Enum Locations
        [Default]
        Left
        Top
        Right
        Bottom
    End Enum

    Public Class KeyShortcut
        Public ReadOnly Property Key As Keys
        Public Sub New(key As Keys)
            Me.Key = key
        End Sub
    End Class

    Public Class AppearanceOptions
        Public Property UseFont As Boolean
        Public Property UseBorderColor As Boolean
    End Class

    ''' <summary>Font and colours of a control; Changed tells its owner to show them.</summary>
    Public Class AppearanceObject
        Private _font As Font
        Public Event Changed As EventHandler
        Public ReadOnly Property Options As New AppearanceOptions
        Public Property BorderColor As Color
        Public Property Font As Font
            Get
                Return _font
            End Get
            Set(value As Font)
                _font = value
                Options.UseFont = True
                RaiseEvent Changed(Me, EventArgs.Empty)
            End Set
        End Property
    End Class

    Public Class SerializableAppearanceObject
        Inherits AppearanceObject
    End Class
End Namespace

Namespace DevExpress.Data
    Public Enum ColumnSortOrder
        None
        Ascending
        Descending
    End Enum
End Namespace

Namespace DevExpress.LookAndFeel
    ''' <summary>Holds the application's skin; the stand-in draws with the system look.</summary>
    Public Class DefaultLookAndFeel
        Inherits System.ComponentModel.Component
        Public Sub New(container As System.ComponentModel.IContainer)
            container.Add(Me)
        End Sub
    End Class
End Namespace
