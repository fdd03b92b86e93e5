Partial Class Trig4_form
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs when keyboard or focus cues change; the empty body leaves the default cue drawing in
    ''' place.
    ''' </summary>
    Private Sub Trig4_form_ChangeUICues(ByVal sender As Object, ByVal e As System.Windows.Forms.UICuesEventArgs) Handles Me.ChangeUICues

    End Sub

    ''' <summary>
    ''' Layout fires on every resize or control change, so any code added here runs often.
    ''' </summary>
    Private Sub Trig4_form_Layout(ByVal sender As Object, ByVal e As System.Windows.Forms.LayoutEventArgs) Handles Me.Layout

    End Sub

    ''' <summary>
    ''' Clicking the serial port text runs only the control's own default behavior.
    ''' </summary>
    Private Sub serial_port_text_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles serial_port_text.Click

    End Sub

End Class
