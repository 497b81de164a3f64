' Stand-in for the DevExpress UI library, which no package registry serves: the grid, built on
' WinForms' DataGridView, with only the members that the project's files use. It shows the visible
' columns of its main view over its data source, and its views save and restore their columns
' and sort as XML.
Imports System.ComponentModel
Imports System.Xml.Linq
Imports DevExpress.Data
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Base

Namespace DevExpress.XtraGrid.Columns
    Public Class GridColumn
        Private _visibleIndex As Integer = -1
        Private _width As Integer = 75
        Public Property Caption As String
        Public Property ColumnEdit As RepositoryItem
        Public Property FieldName As String
        Public Property Name As String
        Friend Property View As ColumnView

        ''' <summary>A column shows where VisibleIndex is 0 or more; -1 hides it.</summary>
        Public Property VisibleIndex As Integer
            Get
                Return _visibleIndex
            End Get
            Set(value As Integer)
                _visibleIndex = value
                View?.RefreshGrid()
            End Set
        End Property

        Public Property Visible As Boolean
            Get
                Return _visibleIndex >= 0
            End Get
            Set(value As Boolean)
                If value = Visible Then Return
                VisibleIndex = If(value, If(View Is Nothing, 0, View.Columns.Where(Function(c) c.Visible).Count), -1)
            End Set
        End Property

        Public Property Width As Integer
            Get
                Return _width
            End Get
            Set(value As Integer)
                _width = value
                View?.RefreshGrid()
            End Set
        End Property
    End Class

    Public Class GridColumnCollection
        Inherits System.Collections.ObjectModel.Collection(Of GridColumn)
        Private ReadOnly _view As ColumnView

        Friend Sub New(view As ColumnView)
            _view = view
        End Sub

        Public Sub AddRange(columns As GridColumn())
            For Each column In columns
                Add(column)
            Next
            _view.RefreshGrid()
        End Sub

        Protected Overrides Sub InsertItem(index As Integer, column As GridColumn)
            column.View = _view
            MyBase.InsertItem(index, column)
        End Sub
    End Class

    Public Class GridColumnSortInfo
        Public ReadOnly Property Column As GridColumn
        Public ReadOnly Property SortOrder As ColumnSortOrder
        Public Sub New(column As GridColumn, sortOrder As ColumnSortOrder)
            Me.Column = column
            Me.SortOrder = sortOrder
        End Sub
    End Class

    Public Class GridColumnSortInfoCollection
        Inherits List(Of GridColumnSortInfo)
    End Class
End Namespace

Namespace DevExpress.XtraGrid.Views.Base
    Public Class OptionsLayoutGrid
        Public Property LayoutVersion As String
    End Class

    Public Class BaseView
        Inherits Component
        Implements ISupportInitialize

        Private _grid As GridControl
        Public Property Name As String

        Public Property GridControl As GridControl
            Get
                Return _grid
            End Get
            Set(value As GridControl)
                _grid = value
                RefreshGrid()
            End Set
        End Property

        Friend Sub RefreshGrid()
            If _grid IsNot Nothing AndAlso _grid.MainView Is Me Then _grid.ShowMainView()
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            RefreshGrid()
        End Sub
    End Class

    ''' <summary>A view of columns; its layout file holds each column by Name and the sort.</summary>
    Public Class ColumnView
        Inherits BaseView
        Public ReadOnly Property Columns As GridColumnCollection
        Public ReadOnly Property SortInfo As New GridColumnSortInfoCollection
        Public ReadOnly Property OptionsLayout As New OptionsLayoutGrid

        Public Sub New()
            Columns = New GridColumnCollection(Me)
        End Sub

        Public Sub SaveLayoutToXml(file As String)
            Dim layout As New XElement("View", New XAttribute("Name", If(Name, "")), New XAttribute("Version", If(OptionsLayout.LayoutVersion, "")))
            For Each column In Columns
                layout.Add(New XElement("Column", New XAttribute("Name", column.Name), New XAttribute("VisibleIndex", column.VisibleIndex),
                                        New XAttribute("Visible", column.Visible), New XAttribute("Width", column.Width)))
            Next
            For Each sort In SortInfo
                layout.Add(New XElement("Sort", New XAttribute("Column", sort.Column.Name), New XAttribute("Order", sort.SortOrder)))
            Next
            layout.Save(file)
        End Sub

        ''' <summary>Applies a layout written by SaveLayoutToXml; columns it does not name keep theirs.</summary>
        Public Sub RestoreLayoutFromXml(file As String)
            Dim layout = XElement.Load(file)
            Dim byName = Columns.Where(Function(c) c.Name IsNot Nothing).ToDictionary(Function(c) c.Name)
            Dim column As GridColumn = Nothing
            For Each element In layout.Elements("Column")
                If Not byName.TryGetValue(CStr(element.Attribute("Name")), column) Then Continue For
                column.Width = CInt(element.Attribute("Width"))
                column.VisibleIndex = If(CBool(element.Attribute("Visible")), CInt(element.Attribute("VisibleIndex")), -1)
            Next
            SortInfo.Clear()
            For Each element In layout.Elements("Sort")
                If byName.TryGetValue(CStr(element.Attribute("Column")), column) Then
                    SortInfo.Add(New GridColumnSortInfo(column, CType([Enum].Parse(GetType(ColumnSortOrder), CStr(element.Attribute("Order"))), ColumnSortOrder)))
                End If
            Next
            RefreshGrid()
        End Sub
    End Class
End Namespace

Namespace DevExpress.XtraGrid.Views.Grid
    Public Enum NewItemRowPosition
        None
        Top
        Bottom
    End Enum

    Public Class GridOptionsView
        Public Property NewItemRowPosition As NewItemRowPosition
        Public Property ShowGroupPanel As Boolean = True
    End Class

    Public Class GridView
        Inherits ColumnView
        Public ReadOnly Property OptionsView As New GridOptionsView
    End Class
End Namespace

Namespace DevExpress.XtraGrid.Views.Layout
    ''' <summary>A view that shows each row as a card; the stand-in shows its columns as a table.</summary>
    Public Class LayoutView
        Inherits ColumnView
    End Class
End Namespace

Namespace DevExpress.XtraGrid
    Public Class GridControl
        Inherits DataGridView
        Private _mainView As BaseView
        Public ReadOnly Property ViewCollection As New List(Of BaseView)
        Public ReadOnly Property RepositoryItems As New List(Of RepositoryItem)
        Public Property UseEmbeddedNavigator As Boolean

        Public Sub New()
            AutoGenerateColumns = False
        End Sub

        Public Property MainView As BaseView
            Get
                Return _mainView
            End Get
            Set(value As BaseView)
                _mainView = value
                ShowMainView()
            End Set
        End Property

        ''' <summary>The main view and every other view of the grid.</summary>
        Public ReadOnly Property Views As IEnumerable(Of BaseView)
            Get
                Return New BaseView() {_mainView}.Concat(ViewCollection).Where(Function(v) v IsNot Nothing).Distinct.ToList
            End Get
        End Property

        ''' <summary>Shows the main view's visible columns in VisibleIndex order, sorted as it says.</summary>
        Friend Sub ShowMainView()
            Columns.Clear()
            Dim view = TryCast(_mainView, ColumnView)
            If view Is Nothing Then Return
            For Each column In view.Columns.Where(Function(c) c.Visible).OrderBy(Function(c) c.VisibleIndex)
                Columns.Add(New DataGridViewTextBoxColumn With {.Name = column.Name, .DataPropertyName = column.FieldName,
                    .HeaderText = If(String.IsNullOrEmpty(column.Caption), column.FieldName, column.Caption), .Width = column.Width,
                    .SortMode = DataGridViewColumnSortMode.Programmatic})
            Next
            Dim gridView = TryCast(view, Global.DevExpress.XtraGrid.Views.Grid.GridView)
            If gridView IsNot Nothing Then AllowUserToAddRows = gridView.OptionsView.NewItemRowPosition <> Global.DevExpress.XtraGrid.Views.Grid.NewItemRowPosition.None
            Dim list = TryCast(ListBindingHelper.GetList(DataSource, DataMember), IBindingList)
            Dim canSort = DataSource IsNot Nothing AndAlso list IsNot Nothing AndAlso list.SupportsSorting
            For Each sorting In view.SortInfo.Where(Function(s) s.Column.Visible AndAlso s.SortOrder <> ColumnSortOrder.None)
                Dim shown = Columns(sorting.Column.Name)
                Dim direction = If(sorting.SortOrder = ColumnSortOrder.Ascending, ListSortDirection.Ascending, ListSortDirection.Descending)
                If canSort Then Sort(shown, direction)
                shown.HeaderCell.SortGlyphDirection = If(direction = ListSortDirection.Ascending, SortOrder.Ascending, SortOrder.Descending)
            Next
        End Sub
    End Class
End Namespace
