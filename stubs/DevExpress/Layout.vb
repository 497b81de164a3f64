' Stand-in for the DevExpress UI library, which no package registry serves: the layout control,
' with only the members that the project's files use. Controls keep the place the designer gives
' them; the control shows the controls of visible items only, the captions of its items and the
' tab headers of its tabbed groups, and saves and restores its items' layout as XML.
Imports System.Collections.ObjectModel
Imports System.ComponentModel
Imports System.Xml.Linq
Imports DevExpress.XtraLayout.Utils

Namespace DevExpress.XtraLayout.Utils
    Public Enum LayoutVisibility
        Always
        Never
        OnlyInCustomization
        OnlyInRuntime
    End Enum

    Public Structure Padding
        Public Left, Right, Top, Bottom As Integer
        Public Sub New(left As Integer, right As Integer, top As Integer, bottom As Integer)
            Me.Left = left
            Me.Right = right
            Me.Top = top
            Me.Bottom = bottom
        End Sub
    End Structure
End Namespace

Namespace DevExpress.XtraLayout
    Public Enum TextAlignModeItem
        UseParentOptions
        AutoSize
        CustomSize
    End Enum

    Public Enum TextAlignModeGroup
        UseParentOptions
        AlignLocal
    End Enum

    Public Class OptionsItemText
        Public Property TextAlignMode As TextAlignModeGroup
    End Class

    ''' <summary>The items of a group; an item added here gets the group as its parent.</summary>
    Public Class LayoutItemCollection
        Inherits Collection(Of BaseLayoutItem)
        Private ReadOnly _parent As BaseLayoutItem

        Friend Sub New(parent As BaseLayoutItem)
            _parent = parent
        End Sub

        Public Sub AddRange(items As BaseLayoutItem())
            For Each layoutItem In items
                Add(layoutItem)
            Next
        End Sub

        Protected Overrides Sub InsertItem(index As Integer, item As BaseLayoutItem)
            item.Parent = _parent
            MyBase.InsertItem(index, item)
        End Sub
    End Class

    Public MustInherit Class BaseLayoutItem
        Inherits Component
        Implements ISupportInitialize

        Private _visibility As LayoutVisibility = LayoutVisibility.Always
        Public Property Name As String
        Public Property Text As String
        Public Property CustomizationFormText As String
        Public Property Location As Point
        Public Property Size As Size
        Public Property TextVisible As Boolean = True
        Public Property Padding As Padding
        Friend Property Parent As BaseLayoutItem

        Public Property Visibility As LayoutVisibility
            Get
                Return _visibility
            End Get
            Set(value As LayoutVisibility)
                _visibility = value
                Owner?.ApplyLayout()
            End Set
        End Property

        Friend Overridable ReadOnly Property Children As IEnumerable(Of BaseLayoutItem)
            Get
                Return New BaseLayoutItem() {}
            End Get
        End Property

        ''' <summary>The layout control whose Root this item's topmost group is.</summary>
        Friend ReadOnly Property Owner As LayoutControl
            Get
                Dim top As BaseLayoutItem = Me
                Do While top.Parent IsNot Nothing
                    top = top.Parent
                Loop
                Return If(TypeOf top Is LayoutControlGroup, DirectCast(top, LayoutControlGroup).OwnerControl, Nothing)
            End Get
        End Property

        ''' <summary>The item's place within the layout control, adding up its parents' places.</summary>
        Friend ReadOnly Property AbsoluteLocation As Point
            Get
                Dim place = Location
                If Parent IsNot Nothing Then place.Offset(Parent.AbsoluteLocation)
                Return place
            End Get
        End Property

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class LayoutControlItem
        Inherits BaseLayoutItem
        Public Property Control As Control
        Public Property TextAlignMode As TextAlignModeItem
        Public Property TextLocation As DevExpress.Utils.Locations
        Public Property TextSize As Size
        Public Property TextToControlDistance As Integer = 5
    End Class

    Public Class LayoutControlGroup
        Inherits BaseLayoutItem
        Public Property EnableIndentsWithoutBorders As DevExpress.Utils.DefaultBoolean
        Public Property ExpandButtonVisible As Boolean
        Public Property GroupBordersVisible As Boolean = True
        Public ReadOnly Property OptionsItemText As New OptionsItemText
        Public ReadOnly Property Items As LayoutItemCollection
        Friend Property OwnerControl As LayoutControl

        Public Sub New()
            Items = New LayoutItemCollection(Me)
        End Sub

        Friend Overrides ReadOnly Property Children As IEnumerable(Of BaseLayoutItem)
            Get
                Return Items
            End Get
        End Property
    End Class

    Public Class TabbedControlGroup
        Inherits BaseLayoutItem
        Private _selected As LayoutControlGroup
        Public ReadOnly Property TabPages As LayoutItemCollection

        Public Sub New()
            TabPages = New LayoutItemCollection(Me)
        End Sub

        Public Property SelectedTabPage As LayoutControlGroup
            Get
                Return _selected
            End Get
            Set(value As LayoutControlGroup)
                _selected = value
                Owner?.ApplyLayout()
            End Set
        End Property

        Public Property SelectedTabPageIndex As Integer
            Get
                Return TabPages.IndexOf(_selected)
            End Get
            Set(value As Integer)
                If value >= 0 AndAlso value < TabPages.Count Then SelectedTabPage = DirectCast(TabPages(value), LayoutControlGroup)
            End Set
        End Property

        Friend Overrides ReadOnly Property Children As IEnumerable(Of BaseLayoutItem)
            Get
                Return TabPages
            End Get
        End Property
    End Class

    Public Class LayoutControl
        Inherits ContainerControl
        Implements ISupportInitialize

        Private _root As LayoutControlGroup
        Private ReadOnly _tabHeaders As New List(Of Tuple(Of Rectangle, TabbedControlGroup, LayoutControlGroup))
        Public Property LayoutVersion As String

        Public Sub New()
            DoubleBuffered = True
        End Sub

        Public Property Root As LayoutControlGroup
            Get
                Return _root
            End Get
            Set(value As LayoutControlGroup)
                _root = value
                _root.OwnerControl = Me
                ApplyLayout()
            End Set
        End Property

        Private Shared Iterator Function AllItems(item As BaseLayoutItem) As IEnumerable(Of BaseLayoutItem)
            Yield item
            For Each child In item.Children
                For Each inner In AllItems(child)
                    Yield inner
                Next
            Next
        End Function

        Private Function Shown(item As BaseLayoutItem) As Boolean
            Do While item IsNot Nothing
                If item.Visibility <> LayoutVisibility.Always AndAlso item.Visibility <> LayoutVisibility.OnlyInRuntime Then Return False
                Dim tabs = TryCast(item.Parent, TabbedControlGroup)
                If tabs IsNot Nothing AndAlso tabs.SelectedTabPage IsNot item Then Return False
                item = item.Parent
            Loop
            Return True
        End Function

        ''' <summary>Shows the controls of the visible items and hides the others.</summary>
        Friend Sub ApplyLayout()
            If _root Is Nothing Then Return
            ' This only shows or hides controls. DevExpress arranges each item's control within
            ' the item's bounds, but this stub never moves or sizes a control here, so controls
            ' stay where the designer placed them.
            For Each item In AllItems(_root).OfType(Of LayoutControlItem)()
                If item.Control IsNot Nothing Then item.Control.Visible = Shown(item)
            Next
            Invalidate()
        End Sub

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            _tabHeaders.Clear()
            If _root Is Nothing Then Return
            ' Group borders, group captions and expand buttons are never drawn, so
            ' GroupBordersVisible and ExpandButtonVisible have no effect here, unlike DevExpress.
            For Each item In AllItems(_root).Where(AddressOf Shown)
                Dim tabs = TryCast(item, TabbedControlGroup)
                If tabs IsNot Nothing Then DrawTabHeaders(e.Graphics, tabs)
                Dim labelled = TryCast(item, LayoutControlItem)
                If labelled IsNot Nothing AndAlso labelled.TextVisible AndAlso labelled.Control IsNot Nothing AndAlso Not String.IsNullOrEmpty(labelled.Text) Then
                    Dim c = labelled.Control
                    Dim textSize = TextRenderer.MeasureText(labelled.Text, Font)
                    Dim place As Point
                    If labelled.TextLocation = DevExpress.Utils.Locations.Top Then
                        place = New Point(c.Left, c.Top - textSize.Height - 2)
                    Else
                        ' The caption sits a fixed 2 pixels beside or above its control. TextSize,
                        ' TextAlignMode, TextToControlDistance and Padding are ignored here,
                        ' although DevExpress uses them to place item text.
                        place = New Point(c.Left - textSize.Width - 2, c.Top + (Math.Min(c.Height, 22) - textSize.Height) \ 2)
                    End If
                    TextRenderer.DrawText(e.Graphics, labelled.Text, Font, place, ForeColor)
                End If
            Next
        End Sub

        Private Sub DrawTabHeaders(g As Graphics, tabs As TabbedControlGroup)
            Dim origin = tabs.AbsoluteLocation
            Dim x = origin.X + 6
            For Each page In tabs.TabPages.OfType(Of LayoutControlGroup)()
                Dim header = New Rectangle(x, origin.Y + 4, TextRenderer.MeasureText(page.Text, Font).Width + 16, 21)
                Dim selected = page Is tabs.SelectedTabPage
                Using back As New SolidBrush(If(selected, SystemColors.Window, SystemColors.ControlDark))
                    g.FillRectangle(back, header)
                End Using
                g.DrawRectangle(SystemPens.ControlDarkDark, header)
                TextRenderer.DrawText(g, page.Text, Font, header, ForeColor, TextFormatFlags.HorizontalCenter Or TextFormatFlags.VerticalCenter)
                _tabHeaders.Add(Tuple.Create(header, tabs, page))
                x = header.Right + 2
            Next
        End Sub

        Protected Overrides Sub OnMouseDown(e As MouseEventArgs)
            MyBase.OnMouseDown(e)
            For Each header In _tabHeaders.ToList
                If header.Item1.Contains(e.Location) Then header.Item2.SelectedTabPage = header.Item3
            Next
        End Sub

        ''' <summary>Writes every item's place, size and visibility and each tabbed group's page.</summary>
        Public Sub SaveLayoutToXml(file As String)
            ' The XML written here is this stub's own format, not the one the DevExpress layout
            ' serializer writes, so layout files do not carry over between the two. LayoutVersion
            ' is only written and is never compared on restore.
            Dim layout As New XElement("LayoutControl", New XAttribute("Version", If(LayoutVersion, "")))
            For Each item In AllItems(_root)
                Dim element As New XElement("Item", New XAttribute("Name", item.Name),
                    New XAttribute("X", item.Location.X), New XAttribute("Y", item.Location.Y),
                    New XAttribute("Width", item.Size.Width), New XAttribute("Height", item.Size.Height),
                    New XAttribute("Visibility", item.Visibility))
                Dim tabs = TryCast(item, TabbedControlGroup)
                If tabs IsNot Nothing AndAlso tabs.SelectedTabPage IsNot Nothing Then element.Add(New XAttribute("SelectedTabPage", tabs.SelectedTabPage.Name))
                layout.Add(element)
            Next
            layout.Save(file)
        End Sub

        ''' <summary>Applies a layout written by SaveLayoutToXml; items it does not name keep theirs.</summary>
        Public Sub RestoreLayoutFromXml(file As String)
            Dim items = AllItems(_root).Where(Function(i) i.Name IsNot Nothing).ToDictionary(Function(i) i.Name)
            For Each element In XElement.Load(file).Elements("Item")
                Dim item As BaseLayoutItem = Nothing
                If Not items.TryGetValue(CStr(element.Attribute("Name")), item) Then Continue For
                Dim place As New Point(CInt(element.Attribute("X")), CInt(element.Attribute("Y")))
                Dim size As New Size(CInt(element.Attribute("Width")), CInt(element.Attribute("Height")))
                Dim control = TryCast(item, LayoutControlItem)?.Control
                If control IsNot Nothing Then
                    ' The control moves and grows with its item, so that the restored layout shows.
                    control.Location += New Size(place.X - item.Location.X, place.Y - item.Location.Y)
                    control.Size += size - item.Size
                End If
                item.Location = place
                item.Size = size
                item.Visibility = CType([Enum].Parse(GetType(LayoutVisibility), CStr(element.Attribute("Visibility"))), LayoutVisibility)
                Dim tabs = TryCast(item, TabbedControlGroup)
                Dim page As BaseLayoutItem = Nothing
                If tabs IsNot Nothing AndAlso element.Attribute("SelectedTabPage") IsNot Nothing AndAlso items.TryGetValue(CStr(element.Attribute("SelectedTabPage")), page) Then
                    tabs.SelectedTabPage = TryCast(page, LayoutControlGroup)
                End If
            Next
            ApplyLayout()
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            ApplyLayout()
        End Sub
    End Class
End Namespace
