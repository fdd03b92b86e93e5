Partial Public Class Setup_Form
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Asks for a sonar range in millimetres for channel xtx and clamps it to 50..600. It then
    ''' writes it to that channel's timer value, its setup box and the main form. sonar_range is one
    ''' shared value, so the prompt for any channel starts from the range last entered on any
    ''' channel.
    ''' </summary>
    Private Sub do_sonar_Setup(ByVal xtx As Byte)


        Dim x As String = InputBox("Enter the new sonar range for Ch " & Format(xtx, ""), "Set New Sonar Range", Str(sonar_range))
        ' A cancelled dialog returns an empty string and Val gives 0. So cancel, zero, negative or
        ' non-numeric input leaves everything unchanged, sonar_range included.
        If Val(x) <= 0.0# Then GoTo fin
        sonar_range = Val(x)
        ' Out-of-range entries are clamped rather than rejected: 30 becomes 50 and 900 becomes
        ' 600.
        If sonar_range < 50 Then sonar_range = 50
        If sonar_range > 600 Then sonar_range = 600
        Select Case xtx

            Case 1
                ' The stored timer value is the range scaled by Mili_Meter, not the millimetre
                ' figure shown in the text box.
                unit_Timer1(xtx) = sonar_range * Mili_Meter ' calculate the correct value for mm
                time_base1.Text = Format(sonar_range, "")
                time_base1.ForeColor = Color.Red
                Trig4_form.time_value1.Text = Format(sonar_range, "")
                Send_button1.Visible = True

            Case 2
                unit_Timer1(xtx) = sonar_range * Mili_Meter ' calculate the correct value for mm
                time_base2.Text = Format(sonar_range, "")
                time_base2.ForeColor = Color.Red
                Trig4_form.time_value2.Text = Format(sonar_range, "")
                Send_button2.Visible = True

            Case 3
                unit_Timer1(xtx) = sonar_range * Mili_Meter ' calculate the correct value for mm
                time_base3.Text = Format(sonar_range, "")
                time_base3.ForeColor = Color.Red
                Trig4_form.time_value3.Text = Format(sonar_range, "")
                Send_button3.Visible = True

            Case 4
                unit_Timer1(xtx) = sonar_range * Mili_Meter ' calculate the correct value for mm
                time_base4.Text = Format(sonar_range, "")
                time_base4.ForeColor = Color.Red
                Trig4_form.time_value4.Text = Format(sonar_range, "")
                Send_button4.Visible = True

        End Select
fin:
    End Sub


    ''' <summary>
    ''' Opens the fire-rate prompt for channel 1, or the sonar-range prompt when this channel uses
    ''' sonar. For a fire rate, only the text box, colour, send button, status line and save flag
    ''' change here; unit_Timer1 keeps its old value.
    ''' </summary>
    Private Sub time_base1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles time_base1.Click
        'these flags are true when this routine is run with SETupform is loading up on th ecreen 
        ' ignore these calls
        If loading Then Exit Sub
        If changing <> 0 Then Exit Sub
        Console.WriteLine(" Timebase CLICK")
        ' Sonar channels take a range instead of a fire rate, so the fire-rate limits below never
        ' apply to them.
        If sonar_use(1) Then
            do_sonar_Setup(1)
            Exit Sub
        End If
        ' The prompt starts from the stored unit_Timer1 value, not from the text box, so a red
        ' unsent edit is not offered as the default.
        resultmbox = Val(InputBox("Enter the Fire Rate in mS for Ch1", "Change The Fire Rate for   Ch1", Str(unit_Timer1(1))))
        ' Only 25 to 16382 mS is accepted; anything else exits with no change. Cancel and
        ' non-numeric input give 0 and land here too.
        If resultmbox <= 24 Or resultmbox >= 16383 Then Exit Sub ' should not be possible to be larger than this
        time_base1.Text = Str(resultmbox)
        time_base1.ForeColor = Color.Red
        Send_button1.Visible = True
        form_status.Text = " Ch1 Fire Rate setting has changed"
        need_save1 = True
    End Sub

    Private Sub time_base2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles time_base2.Click
        'these flags are true when this routine is run with SETupform is loading up on th e creen 
        ' ignore these calls
        If loading Then Exit Sub
        If changing <> 0 Then Exit Sub
        If sonar_use(2) Then
            do_sonar_Setup(2)
            Exit Sub
        End If
        ' Same limits and cancel handling as channel 1.
        resultmbox = Val(InputBox("Enter the Fire Rate in mS for Ch2", "Change The Fire Rate for   Ch2", Str(unit_Timer1(2))))
        If resultmbox <= 24 Or resultmbox >= 16383 Then Exit Sub ' should not be possible to be larger than this

        time_base2.Text = Str(resultmbox)
        time_base2.ForeColor = Color.Red
        Send_button2.Visible = True
        form_status.Text = " Ch2 Fire Rate setting has changed"
        need_save2 = True

    End Sub

    Private Sub time_base3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles time_base3.Click
        'these flags are true when this routine is run with SETupform is loading up on the screen 
        ' ignore these calls
        If loading Then Exit Sub
        If changing <> 0 Then Exit Sub
        If sonar_use(3) Then
            do_sonar_Setup(3)
            Exit Sub
        End If
        resultmbox = Val(InputBox("Enter the Fire Rate in mS for Ch3", "Change The Fire Rate for   Ch3", Str(unit_Timer1(3))))
        If resultmbox <= 24 Or resultmbox >= 16383 Then Exit Sub ' should not be possible to be larger than this

        time_base3.Text = Str(resultmbox)
        time_base3.ForeColor = Color.Red
        Send_button3.Visible = True
        form_status.Text = " Ch3  Fire Rate setting has changed"
        need_save3 = True

    End Sub

    Private Sub time_base4_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles time_base4.Click
        'these flags are true when this routine is run with SETupform is loading up on the screen 
        ' ignore these calls
        If loading Then Exit Sub
        If changing <> 0 Then Exit Sub

        If sonar_use(4) Then
            do_sonar_Setup(4)
            Exit Sub
        End If

        resultmbox = Val(InputBox("Enter the Fire Rate in mS for Ch4", "Change The Fire Rate for   Ch4", Str(unit_Timer1(4))))
        If resultmbox <= 24 Or resultmbox >= 16383 Then Exit Sub ' should not be possible to be larger than this

        time_base4.Text = Str(resultmbox)

        time_base4.ForeColor = Color.Red
        Send_button4.Visible = True
        form_status.Text = " Ch4 Fire Rate setting has changed"
        need_save4 = True

    End Sub

    ''' <summary>
    ''' The Enter that opens the dialog sets flashing, and the next KeyUp is then swallowed. That
    ''' way the key release that closes the InputBox does not open it again. flashing is shared by
    ''' every KeyUp handler here, so the swallowed KeyUp can come from any of these fields.
    ''' </summary>
    Private Sub time_base4_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles time_base4.KeyUp
        If flashing Then
            flashing = False
            Exit Sub
        End If

        If e.KeyCode = Keys.Enter Then
            flashing = True
            time_base4_Click(Me, EventArgs.Empty)
        End If

    End Sub
    Private Sub time_base3_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles time_base3.KeyUp
        If flashing Then
            flashing = False
            Exit Sub
        End If

        If e.KeyCode = Keys.Enter Then
            flashing = True
            time_base3_Click(Me, EventArgs.Empty)
        End If

    End Sub

    Private Sub time_base1_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles time_base1.LostFocus

    End Sub

    Private Sub time_base2_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles time_base2.LostFocus

    End Sub
    Private Sub time_base3_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles time_base3.LostFocus

    End Sub
    Private Sub time_base4_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles time_base4.LostFocus

    End Sub

    Private Sub time_base2_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles time_base2.KeyUp
        If flashing Then
            flashing = False
            Exit Sub
        End If

        If e.KeyCode = Keys.Enter Then
            flashing = True
            time_base2_Click(Me, EventArgs.Empty)
        End If

    End Sub

    Private Sub time_base1_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles time_base1.KeyUp
        If flashing Then
            flashing = False
            Exit Sub
        End If

        If e.KeyCode = Keys.Enter Then
            flashing = True
            time_base1_Click(Me, EventArgs.Empty)
        End If

    End Sub

    Private Sub Print_delay1_CausesValidationChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Print_delay1.CausesValidationChanged

    End Sub

    ''' <summary>
    ''' Enter opens the print-delay prompt, with the same one-key swallow as the fire-rate fields.
    ''' </summary>
    Private Sub Print_delay1_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Print_delay1.KeyUp
        If flashing Then
            flashing = False
            Exit Sub
        End If

        If e.KeyCode = Keys.Enter Then
            flashing = True
            Print_delay1_Click(Me, EventArgs.Empty)
        End If

    End Sub

    Private Sub Print_delay2_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Print_delay2.KeyUp
        If flashing Then
            flashing = False
            Exit Sub
        End If

        If e.KeyCode = Keys.Enter Then
            flashing = True
            Print_delay2_Click(Me, EventArgs.Empty)
        End If

    End Sub
    Private Sub Print_delay3_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Print_delay3.KeyUp
        If flashing Then
            flashing = False
            Exit Sub
        End If

        If e.KeyCode = Keys.Enter Then
            flashing = True
            Print_delay3_Click(Me, EventArgs.Empty)
        End If

    End Sub

    Private Sub Print_delay4_Invalidated(ByVal sender As Object, ByVal e As System.Windows.Forms.InvalidateEventArgs) Handles Print_delay4.Invalidated

    End Sub

    Private Sub Print_delay4_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Print_delay4.KeyUp
        If flashing Then
            flashing = False
            Exit Sub
        End If

        If e.KeyCode = Keys.Enter Then
            flashing = True
            Print_delay4_Click(Me, EventArgs.Empty)
        End If

    End Sub

    ''' <summary>
    ''' Print delay for channel 1. The entry is corrected in three steps, each reading the text box
    ''' the previous step wrote, so the order matters. It is first kept below the fire rate, then
    ''' capped at 2560, then raised above the pulse width. The pulse-width step runs last, so it
    ''' takes precedence over the other two.
    ''' </summary>
    Private Sub Print_delay1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Print_delay1.Click
        'these flags are true when this routine is run with SETupform is loading up on th ecreen 
        ' ignore these calls
        If changing <> 0 Then Exit Sub
        If firstload Then Exit Sub

        ' The default comes from the stored unit_pdelay value, not the text box.
        resultmbox = Val(InputBox("Enter the Print Delay in mS for Ch1", "Change The Print Delay for   Ch1", Str(unit_pdelay(1))))
        If resultmbox <= 0 Then Exit Sub ' Exit if zero, this is used as a "RETURN key pressed "
        Print_delay1.Text = Str(resultmbox)
        ' Example: fire rate 100 and entry 150 gives 98. The margin of 2 keeps the delay strictly
        ' under the fire rate.
        If Val(Print_delay1.Text) > Val(time_base1.Text) Then Print_delay1.Text = Format(Val(time_base1.Text) - 2, "")
        ' Example: fire rate 5000 and entry 3000 gives 2560.
        If Val(Print_delay1.Text) > 2560 Then Print_delay1.Text = "2560"

        ' Example: pulse width 10 and entry 5 gives 11, one more than the pulse width.
        If Val(Print_delay1.Text) < Val(Pulse_wdith1.Text) Then Print_delay1.Text = Format(Val(Pulse_wdith1.Text) + 1, "")

        Print_delay1.ForeColor = Color.Red
        Send_button1.Visible = True
        form_status.Text = " Ch1 Print Delay setting has changed"
        need_save1 = True
    End Sub
    ''' <summary>
    ''' Same three corrections, in the same order, as channel 1.
    ''' </summary>
    Private Sub Print_delay2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Print_delay2.Click
        'these flags are true when this routine is run with SETupform is loading up on the screen 
        ' ignore these calls
        If changing <> 0 Then Exit Sub
        If firstload Then Exit Sub
        resultmbox = Val(InputBox("Enter the Print Delay in mS for Ch2", "Change The Print Delay for   Ch2", Str(unit_pdelay(2))))

        If resultmbox <= 0 Then Exit Sub ' Exit if zero, this is used as a "RETURN key pressed " 
        Print_delay2.Text = Str(resultmbox)
        ' Example: fire rate 100 and entry 150 gives 98.
        If Val(Print_delay2.Text) > Val(time_base2.Text) Then Print_delay2.Text = Format(Val(time_base2.Text) - 2, "")
        If Val(Print_delay2.Text) > 2560 Then Print_delay2.Text = "2560"
        If Val(Print_delay2.Text) < Val(Pulse_wdith2.Text) Then Print_delay2.Text = Format(Val(Pulse_wdith2.Text) + 1, "")
        Print_delay2.ForeColor = Color.Red
        Send_button2.Visible = True
        form_status.Text = " Ch2 Print Delay setting has changed"
        need_save2 = True
    End Sub

    ''' <summary>
    ''' Same three corrections, in the same order, as channel 1.
    ''' </summary>
    Private Sub Print_delay3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Print_delay3.Click
        'these flags are true when this routine is run with SETupform is loading up on the screen 
        ' ignore these calls
        If changing <> 0 Then Exit Sub
        If firstload Then Exit Sub
        resultmbox = Val(InputBox("Enter the Print Delay in mS for Ch3", "Change The Print Delay for   Ch3", Str(unit_pdelay(3))))

        If resultmbox <= 0 Then Exit Sub ' Exit if zero, this is used as a "RETURN key pressed " 
        Print_delay3.Text = Str(resultmbox)
        If Val(Print_delay3.Text) > Val(time_base3.Text) Then Print_delay3.Text = Format(Val(time_base3.Text) - 2, "")
        If Val(Print_delay3.Text) > 2560 Then Print_delay3.Text = "2560"
        If Val(Print_delay3.Text) < Val(Pulse_wdith3.Text) Then Print_delay3.Text = Format(Val(Pulse_wdith3.Text) + 1, "")
        Print_delay3.ForeColor = Color.Red
        Send_button3.Visible = True
        form_status.Text = " Ch3 Print Delay setting has changed"
        need_save3 = True
    End Sub
    ''' <summary>
    ''' Same three corrections, in the same order, as channel 1.
    ''' </summary>
    Private Sub Print_delay4_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Print_delay4.Click
        'these flags are true when this routine is run with SETupform is loading up on the screen 
        ' ignore these calls
        If changing <> 0 Then Exit Sub
        If firstload Then Exit Sub
        resultmbox = Val(InputBox("Enter the Print Delay in mS for Ch4", "Change The Print Delay for   Ch4", Str(unit_pdelay(4))))

        If resultmbox <= 0 Then Exit Sub ' Exit if zero, this is used as a "RETURN key pressed " 
        Print_delay4.Text = Str(resultmbox)
        If Val(Print_delay4.Text) > Val(time_base4.Text) Then Print_delay4.Text = Format(Val(time_base4.Text) - 2, "")
        If Val(Print_delay4.Text) > 2560 Then Print_delay4.Text = "2560"
        If Val(Print_delay4.Text) < Val(Pulse_wdith4.Text) Then Print_delay4.Text = Format(Val(Pulse_wdith4.Text) + 1, "")
        Print_delay4.ForeColor = Color.Red
        Send_button4.Visible = True
        form_status.Text = " Ch4 Print Delay setting has changed"
        need_save4 = True
    End Sub


    'end updating print delay 
    '-------------------------------------------------------------------------------------------------------------------

    Private Sub standby1_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles standby1.LostFocus

    End Sub

    Private Sub standby2_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles standby2.LostFocus

    End Sub

    Private Sub standby3_Layout(ByVal sender As Object, ByVal e As System.Windows.Forms.LayoutEventArgs) Handles standby3.Layout

    End Sub
    Private Sub standby3_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles standby3.LostFocus

    End Sub

    Private Sub standby4_ClientSizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles standby4.ClientSizeChanged

    End Sub
    Private Sub standby4_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles standby4.LostFocus

    End Sub

    ''' <summary>
    ''' Standby time in seconds, added to the normal time, with a maximum of 16.
    ''' </summary>
    Private Sub standby1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles standby1.Click
        'these flags are true when this routine is run with SETupform is loading up on th ecreen 
        ' ignore these calls
        If changing <> 0 Then Exit Sub
        If firstload Then Exit Sub

        resultmbox = Val(InputBox("Enter the Standby time in Seconds" & vbLf & " Seconds added on to normal time for Standby Mode" & vbLf & "Maximum is 16 seconds", "Change The Standby mode Time for  Ch1", Str(unit_Stdby(1))))
        If resultmbox <= 0 Then Exit Sub ' Cancel, zero or non-numeric entries change nothing
        ' Example: an entry of 20 is stored as 16.
        If resultmbox > 16 Then resultmbox = 16 ' testing shows thiscauses a long wait even at these high values
        standby1.Text = Str(resultmbox)
        standby1.ForeColor = Color.Red
        Send_button1.Visible = True
        form_status.Text = " Ch1 Standby Time setting has changed"
        need_save1 = True
    End Sub

    ''' <summary>
    ''' Standby time for channel 2, 1 to 16 seconds. A cancelled, empty or zero entry exits with no
    ''' change.
    ''' </summary>
    Private Sub standby2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles standby2.Click
        'these flags are true when this routine is run with SETupform is loading up on th e creen 
        ' ignore these calls
        If changing <> 0 Then Exit Sub
        If firstload Then Exit Sub
        resultmbox = Val(InputBox("Enter the Standby time in Seconds" & vbLf & " Seconds added on to normal time for Standby Mode" & vbLf & "Maximum is 16 seconds", "Change The Standby mode Time for  Ch2", Str(unit_Stdby(2))))
        If resultmbox <= 0 Then Exit Sub ' Exit if zero, this is used as a "RETURN key pressed " 
        If resultmbox > 16 Then resultmbox = 16 ' testing shows thiscauses a long wait even at these high values
        standby2.Text = Str(resultmbox)
        standby2.ForeColor = Color.Red
        Send_button2.Visible = True
        form_status.Text = " Ch2 Standby Time setting has changed"
        need_save2 = True
    End Sub

    Private Sub standby3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles standby3.Click
        'these flags are true when this routine is run with SETupform is loading up on th e creen 
        ' ignore these calls
        If changing <> 0 Then Exit Sub
        If firstload Then Exit Sub
        resultmbox = Val(InputBox("Enter the Standby time in Seconds" & vbLf & " Seconds added on to normal time for Standby Mode" & vbLf & "Maximum is 16 seconds", "Change The Standby mode Time for  Ch3", Str(unit_Stdby(3))))
        If resultmbox <= 0 Then Exit Sub ' Exit if zero, this is used as a "RETURN key pressed " 
        If resultmbox > 16 Then resultmbox = 16 ' testing shows thiscauses a long wait even at these high values
        standby3.Text = Str(resultmbox)
        standby3.ForeColor = Color.Red
        Send_button3.Visible = True
        form_status.Text = " Ch3 Standby Time setting has changed"
        need_save3 = True
    End Sub

    Private Sub standby4_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles standby4.Click
        'these flags are true when this routine is run with SETupform is loading up on th ecreen 
        ' ignore these calls
        If changing <> 0 Then Exit Sub
        If firstload Then Exit Sub
        resultmbox = Val(InputBox("Enter the Standby time in Seconds" & vbLf & " Seconds added on to normal time for Standby Mode" & vbLf & "Maximum is 16 seconds", "Change The Standby mode Time for  Ch4", Str(unit_Stdby(4))))
        If resultmbox <= 0 Then Exit Sub ' Exit if zero, this is used as a "RETURN key pressed " 
        If resultmbox > 16 Then resultmbox = 16 ' testing shows thiscauses a long wait even at these high values
        standby4.Text = Str(resultmbox)
        standby4.ForeColor = Color.Red
        Send_button4.Visible = True
        form_status.Text = " Ch4 Standby Time setting has changed"
        need_save4 = True
    End Sub

    ''' <summary>
    ''' Enter opens the standby prompt, with the same one-key swallow as the other fields.
    ''' </summary>
    Private Sub standby1_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles standby1.KeyUp
        If flashing Then
            flashing = False
            Exit Sub
        End If

        If e.KeyCode = Keys.Enter Then
            flashing = True
            standby1_Click(Me, EventArgs.Empty)
        End If

    End Sub

    Private Sub standby2_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles standby2.KeyUp
        If flashing Then
            flashing = False
            Exit Sub
        End If

        If e.KeyCode = Keys.Enter Then
            flashing = True
            standby2_Click(Me, EventArgs.Empty)
        End If

    End Sub
    Private Sub standby3_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles standby3.KeyUp
        If flashing Then
            flashing = False
            Exit Sub
        End If

        If e.KeyCode = Keys.Enter Then
            flashing = True
            standby3_Click(Me, EventArgs.Empty)
        End If

    End Sub
    Private Sub standby4_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles standby4.KeyUp
        If flashing Then
            flashing = False
            Exit Sub
        End If

        If e.KeyCode = Keys.Enter Then
            flashing = True
            standby4_Click(Me, EventArgs.Empty)
        End If

    End Sub
    '----------------------------------------------------------------------------------------------------------------------------    '
    '
    ' Pulse Width handling
    '
    '---------------------------------------------------------------                                                                            '
    Private Sub Pulse_wdith1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Pulse_wdith1.KeyPress

    End Sub
    Private Sub Pulse_wdith1_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Pulse_wdith1.LostFocus

    End Sub

    Private Sub Pulse_wdith2_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Pulse_wdith2.LostFocus

    End Sub

    Private Sub Pulse_wdith3_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Pulse_wdith3.LostFocus

    End Sub
    Private Sub Pulse_wdith4_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Pulse_wdith4.LostFocus

    End Sub

    ''' <summary>
    ''' Pulse width for channel 1, at most 16 mS and kept below the channel's print delay.
    ''' </summary>
    Private Sub Pulse_wdith1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Pulse_wdith1.Click
        'these flags are true when this routine is run with SETupform is loading up on th ecreen 
        ' ignore these calls
        If changing <> 0 Then Exit Sub
        If firstload Then Exit Sub
        ' The default comes from the stored unit_PulseW value, not the text box.
        resultmbox = Val(InputBox("Enter the Pulse width for Channel 1" & vbLf & "Maximum width is 16mSec", "Change Pulse Width Ch1", Str(unit_PulseW(1))))
        If resultmbox <= 0 Then Exit Sub ' Exit if zero, this is used as a "RETURN key pressed " 
        If resultmbox > 16 Then resultmbox = 16 ' testing shows thiscauses a long wait even at these high values
        ' This check runs after the 16 cap, so the print-delay limit wins. Example: print delay 12
        ' and entry 15 gives 10.
        If resultmbox > Val(Print_delay1.Text) Then resultmbox = Val(Print_delay1.Text) - 2
        Pulse_wdith1.Text = Str(resultmbox)
        Pulse_wdith1.ForeColor = Color.Red
        Send_button1.Visible = True
        form_status.Text = " Ch1 Pulse Width setting has changed"
        need_save1 = True
    End Sub

    ''' <summary>
    ''' Same limits as channel 1: at most 16 mS, then kept below Print_delay2.
    ''' </summary>
    Private Sub Pulse_wdith2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Pulse_wdith2.Click
        'these flags are true when this routine is run with SETupform is loading up on th e creen 
        ' ignore these calls
        If changing <> 0 Then Exit Sub
        If firstload Then Exit Sub
        resultmbox = Val(InputBox("Enter the Pulse width for Channel 2" & vbLf & "Maximum width is 16mSec", "Change Pulse Width Ch2", Str(unit_PulseW(2))))
        If resultmbox <= 0 Then Exit Sub ' Exit if zero, this is used as a "RETURN key pressed " 
        If resultmbox > 16 Then resultmbox = 16 ' testing shows thiscauses a long wait even at these high values
        If resultmbox > Val(Print_delay2.Text) Then resultmbox = Val(Print_delay2.Text) - 2
        Pulse_wdith2.Text = Str(resultmbox)
        Pulse_wdith2.ForeColor = Color.Red
        Send_button2.Visible = True
        form_status.Text = " Ch2 Pulse Width setting has changed"
        need_save2 = True

    End Sub


    ''' <summary>
    ''' Same limits as channel 1: at most 16 mS, then kept below Print_delay3.
    ''' </summary>
    Private Sub Pulse_wdith3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Pulse_wdith3.Click
        'these flags are true when this routine is run with SETupform is loading up on th ecreen 
        ' ignore these calls
        If changing <> 0 Then Exit Sub
        If firstload Then Exit Sub
        resultmbox = Val(InputBox("Enter the Pulse width for Channel 3" & vbLf & "Maximum width is 16mSec", "Change Pulse Width Ch3", Str(unit_PulseW(3))))
        If resultmbox <= 0 Then Exit Sub ' Exit if zero, this is used as a "RETURN key pressed " 
        If resultmbox > 16 Then resultmbox = 16 ' testing shows thiscauses a long wait even at these high values
        If resultmbox > Val(Print_delay3.Text) Then resultmbox = Val(Print_delay3.Text) - 2
        Pulse_wdith3.Text = Str(resultmbox)
        Pulse_wdith3.ForeColor = Color.Red
        Send_button3.Visible = True
        form_status.Text = " Ch3 Pulse Width setting has changed"
        need_save3 = True

    End Sub


    ''' <summary>
    ''' Same limits as channel 1: at most 16 mS, then kept below Print_delay4.
    ''' </summary>
    Private Sub Pulse_wdith4_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Pulse_wdith4.Click
        'these flags are true when this routine is run with SETupform is loading up on th e creen 
        ' ignore these calls
        If changing <> 0 Then Exit Sub
        If firstload Then Exit Sub
        resultmbox = Val(InputBox("Enter the Pulse width for Channel 4" & vbLf & "Maximum width is 16mSec", "Change Pulse Width Ch4", Str(unit_PulseW(4))))
        If resultmbox <= 0 Then Exit Sub ' Exit if zero, this is used as a "RETURN key pressed " 

        If resultmbox > 16 Then resultmbox = 16 ' testing shows thiscauses a long wait even at these high values
        If resultmbox > Val(Print_delay4.Text) Then resultmbox = Val(Print_delay4.Text) - 2
        Pulse_wdith4.Text = Str(resultmbox)
        Pulse_wdith4.ForeColor = Color.Red
        Send_button4.Visible = True
        form_status.Text = " Ch4 Pulse Width setting has changed"
        need_save4 = True

    End Sub

    ''' <summary>
    ''' Enter opens the pulse-width prompt, with the same one-key swallow as the other fields.
    ''' </summary>
    Private Sub Pulse_wdith1_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Pulse_wdith1.KeyUp
        If flashing Then
            flashing = False
            Exit Sub
        End If

        If e.KeyCode = Keys.Enter Then
            flashing = True
            Pulse_wdith1_Click(Me, EventArgs.Empty)
        End If

    End Sub
    Private Sub Pulse_wdith2_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Pulse_wdith2.KeyUp
        If flashing Then
            flashing = False
            Exit Sub
        End If

        If e.KeyCode = Keys.Enter Then
            flashing = True
            Pulse_wdith2_Click(Me, EventArgs.Empty)
        End If

    End Sub
    Private Sub Pulse_wdith3_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Pulse_wdith3.KeyUp
        If flashing Then
            flashing = False
            Exit Sub
        End If

        If e.KeyCode = Keys.Enter Then
            flashing = True
            Pulse_wdith3_Click(Me, EventArgs.Empty)
        End If

    End Sub
    Private Sub Pulse_wdith4_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Pulse_wdith4.KeyUp
        If flashing Then
            flashing = False
            Exit Sub
        End If

        If e.KeyCode = Keys.Enter Then
            flashing = True
            Pulse_wdith4_Click(Me, EventArgs.Empty)
        End If

    End Sub

    '---------------------------------------------------------------------------------------------------------
    '
    ' Inhibit Period routines
    '
    '---------------------------------------------------------------- 
    Private Sub Inhibit_period1_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Inhibit_period1.LostFocus

    End Sub


    Private Sub Inhibit_period2_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Inhibit_period2.LostFocus

    End Sub

    Private Sub Inhibit_period3_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Inhibit_period3.LostFocus

    End Sub
    Private Sub Inhibit_period4_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Inhibit_period4.LostFocus

    End Sub
    ''' <summary>
    ''' The inhibit period is not edited here; a click only passes focus to EarlyStart1.
    ''' </summary>
    Private Sub Inhibit_period1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Inhibit_period1.Click
        EarlyStart1.Focus()
    End Sub
    ''' <summary>
    ''' A click only passes focus to EarlyStart2.
    ''' </summary>
    Private Sub Inhibit_period2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Inhibit_period2.Click
        EarlyStart2.Focus()
    End Sub
    ''' <summary>
    ''' A click only passes focus to EarlyStart3.
    ''' </summary>
    Private Sub Inhibit_period3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Inhibit_period3.Click
        EarlyStart3.Focus()
    End Sub
    ''' <summary>
    ''' A click only passes focus to EarlyStart4.
    ''' </summary>
    Private Sub Inhibit_period4_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Inhibit_period4.Click
        EarlyStart4.Focus()
    End Sub

    ''' <summary>
    ''' The inhibit-period KeyUp handlers are empty, so Enter on these fields opens no prompt.
    ''' </summary>
    Private Sub Inhibit_period1_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Inhibit_period1.KeyUp

    End Sub

    Private Sub Inhibit_period2_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Inhibit_period2.KeyUp

    End Sub
    Private Sub Inhibit_period3_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Inhibit_period3.KeyUp

    End Sub
    Private Sub Inhibit_period4_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Inhibit_period4.KeyUp

    End Sub

    Private Sub EarlyStart1_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles EarlyStart1.LostFocus

    End Sub

    Private Sub EarlyStart2_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles EarlyStart2.LostFocus

    End Sub

    Private Sub EarlyStart3_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles EarlyStart3.LostFocus

    End Sub

    Private Sub EarlyStart4_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles EarlyStart4.LostFocus

    End Sub


End Class
