' Holds the Setup_Form code that copies each channel's typed settings into the shared per-unit
' arrays and closes the form. It also repaints the matching controls on Trig4_form from those
' arrays and the unit_stat flag words. The four Close button handlers use a two-press check: a
' first press while that channel's Send button is showing only writes a warning into form_status,
' and a second press with that exact text closes the form. When no change is pending on the
' current channel, a handler first moves to any other channel tab whose need_save flag is set.
' Only when none is set does it call new_close_setupForm, clear SETUPFORM and close.
Option Explicit On

Partial Public Class Setup_Form
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' For each of units 1 to 4 in turn, this stores the setup text boxes into the unit arrays and
    ''' then redraws that unit's Trig4_form controls. The Trig4_form code tests the fixed-fire bit
    ''' of Unit_Opmode1 first and then the EXT_INT, RUN_STOP, STDBY, ALL_SPLIT and IHBT_ONOFF bits
    ''' of unit_stat. The four unit blocks are written out by hand, so a change to one usually has
    ''' to be copied into the other three.
    ''' </summary>
    Private Sub old_close_setup_form()
        Dim index1 As Int32
        ' Both sort routines run for all four units before any values are read back, so the
        ' unit_stat tests below see the state they leave.
        For index1 = 1 To 4
            sort_ihbtstat(index1)
            sort_unitstat(index1)
        Next

        ' Val reads only the leading numeric part of the text and stops at the first character it
        ' cannot use, so "150ms" stores 150 and a blank or non-numeric box stores 0.
        unit_Timer1(1) = Val(time_base1.Text)
        unit_pdelay(1) = Val(Print_delay1.Text)
        unit_Stdby(1) = Val(standby1.Text)
        unit_PulseW(1) = Val(Pulse_wdith1.Text)
        unit_EarlySt(1) = Val(EarlyStart1.Text)
        unit_PullRate(1) = Val(Pull_rate1.Text)
        unit_Extcount(1) = Val(Every_Count1.Text) ' cycle run second or fourth 
        ' The mode word is tested bitwise: any value with the FIXED_FIRE bit set takes this
        ' branch, shows the fixed rate in blue and disables both buttons.
        If Unit_Opmode1(1) And FIXED_FIRE Then
            Trig4_form.time_value1.ForeColor = Color.Blue ' fixed rate trigger mode of operation
            Trig4_form.time_value1.Text = Format(Unit_Fixed_Rate(1), "")
            Trig4_form.go_stopGo1.Text = "Fixed"
            Trig4_form.go_stopGo1.Enabled = False
            Trig4_form.IntExt_OnOff1.Text = "Fire"
            Trig4_form.IntExt_OnOff1.Enabled = False
            ' This visibility is not final, because the IHBT_ONOFF check near the end of this
            ' unit's block sets ihbt_label1 again from unit_stat.
            Trig4_form.ihbt_label1.Visible = True
        Else
            Trig4_form.time_value1.ForeColor = Color.LimeGreen
            Trig4_form.time_value1.Text = Format(unit_Timer1(1), "")
            Trig4_form.go_stopGo1.Enabled = True
            Trig4_form.go_stopGo1.Text = "Run"
            Trig4_form.IntExt_OnOff1.Enabled = True
            Trig4_form.IntExt_OnOff1.Text = "Int"
        End If
        Trig4_form.Delay_Value1.Text = Format(unit_pdelay(1), "")
        ' Not binds tighter than And, so this evaluates (Not Unit_Opmode1(1)) And FIXED_FIRE,
        ' which is non-zero only when the FIXED_FIRE bit is clear. That makes it the counterpart
        ' of the If above, and in fixed-fire mode the blue fixed-rate display is left as set
        ' there.
        If (Not Unit_Opmode1(1) And FIXED_FIRE) Then
            If (unit_stat(1) And EXT_INT) Then
                Trig4_form.time_value1.Text = "EXT"
                Trig4_form.IntExt_OnOff1.Text = "Ext"
                Trig4_form.ms_Label1.Visible = False
            Else
                Trig4_form.time_value1.Text = Format(unit_Timer1(1), "")
                Trig4_form.IntExt_OnOff1.Text = "Int"
                Trig4_form.ms_Label1.Visible = True
            End If
            ' Both branches rewrite time_value1 with the timer value, so its final text and colour
            ' come from this step and the standby step below rather than from the
            ' internal/external step above.
            If (unit_stat(1) And RUN_STOP) Then
                Trig4_form.go_stopGo1.Text = "Run"
                Trig4_form.time_value1.Text = Format(unit_Timer1(1), "")
                Trig4_form.time_value1.ForeColor = Color.LimeGreen
            Else
                Trig4_form.go_stopGo1.Text = "Stop"
                Trig4_form.time_value1.Text = Format(unit_Timer1(1), "")
                Trig4_form.time_value1.ForeColor = Color.Red
            End If
            ' This runs after the run/stop step so that its label, value and colour override
            ' those. The shown value is unit_Stdby scaled by 1000 plus the timer: standby 2 and
            ' timer 150 display 2150 in yellow.
            If (unit_stat(1) And STDBY) Then
                Trig4_form.go_stopGo1.Text = "StdBy"
                Trig4_form.time_value1.Text = Format((unit_Stdby(1) * 1000) + unit_Timer1(1), "")
                Trig4_form.time_value1.ForeColor = Color.Yellow
            End If
        End If
        ' The delay readout takes whatever colour time_value1 ended with (blue, green, red or
        ' yellow), so this line must stay after every colour decision above.
        Trig4_form.Delay_Value1.ForeColor = Trig4_form.time_value1.ForeColor
        ' With the ALL_SPLIT bit set, the delay value and both of its adjust buttons are hidden
        ' together; otherwise all three are shown.
        If (unit_stat(1) And ALL_SPLIT) Then
            Trig4_form.Delay_Value1.Visible = False
            Trig4_form.Delay1_UP.Visible = False
            Trig4_form.Delay1_DWN.Visible = False
        Else
            Trig4_form.Delay_Value1.Visible = True
            Trig4_form.Delay1_UP.Visible = True
            Trig4_form.Delay1_DWN.Visible = True
        End If
        Trig4_form.Unit_label1.Text = unit_ident(1)
        If (unit_stat(1) And IHBT_ONOFF) Then
            Trig4_form.ihbt_label1.Visible = True
        Else
            Trig4_form.ihbt_label1.Visible = False
        End If
        ' Unit 2 follows the unit 1 pattern with one difference. When fixed-fire is off, the
        ' branch below only re-enables the buttons and leaves their text and colour to the flag
        ' checks that follow.
        unit_Timer1(2) = Val(time_base2.Text)
        unit_pdelay(2) = Val(Print_delay2.Text)
        unit_Stdby(2) = Val(standby2.Text)
        unit_PulseW(2) = Val(Pulse_wdith2.Text)
        unit_EarlySt(2) = Val(EarlyStart2.Text)
        unit_PullRate(2) = Val(Pull_rate2.Text)
        unit_Extcount(2) = Val(Every_Count2.Text) ' cycle run second or fourth 
        If Unit_Opmode1(2) And FIXED_FIRE Then
            Trig4_form.time_value2.Text = Format(Unit_Fixed_Rate(2), "")
            Trig4_form.time_value2.ForeColor = Color.Blue
            Trig4_form.go_stopGo2.Text = "Fixed"
            Trig4_form.go_stopGo2.Enabled = False
            Trig4_form.IntExt_OnOff2.Text = "Fire"
            Trig4_form.IntExt_OnOff2.Enabled = False
        Else
            Trig4_form.time_value2.Text = Format(unit_Timer1(2), "")
            Trig4_form.go_stopGo2.Enabled = True
            Trig4_form.IntExt_OnOff2.Enabled = True
        End If
        Trig4_form.Delay_Value2.Text = Format(unit_pdelay(2), "")
        ' Same precedence as for unit 1: this block runs only when the FIXED_FIRE bit of
        ' Unit_Opmode1(2) is clear.
        If (Not Unit_Opmode1(2) And FIXED_FIRE) Then
            If (unit_stat(2) And EXT_INT) Then
                Trig4_form.time_value2.Text = "EXT"
                Trig4_form.IntExt_OnOff2.Text = "Ext"
                Trig4_form.ms_Label2.Visible = False
            Else
                Trig4_form.time_value2.Text = Format(unit_Timer1(2), "")
                Trig4_form.IntExt_OnOff2.Text = "Int"
                Trig4_form.ms_Label2.Visible = True
            End If
            If (unit_stat(2) And RUN_STOP) Then
                Trig4_form.go_stopGo2.Text = "Run"
                Trig4_form.time_value2.Text = Format(unit_Timer1(2), "")
                Trig4_form.time_value2.ForeColor = Color.LimeGreen
            Else
                Trig4_form.go_stopGo2.Text = "Stop"
                Trig4_form.time_value2.Text = Format(unit_Timer1(2), "")
                Trig4_form.time_value2.ForeColor = Color.Red
            End If
            If (unit_stat(2) And STDBY) Then
                Trig4_form.go_stopGo2.Text = "StdBy"
                Trig4_form.time_value2.Text = Format((unit_Stdby(2) * 1000) + unit_Timer1(2), "")
                Trig4_form.time_value2.ForeColor = Color.Yellow
            End If
        End If
        ' This is copied after unit 2's colour is settled, as for unit 1.
        Trig4_form.Delay_Value2.ForeColor = Trig4_form.time_value2.ForeColor
        If (unit_stat(2) And ALL_SPLIT) Then
            Trig4_form.Delay_Value2.Visible = False
            Trig4_form.Delay2_UP.Visible = False
            Trig4_form.Delay2_DWN.Visible = False
        Else
            Trig4_form.Delay_Value2.Visible = True
            Trig4_form.Delay2_UP.Visible = True
            Trig4_form.Delay2_DWN.Visible = True
        End If
        Trig4_form.Unit_label2.Text = unit_ident(2)
        If (unit_stat(2) And IHBT_ONOFF) Then
            Trig4_form.ihbt_label2.Visible = True
        Else
            Trig4_form.ihbt_label2.Visible = False
        End If

        ' Unit 3 repeats the unit 2 sequence with index 3 and the controls numbered 3.
        unit_Timer1(3) = Val(time_base3.Text)
        unit_pdelay(3) = Val(Print_delay3.Text)
        unit_Stdby(3) = Val(standby3.Text)
        unit_PulseW(3) = Val(Pulse_wdith3.Text)
        unit_EarlySt(3) = Val(EarlyStart3.Text)
        unit_PullRate(3) = Val(Pull_rate3.Text)
        unit_Extcount(3) = Val(Every_Count3.Text) ' cycle run second or fourth 
        If Unit_Opmode1(3) And FIXED_FIRE Then
            Trig4_form.time_value3.Text = Format(Unit_Fixed_Rate(3), "")
            Trig4_form.time_value3.ForeColor = Color.Blue
            Trig4_form.go_stopGo3.Text = "Fixed"
            Trig4_form.go_stopGo3.Enabled = False
            Trig4_form.IntExt_OnOff3.Text = "Fire"
            Trig4_form.IntExt_OnOff3.Enabled = False
        Else
            Trig4_form.time_value3.Text = Format(unit_Timer1(3), "")
            Trig4_form.go_stopGo3.Enabled = True
            Trig4_form.IntExt_OnOff3.Enabled = True
        End If

        Trig4_form.Delay_Value3.Text = Format(unit_pdelay(3), "")
        If (Not Unit_Opmode1(3) And FIXED_FIRE) Then
            If (unit_stat(3) And EXT_INT) Then
                Trig4_form.time_value3.Text = "EXT"
                Trig4_form.IntExt_OnOff3.Text = "Ext"
                Trig4_form.ms_Label3.Visible = False
            Else
                Trig4_form.time_value3.Text = Format(unit_Timer1(3), "")
                Trig4_form.IntExt_OnOff3.Text = "Int"
                Trig4_form.ms_Label3.Visible = True
            End If
            If (unit_stat(3) And RUN_STOP) Then
                Trig4_form.go_stopGo3.Text = "Run"
                Trig4_form.time_value3.Text = Format(unit_Timer1(3), "")
                Trig4_form.time_value3.ForeColor = Color.LimeGreen
            Else
                Trig4_form.go_stopGo3.Text = "Stop"
                Trig4_form.time_value3.Text = Format(unit_Timer1(3), "")
                Trig4_form.time_value3.ForeColor = Color.Red
            End If
            If (unit_stat(3) And STDBY) Then
                Trig4_form.go_stopGo3.Text = "StdBy"
                Trig4_form.time_value3.Text = Format((unit_Stdby(3) * 1000) + unit_Timer1(3), "")
                Trig4_form.time_value3.ForeColor = Color.Yellow
            End If
        End If
        ' The delay colour follows time_value3's final colour, so it must stay below the standby
        ' check.
        Trig4_form.Delay_Value3.ForeColor = Trig4_form.time_value3.ForeColor

        If (unit_stat(3) And ALL_SPLIT) Then
            Trig4_form.Delay_Value3.Visible = False
            Trig4_form.Delay3_UP.Visible = False
            Trig4_form.Delay3_DWN.Visible = False
        Else
            Trig4_form.Delay_Value3.Visible = True
            Trig4_form.Delay3_UP.Visible = True
            Trig4_form.Delay3_DWN.Visible = True
        End If

        Trig4_form.Unit_label3.Text = unit_ident(3)

        If (unit_stat(3) And IHBT_ONOFF) Then
            Trig4_form.ihbt_label3.Visible = True
        Else
            Trig4_form.ihbt_label3.Visible = False
        End If
        ' Unit 4 repeats the same sequence with index 4 and the controls numbered 4.
        unit_Timer1(4) = Val(time_base4.Text)
        unit_pdelay(4) = Val(Print_delay4.Text)
        unit_Stdby(4) = Val(standby4.Text)
        unit_PulseW(4) = Val(Pulse_wdith4.Text)
        unit_EarlySt(4) = Val(EarlyStart4.Text)
        unit_PullRate(4) = Val(Pull_rate4.Text)
        unit_Extcount(4) = Val(Every_Count4.Text) ' cycle run second or fourth 
        If Unit_Opmode1(4) And FIXED_FIRE Then
            Trig4_form.time_value4.Text = Format(Unit_Fixed_Rate(4), "")
            Trig4_form.time_value4.ForeColor = Color.Blue
            Trig4_form.go_stopGo4.Text = "Fixed"
            Trig4_form.go_stopGo4.Enabled = False
            Trig4_form.IntExt_OnOff4.Text = "Fire"
            Trig4_form.IntExt_OnOff4.Enabled = False
        Else
            Trig4_form.time_value4.Text = Format(unit_Timer1(4), "")
            Trig4_form.go_stopGo4.Enabled = True
            Trig4_form.IntExt_OnOff4.Enabled = True
        End If

        Trig4_form.Delay_Value4.Text = Format(unit_pdelay(4), "")
        If (Not Unit_Opmode1(4) And FIXED_FIRE) Then
            If (unit_stat(4) And EXT_INT) Then
                Trig4_form.time_value4.Text = "EXT"
                Trig4_form.IntExt_OnOff4.Text = "Ext"
                Trig4_form.ms_Label4.Visible = False
            Else
                Trig4_form.time_value4.Text = Format(unit_Timer1(4), "")
                Trig4_form.IntExt_OnOff4.Text = "Int"
                Trig4_form.ms_Label4.Visible = True
            End If
            If (unit_stat(4) And RUN_STOP) Then
                Trig4_form.go_stopGo4.Text = "Run"
                Trig4_form.time_value4.Text = Format(unit_Timer1(4), "")
                Trig4_form.time_value4.ForeColor = Color.LimeGreen
            Else
                Trig4_form.go_stopGo4.Text = "Stop"
                Trig4_form.time_value4.Text = Format(unit_Timer1(4), "")
                Trig4_form.time_value4.ForeColor = Color.Red
            End If
            If (unit_stat(4) And STDBY) Then
                Trig4_form.go_stopGo4.Text = "StdBy"
                Trig4_form.time_value4.Text = Format((unit_Stdby(4) * 1000) + unit_Timer1(4), "")
                Trig4_form.time_value4.ForeColor = Color.Yellow
            End If
        End If

        ' The delay colour follows time_value4's final colour, matching the other three units.
        Trig4_form.Delay_Value4.ForeColor = Trig4_form.time_value4.ForeColor
        If (unit_stat(4) And ALL_SPLIT) Then
            Trig4_form.Delay_Value4.Visible = False
            Trig4_form.Delay4_UP.Visible = False
            Trig4_form.Delay4_DWN.Visible = False
        Else
            Trig4_form.Delay_Value4.Visible = True
            Trig4_form.Delay4_UP.Visible = True
            Trig4_form.Delay4_DWN.Visible = True
        End If

        Trig4_form.Unit_label4.Text = unit_ident(4)

        If (unit_stat(4) And IHBT_ONOFF) Then
            Trig4_form.ihbt_label4.Visible = True
        Else
            Trig4_form.ihbt_label4.Visible = False
        End If

    End Sub
    ''' <summary>
    ''' This is the Close handler on the channel 1 page. A second press closes the form without
    ''' sending. Otherwise it either points the user at another channel that still needs saving, or
    ''' saves and closes.
    ''' </summary>
    Private Sub Close_button1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Close_button1.Click
        ' The match is exact, character for character, including the leading space and the space
        ' before the comma. Any other write to form_status between the two presses stops the
        ' second press from closing. Control also continues past Me.Close into the checks below.
        If (form_status.Text = " Channel 1 settings changed , Press Close once more to cancel") Then Me.Close()
        ' Send_button1 being visible is the only test for pending channel 1 changes here. The
        ' first press just moves focus to it and posts the warning that the next press matches.
        If (Send_button1.Visible) Then
            Send_button1.Select()
            form_status.Text = " Channel 1 settings changed , Press Close once more to cancel"
        Else
            ' Channel 1's own need_save flag is not checked. The other channels are tried in order
            ' 2, 3, 4, and the first flagged one wins: with need_save3 and need_save4 both set,
            ' Display_index becomes 2 and the channel 3 tab opens. Tab indexes are the channel
            ' number minus one.
            If (need_save2) Then
                Display_index = 1
                Beep()
                range56.SelectTab(Display_index)
            ElseIf (need_save3) Then
                Display_index = 2
                Beep()
                range56.SelectTab(Display_index)
            ElseIf (need_save4) Then
                Display_index = 3
                Beep()
                range56.SelectTab(Display_index)
            Else
                ' This is reached only when no other channel is flagged. new_close_setupForm runs
                ' first, then SETUPFORM is cleared before the form closes.
                new_close_setupForm()
                SETUPFORM = False
                Me.Close()
            End If
        End If

    End Sub

    ''' <summary>
    ''' Same two-press and redirect logic for channel 2. Its status string differs only in the
    ''' channel digit, so a warning posted by another channel's button never matches here.
    ''' </summary>
    Private Sub Close_button2_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Close_button2.Click


        If (form_status.Text = " Channel 2 settings changed , Press Close once more to cancel") Then Me.Close()
        If (Send_button2.Visible) Then
            Send_button2.Select()
            form_status.Text = " Channel 2 settings changed , Press Close once more to cancel"
        Else
            ' Channels 1, 3 and 4 are tried in that order, so channel 1 takes tab index 0 when it
            ' is flagged.
            If (need_save1) Then
                Display_index = 0
                Beep()
                range56.SelectTab(Display_index)
            ElseIf (need_save3) Then
                Display_index = 2
                Beep()
                range56.SelectTab(Display_index)
            ElseIf (need_save4) Then
                Display_index = 3
                Beep()
                range56.SelectTab(Display_index)
            Else
                new_close_setupForm()
                SETUPFORM = False
                Me.Close()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Same logic for channel 3, which checks Send_button3 and then the flags of channels 1, 2 and
    ''' 4 in that order.
    ''' </summary>
    Private Sub Close_button3_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Close_button3.Click
        If (form_status.Text = " Channel 3 settings changed , Press Close once more to cancel") Then Me.Close()
        If (Send_button3.Visible) Then
            Send_button3.Select()
            form_status.Text = " Channel 3 settings changed , Press Close once more to cancel"
        Else
            If (need_save1) Then
                Display_index = 0
                Beep()
                range56.SelectTab(Display_index)
            ElseIf (need_save2) Then
                Display_index = 1
                Beep()
                range56.SelectTab(Display_index)
            ElseIf (need_save4) Then
                Display_index = 3
                Beep()
                range56.SelectTab(Display_index)
            Else
                ' Closing needs need_save1, need_save2 and need_save4 all false and Send_button3
                ' hidden.
                new_close_setupForm()
                SETUPFORM = False
                Me.Close()
            End If
        End If

    End Sub
    ''' <summary>
    ''' Same logic for channel 4, which checks Send_button4 and then the flags of channels 1, 2 and
    ''' 3 in that order.
    ''' </summary>
    Private Sub Close_button4_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Close_button4.Click
        If (form_status.Text = " Channel 4 settings changed , Press Close once more to cancel") Then Me.Close()
        If (Send_button4.Visible) Then
            Send_button4.Select()
            form_status.Text = " Channel 4 settings changed , Press Close once more to cancel"
        Else
            If (need_save1) Then
                Display_index = 0
                Beep()
                range56.SelectTab(Display_index)
            ElseIf (need_save2) Then
                Display_index = 1
                Beep()
                range56.SelectTab(Display_index)
            ElseIf (need_save3) Then
                Display_index = 2
                Beep()
                range56.SelectTab(Display_index)
            Else
                ' As in the other handlers, new_close_setupForm is called before SETUPFORM is
                ' cleared and the form is closed.
                new_close_setupForm()
                SETUPFORM = False
                Me.Close()
            End If
        End If
    End Sub
End Class
