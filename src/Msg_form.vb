''' <summary>
''' Modeless message window: shows message(1) and message(2) as they are each time it is shown.
''' </summary>
Public Class Msg_form

    Private Sub Msg_form_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.VisibleChanged, MyBase.Activated
        message_label1.Text = message(1)
        message_label2.Text = message(2)
    End Sub

    Private Sub OK_button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_button.Click
        Me.Close()
    End Sub
End Class
