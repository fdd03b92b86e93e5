''' <summary>
''' Shows the set-up of channel this_trig from the unit_* arrays, read again each time it is shown.
''' Nothing is printed on paper.
''' </summary>
Public Class printfrm

    ''' <summary>
    ''' Any bit shared by bits and mask gives "On"; for example bits 5 and mask 4 leave 4, so "On",
    ''' while mask 2 leaves 0, so "Off".
    ''' </summary>
    Private Shared Function OnOff(ByVal bits As Integer, ByVal mask As Integer) As String
        If bits And mask Then Return "On"
        Return "Off"
    End Function

    ''' <summary>
    ''' Runs on both VisibleChanged and Activated, so the text is rebuilt from this_trig each time
    ''' the form appears or regains focus; a channel change made elsewhere shows up on the next
    ''' activation.
    ''' </summary>
    Private Sub printfrm_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.VisibleChanged, MyBase.Activated
        Dim ch As Integer = this_trig
        Dim lines As String = ""
        channel_label.Text = "Channel " & Format(ch) & "   " & unit_ident(ch)
        ' A sonar channel shows the single shared sonar_range instead of its own fire time.
        If sonar_use(ch) Then
            lines = lines & "Sonar range" & vbTab & Format(sonar_range) & " Mtrs" & vbLf
        Else
            lines = lines & "Fire time" & vbTab & Format(unit_Timer1(ch)) & " mS" & vbLf
        End If
        ' When the ALL_SPLIT bit is set, unit_pdelay is not shown at all.
        If unit_stat(ch) And ALL_SPLIT Then
            lines = lines & "Print delay" & vbTab & "off" & vbLf
        Else
            lines = lines & "Print delay" & vbTab & Format(unit_pdelay(ch)) & " mS" & vbLf
        End If
        lines = lines & "Early start" & vbTab & Format(unit_EarlySt(ch)) & vbLf
        lines = lines & "Pulse width" & vbTab & Format(unit_PulseW(ch)) & vbLf
        lines = lines & "Pull rate" & vbTab & Format(unit_PullRate(ch)) & vbLf
        lines = lines & "Standby" & vbTab & Format(unit_Stdby(ch)) & vbLf
        ' The flag lines test bits of unit_stat here and of Unit_Opmode1 for the last two.
        lines = lines & "Run" & vbTab & OnOff(unit_stat(ch), RUN_STOP) & vbLf
        lines = lines & "Standby on" & vbTab & OnOff(unit_stat(ch), STDBY) & vbLf
        lines = lines & "External" & vbTab & OnOff(unit_stat(ch), EXT_INT) & vbLf
        lines = lines & "Inhibit" & vbTab & OnOff(unit_stat(ch), IHBT_ONOFF) & vbLf
        lines = lines & "Ext count" & vbTab & Format(unit_Extcount(ch)) & vbLf
        lines = lines & "Fixed rate" & vbTab & Format(Unit_Fixed_Rate(ch)) & vbLf
        lines = lines & "Fixed count" & vbTab & Format(Unit_FixedCount(ch)) & vbLf
        lines = lines & "Fixed fire" & vbTab & OnOff(Unit_Opmode1(ch), FIXED_FIRE) & vbLf
        ' The last line has no vbLf, so the label ends without a blank line.
        lines = lines & "Toggle" & vbTab & OnOff(Unit_Opmode1(ch), TOGGLE)
        setup_label.Text = lines
    End Sub

    Private Sub Close_button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Close_button.Click
        Me.Close()
    End Sub
End Class
