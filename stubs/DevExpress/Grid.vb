' Stand-in for the DevExpress UI library, which no package registry serves: the grid, built on
' WinForms' DataGridView, with only the members that the project's files use. It shows the visible
' columns of its main view over its data source and takes the rows typed into it; its views save
' and restore their columns and sort as XML.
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
    ''' <summary>
    ''' Shows the rows of its data source itself, sorted as the main view says; the DataGridView
    ''' is not bound to it, because Mono's bound new row fails. A value typed into a cell is
    ''' converted to its property's type, kept within a spin editor's limits and written to the
    ''' row's object; a row typed into the new row is added to the data source.
    ''' </summary>
    Public Class GridControl
        Inherits DataGridView
        Private _mainView As BaseView
        Private _dataSource As Object
        Private _list As IBindingList
        Private _writing As Boolean
        Private _changedItem As Object
        Public ReadOnly Property ViewCollection As New List(Of BaseView)
        Public ReadOnly Property RepositoryItems As New List(Of RepositoryItem)
        Public Property UseEmbeddedNavigator As Boolean

        Public Sub New()
            AutoGenerateColumns = False
            AllowUserToDeleteRows = False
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

        Public Shadows Property DataSource As Object
            Get
                Return _dataSource
            End Get
            Set(value As Object)
                If _list IsNot Nothing Then RemoveHandler _list.ListChanged, AddressOf OnListChanged
                _dataSource = value
                _list = TryCast(ListBindingHelper.GetList(value, DataMember), IBindingList)
                If _list IsNot Nothing Then AddHandler _list.ListChanged, AddressOf OnListChanged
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
                    .SortMode = DataGridViewColumnSortMode.Programmatic, .Tag = column})
            Next
            Dim gridView = TryCast(view, Global.DevExpress.XtraGrid.Views.Grid.GridView)
            If gridView IsNot Nothing Then AllowUserToAddRows = gridView.OptionsView.NewItemRowPosition <> Global.DevExpress.XtraGrid.Views.Grid.NewItemRowPosition.None
            For Each sorting In view.SortInfo.Where(Function(s) s.Column.Visible AndAlso s.SortOrder <> ColumnSortOrder.None)
                Columns(sorting.Column.Name).HeaderCell.SortGlyphDirection = If(sorting.SortOrder = ColumnSortOrder.Ascending, SortOrder.Ascending, SortOrder.Descending)
            Next
            ShowRows()
        End Sub

        Private Function ItemProperty(fieldName As String) As PropertyDescriptor
            Return If(_list Is Nothing OrElse fieldName Is Nothing, Nothing, ListBindingHelper.GetListItemProperties(_list).Find(fieldName, True))
        End Function

        ''' <summary>Fills the rows with the data source's objects in the order of the main view's sort.</summary>
        Private Sub ShowRows()
            Dim view = TryCast(_mainView, ColumnView)
            If view Is Nothing OrElse Columns.Count = 0 OrElse IsCurrentCellInEditMode Then Return
            Dim items As New List(Of Object)
            If _list IsNot Nothing Then items.AddRange(_list.Cast(Of Object))
            For Each sorting In view.SortInfo.Where(Function(s) s.SortOrder <> ColumnSortOrder.None).Reverse
                Dim sortProperty = ItemProperty(sorting.Column.FieldName)
                If sortProperty Is Nothing Then Continue For
                Dim key As Func(Of Object, Object) = Function(item) sortProperty.GetValue(item)
                items = If(sorting.SortOrder = ColumnSortOrder.Ascending, items.OrderBy(key, Comparer(Of Object).Default), items.OrderByDescending(key, Comparer(Of Object).Default)).ToList
            Next
            Do While Rows.Count - If(AllowUserToAddRows, 1, 0) < items.Count
                Rows.Add()
            Loop
            Do While Rows.Count - If(AllowUserToAddRows, 1, 0) > items.Count
                Rows.RemoveAt(items.Count)
            Loop
            For i = 0 To items.Count - 1
                Rows(i).Tag = items(i)
                ShowValues(Rows(i))
            Next
        End Sub

        Private Sub ShowValues(row As DataGridViewRow)
            For Each cell As DataGridViewCell In row.Cells
                cell.Value = ItemProperty(Columns(cell.ColumnIndex).DataPropertyName)?.GetValue(row.Tag)
            Next
        End Sub

        Private Sub OnListChanged(sender As Object, e As ListChangedEventArgs)
            If Not _writing Then ShowRows()
        End Sub

        ''' <summary>Converts typed text to the column's property type, within a spin editor's limits.</summary>
        Private Function TryParse(cellProperty As PropertyDescriptor, column As GridColumn, text As String, ByRef value As Object) As Boolean
            Try
                value = cellProperty.Converter.ConvertFromString(Nothing, Globalization.CultureInfo.CurrentCulture, text)
            Catch ex As Exception
                Return False
            End Try
            Dim spin = TryCast(column.ColumnEdit, RepositoryItemSpinEdit)
            If spin IsNot Nothing AndAlso Not (spin.MinValue = 0 AndAlso spin.MaxValue = 0) Then
                value = Convert.ChangeType(Math.Min(Math.Max(CDec(value), spin.MinValue), spin.MaxValue), cellProperty.PropertyType)
            End If
            Return True
        End Function

        ''' <summary>
        ''' Writes the text of a cell that is left to the row's object; a row without one adds it to
        ''' the data source. Text that does not convert is refused: the cell keeps its editor until
        ''' it is corrected or Escape restores the value. The text is taken here, because Mono loses
        ''' the value committed in the new row.
        ''' </summary>
        Protected Overrides Sub OnCellValidating(e As DataGridViewCellValidatingEventArgs)
            MyBase.OnCellValidating(e)
            Dim value As Object = Nothing
            Dim text = CStr(e.FormattedValue)
            If e.RowIndex < 0 OrElse String.IsNullOrEmpty(text) Then Return
            Dim row = Rows(e.RowIndex)
            Dim cellProperty = ItemProperty(Columns(e.ColumnIndex).DataPropertyName)
            If cellProperty Is Nothing Then Return
            e.Cancel = Not TryParse(cellProperty, DirectCast(Columns(e.ColumnIndex).Tag, GridColumn), text, value)
            If e.Cancel Then Refuse(e.ColumnIndex, text)
            If e.Cancel OrElse (row.Tag IsNot Nothing AndAlso Equals(cellProperty.GetValue(row.Tag), value)) Then Return
            _writing = True
            Try
                If row.Tag Is Nothing Then
                    row.Tag = _list.AddNew()
                    TryCast(_list, ICancelAddNew)?.EndNew(_list.IndexOf(row.Tag))
                End If
                cellProperty.SetValue(row.Tag, value)
            Finally
                _writing = False
            End Try
            _changedItem = row.Tag
        End Sub

        ''' <summary>Mono converts the text to the cell's value before it validates; text that does not convert is refused.</summary>
        Protected Overrides Sub OnDataError(displayErrorDialogIfNoHandler As Boolean, e As DataGridViewDataErrorEventArgs)
            e.Cancel = True
            e.ThrowException = False
            Refuse(e.ColumnIndex, If(EditingControl Is Nothing, "", EditingControl.Text))
        End Sub

        Private Sub Refuse(columnIndex As Integer, text As String)
            MessageBox.Show(Me, "'" & text & "' is not a valid " & Columns(columnIndex).HeaderText & ".", "Invalid value", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Sub

        ''' <summary>A changed row shows its object's values, and takes its sorted place once another row is current.</summary>
        Protected Overrides Sub OnCurrentCellChanged(e As EventArgs)
            MyBase.OnCurrentCellChanged(e)
            If _changedItem IsNot Nothing AndAlso IsHandleCreated Then BeginInvoke(New MethodInvoker(AddressOf ShowChangedRow))
        End Sub

        Private Sub ShowChangedRow()
            If _changedItem Is Nothing OrElse IsCurrentCellInEditMode Then Return
            Dim current = If(CurrentCell Is Nothing, Nothing, Rows(CurrentCell.RowIndex))
            If current IsNot Nothing AndAlso current.Tag Is _changedItem Then
                ShowValues(current)
            Else
                _changedItem = Nothing
                ShowRows()
            End If
        End Sub
    End Class
End Namespace
