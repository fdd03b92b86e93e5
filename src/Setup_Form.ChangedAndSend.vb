' Handles navigation, edits and sending on a four-channel settings form, and turns one channel's
' text box values into shared per-channel arrays. Tab changes on range56 set local_trig, and
' stepping back from channel 4 with unsent edits asks before discarding them. A visible Send
' button marks pending edits; EarlyStart2 is the only handler here that shows one, after keeping
' its value below Inhibit_period2. The helpers take a channel number from 1 to 4, read its boxes
' with Val into unit_ arrays, and split values into high and low parts via the shared High_Num and
' Low_Num.
Partial Public Class Setup_Form
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Steps range56 back one tab. A visible Send_button4 counts as unsent channel 4 edits, so the
    ''' user must confirm discarding them before the tab moves; answering No leaves both the tab and
    ''' the pending edits as they were.
    ''' </summary>
    Private Sub Last_button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Last_button4.Click
        ' With Send_button4 hidden nothing is pending for channel 4, so the tab moves at once with
        ' no prompt.
        If Send_button4.Visible = False Then
            Display_index = Display_index - 1
            ' Example: on the first tab Display_index goes from 0 to -1, which is replaced by 3,
            ' the last of the four tabs.
            If Display_index < 0 Then
                Display_index = 3 'wrap around
            End If
            ' SelectTab raises range56.SelectedIndexChanged, so local_trig follows the new tab.
            range56.SelectTab(Display_index)
            Exit Sub
        End If
        Send_button4.Select() 'shift focus to transmit button for cleanup!!
        resultmbox = MsgBox("Discard changes ", vbYesNo, "Settings for Channel 4" & "have been changed")
        If resultmbox = vbYes Then
            ' Hiding the button clears the pending signal tested above, but the edited control
            ' values and need_save4 are left as they are.
            Send_button4.Visible = False
            Display_index = Display_index - 1
            If Display_index < 0 Then
                Display_index = 3 'wrap around
            End If
            range56.SelectTab(Display_index)
        End If
        If resultmbox = vbNo Then Exit Sub

    End Sub

    ''' <summary>
    ''' Each identity button passes its own channel number, 1 to 4, to save_new_Name.
    ''' </summary>
    Private Sub Unit_Ident1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Unit_Ident1.Click
        save_new_Name(1)
    End Sub
    Private Sub Unit_Ident2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Unit_Ident2.Click
        save_new_Name(2)
    End Sub
    Private Sub Unit_ident3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Unit_ident3.Click
        save_new_Name(3)
    End Sub

    Private Sub Unit_ident4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Unit_ident4.Click
        save_new_Name(4)
    End Sub

    ''' <summary>
    ''' The Strict_IHbt, Late_Finish, Early_Start_on, Print_delayOn, External_On, Inhibit_On, HV_On
    ''' and Stdby_On handlers that follow have empty bodies, so toggling these controls does not by
    ''' itself show the channel's Send button.
    ''' </summary>
    Private Sub Strict_IHbt1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Strict_IHbt1.CheckedChanged

    End Sub

    Private Sub Strict_IHbt2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Strict_IHbt2.CheckedChanged

    End Sub

    Private Sub Strict_IHbt3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Strict_IHbt3.CheckedChanged

    End Sub

    Private Sub Strict_IHbt4_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Strict_IHbt4.CheckedChanged

    End Sub

    Private Sub Late_Finish1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Late_Finish1.CheckedChanged

    End Sub

    Private Sub Late_Finish2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Late_Finish2.CheckedChanged

    End Sub

    Private Sub Late_Finish3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Late_Finish3.CheckedChanged

    End Sub

    Private Sub Late_Finish4_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Late_Finish4.CheckedChanged

    End Sub

    Private Sub Early_Start_on1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Early_Start_on1.CheckedChanged

    End Sub

    Private Sub Early_Start_on2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Early_Start_on2.CheckedChanged

    End Sub

    Private Sub Early_Start_on3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Early_Start_on3.CheckedChanged

    End Sub

    Private Sub Early_Start_on4_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Early_Start_on4.CheckedChanged

    End Sub

    Private Sub Print_delayOn1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Print_delayOn1.CheckedChanged

    End Sub

    Private Sub Print_delayOn2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Print_delayOn2.CheckedChanged

    End Sub

    Private Sub Print_delayOn3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Print_delayOn3.CheckedChanged

    End Sub

    Private Sub Print_delayOn4_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Print_delayOn4.CheckedChanged

    End Sub

    Private Sub External_On1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles External_On1.CheckedChanged

    End Sub

    Private Sub External_On2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles External_On2.CheckedChanged

    End Sub

    Private Sub External_On3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles External_On3.CheckedChanged

    End Sub

    Private Sub External_On4_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles External_On4.CheckedChanged

    End Sub

    Private Sub Inhibit_On1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Inhibit_On1.CheckedChanged

    End Sub

    Private Sub Inhibit_On2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Inhibit_On2.CheckedChanged

    End Sub

    Private Sub Inhibit_On3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Inhibit_On3.CheckedChanged

    End Sub

    Private Sub Inhibit_On4_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Inhibit_On4.CheckedChanged

    End Sub


    Private Sub Synch_Event_On1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub
    Private Sub Synch_Event_On2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub Synch_Event_On3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub Synch_Event_On4_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub HV_On1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HV_On1.CheckedChanged

    End Sub


    Private Sub HV_On2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HV_On2.CheckedChanged

    End Sub


    Private Sub HV_On3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HV_On3.CheckedChanged

    End Sub


    Private Sub HV_On4_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HV_On4.CheckedChanged

    End Sub


    Private Sub Stdby_On1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Stdby_On1.CheckedChanged

    End Sub

    Private Sub Stdby_On2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Stdby_On2.CheckedChanged

    End Sub


    Private Sub time_base1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles time_base1.TextChanged

    End Sub

    Private Sub time_base2_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles time_base2.TextChanged

    End Sub

    Private Sub Print_delay1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Print_delay1.TextChanged

    End Sub

    Private Sub Print_delay2_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Print_delay2.TextChanged

    End Sub

    Private Sub Print_delay3_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Print_delay3.TextChanged

    End Sub

    Private Sub Print_delay4_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Print_delay4.TextChanged

    End Sub


    Private Sub Pulse_wdith1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Pulse_wdith1.TextChanged

    End Sub

    Private Sub Pulse_wdith2_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Pulse_wdith2.TextChanged

    End Sub

    Private Sub Pulse_wdith3_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Pulse_wdith3.TextChanged


    End Sub

    Private Sub Pulse_wdith4_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Pulse_wdith4.TextChanged

    End Sub

    Private Sub Inhibit_period1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Inhibit_period1.TextChanged

    End Sub

    Private Sub Inhibit_period2_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Inhibit_period2.TextChanged

    End Sub

    Private Sub Inhibit_period3_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Inhibit_period3.TextChanged

    End Sub

    Private Sub Inhibit_period4_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Inhibit_period4.TextChanged

    End Sub

    Private Sub EarlyStart1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EarlyStart1.TextChanged

    End Sub

    ''' <summary>
    ''' Keeps channel 2's early start below its inhibit period, then flags the field red, shows
    ''' Send_button2 and reports the change in form_status.
    ''' </summary>
    Private Sub EarlyStart2_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EarlyStart2.TextChanged

        ' changing is nonzero while this handler rewrites the box itself; that rewrite raises
        ' TextChanged again, and this exit stops the nested call from repeating the check and the
        ' message box.
        If changing Then Exit Sub
        ' Val reads the leading number of each box and gives 0 for empty or non-numeric text.
        ' Example: inhibit 100 with early start 120 fails the test, so the box is rewritten to 90,
        ' which is 100 minus 10.
        If Val(EarlyStart2.Text) >= Val(Inhibit_period2.Text) Then
            MsgBox("Early Start Period Must Be Less" & vbLf & "Than The Inhibit Period")
            ' -1 is True in VB, raising the guard just for the assignment below.
            changing = -1
            EarlyStart2.Text = Format(Val(Inhibit_period2.Text) - 10, "")
            changing = 0
        End If
        ' Reached on every edit that passes the guard, corrected or not, so any change to the
        ' field marks channel 2 as pending.
        EarlyStart2.ForeColor = Drawing.Color.Red
        Send_button2.Visible = True
        form_status.Text = " Ch2 Early Start Period setting has changed"

    End Sub

    Private Sub EarlyStart3_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EarlyStart3.TextChanged

    End Sub

    Private Sub EarlyStart4_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EarlyStart4.TextChanged

    End Sub

    Private Sub Pull_rate1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Pull_rate1.TextChanged

    End Sub
    Private Sub Pull_rate2_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Pull_rate2.TextChanged

    End Sub

    Private Sub Pull_rate3_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Pull_rate3.TextChanged

    End Sub


    Private Sub Pull_rate4_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Pull_rate4.TextChanged

    End Sub

    Private Sub Mesh_Time1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub Mesh_Time2_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub Mesh_Time3_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub Mesh_Time4_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' Maps the zero-based tab index to a one-based channel number: tab 0 gives local_trig 1, tab 3
    ''' gives 4. Runs on user clicks and on the SelectTab calls in Last_button4_Click alike.
    ''' </summary>
    Private Sub Tabcontrol2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles range56.SelectedIndexChanged
        Dim selecting As Integer
        selecting = range56.SelectedIndex
        local_trig = selecting + 1
        Console.WriteLine(" LOCAL TRIGGER =" & Format(local_trig, ""))
    End Sub

    Private Sub Tabcontrol2_TabIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles range56.TabIndexChanged

    End Sub

    ''' <summary>
    ''' Each Send button passes its channel number to Process_all and clears that channel's
    ''' need_save flag only afterwards, so the flag stays set if Process_all throws.
    ''' </summary>
    Private Sub Send_button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Send_button1.Click
        Process_all(1)
        need_save1 = False
    End Sub

    Private Sub Send_button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Send_button2.Click
        Process_all(2)
        need_save2 = False
    End Sub

    Private Sub Send_button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Send_button3.Click
        Process_all(3)
        need_save3 = False
    End Sub

    Private Sub Send_button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Send_button4.Click
        Process_all(4)
        need_save4 = False
    End Sub
    'perform updates
    Private Sub sort_ihbtmode(ByVal locx As Byte)
        'sort easy select IHBT timing
        Select Case locx
            ' For channels 1 to 4 the matching case refreshes the inhibit status with
            ' sort_ihbtstat and reads early start and pull rate from that channel's boxes; any
            ' other locx matches no case, and only the shared steps below run.
            Case 1
                sort_ihbtstat(1)
                unit_EarlySt(1) = Val(EarlyStart1.Text)
                unit_PullRate(1) = Val(Pull_rate1.Text)
            Case 2
                sort_ihbtstat(2)
                unit_EarlySt(2) = Val(EarlyStart2.Text)
                unit_PullRate(2) = Val(Pull_rate2.Text)
            Case 3
                sort_ihbtstat(3)
                unit_EarlySt(3) = Val(EarlyStart3.Text)
                unit_PullRate(3) = Val(Pull_rate3.Text)
            Case 4
                sort_ihbtstat(4)
                unit_EarlySt(4) = Val(EarlyStart4.Text)
                unit_PullRate(4) = Val(Pull_rate4.Text)
        End Select
        ' SortLowHigh and SortInteger return through the shared High_Num and Low_Num, so each pair
        ' is copied out right after its call; moving a copy after the next call would store the
        ' halves of the wrong value. full_inhibit fills one FulInhTime pair for all channels.
        SortLowHigh(full_inhibit)
        FulInhTimeH = High_Num
        FulInhTimeL = Low_Num
        SortInteger(unit_EarlySt(locx))
        EStartH(locx) = High_Num
        EStartL(locx) = Low_Num
        ' Pull rate is capped at 255; for example 300 becomes 255, while lower values pass
        ' unchanged.
        If unit_PullRate(locx) >= 255 Then
            unit_PullRate(locx) = 255
        End If
        PullRate(locx) = unit_PullRate(locx)
        'this combines the strict timing and unit stat bytes so that latest value is there
        INHIBIT_Status(locx) = unit_ihbStat(locx)
    End Sub
    ''' <summary>
    ''' Refreshes unit_stat through sort_unitstat and copies it into OppMode; each case passes the
    ''' number it matched, so for 1 to 4 this works the same as calling sort_unitstat(locx).
    ''' </summary>
    Private Sub change_mode(ByVal locx As Byte)
        Select Case locx
            Case 1
                sort_unitstat(1)
            Case 2
                sort_unitstat(2)
            Case 3
                sort_unitstat(3)
            Case 4
                sort_unitstat(4)
        End Select
        OppMode(locx) = unit_stat(locx)
    End Sub

    ''' <summary>
    ''' Stores the channel's standby, pulse width and every-count values, then hands the channel
    ''' number to Sort_Stdby_Pwidth and the stored count to sort_extCount, whose return value
    ''' becomes ExtCount.
    ''' </summary>
    Private Sub change_setmode(ByVal locx As Byte)
        Select Case locx
            Case 1
                unit_Stdby(1) = Val(standby1.Text)
                unit_PulseW(1) = Val(Pulse_wdith1.Text)
                unit_Extcount(1) = Val(Every_Count1.Text)
            Case 2
                unit_Stdby(2) = Val(standby2.Text)
                unit_PulseW(2) = Val(Pulse_wdith2.Text)
                unit_Extcount(2) = Val(Every_Count2.Text)
            Case 3
                unit_Stdby(3) = Val(standby3.Text)
                unit_PulseW(3) = Val(Pulse_wdith3.Text)
                unit_Extcount(3) = Val(Every_Count3.Text)
            Case 4
                unit_Stdby(4) = Val(standby4.Text)
                unit_PulseW(4) = Val(Pulse_wdith4.Text)
                unit_Extcount(4) = Val(Every_Count4.Text)
        End Select
        Sort_Stdby_Pwidth(locx)
        ExtCount(locx) = sort_extCount(unit_Extcount(locx))
    End Sub
    ''' <summary>
    ''' Builds a channel's timing values: the time base (typed, or sonar_range times Mili_Meter when
    ''' sonar_use is set), pulse width and print delay, copying them onto Trig4_form's display
    ''' boxes, then splitting them into high and low parts and clearing tims for the channel.
    ''' </summary>
    Private Sub change_timers(ByVal locx As Byte)
        Select Case locx
            Case 1
                If Not sonar_use(1) Then 'this unit does NOT have ranging so one less control

                    unit_Timer1(1) = Val(time_base1.Text)
                    ' With numeric operands And tests the FIXED_FIRE bit of the mode value; a
                    ' nonzero result shows Unit_Fixed_Rate in the display, though unit_Timer1
                    ' still takes the typed time base.
                    If Unit_Opmode1(1) And FIXED_FIRE Then
                        Trig4_form.time_value1.Text = Format(Unit_Fixed_Rate(1), "")
                    Else
                        ' Str puts a leading space before a non-negative number, unlike the Format
                        ' call in the other branch, so the display text is padded differently
                        ' depending on the mode.
                        Trig4_form.time_value1.Text = Str(unit_Timer1(1))
                    End If
                Else
                    'following line replaced by forced setting for ranging
                    unit_Timer1(1) = (sonar_range * Mili_Meter)
                End If
                ' On the sonar branch Trig4_form's time_value box keeps its old text; pulse width
                ' and print delay are read on both branches.
                unit_PulseW(1) = Val(Pulse_wdith1.Text)
                unit_pdelay(1) = Val(Print_delay1.Text)
                Trig4_form.Delay_Value1.Text = Print_delay1.Text 'set global
            Case 2
                If Not sonar_use(2) Then 'this unit does NOT have ranging so one less control

                    unit_Timer1(2) = Val(time_base2.Text)
                    If Unit_Opmode1(2) And FIXED_FIRE Then
                        Trig4_form.time_value2.Text = Format(Unit_Fixed_Rate(2), "")
                    Else
                        Trig4_form.time_value2.Text = Str(unit_Timer1(2))
                    End If
                Else
                    'following line replaced by forced setting for ranging
                    unit_Timer1(2) = (sonar_range * Mili_Meter)
                End If
                unit_PulseW(2) = Val(Pulse_wdith2.Text)
                unit_pdelay(2) = Val(Print_delay2.Text)
                Trig4_form.Delay_Value2.Text = Print_delay2.Text 'SET GLOBAL
            Case 3
                If Not sonar_use(3) Then 'this unit does NOT have ranging so one less control

                    unit_Timer1(3) = Val(time_base3.Text)
                    If Unit_Opmode1(3) And FIXED_FIRE Then
                        Trig4_form.time_value3.Text = Format(Unit_Fixed_Rate(3), "")
                    Else
                        Trig4_form.time_value3.Text = Str(unit_Timer1(3))
                    End If

                Else
                    'following line replaced by forced setting for ranging
                    unit_Timer1(3) = (sonar_range * Mili_Meter)
                End If
                unit_PulseW(3) = Val(Pulse_wdith3.Text)
                unit_pdelay(3) = Val(Print_delay3.Text)
                Trig4_form.Delay_Value3.Text = Print_delay3.Text
            Case 4
                If Not sonar_use(4) Then 'this unit does NOT have ranging so one less control

                    unit_Timer1(4) = Val(time_base4.Text)
                    If Unit_Opmode1(4) And FIXED_FIRE Then
                        Trig4_form.time_value4.Text = Format(Unit_Fixed_Rate(4), "")
                    Else
                        Trig4_form.time_value4.Text = Str(unit_Timer1(4))
                    End If

                Else
                    'following line replaced by forced setting for ranging
                    unit_Timer1(4) = (sonar_range * Mili_Meter)
                End If
                unit_PulseW(4) = Val(Pulse_wdith4.Text)
                unit_pdelay(4) = Val(Print_delay4.Text)
                Trig4_form.Delay_Value4.Text = Print_delay4.Text
        End Select
        ' The timer is split through High_Num and Low_Num as in sort_ihbtmode. The print delay
        ' pair is read afterwards from unit_pdcount and unit_pdremain, after Sort_PdelaysHL
        ' receives both the delay and the pulse width.
        SortLowHigh(unit_Timer1(locx))
        TimePeriodH(locx) = High_Num
        TimePeriodL(locx) = Low_Num
        Sort_PdelaysHL(unit_pdelay(locx), unit_PulseW(locx))
        PrtDelayH(locx) = unit_pdcount
        PrtDelayL(locx) = unit_pdremain
        ' tims for the channel is cleared only after all of its timer values have been stored.
        tims(locx) = False
    End Sub
End Class
