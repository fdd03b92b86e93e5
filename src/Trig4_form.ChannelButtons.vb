' Operator actions for a four-channel trigger panel: Run/StdBy/Stop cycling for channels 3 and 4,
' internal/external switching for channels 2 to 4, and editing of fire time, fixed rate, sonar
' range and print delay. The state of each control is its caption, so handlers compare Text, then
' change Text and the per-channel flag word unit_stat together. The shared field this_trig selects
' the channel for the helpers and for the focus markers, of which just one stays visible. State
' changes call change_mode and then save_timers. Timing edits call change_timers and then
' save_timers, except the fixed-rate, sonar-range and delay-off paths, which call their own
' routines.
Partial Class Trig4_form
    Inherits System.Windows.Forms.Form

    Private Sub go_stopGo3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles go_stopGo3.Click
        '' *********** GOstop CH3 ******************
        If (IntExt_OnOff3.Text = "Ext") Then Exit Sub
        ' A channel set to external ignores this button. Otherwise this_trig is set before
        ' anything else, because unit_stat and the timer arrays below are all indexed by it.
        this_trig = 3
        focus_unit3.Visible = True
        focus_unit2.Visible = False
        focus_unit1.Visible = False
        focus_unit4.Visible = False

        ' Timer channels cycle Run → StdBy → Stop → Run. Sonar channels skip standby and cycle Run
        ' → Stop → Run.
        If (Not sonar_use(this_trig)) Then  ' = do normal setup
            If (go_stopGo3.Text = "Run") Then
                go_stopGo3.Text = "StdBy"
                ' Setting STDBY leaves RUN_STOP as it was. The StdBy branch below clears both
                ' flags.
                unit_stat(this_trig) = unit_stat(this_trig) Or STDBY
                change_mode()
                save_timers()
                ' The standby display joins the standby count, in thousands, to the fire time. For
                ' example, unit_Stdby 2 and unit_Timer1 500 show 2500.
                time_value3.Text = Format(((unit_Stdby(this_trig) * 1000) + unit_Timer1(this_trig)), "")
                time_value3.ForeColor = Color.Yellow
                '' *** Ch3 Del Start
                If (Delay_Value3.Visible = True) Then Delay_Value3.ForeColor = time_value3.ForeColor
                ' Each handled state ends with Exit Sub, so one click makes exactly one transition
                ' even though the later If blocks would also match the new caption.
                Exit Sub
            End If
        Else
            If (go_stopGo3.Text = "Run") Then
                go_stopGo3.Text = "Stop"
                ' RUN_STOP is subtracted only when the And test shows it set, so a flag that is
                ' already clear is not subtracted again.
                If (unit_stat(this_trig) And RUN_STOP) Then
                    unit_stat(this_trig) = unit_stat(this_trig) - RUN_STOP
                End If
                change_mode()
                save_timers()
                ' The sonar Stop path recolours the display but leaves its text as it was.
                time_value3.ForeColor = Color.Red
                '' *** Ch3 Del Start
                If (Delay_Value3.Visible = True) Then Delay_Value3.ForeColor = time_value3.ForeColor
                Exit Sub
            End If
        End If

        '' ch3
        If (go_stopGo3.Text = "StdBy") Then
            ' StdBy is reached only on timer channels, and it always moves to Stop with both flags
            ' cleared and the plain fire time shown.
            go_stopGo3.Text = "Stop"

            If (unit_stat(this_trig) And STDBY) Then unit_stat(this_trig) = (unit_stat(this_trig) - STDBY)
            If (unit_stat(this_trig) And RUN_STOP) Then unit_stat(this_trig) = (unit_stat(this_trig) - RUN_STOP)
            time_value3.Text = Format((unit_Timer1(this_trig)), "")
            time_value3.ForeColor = Color.Red
            change_mode()
            save_timers()
            '' *** Ch3 Del Start
            If (Delay_Value3.Visible = True) Then Delay_Value3.ForeColor = time_value3.ForeColor
            Exit Sub
        End If

        ' Stop → Run sets RUN_STOP and clears STDBY. Timer channels then show unit_Timer1, and
        ' sonar channels show the shared sonar_range instead.
        If (Not sonar_use(this_trig)) Then
            '' ch3
            If (go_stopGo3.Text = "Stop") Then
                go_stopGo3.Text = "Run"
                unit_stat(this_trig) = unit_stat(this_trig) Or RUN_STOP
                If (unit_stat(this_trig) And STDBY) Then unit_stat(this_trig) = (unit_stat(this_trig) - STDBY)
                change_mode()
                save_timers()
                time_value3.Text = Format((unit_Timer1(this_trig)), "")
                time_value3.ForeColor = Color.LimeGreen
                '' *** Ch3 Del Start
                If (Delay_Value3.Visible = True) Then Delay_Value3.ForeColor = time_value3.ForeColor
                Exit Sub
            End If
        Else ''sonar set up 
            If (go_stopGo3.Text = "Stop") Then
                go_stopGo3.Text = "Run"
                unit_stat(this_trig) = unit_stat(this_trig) Or RUN_STOP
                If (unit_stat(this_trig) And STDBY) Then unit_stat(this_trig) = (unit_stat(this_trig) - STDBY)
                change_mode()
                save_timers()
                time_value3.Text = Format((sonar_range), "")
                time_value3.ForeColor = Color.LimeGreen
                '' *** Ch3 Del Start
                If (Delay_Value3.Visible = True) Then Delay_Value3.ForeColor = time_value3.ForeColor
                Exit Sub
            End If
        End If
        ' Reached only when no caption matched any branch, because every handled transition exits
        ' earlier.
        key_busy = 0
    End Sub
    Private Sub go_stopGo4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles go_stopGo4.Click
        ''*********go stop CH4 ********************
        If (IntExt_OnOff4.Text = "Ext") Then Exit Sub
        ' Mirror of the channel 3 handler, driving the channel 4 controls and index 4 of the
        ' arrays.
        this_trig = 4
        focus_unit4.Visible = True
        focus_unit1.Visible = False
        focus_unit3.Visible = False
        focus_unit2.Visible = False
        If (Not sonar_use(this_trig)) Then
            If (go_stopGo4.Text = "Run") Then
                go_stopGo4.Text = "StdBy"
                unit_stat(this_trig) = unit_stat(this_trig) Or STDBY

                change_mode()
                save_timers()
                ' Same standby display as channel 3: unit_Stdby × 1000 + unit_Timer1.
                time_value4.Text = Format(((unit_Stdby(this_trig) * 1000) + unit_Timer1(this_trig)), "")
                time_value4.ForeColor = Color.Yellow
                '' *** Ch4 Del Start
                If (Delay_Value4.Visible = True) Then Delay_Value4.ForeColor = time_value4.ForeColor
                Exit Sub
            End If
        Else
            If (go_stopGo4.Text = "Run") Then
                go_stopGo4.Text = "Stop"
                If (unit_stat(this_trig) And RUN_STOP) Then
                    unit_stat(this_trig) = unit_stat(this_trig) - RUN_STOP
                End If

                change_mode()
                save_timers()
                time_value4.ForeColor = Color.Red
                '' *** Ch4 Del Start
                If (Delay_Value4.Visible = True) Then Delay_Value4.ForeColor = time_value4.ForeColor
                Exit Sub
            End If

        End If
        ''ch4


        If (go_stopGo4.Text = "StdBy") Then
            ' Clearing both flags here returns the channel to a plain stopped state before the
            ' next click sets RUN_STOP.
            go_stopGo4.Text = "Stop"
            If (unit_stat(this_trig) And STDBY) Then unit_stat(this_trig) = (unit_stat(this_trig) - STDBY)
            If (unit_stat(this_trig) And RUN_STOP) Then unit_stat(this_trig) = (unit_stat(this_trig) - RUN_STOP)
            time_value4.Text = Format((unit_Timer1(this_trig)), "")
            time_value4.ForeColor = Color.Red
            change_mode()
            save_timers()
            '' *** Ch4 Del Change
            If (Delay_Value4.Visible = True) Then Delay_Value4.ForeColor = time_value4.ForeColor
            Exit Sub

        End If

        If (Not sonar_use(this_trig)) Then
            If (go_stopGo4.Text = "Stop") Then
                go_stopGo4.Text = "Run"
                unit_stat(this_trig) = unit_stat(this_trig) Or RUN_STOP
                If (unit_stat(this_trig) And STDBY) Then unit_stat(this_trig) = (unit_stat(this_trig) - STDBY)
                change_mode()
                save_timers()
                time_value4.Text = Format((unit_Timer1(this_trig)), "")
                time_value4.ForeColor = Color.LimeGreen

                If (Delay_Value4.Visible = True) Then Delay_Value4.ForeColor = time_value4.ForeColor
                Exit Sub
            End If
        Else
            If (go_stopGo4.Text = "Stop") Then
                go_stopGo4.Text = "Run"
                unit_stat(this_trig) = unit_stat(this_trig) Or RUN_STOP
                If (unit_stat(this_trig) And STDBY) Then unit_stat(this_trig) = (unit_stat(this_trig) - STDBY)
                change_mode()
                save_timers()
                time_value4.Text = Format((sonar_range), "")
                time_value4.ForeColor = Color.LimeGreen

                If (Delay_Value4.Visible = True) Then Delay_Value4.ForeColor = time_value4.ForeColor
                Exit Sub
            End If
        End If


        ' As on channel 3, key_busy is cleared only when the click matched no state.
        key_busy = 0

    End Sub

    Private Sub IntExt_OnOff2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles IntExt_OnOff2.Click
        '' *********** Int/Ext  CH2 ******************

        this_trig = 2
        ' Toggling Int/Ext also moves the focus marker to this channel.
        focus_unit2.Visible = True
        focus_unit3.Visible = False
        focus_unit1.Visible = False
        focus_unit4.Visible = False

        If (IntExt_OnOff2.Text = "Int") Then
            IntExt_OnOff2.Text = "Ext"
            ' Switching to external sets EXT_INT and keeps the numeric value of the displayed time
            ' in old_value. For example, "2500" is stored as 2500. The display then reads "Ext" in
            ' red, and the go/stop and time-click handlers test for that before acting.
            unit_stat(this_trig) = unit_stat(this_trig) Or EXT_INT
            old_value(2) = Val(time_value2.Text)
            time_value2.Text = "Ext" : time_value2.ForeColor = Color.Red
            ' The unit label is hidden because the display no longer holds a time.
            ms_Label2.Visible = False
            change_mode()
            save_timers()
            key_busy = 0
            Exit Sub
        End If

        ''ch2
        If (IntExt_OnOff2.Text = "Ext") Then
            IntExt_OnOff2.Text = "Int"

            ' EXT_INT is removed only if it is set, so a channel that is already internal keeps
            ' its other flags unchanged.
            If (unit_stat(this_trig) And EXT_INT) Then unit_stat(this_trig) = (unit_stat(this_trig) - EXT_INT)

            ' On return to internal, the display is rebuilt from the flags and timers, not from
            ' old_value. With bit 1 set it shows the standby form in yellow, otherwise the fire
            ' time, green when running (bit 16) and red when stopped.
            If (unit_stat(this_trig) And STDBY) Then
                time_value2.Text = Format(((unit_Stdby(this_trig) * 1000) + unit_Timer1(this_trig)), "")
                time_value2.ForeColor = Color.Yellow
            Else
                time_value2.Text = Format((unit_Timer1(this_trig)), "")
                time_value2.ForeColor = If((unit_stat(this_trig) And RUN_STOP) <> 0, Color.LimeGreen, Color.Red)
            End If

            ' The unit label is shown again because the display once more holds a number.
            ms_Label2.Visible = True
            change_mode()
            save_timers()
            key_busy = 0
            Exit Sub
        End If

    End Sub
    ''' <summary>
    ''' Channel 3 version of the Int/Ext toggle, with the same two transitions and the same rebuilt
    ''' display.
    ''' </summary>
    Private Sub IntExt_OnOff3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles IntExt_OnOff3.Click
        this_trig = 3
        focus_unit3.Visible = True
        focus_unit2.Visible = False
        focus_unit1.Visible = False
        focus_unit4.Visible = False
        If (IntExt_OnOff3.Text = "Int") Then
            IntExt_OnOff3.Text = "Ext"
            unit_stat(this_trig) = unit_stat(this_trig) Or EXT_INT
            ' old_value(3) keeps the last internal time for this channel.
            old_value(3) = Val(time_value3.Text)
            time_value3.Text = "Ext" : time_value3.ForeColor = Color.Red
            ms_Label3.Visible = False
            change_mode()
            save_timers()
            key_busy = 0
            Exit Sub
        End If

        ''ch3
        If (IntExt_OnOff3.Text = "Ext") Then
            IntExt_OnOff3.Text = "Int"

            If (unit_stat(this_trig) And EXT_INT) Then unit_stat(this_trig) = (unit_stat(this_trig) - EXT_INT)

            ' The display is rebuilt from the flags, as on channel 2.
            If (unit_stat(this_trig) And STDBY) Then
                time_value3.Text = Format(((unit_Stdby(this_trig) * 1000) + unit_Timer1(this_trig)), "")
                time_value3.ForeColor = Color.Yellow
            Else
                time_value3.Text = Format((unit_Timer1(this_trig)), "")
                time_value3.ForeColor = If((unit_stat(this_trig) And RUN_STOP) <> 0, Color.LimeGreen, Color.Red)
            End If

            ms_Label3.Visible = True
            change_mode()
            save_timers()
            key_busy = 0
            Exit Sub
        End If


    End Sub

    ''' <summary>
    ''' Channel 4 version of the Int/Ext toggle.
    ''' </summary>
    Private Sub IntExt_OnOff4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles IntExt_OnOff4.Click
        ''*********Int/Ext  CH4 ********************
        this_trig = 4
        focus_unit4.Visible = True
        focus_unit2.Visible = False
        focus_unit1.Visible = False
        focus_unit3.Visible = False

        If (IntExt_OnOff4.Text = "Int") Then
            IntExt_OnOff4.Text = "Ext"
            unit_stat(this_trig) = unit_stat(this_trig) Or EXT_INT
            old_value(4) = Val(time_value4.Text)
            time_value4.Text = "Ext" : time_value4.ForeColor = Color.Red
            ms_Label4.Visible = False
            change_mode()
            save_timers()
            key_busy = 0
            Exit Sub
        End If

        ''ch4
        If (IntExt_OnOff4.Text = "Ext") Then
            IntExt_OnOff4.Text = "Int"

            ' EXT_INT is cleared only if it is set, so repeated returns do not disturb the other
            ' flags.
            If (unit_stat(this_trig) And EXT_INT) Then unit_stat(this_trig) = (unit_stat(this_trig) - EXT_INT)

            If (unit_stat(this_trig) And STDBY) Then
                time_value4.Text = Format(((unit_Stdby(this_trig) * 1000) + unit_Timer1(this_trig)), "")
                time_value4.ForeColor = Color.Yellow
            Else
                time_value4.Text = Format((unit_Timer1(this_trig)), "")
                time_value4.ForeColor = If((unit_stat(this_trig) And RUN_STOP) <> 0, Color.LimeGreen, Color.Red)
            End If

            ms_Label4.Visible = True
            change_mode()
            save_timers()
            key_busy = 0
            Exit Sub
        End If

    End Sub

    Private Sub Unit_label1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Unit_label1.Click

    End Sub
    ''' <summary>
    ''' A display reading "Ext" means the channel is external, so clicking it opens no editor.
    ''' Otherwise the channel is focused and do_new_time chooses the sonar, fixed-rate or timer
    ''' editor.
    ''' </summary>
    Private Sub time_value1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles time_value1.Click
        If (time_value1.Text = "Ext") Then Exit Sub
        this_trig = 1
        focus_unit1.Visible = True
        focus_unit2.Visible = False
        focus_unit3.Visible = False
        focus_unit4.Visible = False
        do_new_time(this_trig)
    End Sub

    ''' <summary>
    ''' Commits the current step value timex as the print delay of this_trig. It does nothing while
    ''' that channel's delay label is hidden, which is the state set_DelayOFF leaves.
    ''' </summary>
    Private Sub Send_delays()
        Select Case (this_trig)
            Case 1
                If (Delay_Value1.Visible = False) Then Exit Sub
            Case 2
                If (Delay_Value2.Visible = False) Then Exit Sub
            Case 3
                If (Delay_Value3.Visible = False) Then Exit Sub
            Case 4
                If (Delay_Value4.Visible = False) Then Exit Sub
        End Select

        ' If this_trig is outside 1 to 4, neither Select matches, so this store and the timer
        ' calls still run.
        unit_pdelay(this_trig) = timex
        Select Case (this_trig)
            Case 1
                Delay_Value1.Text = Format((unit_pdelay(this_trig)), "")
            Case 2
                Delay_Value2.Text = Format((unit_pdelay(this_trig)), "")
            Case 3
                Delay_Value3.Text = Format((unit_pdelay(this_trig)), "")
            Case 4
                Delay_Value4.Text = Format((unit_pdelay(this_trig)), "")
        End Select
        Console.WriteLine("send delays")
        ' Timers are pushed before they are saved, the same order the other edit paths use.
        change_timers()
        save_timers()

    End Sub

    ''' <summary>
    ''' Turns the print delay off for channel xtgz. Hiding the value and its up/down buttons is what
    ''' later makes Send_delays and the delay recolouring skip this channel.
    ''' </summary>
    Private Sub set_DelayOFF(ByVal xtgz As Integer)
        ''this will remove the print delay
        ' need to set the unit_stat and make sure we send it off properly
        Console.WriteLine(" unit stat 1 = " + Hex(unit_stat(1)))

        Select Case (xtgz)
            Case 1 ''1
                Delay_Value1.Visible = False
                Delay1_DWN.Visible = False
                Delay1_UP.Visible = False
                ' ALL_SPLIT is added to the channel's flag word before sort_the_Downloads runs for
                ' that channel.
                unit_stat(1) = unit_stat(1) + ALL_SPLIT
                Console.WriteLine(" now unit stat 1 = " + Hex(unit_stat(1)))
            Case 2 ''2
                Delay_Value2.Visible = False
                Delay2_DWN.Visible = False
                Delay2_UP.Visible = False
                unit_stat(2) = unit_stat(2) + ALL_SPLIT
            Case 3 ''3
                Delay_Value3.Visible = False
                Delay3_DWN.Visible = False
                Delay3_UP.Visible = False
                unit_stat(3) = unit_stat(3) + ALL_SPLIT
            Case 4 ''4
                Delay_Value4.Visible = False
                Delay4_DWN.Visible = False
                Delay4_UP.Visible = False
                unit_stat(4) = unit_stat(4) + ALL_SPLIT
        End Select
        sort_the_Downloads(xtgz)

    End Sub
    ''' <summary>
    ''' Prompts for a new print delay for channel inty and checks it in order: cancel, switch off,
    ''' non-numeric, fire time, maximum, then pulse width.
    ''' </summary>
    Private Sub do_new_delay(ByVal inty As Integer)
        Dim delay_var As String
        ' Sonar channels take no print delay, so a message form is shown and no prompt appears.
        If (sonar_use(inty)) Then  '' can not do print delay on sonars
            message(1) = "Sonar Unit Time Base"
            message(2) = "Has no Print Delay"
            Msg_form.Show()
            Exit Sub
        End If

        ' The prompt is pre-filled with the current delay.
        delay_var = InputBox("Enter the New Delay " + Chr(10) + "For Channel " + Format((inty), "") + " In mSec" + Chr(10) + Chr(10) + "Enter Zero to turn off Delay ", "New Print Delay Set", Format((unit_pdelay(inty)), ""), 268, 292)
        ' An empty reply is treated as cancel.
        If (delay_var = "") Then Exit Sub  ''user cancelled
        If (delay_var = "0") Then
            '' turn off delay_value
            set_DelayOFF(inty)
            ' Only the exact text "0" turns the delay off. Another entry with a numeric value of
            ' zero, such as "00" or "abc", falls through to the next test and is ignored.
            Exit Sub
        End If
        If (Val(delay_var) = 0) Then
            Exit Sub
        Else

            ' The delay must be strictly below the fire time. With a fire time of 500, entering
            ' 500 is rejected and 499 is accepted.
            If (Val(delay_var) >= unit_Timer1(inty)) Then
                MsgBox("Time Must be Less Than Fire Time" + Chr(10) + "Which is Currently Set to " + Format((unit_Timer1(inty)), "") + " mSec")
                Exit Sub
            End If

            ' Values above 2560 are clamped to 2560 rather than rejected. Because this follows the
            ' fire-time test, with a fire time of 3000 an entry of 2800 is stored as 2560.
            If (Val(delay_var) >= 2561) Then
                MsgBox("Delay Time is 2560 mSec MAX", MsgBoxStyle.Exclamation, ("SmarT-Trigger4 Ver" + V_ersion))
                delay_var = "2560"
            End If


            ' When the pulse width is above 1, the delay may not be shorter than it. With a pulse
            ' width of 5, an entry of 3 is rejected and 5 is accepted.
            If ((unit_PulseW(inty) > 1) AndAlso (Val(delay_var) < unit_PulseW(inty))) Then
                MsgBox("Cant have Print Delay Less than Fire Pulse Width" + Chr(10) + "Reduce the Pulse Width in Channel Set up", MsgBoxStyle.Exclamation, ("SmarT-Trigger4 Ver" + V_ersion))
                Exit Sub
            End If

            ' Only a value that passed every check reaches the array, the label and the timer
            ' push.
            unit_pdelay(inty) = Val(delay_var)
            Select Case (inty)
                Case 1
                    Delay_Value1.Text = Format((unit_pdelay(inty)), "")
                Case 2
                    Delay_Value2.Text = Format((unit_pdelay(inty)), "")
                Case 3
                    Delay_Value3.Text = Format((unit_pdelay(inty)), "")
                Case 4
                    Delay_Value4.Text = Format((unit_pdelay(inty)), "")
            End Select

            change_timers()
            save_timers()
        End If
    End Sub
    ''' <summary>
    ''' Asks for a channel number and opens the print form for it. Non-numeric or out-of-range input
    ''' leaves this_trig unchanged.
    ''' </summary>
    Private Sub Print_SetUp()
        Dim Trig As Integer
        Trig = Val(InputBox("Enter Channel Number ?", "", ""))
        If (Trig < 1 Or Trig > 4) Then Exit Sub
        this_trig = Trig

        printfrm.Show()
    End Sub

    ''' <summary>
    ''' Steps the print delay timex down by one for channel xtgs. It refuses to go below the pulse
    ''' width and turns the delay off when it would reach zero.
    ''' </summary>
    Private Sub DoDelay_ShiftDn(ByVal xtgs As Integer)

        ' Blocked example: pulse width 5 and timex 5 give 4, which is below 5. The label is
        ' rewritten with the unchanged timex and that value is committed through Send_delays.
        If ((unit_PulseW(xtgs) > 1) AndAlso ((timex - 1) < unit_PulseW(xtgs))) Then
            Beep()
            MsgBox("Cant have Print Delay Less than Fire Pulse Width" + Chr(10) + "Reduce the Pulse Width in Channel Set up", , ("SmarT-Trigger4 Ver" + V_ersion))

            Select Case (xtgs)
                Case 1
                    Delay_Value1.Text = Format((timex), "")
                Case 2
                    Delay_Value2.Text = Format((timex), "")
                Case 3
                    Delay_Value3.Text = Format((timex), "")
                Case 4
                    Delay_Value4.Text = Format((timex), "")
            End Select
            Send_delays()
            Exit Sub
        End If

        ' Reaching zero is the same as entering 0 in do_new_delay: timex is zeroed and the delay
        ' is switched off instead of storing 0.
        If ((timex - 1) = 0) Then
            timex = 0
            '' turn off delay_value
            set_DelayOFF(xtgs)
            Exit Sub
        End If
        ' A normal step. For example, timex 12 becomes 11, which is shown on the label chosen by
        ' this_trig and committed by Send_delays.
        timex = timex - 1
        Select Case (this_trig)
            Case 1
                Delay_Value1.Text = Format((timex), "")
            Case 2
                Delay_Value2.Text = Format((timex), "")
            Case 3
                Delay_Value3.Text = Format((timex), "")
            Case 4
                Delay_Value4.Text = Format((timex), "")
        End Select
        Send_delays()

    End Sub

    ''' <summary>
    ''' Channel 2 version of the time-display click: it ignores an external channel, focuses channel
    ''' 2 and opens the editor.
    ''' </summary>
    Private Sub time_value2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles time_value2.Click
        If (time_value2.Text = "Ext") Then Exit Sub
        this_trig = 2
        focus_unit2.Visible = True
        focus_unit1.Visible = False
        focus_unit3.Visible = False
        focus_unit4.Visible = False

        do_new_time(this_trig)
    End Sub

    ''' <summary>
    ''' Edits the main value of channel intx, which is a sonar range, a fixed fire rate or a fire
    ''' time, depending on the channel's configuration.
    ''' </summary>
    Private Sub do_new_time(ByVal intx As Integer)
        Dim time_var As String
        '********** unit sonar or timer ******************************
        If (sonar_use(intx)) Then

            ' The sonar range is accepted only from 25 to 600 metres. Other entries, and cancel,
            ' leave it unchanged without a message. One sonar_range is shared by all sonar
            ' channels.
            time_var = InputBox("Enter Required Sonar Range in Mtrs", "Set New Sonar Range", "")
            If (time_var = "") Then Exit Sub
            If ((Val(time_var) >= 25) And (Val(time_var) <= 600)) Then
                sonar_range = Val(time_var)
                Do_SonarRange()
                Exit Sub
            End If

        Else
            ''' unit is timer ******************************************************
            If (Unit_Opmode1(intx) And FIXED_FIRE) Then ''do new fixed rate if set
                ' The reply goes through Val first, so cancel and non-numeric text both give 0 and
                ' exit.
                time_var = Val(InputBox("Enter the New Fixed fime For Channel " + Format((intx), "") + " In mSec", "New Fixed Fire Time Set", Format((Unit_Fixed_Rate(intx)), ""), 268, 292))
                If (time_var = 0) Then
                    Exit Sub
                End If
                ' Out-of-range rates are replaced, not rejected. For example, 30 becomes 100, 2500
                ' becomes 1900, and 1950 is kept.
                If (time_var < 50) Then time_var = 100
                If (time_var > 2000) Then time_var = 1900
                Unit_Fixed_Rate(intx) = time_var
                Select Case (intx)
                    Case 1
                        time_value1.Text = Format((Unit_Fixed_Rate(intx)), "")
                    Case 2
                        time_value2.Text = Format((Unit_Fixed_Rate(intx)), "")
                    Case 3
                        time_value3.Text = Format((Unit_Fixed_Rate(intx)), "")
                    Case 4
                        time_value4.Text = Format((Unit_Fixed_Rate(intx)), "")
                End Select


                ' The fixed-rate path finishes with sort_fixed_rate instead of change_timers and
                ' save_timers.
                sort_fixed_rate()
                Exit Sub
            End If
            ' The timer prompt is pre-filled with the current fire time.
            time_var = InputBox("Enter the New Time For Channel " + Format((intx), "") + " In mSec", "New Time Set", Format((unit_Timer1(intx)), ""), 268, 292)

            If (time_var = "") Then Exit Sub '' user cancelled
            If (Val(time_var) = 0) Then
                ''user error
                Exit Sub
            End If
            ' The fire time must stay above the print delay, which mirrors the check in
            ' do_new_delay. With a delay of 100, entering 100 is rejected and 101 is accepted.
            If (Val(time_var) <= unit_pdelay(intx)) Then
                MsgBox("Time Must be Greater Than Print Delay" + Chr(10) + "Which is Currently Set to " + Format((unit_pdelay(intx)), "") + " mSec")
                Exit Sub
            End If

            ' Unlike the fixed rate, the fire time has no upper or lower clamp here. Any nonzero
            ' value above the delay is stored.
            unit_Timer1(intx) = Val(time_var)
            Select Case (intx)
                Case 1
                    time_value1.Text = Format((unit_Timer1(intx)), "")
                Case 2
                    time_value2.Text = Format((unit_Timer1(intx)), "")
                Case 3
                    time_value3.Text = Format((unit_Timer1(intx)), "")
                Case 4
                    time_value4.Text = Format((unit_Timer1(intx)), "")
            End Select

            change_timers()
            save_timers()
            Exit Sub
        End If
    End Sub
End Class
