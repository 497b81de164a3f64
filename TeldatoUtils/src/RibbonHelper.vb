' Selects a ribbon page on the form's own ribbon, or on its MDI parent's ribbon when the form is
' an MDI child, and does nothing when no form results.
Option Compare Text
Imports DevExpress.XtraBars.Ribbon

Public Class RibbonHelper
    Public Shared Sub SetFocusedRibbon(Form As System.Windows.Forms.Form, RibbonPage As RibbonPage)
        Dim targetForm As RibbonForm
        If Form.MdiParent Is Nothing Then
            targetForm = Form
        Else
            targetForm = Form.MdiParent
        End If

        If targetForm Is Nothing Then Exit Sub
        targetForm.Ribbon.SelectedPage = RibbonPage
    End Sub
End Class
