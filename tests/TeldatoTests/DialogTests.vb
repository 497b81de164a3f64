Imports System.ComponentModel
Imports DevExpress.XtraBars.Ribbon
Imports Teldato.Utils

Public Class DialogTests

    ''' <summary>
    ''' Passing True searches every nested control; Single fails the test when the name is missing
    ''' or found twice.
    ''' </summary>
    Private Shared Function Find(Of T As Control)(parent As Control, name As String) As T
        Return DirectCast(parent.Controls.Find(name, True).Single, T)
    End Function

    <Fact>
    Public Sub NumPadEditsTheInputAndCloses()
        Using pad As New dlg_NumPad()
            pad.Show()
            Dim press = Sub(button As String) Find(Of Button)(pad, button).PerformClick()
            press("SimpleButton1")
            ' From the expected input, button 1 enters "1" and button 10 appends "0".
            press("SimpleButton10")
            Assert.Equal("10", pad.Eingabe)
            ' Button 13 toggles a leading minus, and the second press below removes it again.
            press("SimpleButton13")
            Assert.Equal("-10", pad.Eingabe)
            press("SimpleButton13")
            ' Button 11 drops the last character, so "10" becomes "1".
            press("SimpleButton11")
            Assert.Equal("1", pad.Eingabe)
            ' This press empties the input and leaves the dialog open; the next one, on an empty
            ' input, cancels it.
            press("SimpleButton11")
            Assert.Equal(DialogResult.None, pad.DialogResult)
            press("SimpleButton11")
            Assert.Equal(DialogResult.Cancel, pad.DialogResult)
            ' Button 12 closes with OK.
            press("SimpleButton12")
            Assert.Equal(DialogResult.OK, pad.DialogResult)
        End Using
    End Sub

    <Fact>
    Public Sub NumPadShowsItsUnitAndOkCaption()
        Using pad As New dlg_NumPad()
            pad.Show()
            pad.Einheit = "kg"
            Dim unit = Find(Of Label)(pad, "LabelControl_Einheit")
            Assert.Equal("kg", pad.Einheit)
            Assert.True(unit.Visible)
            ' Whitespace alone counts as no unit and hides the label.
            pad.Einheit = " "
            Assert.False(unit.Visible)

            Dim numPad = Find(Of ctrl_NumPad)(pad, "Ctrl_NumPad1")
            ' The caption set on the inner num-pad control lands on its OK button, button 12.
            numPad.ButtonOKCaption = "Fertig"
            Assert.Equal("Fertig", Find(Of Button)(numPad, "SimpleButton12").Text)
        End Using
    End Sub

    Public Class Motor
        Public Property Speed As Integer = 5
        Public Property Name As String = "M1"
    End Class

    <Fact>
    Public Sub PropertyEditorShowsAndEditsCustomDescriptors()
        Dim motor As New Motor
        ' Each descriptor wraps one property of motor under a shown name and a category; here
        ' Speed is shown as Geschwindigkeit under Antrieb.
        Dim rows As New List(Of PropertyDescriptor) From {
            New CustomPropertyDescriptor(motor, "Geschwindigkeit", "Speed", "Antrieb"),
            New CustomPropertyDescriptor(motor, "Bezeichnung", "Name", "Allgemein")}
        Using editor As New dlg_PropertyEditor(rows)
            editor.Show()
            Application.DoEvents()
            Dim grid = Find(Of PropertyGrid)(editor, "PropertyGridControl1")
            Dim root = grid.SelectedGridItem
            ' Climbing from the selected row to the root reaches every category, whichever row the
            ' grid happened to select.
            Do While root.Parent IsNot Nothing
                root = root.Parent
            Loop
            Dim shown = root.GridItems.Cast(Of GridItem).SelectMany(Function(category) category.GridItems.Cast(Of GridItem).Select(Function(row) category.Label & "/" & row.Label))
            ' Sorting before comparing means the order in which the categories appear does not
            ' matter.
            Assert.Equal({"Allgemein/Bezeichnung", "Antrieb/Geschwindigkeit"}, shown.OrderBy(Function(s) s))

            Dim speedRow = root.GridItems.Cast(Of GridItem).SelectMany(Function(c) c.GridItems.Cast(Of GridItem)).Single(Function(r) r.Label = "Geschwindigkeit")
            Assert.Equal(5, speedRow.Value)
            ' A value written through the row's descriptor must reach the wrapped Motor instance
            ' itself.
            speedRow.PropertyDescriptor.SetValue(grid.SelectedObject, 12)
            Assert.Equal(12, motor.Speed)
        End Using

        ' Given the Motor object directly, the test expects Name as the grid's selected row.
        Using editor As New dlg_PropertyEditor(motor)
            editor.Show()
            Dim grid = Find(Of PropertyGrid)(editor, "PropertyGridControl1")
            Assert.Equal("Name", grid.SelectedGridItem.Label)
        End Using
    End Sub

    <Fact>
    Public Sub DebugWindowShowsTraceLinesWhileOpen()
        ' The listener count is taken before opening, to check that the window removes what it
        ' adds.
        Dim listeners = Trace.Listeners.Count
        Dim window As New frm_Debug()
        window.Show()
        Debugging.WriteLine("Hallo Debug")
        ' DoEvents lets the window process queued updates so the line has reached the text box.
        Application.DoEvents()
        Assert.Contains("Hallo Debug", Find(Of TextBox)(window, "TextBox1").Text)
        window.Close()
        ' Closing the window turns debugging off and leaves the listener list as it was.
        Assert.False(Debugging.DebuggingEnabled)
        Assert.Equal(listeners, Trace.Listeners.Count)
    End Sub

    <Fact>
    Public Sub SetFocusedRibbonSelectsThePageOfTheRibbonForm()
        Using main As New RibbonForm With {.IsMdiContainer = True, .Ribbon = New RibbonControl}
            Dim start As New RibbonPage With {.Text = "Start"}
            Dim report As New RibbonPage With {.Text = "Report"}
            main.Ribbon.TabPages.AddRange({start, report})
            main.Controls.Add(main.Ribbon)
            main.Show()
            RibbonHelper.SetFocusedRibbon(main, report)
            Assert.Same(report, main.Ribbon.SelectedPage)

            Dim child As New Form With {.MdiParent = main}
            child.Show()
            ' For an MDI child, the page is selected on the parent form's ribbon.
            RibbonHelper.SetFocusedRibbon(child, start)
            Assert.Same(start, main.Ribbon.SelectedPage)
        End Using
    End Sub

End Class
