Option Compare Text

Partial Public Class Settings

#Region "Form Controls"
    ''' <summary>
    ''' Saves the layout of a control that has one of its own under the form's name, then goes on
    ''' into its child controls, so that a grid inside a panel or a layout control is saved too.
    ''' </summary>
    Private Shared Sub SaveLayout_Ctrl(Ctrl As Control, form As Form)
        If TypeOf Ctrl Is DevExpress.XtraGrid.GridControl Then
            DevExpress_SaveLayout(form.Name, CType(Ctrl, DevExpress.XtraGrid.GridControl))
        ElseIf TypeOf Ctrl Is DevExpress.XtraLayout.LayoutControl Then
            DevExpress_SaveLayout(form.Name, CType(Ctrl, DevExpress.XtraLayout.LayoutControl))
        ElseIf TypeOf Ctrl Is DevExpress.XtraEditors.TileControl Then
            DevExpress_SaveLayout(form.Name, CType(Ctrl, DevExpress.XtraEditors.TileControl))
        ElseIf TypeOf Ctrl Is DevExpress.XtraNavBar.NavBarControl Then
            DevExpress_SaveLayout(form.Name, CType(Ctrl, DevExpress.XtraNavBar.NavBarControl))
        End If

        For Each Child As Control In Ctrl.Controls
            SaveLayout_Ctrl(Child, form)
        Next
    End Sub

    ''' <summary>
    ''' Restores what SaveLayout_Ctrl saved, for the control and then its child controls.
    ''' </summary>
    Private Shared Sub RestoreLayout_Ctrl(Ctrl As Control, form As Form)
        If TypeOf Ctrl Is DevExpress.XtraGrid.GridControl Then
            DevExpress_RestoreLayout(form.Name, CType(Ctrl, DevExpress.XtraGrid.GridControl))
        ElseIf TypeOf Ctrl Is DevExpress.XtraLayout.LayoutControl Then
            DevExpress_RestoreLayout(form.Name, CType(Ctrl, DevExpress.XtraLayout.LayoutControl))
        ElseIf TypeOf Ctrl Is DevExpress.XtraEditors.TileControl Then
            DevExpress_RestoreLayout(form.Name, CType(Ctrl, DevExpress.XtraEditors.TileControl))
        ElseIf TypeOf Ctrl Is DevExpress.XtraNavBar.NavBarControl Then
            DevExpress_RestoreLayout(form.Name, CType(Ctrl, DevExpress.XtraNavBar.NavBarControl))
        End If

        For Each Child As Control In Ctrl.Controls
            RestoreLayout_Ctrl(Child, form)
        Next
    End Sub
#End Region

End Class
