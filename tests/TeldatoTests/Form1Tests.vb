Imports Teldato.MIDI

Public Class Form1Tests

    <Fact>
    Public Sub Form1ShowsBpmGridAndFirstTabPage()
        Using form As New Form1()
            form.Show()
            Application.DoEvents()
            Dim grid = DirectCast(form.Controls.Find("GridControl1", True).Single, DevExpress.XtraGrid.GridControl)
            Assert.Same(GetType(Form1.BPMSetting), DirectCast(grid.DataSource, BindingSource).DataSource)
            Assert.Equal({"StartTime", "BPM"}, grid.Columns.Cast(Of DataGridViewColumn).Select(Function(c) c.DataPropertyName))
            Assert.Equal("Start time (ms)", grid.Columns(0).HeaderText)

            ' The Control page is selected: its controls show, the other pages' do not.
            Assert.True(form.Controls.Find("SimpleButton1", True).Single.Visible)
            Assert.False(grid.Visible)
            Assert.False(form.Controls.Find("ComboBoxEdit1", True).Single.Visible)
        End Using
    End Sub

End Class
