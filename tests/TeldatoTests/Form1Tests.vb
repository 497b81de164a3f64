Imports Teldato.MIDI

Public Class Form1Tests

    <Fact>
    Public Sub Form1ShowsBpmGridAndFirstTabPage()
        Using form As New Form1()
            form.Show()
            Application.DoEvents()
            Dim grid = DirectCast(form.Controls.Find("GridControl1", True).Single, DevExpress.XtraGrid.GridControl)
            ' The binding source is given the BPMSetting type rather than a list, so the grid
            ' takes its columns from that type while holding no rows.
            Assert.Same(GetType(Form1.BPMSetting), DirectCast(grid.DataSource, BindingSource).DataSource)
            ' The columns appear in this order and are bound by property name.
            Assert.Equal({"StartTime", "BPM"}, grid.Columns.Cast(Of DataGridViewColumn).Select(Function(c) c.DataPropertyName))
            Assert.Equal("Start time (ms)", grid.Columns(0).HeaderText)

            ' The Control page is selected: its controls show, the other pages' do not.
            Assert.True(form.Controls.Find("SimpleButton1", True).Single.Visible)
            ' The BPM grid sits on another tab page, so it stays hidden until that page is
            ' selected.
            Assert.False(grid.Visible)
            Assert.False(form.Controls.Find("ComboBoxEdit1", True).Single.Visible)
        End Using
    End Sub

    ''' <summary>The BPM list on the Video / Audio page, as the user sees it.</summary>
    Private Shared Function BpmGrid(form As Form1) As DevExpress.XtraGrid.GridControl
        Dim layout = DirectCast(form.Controls.Find("LayoutControl1", True).Single, DevExpress.XtraLayout.LayoutControl)
        Dim tabs = DirectCast(layout.Root.Items(0), DevExpress.XtraLayout.TabbedControlGroup)
        ' Selecting the page makes its controls visible, the grid among them, so its cells can be
        ' edited.
        tabs.SelectedTabPage = tabs.TabPages.Cast(Of DevExpress.XtraLayout.LayoutControlGroup).Single(Function(p) p.Text = "Video / Audio")
        Return DirectCast(form.Controls.Find("GridControl1", True).Single, DevExpress.XtraGrid.GridControl)
    End Function

    ''' <summary>Types text into a cell's editor; the next cell typed into, or made current, commits it.</summary>
    Private Shared Sub TypeInto(grid As DataGridView, row As Integer, column As Integer, text As String)
        grid.CurrentCell = grid.Rows(row).Cells(column)
        grid.BeginEdit(True)
        grid.EditingControl.Text = text
        ' DoEvents lets the grid handle the typed text before the next step.
        Application.DoEvents()
    End Sub

    ''' <summary>Types a row's start time and BPM, then moves on to the row below.</summary>
    Private Shared Sub EnterRow(grid As DataGridView, row As Integer, startTime As String, bpm As String)
        TypeInto(grid, row, 0, startTime)
        TypeInto(grid, row, 1, bpm)
        ' Leaving the row commits it to the binding source; row + 1 is the new-row line the grid
        ' keeps at the bottom.
        grid.CurrentCell = grid.Rows(row + 1).Cells(0)
        Application.DoEvents()
    End Sub

    Private Shared Function Shown(grid As DataGridView) As String()
        ' The new-row line is left out because it holds no entry.
        Return grid.Rows.Cast(Of DataGridViewRow).Where(Function(r) Not r.IsNewRow).Select(Function(r) CStr(r.Cells(0).Value) & "/" & CStr(r.Cells(1).Value)).ToArray
    End Function

    <Fact>
    Public Sub BpmRowsTypedIntoTheListReachTheBindingSourceSorted()
        Using form As New Form1()
            form.Show()
            Dim grid = BpmGrid(form)
            EnterRow(grid, 0, "3000", "90")
            EnterRow(grid, 1, "1500", "120")

            Dim settings = DirectCast(grid.DataSource, BindingSource).Cast(Of Form1.BPMSetting).ToList
            ' The binding source keeps the order of entry, 3000 before 1500.
            Assert.Equal({"3000/90", "1500/120"}, settings.Select(Function(s) s.StartTime & "/" & s.BPM))
            ' The grid shows the same rows sorted by start time.
            Assert.Equal({"1500/120", "3000/90"}, Shown(grid))
        End Using
    End Sub

    <Fact>
    Public Sub EditorsRefuseWhatTheirLimitsAndMasksForbid()
        Using form As New Form1()
            form.Show()
            Dim grid = BpmGrid(form)
            EnterRow(grid, 0, "3000", "500")
            Dim setting = DirectCast(grid.DataSource, BindingSource).Cast(Of Form1.BPMSetting).Single
            ' A BPM of 500 is stored as 400, so a value above the limit is clamped rather than
            ' refused.
            Assert.Equal(400, setting.BPM)
            Assert.Equal({"3000/400"}, Shown(grid))

            ' Letters in a number cell are reported; the row keeps its value.
            Assert.Equal(1, LayoutTests.CountingMessageBoxes(Sub()
                                                                 TypeInto(grid, 0, 0, "abc")
                                                                 grid.EndEdit()
                                                             End Sub))
            ' CancelEdit drops the refused text, so the cell shows the stored 3000 again.
            grid.CancelEdit()
            Assert.Equal(3000, setting.StartTime)
            Assert.Equal({"3000/400"}, Shown(grid))
        End Using

        ' The num-pad's Numeric field takes only a number: no letters, one separator.
        Using pad As New Teldato.Utils.dlg_NumPad()
            pad.Show()
            Dim edit = DirectCast(pad.Controls.Find("TextEdit1", True).Single, TextBox)
            ' OnKeyPress is protected, so reflection calls it to run the field's key filter as
            ' typing would.
            Dim onKeyPress = GetType(Control).GetMethod("OnKeyPress", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
            ' The separator is read from the current culture, so the test holds whatever the
            ' machine's setting is.
            Dim separator = Globalization.CultureInfo.CurrentCulture.NumberFormat.NumberDecimalSeparator
            For Each key In ("-1a" & separator & "b" & separator & "2")
                Dim press As New KeyPressEventArgs(key)
                onKeyPress.Invoke(edit, {press})
                ' A key left unhandled is inserted as typing would insert it; handled keys are
                ' dropped.
                If Not press.Handled Then edit.SelectedText = key
            Next
            ' From "-1a", separator, "b", separator, "2", both letters are refused and so is the
            ' second separator, leaving "-1", one separator and "2".
            Assert.Equal("-1" & separator & "2", pad.Eingabe)
        End Using
    End Sub

End Class
