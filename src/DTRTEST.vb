' Gives a test panel for the DTR line of the serial port Comm12 held by Trig4_form. A timer drives
' DTR high and back low on each tick, at a period the user enters in milliseconds. Button1 starts
' and stops this pulsing and shows the period controls only while it runs. DTR_LINE toggles the
' line by hand, the status label reports its level, and closing the form drops DTR low.
Imports System.Threading

Public Class DTRTEST

    Private Sub DTR_line_timer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DTR_line_timer.Tick

        ' Returns early so that a tick handled after the timer was switched off sends no pulse.
        If Not DTR_line_timer.Enabled Then Exit Sub
        Trig4_form.Comm12.DTREnable = True
        ' The sleep blocks the UI thread, so the pulse lasts at least one millisecond.
        Thread.Sleep(1)  'wait 1 millisecond

        Trig4_form.Comm12.DTREnable = False  ' close channel
    End Sub

    Private Sub time_period_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles time_period.Click
        Dim entry As String = InputBox("Enter the trigger period to test DTR triggering", "DTR PERIOD SET", time_period.Text)
        If Not IsNumeric(entry) Then Exit Sub
        ' Bounds the value before CInt so the conversion cannot overflow: "250" gives a 250 ms
        ' period, and "0.5" is rejected.
        If Val(entry) < 1 OrElse Val(entry) > Integer.MaxValue Then Exit Sub
        resultmbox = CInt(entry)
        If resultmbox > 0 Then
            DTR_line_timer.Interval = resultmbox
            ' Str puts a leading space before a positive number, so 250 shows as " 250".
            time_period.Text = Str(resultmbox)
        End If
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If DTR_line_timer.Enabled Then
            time_period.Visible = False
            periodlabel.Visible = False
            DTR_line_timer.Enabled = False

        Else
            time_period.Visible = True
            DTR_line_timer.Enabled = True
            periodlabel.Visible = True

        End If
    End Sub

    Private Sub DTRTEST_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        ' With the port closed the label keeps its earlier text.
        If Not Trig4_form.Comm12.PortOpen Then Exit Sub
        If Trig4_form.Comm12.DTREnable Then
            Dtr_status.Text = "DTR is High +6v ENABLED  "
        Else
            Dtr_status.Text = "DTR is Low -6v NOT ENABLED "
        End If
    End Sub

    Private Sub DTR_LINE_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DTR_LINE.Click
        If Not Trig4_form.Comm12.PortOpen Then Exit Sub
        If Trig4_form.Comm12.DTREnable Then
            Trig4_form.Comm12.DTREnable = False
        Else
            Trig4_form.Comm12.DTREnable = True
        End If
        If Trig4_form.Comm12.DTREnable Then
            Dtr_status.Text = "DTR is High +6v ENABLED  "
        Else
            Dtr_status.Text = "DTR is Low -6v NOT ENABLED "
        End If
    End Sub

    Private Sub DTRTEST_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        ' to ensure cannot return from this form without closing dtr line
        If Not Trig4_form.Comm12.PortOpen Then Exit Sub
        Trig4_form.Comm12.DTREnable = False
    End Sub


    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles close_dtr_button.Click
        Me.Close()
    End Sub

    Private Sub DTRTEST_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub
End Class
