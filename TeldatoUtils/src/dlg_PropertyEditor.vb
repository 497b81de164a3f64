Imports DevExpress.XtraVerticalGrid.Events
Public Class dlg_PropertyEditor

    Public Sub New(ByVal _Property As Object)
        MyBase.New()

        ' Dieser Aufruf ist für den Designer erforderlich.
        Me.InitializeComponent()
        ' Fügen Sie Initialisierungen nach dem InitializeComponent()-Aufruf hinzu.

        PropertyGridControl1.SelectedObject = _Property
        
    End Sub
    Public Sub New(ByVal propertyStore As List(Of ComponentModel.PropertyDescriptor))
        MyBase.New()

        ' Dieser Aufruf ist für den Designer erforderlich.
        Me.InitializeComponent()
        ' Fügen Sie Initialisierungen nach dem InitializeComponent()-Aufruf hinzu.

        PropertyGridControl1.SelectedObject = propertyStore

    End Sub

    Private Sub propertyGridControl1_CustomPropertyDescriptors(sender As Object, e As CustomPropertyDescriptorsEventArgs) Handles PropertyGridControl1.CustomPropertyDescriptors
        ' This is an exact type match, so subclasses of the list keep their normal properties. For
        ' a plain list, the grid shows the descriptors it holds as rows instead of the list's own
        ' members.
        If e.Source.GetType Is GetType(List(Of ComponentModel.PropertyDescriptor)) Then
            Dim pdc As New ComponentModel.PropertyDescriptorCollection(Nothing)
            For Each pd As ComponentModel.PropertyDescriptor In e.Source
                pdc.Add(pd)
            Next
            e.Properties = pdc
        End If
    End Sub
End Class
