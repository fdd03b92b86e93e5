' Fills the four-channel setup form from shared per-channel arrays and relabels the main trigger
' form for a sonar channel. Each activation places the form over Trig4_form. Only while First_Load
' is False does activation snapshot the op modes, seed the count boxes, select the tab for
' this_trig and call sort_setup_frame. sort_setup_frame copies values and status bits into each
' channel's boxes and check boxes, switching a channel to range display and calling set_sonar when
' its sonar_use entry is nonzero. setupsonar does similar relabelling on Trig4_form for the
' channel in sonar_unit.
Partial Public Class Setup_Form
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Shows the fixed-fire label, rate, mS label, count and count label of all four channels, then
    ''' hides only channel chx's set. Because every call first re-shows all channels, only the
    ''' channel of the most recent call stays hidden; after set_sonar(1) then set_sonar(3), channel
    ''' 1's controls are visible again.
    ''' </summary>
    Private Sub set_sonar(ByVal chx As Integer)
        fixed_label1.Visible = True
        fixed_label2.Visible = True
        fixed_label3.Visible = True
        fixed_label4.Visible = True
        Fixed_rate1.Visible = True
        Fixed_rate2.Visible = True
        Fixed_rate3.Visible = True
        Fixed_rate4.Visible = True
        ms_fixed1.Visible = True
        ms_fixed2.Visible = True
        ms_fixed3.Visible = True
        ms_fixed4.Visible = True
        Fixed_Count1.Visible = True
        Fixed_Count2.Visible = True
        Fixed_Count3.Visible = True
        Fixed_Count4.Visible = True
        count_label1.Visible = True
        count_label2.Visible = True
        count_label3.Visible = True
        count_label4.Visible = True

        ' A chx outside 1 to 4 matches no case, so all four channels are left visible.
        Select Case chx
            Case 1
                fixed_label1.Visible = False
                Fixed_rate1.Visible = False
                ms_fixed1.Visible = False
                Fixed_Count1.Visible = False
                count_label1.Visible = False

            Case 2
                fixed_label2.Visible = False
                Fixed_rate2.Visible = False
                ms_fixed2.Visible = False
                Fixed_Count2.Visible = False
                count_label2.Visible = False

            Case 3
                fixed_label3.Visible = False
                Fixed_rate3.Visible = False
                ms_fixed3.Visible = False
                Fixed_Count3.Visible = False
                count_label3.Visible = False
            Case 4
                fixed_label4.Visible = False
                Fixed_rate4.Visible = False
                ms_fixed4.Visible = False
                Fixed_Count4.Visible = False
                count_label4.Visible = False
        End Select
    End Sub
    ''' <summary>
    ''' Copies the per-channel arrays (index 1 to 4) into the controls of the four channel pages,
    ''' choosing sonar or timer display per channel and ticking boxes from bit masks in unit_stat,
    ''' unit_ihbStat and Unit_Opmode1.
    ''' </summary>
    Private Sub sort_setup_frame()
        ' changing stays -1 for the whole fill and returns to 0 only at the end, marking the span
        ' in which these controls are set by code rather than by the user.
        changing = -1
        ' A drop shot value of 1 or less counts as off: DropShot(1) = 1 unticks the box and hides
        ' the value, while DropShot(1) = 5 ticks it and shows "5".
        If DropShot(1) > 1 Then
            Drop_shot_On1.Checked = True
            drop_shot1.Text = Format(DropShot(1), "")
            drop_shot1.Visible = True
        Else
            Drop_shot_On1.Checked = False
            drop_shot1.Visible = False
        End If
        If DropShot(2) > 1 Then
            Drop_shot_On2.Checked = True
            drop_shot2.Text = Format(DropShot(2), "")
            drop_shot2.Visible = True
        Else
            Drop_shot_On2.Checked = False
            drop_shot2.Visible = False
        End If
        If DropShot(3) > 1 Then
            Drop_shot_On3.Checked = True
            drop_shot3.Text = Format(DropShot(3), "")
            drop_shot3.Visible = True
        Else
            Drop_shot_On3.Checked = False
            drop_shot3.Visible = False
        End If
        If DropShot(4) > 1 Then
            Drop_shot_On4.Checked = True
            drop_shot4.Text = Format(DropShot(4), "")
            drop_shot4.Visible = True
        Else
            Drop_shot_On4.Checked = False
            drop_shot4.Visible = False
        End If

        Unit_Ident1.Text = unit_ident(1)
        Unit_Ident2.Text = unit_ident(2)
        Unit_ident3.Text = unit_ident(3)
        Unit_ident4.Text = unit_ident(4)

        If sonar_use(1) <> 0 Then
            ' Every sonar channel shows the same sonar_range, not a value of its own. External,
            ' inhibit, drop shot and every count are disabled for this channel.
            time_base1.Text = Str(sonar_range)
            range1.Text = "Range"
            mslabel1.Text = "Meters"
            sonar_label1.Visible = True
            External_On1.Enabled = False
            Inhibit_On1.Enabled = False

            ' Called per sonar channel in turn, so with more than one sonar channel the later call
            ' re-shows the earlier channel's fixed-fire controls.
            set_sonar(1)

            Drop_shot_On1.Enabled = False
            Every_Count1.Enabled = False
        Else
            ' Neither this branch nor any later step sets Enabled back to True on the controls the
            ' sonar branch disables, so they stay as they were.
            time_base1.Text = unit_Timer1(1)
            mslabel1.Text = "mS"
            range1.Text = "Fire Rate"

        End If

        If sonar_use(2) <> 0 Then
            ' Str puts a leading space before a non-negative number, so a range of 50 shows as "
            ' 50", unlike the Format calls used for other boxes.
            time_base2.Text = Str(sonar_range)
            range2.Text = "Range"
            mslabel2.Text = "Meters"
            sonar_label2.Visible = True
            External_On2.Enabled = False
            Inhibit_On2.Enabled = False
            set_sonar(2)
            Drop_shot_On2.Enabled = False
            Every_Count2.Enabled = False
        Else
            time_base2.Text = unit_Timer1(2)
            mslabel2.Text = "mS"
            range2.Text = "Fire Rate"

        End If

        If sonar_use(3) <> 0 Then
            time_base3.Text = Str(sonar_range)
            range3.Text = "Range"
            mslabel3.Text = "Meters"
            sonar_label3.Visible = True
            External_On3.Enabled = False
            Inhibit_On3.Enabled = False
            set_sonar(3)

            Drop_shot_On3.Enabled = False
            Every_Count3.Enabled = False
        Else
            time_base3.Text = unit_Timer1(3)
            mslabel3.Text = "mS"
            range3.Text = "Fire Rate"
        End If

        If sonar_use(4) <> 0 Then
            time_base4.Text = Str(sonar_range)
            range4.Text = "Range"
            mslabel4.Text = "Meters"
            sonar_label4.Visible = True
            External_On4.Enabled = False
            Inhibit_On4.Enabled = False
            set_sonar(4)

            Drop_shot_On4.Enabled = False
            Every_Count4.Enabled = False
        Else
            time_base4.Text = unit_Timer1(4)
            mslabel4.Text = "mS"
            range4.Text = "Fire Rate"
        End If

        Print_delay1.Text = unit_pdelay(1)
        Print_delay2.Text = unit_pdelay(2)
        Print_delay3.Text = unit_pdelay(3)
        Print_delay4.Text = unit_pdelay(4)

        standby1.Text = unit_Stdby(1)
        standby2.Text = unit_Stdby(2)
        standby3.Text = unit_Stdby(3)
        standby4.Text = unit_Stdby(4)

        Pulse_wdith1.Text = unit_PulseW(1)
        Pulse_wdith2.Text = unit_PulseW(2)
        Pulse_wdith3.Text = unit_PulseW(3)
        Pulse_wdith4.Text = unit_PulseW(4)

        ' All four channels show the one shared full_inhibit value rather than a per-channel
        ' period.
        Inhibit_period1.Text = Format(full_inhibit, "")
        Inhibit_period2.Text = Format(full_inhibit, "")
        Inhibit_period3.Text = Format(full_inhibit, "")
        Inhibit_period4.Text = Format(full_inhibit, "")

        EarlyStart1.Text = Format(unit_EarlySt(1), "")
        EarlyStart2.Text = Format(unit_EarlySt(2), "")
        EarlyStart3.Text = Format(unit_EarlySt(3), "")
        EarlyStart4.Text = Format(unit_EarlySt(4), "")

        Pull_rate1.Text = Format(unit_PullRate(1), "")
        Pull_rate2.Text = Format(unit_PullRate(2), "")
        Pull_rate3.Text = Format(unit_PullRate(3), "")
        Pull_rate4.Text = Format(unit_PullRate(4), "")

        ' And with the mask gives a nonzero result when the bit is set, which VB treats as True.
        ' These lines only ever tick a box; a box already ticked stays ticked when the bit is
        ' clear.
        If (unit_stat(1) And EXT_INT) Then External_On1.Checked = True
        If (unit_stat(2) And EXT_INT) Then External_On2.Checked = True
        If (unit_stat(3) And EXT_INT) Then External_On3.Checked = True
        If (unit_stat(4) And EXT_INT) Then External_On4.Checked = True

        ' Unlike the lines above, visibility follows the bit both ways. It changes only Visible,
        ' so on a sonar channel the box can show while still disabled.
        If (unit_stat(1) And EXT_INT) Then Every_Count1.Visible = True Else Every_Count1.Visible = False
        If (unit_stat(2) And EXT_INT) Then Every_Count2.Visible = True Else Every_Count2.Visible = False
        If (unit_stat(3) And EXT_INT) Then Every_Count3.Visible = True Else Every_Count3.Visible = False
        If (unit_stat(4) And EXT_INT) Then Every_Count4.Visible = True Else Every_Count4.Visible = False

        ' Only visible boxes are refreshed. Hidden ones keep the text set in Setup_Form_Activated.
        If Every_Count1.Visible Then Every_Count1.Text = Str(unit_Extcount(1))
        If Every_Count2.Visible Then Every_Count2.Text = Str(unit_Extcount(2))
        If Every_Count3.Visible Then Every_Count3.Text = Str(unit_Extcount(3))
        If Every_Count4.Visible Then Every_Count4.Text = Str(unit_Extcount(4))

        ' Tests the bit of value 2 directly rather than through a named mask.
        If (unit_stat(1) And 2) Then HV_On1.Checked = True
        If (unit_stat(2) And 2) Then HV_On2.Checked = True
        If (unit_stat(3) And 2) Then HV_On3.Checked = True
        If (unit_stat(4) And 2) Then HV_On4.Checked = True

        ' Inverted: the print delay box is ticked when the ALL_SPLIT bit is clear and unticked
        ' when it is set.
        If (unit_stat(1) And ALL_SPLIT) Then Print_delayOn1.Checked = False Else Print_delayOn1.Checked = True
        If (unit_stat(2) And ALL_SPLIT) Then Print_delayOn2.Checked = False Else Print_delayOn2.Checked = True
        If (unit_stat(3) And ALL_SPLIT) Then Print_delayOn3.Checked = False Else Print_delayOn3.Checked = True
        If (unit_stat(4) And ALL_SPLIT) Then Print_delayOn4.Checked = False Else Print_delayOn4.Checked = True

        If (unit_stat(1) And IHBT_ONOFF) Then Inhibit_On1.Checked = True
        If (unit_stat(2) And IHBT_ONOFF) Then Inhibit_On2.Checked = True
        If (unit_stat(3) And IHBT_ONOFF) Then Inhibit_On3.Checked = True
        If (unit_stat(4) And IHBT_ONOFF) Then Inhibit_On4.Checked = True

        If (unit_stat(1) And STDBY) Then Stdby_On1.Checked = True
        If (unit_stat(2) And STDBY) Then Stdby_On2.Checked = True
        If (unit_stat(3) And STDBY) Then Stdby_On3.Checked = True
        If (unit_stat(4) And STDBY) Then Stdby_On4.Checked = True

        If (unit_stat(1) And RUN_STOP) Then Ch_Run_On1.Checked = True
        If (unit_stat(2) And RUN_STOP) Then Ch_Run_On2.Checked = True
        If (unit_stat(3) And RUN_STOP) Then Ch_Run_On3.Checked = True
        If (unit_stat(4) And RUN_STOP) Then Ch_Run_On4.Checked = True

        ' The strict, late-finish and early-start ticks come from the separate unit_ihbStat word,
        ' not unit_stat.
        If (unit_ihbStat(1) And STRICT) Then Strict_IHbt1.Checked = True
        If (unit_ihbStat(2) And STRICT) Then Strict_IHbt2.Checked = True
        If (unit_ihbStat(3) And STRICT) Then Strict_IHbt3.Checked = True
        If (unit_ihbStat(4) And STRICT) Then Strict_IHbt4.Checked = True

        If (unit_ihbStat(1) And LATE) Then Late_Finish1.Checked = True
        If (unit_ihbStat(2) And LATE) Then Late_Finish2.Checked = True
        If (unit_ihbStat(3) And LATE) Then Late_Finish3.Checked = True
        If (unit_ihbStat(4) And LATE) Then Late_Finish4.Checked = True

        If (unit_ihbStat(1) And EARLY) Then Early_Start_on1.Checked = True
        If (unit_ihbStat(2) And EARLY) Then Early_Start_on2.Checked = True
        If (unit_ihbStat(3) And EARLY) Then Early_Start_on3.Checked = True
        If (unit_ihbStat(4) And EARLY) Then Early_Start_on4.Checked = True

        ' Toggle and fixed-fire ticks come from Unit_Opmode1, the word that Setup_Form_Activated
        ' copies into temp_opmode1.
        If (Unit_Opmode1(1) And TOGGLE) Then Toggle_On1.Checked = True
        If (Unit_Opmode1(2) And TOGGLE) Then Toggle_On2.Checked = True
        If (Unit_Opmode1(3) And TOGGLE) Then Toggle_On3.Checked = True
        If (Unit_Opmode1(4) And TOGGLE) Then Toggle_On4.Checked = True

        If (Unit_Opmode1(1) And FIXED_FIRE) Then Fixed_fireOn1.Checked = True
        If (Unit_Opmode1(2) And FIXED_FIRE) Then Fixed_fireOn2.Checked = True
        If (Unit_Opmode1(3) And FIXED_FIRE) Then Fixed_fireOn3.Checked = True
        If (Unit_Opmode1(4) And FIXED_FIRE) Then Fixed_fireOn4.Checked = True

        ' Fixed counts and rates are written for every channel, including a sonar channel whose
        ' boxes set_sonar may have hidden.
        Fixed_Count1.Text = Format(Unit_FixedCount(1), "")
        Fixed_Count2.Text = Format(Unit_FixedCount(2), "")
        Fixed_Count3.Text = Format(Unit_FixedCount(3), "")
        Fixed_Count4.Text = Format(Unit_FixedCount(4), "")

        Fixed_rate1.Text = Format(Unit_Fixed_Rate(1), "")
        Fixed_rate2.Text = Format(Unit_Fixed_Rate(2), "")
        Fixed_rate3.Text = Format(Unit_Fixed_Rate(3), "")
        Fixed_rate4.Text = Format(Unit_Fixed_Rate(4), "")

        ' All four send buttons end hidden after a refill.
        Send_button1.Visible = False
        Send_button2.Visible = False
        Send_button3.Visible = False
        Send_button4.Visible = False
        changing = 0
    End Sub
    ''' <summary>
    ''' Relabels the four channel displays on Trig4_form: first resets every channel to mS in black
    ''' with its internal/external control and unit label shown, then converts only the sonar_unit
    ''' channel to a red Mtrs range display.
    ''' </summary>
    Private Sub setupsonar()

        Trig4_form.ms_Label1.Text = "mS"
        Trig4_form.ms_Label2.Text = "mS"
        Trig4_form.ms_Label3.Text = "mS"
        Trig4_form.ms_Label4.Text = "mS"


        Trig4_form.Unit_label1.Visible = True
        Trig4_form.Unit_label2.Visible = True
        Trig4_form.Unit_label3.Visible = True
        Trig4_form.Unit_label4.Visible = True

        Trig4_form.ihbt_label1.Text = "Inhibit On"
        Trig4_form.ihbt_label2.Text = "Inhibit On"
        Trig4_form.ihbt_label3.Text = "Inhibit On"
        Trig4_form.ihbt_label4.Text = "Inhibit On"

        Trig4_form.ms_Label1.ForeColor = Color.Black
        Trig4_form.ms_Label2.ForeColor = Color.Black
        Trig4_form.ms_Label3.ForeColor = Color.Black
        Trig4_form.ms_Label4.ForeColor = Color.Black

        Trig4_form.IntExt_OnOff1.Visible = True
        Trig4_form.IntExt_OnOff2.Visible = True
        Trig4_form.IntExt_OnOff3.Visible = True
        Trig4_form.IntExt_OnOff4.Visible = True

        ' A sonar_unit outside 1 to 4 matches no case, leaving all four channels in the default mS
        ' layout.
        Select Case sonar_unit
            Case 1
                Trig4_form.ms_Label1.Text = "Mtrs"
                Trig4_form.ms_Label1.ForeColor = Color.Red
                Trig4_form.IntExt_OnOff1.Visible = False
                Trig4_form.ihbt_label1.Text = "Sonar "
                Trig4_form.ihbt_label1.Visible = True
                Trig4_form.Unit_label1.Visible = False
                ' The sonar channel's time value shows sonar_range, the same value
                ' sort_setup_frame puts in a sonar channel's time base box.
                Trig4_form.time_value1.Text = Format(sonar_range, "")
            Case 2
                Trig4_form.ms_Label2.Text = "Mtrs"
                Trig4_form.ms_Label2.ForeColor = Color.Red
                Trig4_form.IntExt_OnOff2.Visible = False
                Trig4_form.ihbt_label2.Text = "Sonar "
                Trig4_form.ihbt_label2.Visible = True
                Trig4_form.Unit_label2.Visible = False
                Trig4_form.time_value2.Text = Format(sonar_range, "")
            Case 3
                Trig4_form.ms_Label3.Text = "Mtrs"
                Trig4_form.ms_Label3.ForeColor = Color.Red
                Trig4_form.IntExt_OnOff3.Visible = False
                Trig4_form.ihbt_label3.Text = "Sonar "
                Trig4_form.ihbt_label3.Visible = True
                Trig4_form.Unit_label3.Visible = False
                Trig4_form.time_value3.Text = Format(sonar_range, "")
            Case 4
                Trig4_form.ms_Label4.Text = "Mtrs"
                Trig4_form.ms_Label4.ForeColor = Color.Red
                Trig4_form.IntExt_OnOff4.Visible = False
                Trig4_form.ihbt_label4.Text = "Sonar "
                Trig4_form.ihbt_label4.Visible = True
                Trig4_form.Unit_label4.Visible = False
                Trig4_form.time_value4.Text = Format(sonar_range, "")
        End Select

    End Sub
    ''' <summary>
    ''' Runs on every activation; the positioning above the First_Load test repeats each time, while
    ''' the fill below runs only while First_Load is False.
    ''' </summary>
    Private Sub Setup_Form_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated

        SETUPFORM = True

        ' Places this form at the same top-left corner as Trig4_form.
        Me.Top = Trig4_form.Top
        Me.Left = Trig4_form.Left
        ' All four sonar labels share one position, one per channel page.
        sonar_label1.Location = New Point(10, 128)
        sonar_label2.Location = New Point(10, 128)
        sonar_label3.Location = New Point(10, 128)
        sonar_label4.Location = New Point(10, 128)

        If First_Load = False Then

            ' loading stays True for the whole first fill, including the tab selection and
            ' sort_setup_frame, and returns to False at the end.
            loading = True

            Inhibit_period4.ForeColor = Color.Gray
            Inhibit_period3.ForeColor = Color.Gray
            Inhibit_period2.ForeColor = Color.Gray
            Inhibit_period1.ForeColor = Color.Gray

            ' Copies each channel's op mode word into temp_opmode1 so a separate copy exists
            ' alongside Unit_Opmode1.
            temp_opmode1(1) = Unit_Opmode1(1)
            temp_opmode1(2) = Unit_Opmode1(2)
            temp_opmode1(3) = Unit_Opmode1(3)
            temp_opmode1(4) = Unit_Opmode1(4)

            Send_button1.Visible = False
            Send_button2.Visible = False
            Send_button3.Visible = False
            Send_button4.Visible = False


            ' Seeds every count box, including hidden ones, because sort_setup_frame later
            ' refreshes only the visible boxes.
            Every_Count1.Text = Str(unit_Extcount(1))
            Every_Count2.Text = Str(unit_Extcount(2))
            Every_Count3.Text = Str(unit_Extcount(3))
            Every_Count4.Text = Str(unit_Extcount(4))

            ' Channels are numbered from 1 but tabs from 0, so this_trig = 3 gives Display_index 2
            ' and selects the third tab.
            Display_index = this_trig - 1
            local_trig = this_trig
            range56.SelectTab(this_trig - 1)
            sort_setup_frame()
            first_loadset = True
            form_status.Text = ""
            ' local_trig holds this_trig only while the tab is selected and the frame filled, then
            ' is set back to 1.
            local_trig = 1
            ' Setting First_Load makes later activations skip this block, so the fill runs again
            ' only if First_Load is reset to False.
            First_Load = True
            loading = False
        End If

    End Sub

End Class
