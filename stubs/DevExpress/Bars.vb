' Stand-in for the DevExpress UI library, which no package registry serves: bars, ribbon, docking
' and navigation bar, with only the members that the project's files use. The bar manager shows
' its status bar in the bottom dock control; the layout holders save and restore as XML the state
' that a user can change in the stand-in.
Imports System.ComponentModel
Imports System.Xml.Linq

Namespace DevExpress.XtraBars
    Public Enum BarCanDockStyle
        All
        Bottom
    End Enum

    Public Enum BarDockStyle
        None
        Top
        Bottom
    End Enum

    Public Class BarItem
        Inherits Component
        Public Property Caption As String
        Public Property Id As Integer
        Public Property Name As String
    End Class

    ''' <summary>The item that offers the skins; the stand-in has only the system look.</summary>
    Public Class SkinBarSubItem
        Inherits BarItem
    End Class

    Public Class LinkPersistInfo
        Public ReadOnly Property Item As BarItem
        Public Sub New(item As BarItem)
            Me.Item = item
        End Sub
    End Class

    Public Class OptionsBar
        Public Property AllowQuickCustomization As Boolean = True
        Public Property DrawDragBorder As Boolean = True
        Public Property UseWholeRow As Boolean
    End Class

    Public Class Bar
        Public Property BarName As String
        Public Property Text As String
        Public Property CanDockStyle As BarCanDockStyle
        Public Property DockCol As Integer
        Public Property DockRow As Integer
        Public Property DockStyle As BarDockStyle
        Public ReadOnly Property LinksPersistInfo As New List(Of LinkPersistInfo)
        Public ReadOnly Property OptionsBar As New OptionsBar
    End Class

    Public Class BarDockControl
        Inherits Panel
    End Class

    Public Class BarManager
        Inherits Component
        Implements ISupportInitialize
        Public ReadOnly Property Bars As New List(Of Bar)
        Public ReadOnly Property DockControls As New List(Of BarDockControl)
        Public ReadOnly Property Items As New List(Of BarItem)
        Public Property Form As Control
        Public Property MaxItemId As Integer
        Public Property StatusBar As Bar

        Public Sub New(container As IContainer)
            container.Add(Me)
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        ''' <summary>Shows the status bar's items in the dock control at the bottom.</summary>
        Public Sub EndInit() Implements ISupportInitialize.EndInit
            Dim bottom = DockControls.FirstOrDefault(Function(d) d.Dock = DockStyle.Bottom)
            If StatusBar Is Nothing OrElse bottom Is Nothing Then Return
            Dim strip As New ToolStrip With {.Dock = DockStyle.Fill, .GripStyle = ToolStripGripStyle.Hidden, .Name = StatusBar.BarName}
            For Each link In StatusBar.LinksPersistInfo
                strip.Items.Add(New ToolStripDropDownButton(link.Item.Caption) With {.Name = link.Item.Name})
            Next
            bottom.Controls.Add(strip)
        End Sub
    End Class
End Namespace

Namespace DevExpress.XtraBars.Docking
    ''' <summary>Holds the dock panels of a form; the user can show or hide each one by name.</summary>
    Public Class DockManager
        Inherits Component
        Public Property LayoutVersion As String
        Public ReadOnly Property HiddenPanels As New List(Of String)

        Public Sub SaveLayoutToXml(file As String)
            Global.DevExpress.XtraBars.NameListXml.Save(file, "DockManager", LayoutVersion, "HiddenPanel", HiddenPanels)
        End Sub

        Public Sub RestoreLayoutFromXml(file As String)
            Global.DevExpress.XtraBars.NameListXml.Load(file, "HiddenPanel", HiddenPanels)
        End Sub
    End Class
End Namespace

Namespace DevExpress.XtraBars.Ribbon
    Public Class RibbonPage
        Inherits TabPage
    End Class

    ''' <summary>The ribbon, shown as tabs: one RibbonPage a tab.</summary>
    Public Class RibbonControl
        Inherits TabControl

        Public Property SelectedPage As RibbonPage
            Get
                Return TryCast(SelectedTab, RibbonPage)
            End Get
            Set(value As RibbonPage)
                SelectedTab = value
            End Set
        End Property
    End Class

    Public Class RibbonForm
        Inherits Form
        Public Property Ribbon As RibbonControl
    End Class

    ''' <summary>Keeps the ribbon's quick access items, which the user can add and remove.</summary>
    Public Class RibbonBarManager
        Inherits Component
        Public Property LayoutVersion As String
        Public ReadOnly Property QuickAccessItems As New List(Of String)

        Public Sub SaveLayoutToXml(file As String)
            Global.DevExpress.XtraBars.NameListXml.Save(file, "RibbonBar", LayoutVersion, "QuickAccessItem", QuickAccessItems)
        End Sub

        Public Sub RestoreLayoutFromXml(file As String)
            Global.DevExpress.XtraBars.NameListXml.Load(file, "QuickAccessItem", QuickAccessItems)
        End Sub
    End Class
End Namespace

Namespace DevExpress.XtraNavBar
    ''' <summary>A navigation bar whose groups the user can expand or collapse, kept by name.</summary>
    Public Class NavBarControl
        Inherits Control
        Public Property LayoutVersion As String
        Public ReadOnly Property ExpandedGroups As New List(Of String)

        Public Sub SaveToXml(file As String)
            Global.DevExpress.XtraBars.NameListXml.Save(file, "NavBar", LayoutVersion, "ExpandedGroup", ExpandedGroups)
        End Sub

        Public Sub RestoreFromXml(file As String)
            Global.DevExpress.XtraBars.NameListXml.Load(file, "ExpandedGroup", ExpandedGroups)
        End Sub
    End Class
End Namespace

Namespace DevExpress.XtraBars
    ''' <summary>Writes and reads a list of names as the elements of an XML layout file.</summary>
    Friend Module NameListXml
        Sub Save(file As String, rootName As String, version As String, elementName As String, names As List(Of String))
            Dim layout As New XElement(rootName, New XAttribute("Version", If(version, "")))
            For Each name In names
                layout.Add(New XElement(elementName, name))
            Next
            layout.Save(file)
        End Sub

        Sub Load(file As String, elementName As String, names As List(Of String))
            Dim layout = XElement.Load(file)
            names.Clear()
            names.AddRange(layout.Elements(elementName).Select(Function(e) e.Value))
        End Sub
    End Module
End Namespace
