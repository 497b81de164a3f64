''' <summary>
''' Turns clicks on a keypad of buttons into one ButtonClicked event, passing the control itself as
''' sender. Digit buttons send their digit as a string in ButtonValue and keep the default
''' ButtonType of ValueButton. Delete, OK and Minus buttons set only ButtonType, so listeners must
''' check ButtonType before they read ButtonValue. The OK button's caption can be set from outside
''' through ButtonOKCaption.
''' </summary>
Public Class ctrl_NumPad

    ''' <summary>
    ''' Subscribers get one event for every key and tell keys apart by the event args, not by the
    ''' sender, which is always this control.
    ''' </summary>
    Public Event ButtonClicked(ByVal sender As Object, ByVal e As ButtonClickedEventArgs)
    Public Class ButtonClickedEventArgs
        Inherits EventArgs
        Public Property ButtonValue As String
        ''' <summary>
        ''' Defaults to ValueButton so digit handlers only need to set ButtonValue. Handlers that
        ''' set ButtonType leave ButtonValue as Nothing.
        ''' </summary>
        Public Property ButtonType As ButtonType = ButtonType.ValueButton
    End Class
    Public Enum ButtonType
        ValueButton
        Cancel
        Delete
        OK
        Minus
    End Enum

    ''' <summary>
    ''' Reads and writes the text of SimpleButton12, the same button whose click raises OK, so
    ''' changing this renames the OK key.
    ''' </summary>
    Public Property ButtonOKCaption As String
        Get
            Return SimpleButton12.Text
        End Get
        Set(value As String)
            SimpleButton12.Text = value
        End Set
    End Property

    Private Sub SimpleButton1_Click(sender As System.Object, e As System.EventArgs) Handles SimpleButton1.Click
        RaiseEvent ButtonClicked(Me, New ButtonClickedEventArgs With {.ButtonValue = "1"})
    End Sub

    Private Sub SimpleButton2_Click(sender As System.Object, e As System.EventArgs) Handles SimpleButton2.Click
        RaiseEvent ButtonClicked(Me, New ButtonClickedEventArgs With {.ButtonValue = "2"})
    End Sub

    Private Sub SimpleButton3_Click(sender As System.Object, e As System.EventArgs) Handles SimpleButton3.Click
        RaiseEvent ButtonClicked(Me, New ButtonClickedEventArgs With {.ButtonValue = "3"})
    End Sub

    Private Sub SimpleButton4_Click(sender As System.Object, e As System.EventArgs) Handles SimpleButton4.Click
        RaiseEvent ButtonClicked(Me, New ButtonClickedEventArgs With {.ButtonValue = "4"})
    End Sub

    Private Sub SimpleButton5_Click(sender As System.Object, e As System.EventArgs) Handles SimpleButton5.Click
        RaiseEvent ButtonClicked(Me, New ButtonClickedEventArgs With {.ButtonValue = "5"})
    End Sub

    Private Sub SimpleButton6_Click(sender As System.Object, e As System.EventArgs) Handles SimpleButton6.Click
        RaiseEvent ButtonClicked(Me, New ButtonClickedEventArgs With {.ButtonValue = "6"})
    End Sub

    Private Sub SimpleButton7_Click(sender As System.Object, e As System.EventArgs) Handles SimpleButton7.Click
        RaiseEvent ButtonClicked(Me, New ButtonClickedEventArgs With {.ButtonValue = "7"})
    End Sub

    Private Sub SimpleButton8_Click(sender As System.Object, e As System.EventArgs) Handles SimpleButton8.Click
        RaiseEvent ButtonClicked(Me, New ButtonClickedEventArgs With {.ButtonValue = "8"})
    End Sub

    Private Sub SimpleButton9_Click(sender As System.Object, e As System.EventArgs) Handles SimpleButton9.Click
        RaiseEvent ButtonClicked(Me, New ButtonClickedEventArgs With {.ButtonValue = "9"})
    End Sub

    ''' <summary>
    ''' SimpleButton10 is the zero key, so it sends "0" and not "10".
    ''' </summary>
    Private Sub SimpleButton10_Click(sender As System.Object, e As System.EventArgs) Handles SimpleButton10.Click
        RaiseEvent ButtonClicked(Me, New ButtonClickedEventArgs With {.ButtonValue = "0"})
    End Sub

    Private Sub SimpleButton11_Click(sender As System.Object, e As System.EventArgs) Handles SimpleButton11.Click
        ' Action keys carry no value, so ButtonValue stays Nothing here.
        RaiseEvent ButtonClicked(Me, New ButtonClickedEventArgs With {.ButtonType = ButtonType.Delete})
    End Sub
    Private Sub SimpleButton12_Click(sender As System.Object, e As System.EventArgs) Handles SimpleButton12.Click
        RaiseEvent ButtonClicked(Me, New ButtonClickedEventArgs With {.ButtonType = ButtonType.OK})
    End Sub
    Private Sub SimpleButton13_Click(sender As System.Object, e As System.EventArgs) Handles SimpleButton13.Click
        ' Minus is sent as a button type and not as a "-" value, so listeners must handle the sign
        ' themselves.
        RaiseEvent ButtonClicked(Me, New ButtonClickedEventArgs With {.ButtonType = ButtonType.Minus})
    End Sub
End Class
