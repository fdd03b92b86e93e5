' Collects one channel's settings (channels 1 to 4) from this form's controls and turns them into
' three outputs: a slash-separated string saved under an INI-style topic, a 26-byte packet written
' to Trig4_form's serial port, and a copy of that packet kept per channel. Process_all drives the
' save. It calls the flag builders in this file, which pack check-box states into bit fields in
' shared arrays, and then reads those arrays back when it builds the string and the packet. A
' visible Send button marks a channel as having unsaved edits. save_new_Name shows it, Process_all
' hides it, and the Next and Last handlers check it before moving range56 between its four tabs.
Partial Public Class Setup_Form
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Saves channel xtr, which must be 1 to 4 because every array below is indexed by it directly.
    ''' The order of steps matters: text fields are read first, then the flag builders run, and only
    ''' after that are the string and packet assembled from the shared arrays.
    ''' </summary>
    Private Sub Process_all(ByVal xtr As Integer)

        Select Case xtr

            Case 1
                ' Val returns 0 for empty or non-numeric text and stops at the first character
                ' that is not part of a number, so "12abc" is stored as 12. This value is read
                ' before sort_unitstat runs because that call rewrites Every_CountN.Text from
                ' unit_Extcount. Reading it afterwards would replace what the user typed with the
                ' old value.
                unit_Extcount(1) = Val(Every_Count1.Text)

            Case 2
                unit_Extcount(2) = Val(Every_Count2.Text)

            Case 3
                unit_Extcount(3) = Val(Every_Count3.Text)

            Case 4
                unit_Extcount(4) = Val(Every_Count4.Text)
        End Select

        ' These helpers fill the per-channel state arrays that the string and packet below read.
        ' sort_oppmode1 only writes temp_opmode1, so the comparison that follows sees both the new
        ' and the previous mode values.
        change_timers(xtr)
        sort_unitstat(xtr)
        change_setmode(xtr)
        sort_ihbtmode(xtr)
        sort_oppmode1(xtr)

        ' local_sort_fixedfire runs only when the fixed-fire/toggle bits have changed since the
        ' last save. Unit_Opmode1 is updated after the comparison, because updating it first would
        ' always make the two values equal.
        If temp_opmode1(xtr) <> Unit_Opmode1(xtr) Then
            local_sort_fixedfire(xtr)
        End If
        Unit_Opmode1(xtr) = temp_opmode1(xtr)

        Select Case xtr

            Case 1
                unit_ident(xtr) = Unit_Ident1.Text
                Trig4_form.Unit_label1.Text = unit_ident(xtr)
                Unit_Fixed_Rate(xtr) = Val(Fixed_rate1.Text)
                Unit_FixedCount(xtr) = Val(Fixed_Count1.Text)
                ' SortLowHigh returns its result through the shared High_Num and Low_Num, so both
                ' are copied straight away, before BlockTime is split further down and overwrites
                ' them.
                SortLowHigh(Unit_Fixed_Rate(xtr))
                FixedRateH(xtr) = High_Num
                FixedRateL(xtr) = Low_Num
                ' Once the values are saved, the edited fields go back to their normal colour.
                ' Every_CountN uses black while the others use lime.
                time_base1.ForeColor = Color.Lime
                Print_delay1.ForeColor = Color.Lime
                EarlyStart1.ForeColor = Color.Lime
                Pulse_wdith1.ForeColor = Color.Lime
                Pull_rate1.ForeColor = Color.Lime
                standby1.ForeColor = Color.Lime
                Every_Count1.ForeColor = Color.Black
                Fixed_rate1.ForeColor = Color.Lime
                Fixed_Count1.ForeColor = Color.Lime
                form_status.Text = "Saving ch 1 Settings"

            Case 2
                unit_ident(xtr) = Unit_Ident2.Text
                Trig4_form.Unit_label2.Text = unit_ident(xtr)
                Unit_Fixed_Rate(xtr) = Val(Fixed_rate2.Text)
                Unit_FixedCount(xtr) = Val(Fixed_Count2.Text)
                SortLowHigh(Unit_Fixed_Rate(xtr))
                FixedRateH(xtr) = High_Num
                FixedRateL(xtr) = Low_Num
                time_base2.ForeColor = Color.Lime
                Print_delay2.ForeColor = Color.Lime
                EarlyStart2.ForeColor = Color.Lime
                Pulse_wdith2.ForeColor = Color.Lime
                Pull_rate2.ForeColor = Color.Lime
                standby2.ForeColor = Color.Lime
                Every_Count2.ForeColor = Color.Black
                Fixed_rate2.ForeColor = Color.Lime
                Fixed_Count2.ForeColor = Color.Lime
                form_status.Text = "Saving ch 2 Settings"


            Case 3
                unit_ident(xtr) = Unit_ident3.Text
                Trig4_form.Unit_label3.Text = unit_ident(xtr)
                Unit_Fixed_Rate(xtr) = Val(Fixed_rate3.Text)
                Unit_FixedCount(xtr) = Val(Fixed_Count3.Text)
                SortLowHigh(Unit_Fixed_Rate(xtr))
                FixedRateH(xtr) = High_Num
                FixedRateL(xtr) = Low_Num
                time_base3.ForeColor = Color.Lime
                Print_delay3.ForeColor = Color.Lime
                EarlyStart3.ForeColor = Color.Lime
                Pulse_wdith3.ForeColor = Color.Lime
                Pull_rate3.ForeColor = Color.Lime
                standby3.ForeColor = Color.Lime
                Every_Count3.ForeColor = Color.Black
                Fixed_rate3.ForeColor = Color.Lime
                Fixed_Count3.ForeColor = Color.Lime
                form_status.Text = "Saving ch 3 Settings"

            Case 4
                unit_ident(xtr) = Unit_ident4.Text
                Trig4_form.Unit_label4.Text = unit_ident(xtr)
                Unit_Fixed_Rate(xtr) = Val(Fixed_rate4.Text)
                Unit_FixedCount(xtr) = Val(Fixed_Count4.Text)
                SortLowHigh(Unit_Fixed_Rate(xtr))
                FixedRateH(xtr) = High_Num
                FixedRateL(xtr) = Low_Num
                time_base4.ForeColor = Color.Lime
                Print_delay4.ForeColor = Color.Lime
                EarlyStart4.ForeColor = Color.Lime
                Pulse_wdith4.ForeColor = Color.Lime
                Pull_rate4.ForeColor = Color.Lime
                standby4.ForeColor = Color.Lime
                Every_Count4.ForeColor = Color.Black
                Fixed_rate4.ForeColor = Color.Lime
                Fixed_Count4.ForeColor = Color.Lime
                form_status.Text = "Saving ch 4 Settings"

        End Select

        'add items to the INI file
        topic_setfrm = "Remote_Units" & Format(this_setup, "")
        ' The topic name includes this_setup, so each setup keeps its own set of four Unit keys.
        ' For example, setup 2 and channel 3 give topic "Remote_Units2" and key "Unit3".
        key_setfrm = "Unit" & Format(xtr, "")
        Dim unit_str As String = ""
        ' Builds fifteen fields, each followed by "/", so the string ends with a slash. A reader
        ' has to split the fields in exactly this order. Format(value, "") writes the number in
        ' plain form with no padding.
        unit_str = unit_ident(xtr) & "/"
        unit_str = unit_str & Format(unit_Timer1(xtr), "") & "/"
        unit_str = unit_str & Format(unit_pdelay(xtr), "") & "/"
        unit_str = unit_str & Format(unit_EarlySt(xtr), "") & "/"
        unit_str = unit_str & Format(unit_PulseW(xtr), "") & "/"
        unit_str = unit_str & Format(unit_PullRate(xtr), "") & "/"
        unit_str = unit_str & Format(unit_Mesh(xtr), "") & "/"
        unit_str = unit_str & Format(unit_Stdby(xtr), "") & "/"
        unit_str = unit_str & Format(unit_stat(xtr), "") & "/"
        unit_str = unit_str & Format(unit_ihbStat(xtr), "") & "/"
        unit_str = unit_str & Format(unit_Extcount(xtr), "") & "/"
        unit_str = unit_str & Format(Unit_Fixed_Rate(xtr), "") & "/"
        unit_str = unit_str & Format(Unit_FixedCount(xtr), "") & "/"
        unit_str = unit_str & Format(Unit_Opmode1(xtr), "") & "/"
        unit_str = unit_str & Format(Spare1(xtr), "") & "/"

        mystr_setfrm = unit_str
        Put_Settings(topic_setfrm, key_setfrm, mystr_setfrm)
        topic = "DropShots"
        ' Str puts a leading space in front of non-negative numbers, so the stored text looks like
        ' " 5" rather than "5".
        For x As Integer = 1 To 4
            key = "Unit" & Format(x, "")
            ' All four channels' drop-shot values are rewritten on every save, not only channel xtr.
            mystr = Str(DropShot(x))
            Put_Settings(topic, key, mystr)
        Next x

        ' OppMode is set from the status flags built by sort_unitstat and goes into packet byte
        ' 12.
        OppMode(xtr) = unit_stat(xtr)
        Console.WriteLine("Saved full ch" & Str(xtr) + "Opmode= " & Hex(OppMode(xtr)))
        ' BlockTime is split with SortInteger, as sort_the_Downloads does. The shared High_Num
        ' and Low_Num are copied before anything else overwrites them.
        SortInteger(BlockTime)
        BlockHi = High_Num
        BlockLo = Low_Num

        Console.WriteLine("OPMODE UNIT STAT " & Str(xtr) & " " & Hex(unit_stat(xtr)))
        ' Dim outersss(25) creates 26 bytes, indices 0 to 25. Each value assigned to an element
        ' must be in the range 0 to 255, otherwise the implicit conversion to Byte raises an
        ' overflow exception. A fixed count of 300, for example, would stop the save at that
        ' point.
        Dim outersss(25) As Byte
        ' Bytes 0 to 2 are a fixed header that is the same for every channel.
        outersss(0) = &HF0
        outersss(1) = &H18
        outersss(2) = &H81
        ' The channel is encoded as &H80 plus the channel number, so channel 2 gives &H82.
        outersss(3) = &H80 + xtr
        outersss(4) = TimePeriodH(xtr)
        outersss(5) = TimePeriodL(xtr)
        outersss(6) = PrtDelayH(xtr)
        outersss(7) = PrtDelayL(xtr)
        ' The full inhibit time bytes are shared by all channels and are not indexed by xtr.
        outersss(8) = FulInhTimeH
        outersss(9) = FulInhTimeL
        outersss(10) = EStartH(xtr)
        outersss(11) = EStartL(xtr)
        outersss(12) = OppMode(xtr)
        outersss(13) = MeshDelay(xtr)
        outersss(14) = StdbyPwidth(xtr)
        outersss(15) = INHIBIT_Status(xtr)
        outersss(16) = ExtCount(xtr)
        outersss(17) = PullRate(xtr)
        outersss(18) = BlockHi
        outersss(19) = BlockLo
        outersss(20) = FixedRateH(xtr)
        outersss(21) = FixedRateL(xtr)
        outersss(22) = Unit_FixedCount(xtr)
        outersss(23) = Unit_Opmode1(xtr)
        outersss(24) = Spare1(xtr)

        ' The last byte is a fixed value that closes the packet.
        outersss(25) = &HA
        outers = outersss

        Console.WriteLine("sent Out full ch" & Str(xtr))
        Console.WriteLine("stdbypwidth " & Str(xtr) & " = " & Hex(StdbyPwidth(xtr)) & "fixed count = " & Hex(Unit_FixedCount(xtr)))
        ' The packet is written only while the port is open. If the port is closed, the Confirmed
        ' bit and the stored copy below are still updated.
        If Trig4_form.Comm12.PortOpen = True Then
            n = Trig4_form.Comm12.writeBytes(outers)
        End If

        ' Each channel sets its own bit in Confirmed: channel 1 sets &H1, 2 sets &H2, 3 sets &H4
        ' and 4 sets &H8. Saving channels 1 and 3, for example, gives &H5. sort_one to sort_four
        ' keep the array that was sent for each channel, and a new array is built on every call.
        Select Case xtr

            Case 1
                Confirmed = Confirmed Or &H1
                sort_one = outers
                ' Hiding the Send button clears the unsaved-changes state that the Next and Last
                ' handlers test.
                Send_button1.Visible = False

            Case 2
                Confirmed = Confirmed Or &H2
                sort_two = outers
                Send_button2.Visible = False

            Case 3
                Confirmed = Confirmed Or &H4
                sort_three = outers
                Send_button3.Visible = False

            Case 4
                Confirmed = Confirmed Or &H8
                sort_four = outers
                Send_button4.Visible = False


        End Select



    End Sub

    ''' <summary>
    ''' Builds the status byte for channel xtrg from its check boxes and stores it in unit_stat. For
    ''' example, Inhibit checked, Print delay unchecked and HV checked give &amp;H08 Or &amp;H80 Or
    ''' &amp;H02 = &amp;H8A. The byte also controls which delay controls are shown on Trig4_form.
    ''' </summary>
    Private Sub sort_unitstat(ByVal xtrg As Integer)

        Dim unitsx As Integer = 0

        Select Case (xtrg)

            Case 1

                If Inhibit_On1.Checked = True Then unitsx = unitsx Or &H8
                ' The &H80 bit is set when print delay is off, which is the inverse of the check
                ' box.
                If Print_delayOn1.Checked = False Then unitsx = unitsx Or &H80
                If External_On1.Checked = True Then
                    unitsx = unitsx Or &H40
                    Every_Count1.Visible = True
                    ' When external counting is on, the count field is shown and refilled from
                    ' unit_Extcount. This is why Process_all stores the typed value before calling
                    ' this method.
                    Every_Count1.Text = Str(unit_Extcount(1))
                Else
                    Every_Count1.Visible = False
                End If

                ' At this point only the &H08, &H80 and &H40 bits can be set. Not unitsx inverts
                ' every bit, so (Not unitsx And &H80) is non-zero exactly when &H80 is clear. Each
                ' control is therefore either hidden or shown, never left unchanged.
                If (unitsx And &H80) <> 0 Then Trig4_form.Delay_Value1.Visible = False
                If (unitsx And &H80) <> 0 Then Trig4_form.Delay1_DWN.Visible = False
                If (unitsx And &H80) <> 0 Then Trig4_form.Delay1_UP.Visible = False
                If (Not unitsx And &H80) <> 0 Then Trig4_form.Delay_Value1.Visible = True
                If (Not unitsx And &H80) <> 0 Then Trig4_form.Delay1_DWN.Visible = True
                If (Not unitsx And &H80) <> 0 Then Trig4_form.Delay1_UP.Visible = True

                ' These bits are added after the visibility test. They do not affect it because
                ' they do not touch &H80.
                If Ch_Run_On1.Checked = True Then unitsx = unitsx Or &H10
                If HV_On1.Checked = True Then unitsx = unitsx Or &H2
                If Stdby_On1.Checked = True Then unitsx = unitsx Or &H1


                ' Hex in the trace shows the value as hex digits, for example 8A.
                unit_stat(1) = unitsx
                Console.WriteLine("UNIT STAT1 = " & Hex(unit_stat(1)))

            Case 2

                If Inhibit_On2.Checked = True Then unitsx = unitsx Or &H8
                If Print_delayOn2.Checked = False Then unitsx = unitsx Or &H80
                If External_On2.Checked = True Then
                    unitsx = unitsx Or &H40
                    Every_Count2.Visible = True
                    Every_Count2.Text = Str(unit_Extcount(2))
                Else
                    Every_Count2.Visible = False
                End If

                If (unitsx And &H80) <> 0 Then Trig4_form.Delay_Value2.Visible = False
                If (unitsx And &H80) <> 0 Then Trig4_form.Delay2_DWN.Visible = False
                If (unitsx And &H80) <> 0 Then Trig4_form.Delay2_UP.Visible = False
                If (Not unitsx And &H80) <> 0 Then Trig4_form.Delay_Value2.Visible = True
                If (Not unitsx And &H80) <> 0 Then Trig4_form.Delay2_DWN.Visible = True
                If (Not unitsx And &H80) <> 0 Then Trig4_form.Delay2_UP.Visible = True

                If Ch_Run_On2.Checked = True Then unitsx = unitsx Or &H10
                If Inhibit_On2.Checked = True Then unitsx = unitsx Or &H8
                If HV_On2.Checked = True Then unitsx = unitsx Or &H2
                If Stdby_On2.Checked = True Then unitsx = unitsx Or &H1

                unit_stat(2) = unitsx
                Console.WriteLine("UNIT STAT 2 = " & Hex(unit_stat(2)))

            Case 3

                If Inhibit_On3.Checked = True Then unitsx = unitsx Or &H8
                If Print_delayOn3.Checked = False Then unitsx = unitsx Or &H80
                If External_On3.Checked = True Then
                    unitsx = unitsx Or &H40
                    Every_Count3.Visible = True
                    Every_Count3.Text = Str(unit_Extcount(3))
                Else
                    Every_Count3.Visible = False
                End If

                If (unitsx And &H80) <> 0 Then Trig4_form.Delay_Value3.Visible = False
                If (unitsx And &H80) <> 0 Then Trig4_form.Delay3_DWN.Visible = False
                If (unitsx And &H80) <> 0 Then Trig4_form.Delay3_UP.Visible = False
                If (Not unitsx And &H80) <> 0 Then Trig4_form.Delay_Value3.Visible = True
                If (Not unitsx And &H80) <> 0 Then Trig4_form.Delay3_DWN.Visible = True
                If (Not unitsx And &H80) <> 0 Then Trig4_form.Delay3_UP.Visible = True

                If Ch_Run_On3.Checked = True Then unitsx = unitsx Or &H10
                If Inhibit_On3.Checked = True Then unitsx = unitsx Or &H8
                If HV_On3.Checked = True Then unitsx = unitsx Or &H2
                If Stdby_On3.Checked = True Then unitsx = unitsx Or &H1

                unit_stat(3) = unitsx
                Console.WriteLine("UNIT STAT3 = " & Hex(unit_stat(3)))

            Case 4

                If Inhibit_On4.Checked = True Then unitsx = unitsx Or &H8
                If Print_delayOn4.Checked = False Then unitsx = unitsx Or &H80
                If External_On4.Checked = True Then
                    unitsx = unitsx Or &H40
                    Every_Count4.Visible = True
                    Every_Count4.Text = Str(unit_Extcount(4))
                Else
                    Every_Count4.Visible = False
                End If

                If (unitsx And &H80) <> 0 Then Trig4_form.Delay_Value4.Visible = False
                If (unitsx And &H80) <> 0 Then Trig4_form.Delay4_DWN.Visible = False
                If (unitsx And &H80) <> 0 Then Trig4_form.Delay4_UP.Visible = False
                If (Not unitsx And &H80) <> 0 Then Trig4_form.Delay_Value4.Visible = True
                If (Not unitsx And &H80) <> 0 Then Trig4_form.Delay4_DWN.Visible = True
                If (Not unitsx And &H80) <> 0 Then Trig4_form.Delay4_UP.Visible = True

                If Ch_Run_On4.Checked = True Then unitsx = unitsx Or &H10
                If Inhibit_On4.Checked = True Then unitsx = unitsx Or &H8
                If HV_On4.Checked = True Then unitsx = unitsx Or &H2
                If Stdby_On4.Checked = True Then unitsx = unitsx Or &H1

                unit_stat(4) = unitsx
                Console.WriteLine("UNIT STAT4  = " & Hex(unit_stat(4)))

        End Select


    End Sub

    ''' <summary>
    ''' Packs the fixed-fire check box into &amp;H2 and the toggle check box into &amp;H1, so values
    ''' range from 0 to 3 (3 means both are on). The result goes only into temp_opmode1, and
    ''' Process_all compares it with Unit_Opmode1 before storing it.
    ''' </summary>
    Private Sub sort_oppmode1(ByVal xtrx As Integer)

        Dim unitsx As Integer = 0

        Select Case xtrx

            Case 1

                ' An xtrx outside 1 to 4 matches no case, and the stored value is then 0.
                If Fixed_fireOn1.Checked = True Then unitsx = unitsx Or &H2

                If Toggle_On1.Checked = True Then unitsx = unitsx Or &H1

            Case 2

                If Fixed_fireOn2.Checked = True Then unitsx = unitsx Or &H2

                If Toggle_On2.Checked = True Then unitsx = unitsx Or &H1
            Case 3

                If Fixed_fireOn3.Checked = True Then unitsx = unitsx Or &H2

                If Toggle_On3.Checked = True Then unitsx = unitsx Or &H1

            Case 4

                If Fixed_fireOn4.Checked = True Then unitsx = unitsx Or &H2

                If Toggle_On4.Checked = True Then unitsx = unitsx Or &H1

        End Select

        temp_opmode1(xtrx) = unitsx

    End Sub

    ''' <summary>
    ''' Packs the four inhibit-related check boxes into the high nibble: &amp;H80, &amp;H40,
    ''' &amp;H20 and &amp;H10. The channel's DropShot value is then added, and the result is stored
    ''' in unit_ihbStat.
    ''' </summary>
    Private Sub sort_ihbtstat(ByVal xtrg As Integer)

        Dim unitsx As Integer = 0
        Select Case (xtrg)

            Case 1
                If Strict_IHbt1.Checked = True Then unitsx = unitsx Or &H80
                If Late_Finish1.Checked = True Then unitsx = unitsx Or &H40
                If Early_Start_on1.Checked = True Then unitsx = unitsx Or &H20
                If Drop_shot_On1.Checked = True Then unitsx = unitsx Or &H10

            Case 2

                If Strict_IHbt2.Checked = True Then unitsx = unitsx Or &H80
                If Late_Finish2.Checked = True Then unitsx = unitsx Or &H40
                If Early_Start_on2.Checked = True Then unitsx = unitsx Or &H20
                If Drop_shot_On2.Checked = True Then unitsx = unitsx Or &H10

            Case 3

                If Strict_IHbt3.Checked = True Then unitsx = unitsx Or &H80
                If Late_Finish3.Checked = True Then unitsx = unitsx Or &H40
                If Early_Start_on3.Checked = True Then unitsx = unitsx Or &H20
                If Drop_shot_On3.Checked = True Then unitsx = unitsx Or &H10

            Case 4
                If Strict_IHbt4.Checked = True Then unitsx = unitsx Or &H80
                If Late_Finish4.Checked = True Then unitsx = unitsx Or &H40
                If Early_Start_on4.Checked = True Then unitsx = unitsx Or &H20
                If Drop_shot_On4.Checked = True Then unitsx = unitsx Or &H10

        End Select

        ' DropShot is added arithmetically, not Or'ed. The flags and the count only stay separate
        ' while DropShot is below &H10. For example, Strict and Drop shot checked with DropShot =
        ' 5 gives &H90 + 5 = &H95.
        unitsx = unitsx + DropShot(xtrg)
        unit_ihbStat(xtrg) = unitsx

    End Sub

    ''' <summary>
    ''' Asks for a new identifier for channel idex. An accepted name is written into the channel's
    ''' text box and marks the channel as changed. unit_ident itself is only updated later, when
    ''' Process_all runs.
    ''' </summary>
    Private Sub save_new_Name(ByVal idex As Integer)
        Dim xxx, LeftX As Integer

        ' xxx and LeftX are passed as the InputBox XPos and YPos arguments, in that order, to
        ' place the box relative to this form.
        xxx = Me.Top + Me.Width + 30
        LeftX = Me.Left
        resul = InputBox("Enter New IDENT", "SmarT-Trigger4", unit_ident(idex), xxx, LeftX)
        ' Cancel returns an empty string, so cancelling and entering a single character both leave
        ' everything unchanged.
        If resul = "" Then Exit Sub
        If Len(resul) < 2 Then Exit Sub
        ' -1 is True as a VB integer.
        local_change = -1

        Select Case idex

            Case 1
                ' A visible Send button is the unsaved-changes marker that the Next and Last
                ' handlers test.
                Send_button1.Visible = True
                Unit_Ident1.Text = resul
            Case 2
                Send_button2.Visible = True
                Unit_Ident2.Text = resul

            Case 3
                Send_button3.Visible = True
                Unit_ident3.Text = resul

            Case 4
                Send_button4.Visible = True
                Unit_ident4.Text = resul

        End Select

    End Sub

    ''' <summary>
    ''' Moves to the next of the four tabs, wrapping from 3 back to 0, so index 3 plus one becomes
    ''' 0. If channel 1 has unsaved edits, the user must first agree to discard them. Answering No
    ''' leaves the tab and Display_index unchanged.
    ''' </summary>
    Private Sub Next_Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Next_Button1.Click

        Select Case Send_button1.Visible

            Case False
                Display_index = Display_index + 1

                If Display_index > 3 Then
                    Display_index = 0

                End If
                range56.SelectTab(Display_index)

            Case True
                ' Focusing the Send button points the user to the pending save while the prompt is
                ' open.
                Send_button1.Select()

                resultmbox = MsgBox("Discard changes ", MsgBoxStyle.YesNo, "Settings for Channel 1 have been changed")
                Select Case resultmbox

                    Case MsgBoxResult.Yes
                        ' Hiding the Send button discards the unsaved-changes marker. The edited
                        ' control values stay on the form until a later save or reload.
                        Send_button1.Visible = False
                        Display_index = Display_index + 1

                        If Display_index > 3 Then
                            Display_index = 0
                        End If
                        range56.SelectTab(Display_index)
                    Case MsgBoxResult.No
                        Exit Sub
                End Select
        End Select

    End Sub

    ''' <summary>
    ''' Same as Next_Button1_Click, but it checks channel 2's Send button before moving forward, so
    ''' index 3 wraps to 0.
    ''' </summary>
    Private Sub Next_Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Next_Button2.Click

        Select Case Send_button2.Visible

            Case False
                Display_index = Display_index + 1

                If Display_index > 3 Then
                    Display_index = 0

                End If
                range56.SelectTab(Display_index)

            Case True
                Send_button2.Select()

                resultmbox = MsgBox("Discard changes ", MsgBoxStyle.YesNo, "Settings for Channel 2 have been changed")
                Select Case resultmbox

                    Case MsgBoxResult.Yes
                        Send_button2.Visible = False
                        Display_index = Display_index + 1

                        If Display_index > 3 Then
                            Display_index = 0
                        End If
                        range56.SelectTab(Display_index)
                    Case MsgBoxResult.No
                        Exit Sub
                End Select
        End Select

    End Sub

    ''' <summary>
    ''' Same as Next_Button1_Click, but it checks channel 3's Send button before moving forward with
    ''' wraparound.
    ''' </summary>
    Private Sub Next_Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Next_Button3.Click

        Select Case Send_button3.Visible

            Case False
                Display_index = Display_index + 1

                If Display_index > 3 Then
                    Display_index = 0

                End If
                range56.SelectTab(Display_index)

            Case True
                Send_button3.Select()

                resultmbox = MsgBox("Discard changes ", MsgBoxStyle.YesNo, "Settings for Channel 3 have been changed")
                Select Case resultmbox

                    Case MsgBoxResult.Yes
                        Send_button3.Visible = False
                        Display_index = Display_index + 1

                        If Display_index > 3 Then
                            Display_index = 0
                        End If
                        range56.SelectTab(Display_index)
                    Case MsgBoxResult.No
                        Exit Sub
                End Select
        End Select

    End Sub

    ''' <summary>
    ''' Same as Next_Button1_Click, but it checks channel 4's Send button before moving forward with
    ''' wraparound.
    ''' </summary>
    Private Sub Next_Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Next_Button4.Click
        Select Case Send_button4.Visible

            Case False
                Display_index = Display_index + 1

                If Display_index > 3 Then
                    Display_index = 0

                End If
                range56.SelectTab(Display_index)

            Case True
                Send_button4.Select()

                resultmbox = MsgBox("Discard changes ", MsgBoxStyle.YesNo, "Settings for Channel 4 have been changed")
                Select Case resultmbox

                    Case MsgBoxResult.Yes
                        Send_button4.Visible = False
                        Display_index = Display_index + 1

                        If Display_index > 3 Then
                            Display_index = 0
                        End If
                        range56.SelectTab(Display_index)
                    Case MsgBoxResult.No
                        Exit Sub
                End Select
        End Select
    End Sub


    ''' <summary>
    ''' Moves to the previous tab, wrapping below 0 to 3, so index 0 minus one becomes 3. If channel
    ''' 1 has unsaved edits, the move only happens when the user agrees to discard them.
    ''' </summary>
    Private Sub Last_button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Last_button1.Click

        Select Case Send_button1.Visible

            Case False
                Display_index = Display_index - 1

                If Display_index < 0 Then
                    Display_index = 3
                End If
                range56.SelectTab(Display_index)

            Case True
                Send_button1.Select()

                resultmbox = MsgBox("Discard changes ", MsgBoxStyle.YesNo, "Settings for Channel 1 have been changed")
                Select Case resultmbox

                    Case MsgBoxResult.Yes
                        ' The marker is cleared before the index changes, so a second click moves
                        ' without asking again.
                        Send_button1.Visible = False
                        Display_index = Display_index - 1

                        If Display_index < 0 Then
                            Display_index = 3
                        End If
                        range56.SelectTab(Display_index)
                    Case MsgBoxResult.No
                        Exit Sub
                End Select
        End Select

    End Sub

    ''' <summary>
    ''' Same as Last_button1_Click, but it checks channel 2's Send button before moving back, so
    ''' index 0 wraps to 3.
    ''' </summary>
    Private Sub Last_button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Last_button2.Click

        Select Case Send_button2.Visible

            Case False
                Display_index = Display_index - 1

                If Display_index < 0 Then
                    Display_index = 3

                End If
                range56.SelectTab(Display_index)

            Case True
                Send_button2.Select()

                resultmbox = MsgBox("Discard changes ", MsgBoxStyle.YesNo, "Settings for Channel 2 have been changed")
                Select Case resultmbox

                    Case MsgBoxResult.Yes

                        Send_button2.Visible = False
                        Display_index = Display_index - 1

                        If Display_index < 0 Then
                            Display_index = 3
                        End If
                        range56.SelectTab(Display_index)
                    Case MsgBoxResult.No
                        Exit Sub
                End Select
        End Select

    End Sub
    ''' <summary>
    ''' Same as Last_button1_Click, but it checks channel 3's Send button before moving back with
    ''' wraparound.
    ''' </summary>
    Private Sub Last_button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Last_button3.Click

        Select Case Send_button3.Visible

            Case False
                Display_index = Display_index - 1

                If Display_index < 0 Then
                    Display_index = 3
                End If
                range56.SelectTab(Display_index)

            Case True
                Send_button3.Select()

                resultmbox = MsgBox("Discard changes ", MsgBoxStyle.YesNo, "Settings for Channel 3 have been changed")
                Select Case resultmbox

                    Case MsgBoxResult.Yes
                        Send_button3.Visible = False
                        Display_index = Display_index - 1
                        If Display_index < 0 Then
                            Display_index = 3
                        End If
                        range56.SelectTab(Display_index)

                    Case MsgBoxResult.No
                        Exit Sub
                End Select
        End Select

    End Sub


End Class
