''' <summary>
''' Number-pad dialog. Each ButtonClicked event from Ctrl_NumPad1 either edits the text in TextEdit1
''' or sets DialogResult, which closes the modally shown form. Callers can preset Eingabe and read
''' it back after the dialog closes. Setting Einheit shows the unit label, or hides its layout item
''' when the value is blank.
''' </summary>
Public Class dlg_NumPad

    Public Property Eingabe As String
        Get
            Return TextEdit1.EditValue
        End Get
        Set(ByVal value As String)
            TextEdit1.EditValue = value
        End Set
    End Property

    Public Property Einheit As String
        Get
            Return LabelControl_Einheit.Text
        End Get
        Set(ByVal value As String)
            ' OnlyInCustomization hides the item at runtime and shows it only while the layout is
            ' being customized.
            If String.IsNullOrWhiteSpace(value) Then
                LayoutControlItem3.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.OnlyInCustomization
            Else
                LayoutControlItem3.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
            End If
            LabelControl_Einheit.Text = value
        End Set
    End Property

    Private Sub Ctrl_NumPad1_ButtonClicked(sender As Object, e As ctrl_NumPad.ButtonClickedEventArgs) Handles Ctrl_NumPad1.ButtonClicked
        Select Case e.ButtonType
            Case ctrl_NumPad.ButtonType.ValueButton
                ' Digits are appended as text, so "12" followed by "3" gives "123".
                TextEdit1.EditValue &= e.ButtonValue
            Case ctrl_NumPad.ButtonType.Delete
                Dim CurrentText As String = TextEdit1.EditValue
                ' Whitespace-only text counts as empty here, so Delete on an empty box cancels the
                ' dialog instead of deleting.
                If Not String.IsNullOrWhiteSpace(CurrentText) Then
                    ' Removes the last character, so "123" becomes "12".
                    TextEdit1.EditValue = CurrentText.Remove(CurrentText.Length - 1, 1)
                Else
                    Me.DialogResult = Windows.Forms.DialogResult.Cancel
                End If

            Case ctrl_NumPad.ButtonType.OK
                Me.DialogResult = Windows.Forms.DialogResult.OK
            Case ctrl_NumPad.ButtonType.Cancel
                Me.DialogResult = Windows.Forms.DialogResult.Cancel
            Case ctrl_NumPad.ButtonType.Minus
                Dim CurrentText As String = TextEdit1.EditValue

                ' Minus toggles a leading sign: "" becomes "-", "-5" becomes "5", and "5" becomes
                ' "-5".
                If String.IsNullOrWhiteSpace(CurrentText) Then
                    TextEdit1.EditValue = "-"
                ElseIf CurrentText.StartsWith("-") Then
                    TextEdit1.EditValue = CurrentText.Remove(0, 1)
                Else
                    TextEdit1.EditValue = "-" & CurrentText
                End If
        End Select
    End Sub

    ''' <summary>
    ''' The box starts as an empty string, so Eingabe reads "" until a button appends to it.
    ''' </summary>
    Public Sub New()

        ' Dieser Aufruf ist für den Designer erforderlich.
        InitializeComponent()

        ' Fügen Sie Initialisierungen nach dem InitializeComponent()-Aufruf hinzu.
        TextEdit1.EditValue = ""
    End Sub

    
End Class
