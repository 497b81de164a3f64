Imports System.IO
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraLayout
Imports DevExpress.XtraLayout.Utils
Imports Teldato.Utils

''' <summary>Layouts saved into and restored from the layout store, under the temporary HOME.</summary>
Public Class LayoutTests

    ''' <summary>
    ''' Row type for the grids' data; its property names are the column field names.
    ''' </summary>
    Public Class Order
        Public Property Number As Integer
        Public Property Customer As String
        Public Property Total As Decimal
    End Class

    ''' <summary>A window with a grid in a panel and a second grid beside it, as a designer builds one.</summary>
    Private Shared Function OrderWindow(name As String, Optional version As String = "1") As Form
        ' The window's name forms the first part of each stored layout file name.
        Dim window As New Form With {.Name = name}
        Dim panel As New Panel With {.Dock = DockStyle.Fill}
        window.Controls.Add(panel)
        ' Both grids are built alike, so a test can change one and check that the other keeps its
        ' defaults.
        For Each gridName In {"OrdersGrid", "ArchiveGrid"}
            Dim view As New GridView With {.Name = gridName & "View"}
            ' The view's layout version ends the stored file name, so OrdersGridView at version 1
            ' in OrderWindow is stored as "OrderWindow_OrdersGridView_1".
            view.OptionsLayout.LayoutVersion = version
            view.Columns.AddRange({
                New GridColumn With {.Name = "colNumber", .FieldName = "Number", .VisibleIndex = 0},
                New GridColumn With {.Name = "colCustomer", .FieldName = "Customer", .Caption = "Kunde", .VisibleIndex = 1},
                New GridColumn With {.Name = "colTotal", .FieldName = "Total", .VisibleIndex = 2}})
            Dim grid As New GridControl With {.Name = gridName, .MainView = view, .Dock = DockStyle.Top,
                .DataSource = New BindingSource With {.DataSource = New List(Of Order) From {New Order With {.Number = 1, .Customer = "Ann", .Total = 9.5D}}}}
            view.GridControl = grid
            panel.Controls.Add(grid)
        Next
        Return window
    End Function

    Private Shared Function Grid(window As Form, name As String) As GridControl
        Return DirectCast(window.Controls.Find(name, True).Single, GridControl)
    End Function

    Private Shared Function Shown(grid As GridControl) As String()
        ' Lists the columns in display order as "header:width"; as the restored expectation shows,
        ' a hidden column does not appear.
        Return grid.Columns.Cast(Of DataGridViewColumn).OrderBy(Function(c) c.DisplayIndex).Select(Function(c) c.HeaderText & ":" & c.Width).ToArray
    End Function

    ''' <summary>Runs an action and closes each message box it opens; returns how many there were.</summary>
    Friend Shared Function CountingMessageBoxes(action As Action) As Integer
        Dim boxes = 0
        ' The timer ticks on the UI thread only while a message loop runs, such as the one a modal
        ' message box starts, so each tick sees the box that is open.
        Using timer As New Timer With {.Interval = 100}
            AddHandler timer.Tick, Sub()
                                       ' ToList copies the open forms first, since closing one
                                       ' changes Application.OpenForms while it is being walked.
                                       For Each box In Application.OpenForms.Cast(Of Form).Where(Function(f) f.Modal).ToList
                                           boxes += 1
                                           box.Close()
                                       Next
                                   End Sub
            timer.Start()
            ' Leaving the Using block disposes the timer once the action returns, so no tick runs
            ' after the count is taken.
            action()
        End Using
        Return boxes
    End Function

    <Fact>
    Public Sub SaveLayoutAndRestoreLayoutBringBackMovedAndHiddenColumns()
        ' Removing layouts stored by earlier runs makes the restored state come only from this
        ' save.
        Settings.ClearXMLLayouts()
        Using window = OrderWindow("OrderWindow")
            Dim view = DirectCast(Grid(window, "OrdersGrid").MainView, GridView)
            ' Total is moved first and widened, Number is hidden, and Customer is sorted
            ' descending before saving.
            view.Columns(2).VisibleIndex = 0
            view.Columns(2).Width = 120
            view.Columns(0).Visible = False
            view.SortInfo.Add(New GridColumnSortInfo(view.Columns(1), DevExpress.Data.ColumnSortOrder.Descending))
            Settings.SaveLayout(window)
        End Using
        ' Saving writes the file even though the window was never shown.
        Assert.True(File.Exists(Settings.LayoutXMLStore("OrderWindow_OrdersGridView_1")))

        Using window = OrderWindow("OrderWindow")
            window.Show()
            ' Before restoring, every column shows at the default width of 75.
            Assert.Equal({"Number:75", "Kunde:75", "Total:75"}, Shown(Grid(window, "OrdersGrid")))
            Settings.RestoreLayout(window)
            Dim restored = Grid(window, "OrdersGrid")
            ' After restoring, Total comes first at width 120, then Kunde, Number is hidden, and
            ' Kunde's header shows the descending sort.
            Assert.Equal({"Total:120", "Kunde:75"}, Shown(restored))
            Assert.Equal(SortOrder.Descending, restored.Columns(1).HeaderCell.SortGlyphDirection)
            ' The Archive grid was saved unchanged, so it restores to its defaults.
            Assert.Equal({"Number:75", "Kunde:75", "Total:75"}, Shown(Grid(window, "ArchiveGrid")))
        End Using
    End Sub

    <Fact>
    Public Sub RaisedLayoutVersionLeavesTheOldFileUnused()
        Using window = OrderWindow("VersionWindow", "1")
            DirectCast(Grid(window, "OrdersGrid").MainView, GridView).Columns(0).Visible = False
            Settings.SaveLayout(window)
        End Using
        ' With version 2, restore looks for a file ending in _2; none exists, so the grid keeps
        ' its defaults.
        Using window = OrderWindow("VersionWindow", "2")
            Settings.RestoreLayout(window)
            Assert.Equal({"Number:75", "Kunde:75", "Total:75"}, Shown(Grid(window, "OrdersGrid")))
        End Using
        ' The version 1 file is not deleted, only passed over.
        Assert.True(File.Exists(Settings.LayoutXMLStore("VersionWindow_OrdersGridView_1")))
    End Sub

    <Fact>
    Public Sub BrokenLayoutFileIsReportedAndTheOtherGridRestores()
        Using window = OrderWindow("BrokenWindow")
            For Each name In {"OrdersGrid", "ArchiveGrid"}
                DirectCast(Grid(window, name).MainView, GridView).Columns(0).Visible = False
            Next
            Settings.SaveLayout(window)
        End Using
        ' Truncated XML in the Orders file makes reading it fail.
        File.WriteAllText(Settings.LayoutXMLStore("BrokenWindow_OrdersGridView_1"), "<View><Column Name=")

        Using window = OrderWindow("BrokenWindow")
            window.Show()
            ' The failure is reported by exactly one message box, and restoring goes on.
            Assert.Equal(1, CountingMessageBoxes(Sub() Settings.RestoreLayout(window)))
            Assert.Equal({"Number:75", "Kunde:75", "Total:75"}, Shown(Grid(window, "OrdersGrid")))
            ' The Archive grid still gets its saved layout with Number hidden, so one bad file
            ' does not stop the other view.
            Assert.Equal({"Kunde:75", "Total:75"}, Shown(Grid(window, "ArchiveGrid")))
        End Using
    End Sub

    ''' <summary>A layout control with two tab pages, the second holding a text box and a button.</summary>
    Private Shared Function Layout(window As Form) As LayoutControl
        Dim text As New TextEdit With {.Name = "NameEdit", .Location = New Point(120, 40), .Size = New Size(200, 20)}
        Dim button As New SimpleButton With {.Name = "SaveButton", .Location = New Point(120, 70), .Size = New Size(80, 22), .Text = "Save"}
        Dim nameItem As New LayoutControlItem With {.Name = "NameItem", .Control = text, .Text = "Name", .Location = New Point(0, 0), .Size = New Size(300, 24)}
        Dim buttonItem As New LayoutControlItem With {.Name = "SaveItem", .Control = button, .Location = New Point(0, 24), .Size = New Size(300, 26)}
        Dim first As New LayoutControlGroup With {.Name = "FirstPage", .Text = "First"}
        Dim second As New LayoutControlGroup With {.Name = "SecondPage", .Text = "Second"}
        second.Items.AddRange({nameItem, buttonItem})
        Dim tabs As New TabbedControlGroup With {.Name = "Tabs"}
        tabs.TabPages.AddRange({first, second})
        ' The first, empty page is selected, so the text box and button start out hidden.
        tabs.SelectedTabPage = first
        Dim root As New LayoutControlGroup With {.Name = "Root"}
        root.Items.AddRange({tabs})
        ' Layout version 3 ends the stored file name, as in "LayoutWindow_MainLayout_3".
        Dim control As New LayoutControl With {.Name = "MainLayout", .Dock = DockStyle.Fill, .LayoutVersion = "3"}
        control.Controls.AddRange({text, button})
        control.Root = root
        window.Controls.Add(control)
        Return control
    End Function

    <Fact>
    Public Sub LayoutControlRestoresItemsAndSelectedPage()
        Using window As New Form With {.Name = "LayoutWindow"}
            Dim control = Layout(window)
            Dim tabs = DirectCast(control.Root.Items(0), TabbedControlGroup)
            ' The saved state selects the second page, hides the Save item for good, and moves and
            ' widens the Name item.
            tabs.SelectedTabPageIndex = 1
            Dim saveItem = DirectCast(tabs.TabPages(1), LayoutControlGroup).Items(1)
            saveItem.Visibility = LayoutVisibility.Never
            Dim nameItem = DirectCast(tabs.TabPages(1), LayoutControlGroup).Items(0)
            nameItem.Location = New Point(0, 30)
            nameItem.Size = New Size(340, 24)
            Settings.DevExpress_SaveLayout(window.Name, control)
        End Using
        Assert.True(File.Exists(Settings.LayoutXMLStore("LayoutWindow_MainLayout_3")))

        Using window As New Form With {.Name = "LayoutWindow"}
            Dim control = Layout(window)
            window.Show()
            Dim text = window.Controls.Find("NameEdit", True).Single
            ' With the first page still selected, the text box is hidden.
            Assert.False(text.Visible)
            Settings.DevExpress_RestoreLayout(window.Name, control)
            ' Restoring selects the saved page, which shows its controls.
            Assert.Equal("SecondPage", DirectCast(control.Root.Items(0), TabbedControlGroup).SelectedTabPage.Name)
            Assert.True(text.Visible)
            ' The text box bounds come from the layout control placing the restored item, not from
            ' the location and size set on the box itself.
            Assert.Equal(New Rectangle(120, 70, 240, 20), text.Bounds)
            ' Visibility Never keeps the button hidden even on the selected page.
            Assert.False(window.Controls.Find("SaveButton", True).Single.Visible)
        End Using
    End Sub

    <Fact>
    Public Sub TileLayoutRoundTripsThroughAString()
        ' The item size and each group's visibility, text, tag and item order go into the string.
        Dim source As New TileControl With {.ItemSize = 90}
        Dim tools As New TileGroup With {.Name = "Tools", .Visible = False}
        tools.Items.Add(New TileItem With {.Name = "Gone"})
        Dim news As New TileGroup With {.Name = "News", .Text = "Neuigkeiten", .Tag = "n"}
        news.Items.Add(New TileItem With {.Name = "Mail", .IsLarge = True})
        news.Items.Add(New TileItem With {.Name = "Calc"})
        Dim unnamed As New TileGroup
        unnamed.Items.Add(New TileItem With {.Name = "Clock"})
        For Each group In {tools, news, New TileGroup With {.Name = "Extra"}, unnamed}
            source.Groups.Add(group)
        Next
        Dim xml = Settings.DevExpress_SaveLayoutToString(source)

        ' The control lacks the item Gone and the group Extra, and holds Calc in another group.
        Dim target As New TileControl
        Dim targetNews As New TileGroup With {.Name = "News"}
        targetNews.Items.Add(New TileItem With {.Name = "Mail"})
        Dim targetTools As New TileGroup With {.Name = "Tools"}
        targetTools.Items.Add(New TileItem With {.Name = "Calc"})
        Dim targetUnnamed As New TileGroup
        targetUnnamed.Items.Add(New TileItem With {.Name = "Clock"})
        For Each group In {targetNews, targetTools, New TileGroup With {.Name = "Local"}, targetUnnamed}
            target.Groups.Add(group)
        Next
        ' Restore matches groups and items by name; saved groups come first in saved order, Extra,
        ' missing from the target, is added, and Local, absent from the string, stays after them.
        Settings.DevExpress_RestoreLayoutFromString(xml, target)

        Assert.Equal(90, target.ItemSize)
        ' The unnamed group, saved under a GUID, is found again instead of added anew.
        Assert.Equal({"Tools", "News", "Extra", Nothing, "Local"}, target.Groups.Select(Function(g) g.Name))
        Assert.Same(targetUnnamed, target.Groups(3))
        ' Calc moves to News as saved, and Gone, absent from the target, is not created, so Tools
        ' is left empty.
        Assert.Empty(target.Groups(0).Items)
        ' Tools takes back its saved hidden state.
        Assert.False(target.Groups(0).Visible)
        ' Items follow the saved order inside News, Calc having come over from Tools.
        Assert.Equal({"Mail", "Calc"}, target.Groups(1).Items.Select(Function(i) i.Name))
        Assert.True(target.Groups(1).Items(0).IsLarge)
        ' Text and tag come back from the string, though the target's News group had neither.
        Assert.Equal({"Neuigkeiten", "n"}, {target.Groups(1).Text, target.Groups(1).Tag})
    End Sub

End Class
