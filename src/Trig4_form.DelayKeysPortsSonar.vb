' Form code for a four-channel trigger box. It lists the serial ports that exist, opens the one
' the user picks at 19200 baud, and saves that port number. Key presses on each channel's delay
' buttons step that channel's delay and send it. It also switches one channel into or out of sonar
' mode. The handlers share form-level state: this_trig (the current channel), timex (the delay
' being edited), and the unit_stat, unit_Timer1 and old_value arrays. set_sonar must run before
' kill_sonar, because it saves in old_value the timer that kill_sonar puts back.
Imports System.IO.Ports
Imports Comm64

Partial Public Class Trig4_form
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Rebuilds the port drop-down by asking Comm12.PortExists about each port number from 1
    ''' through 32. Each port found is added as "Com" plus its number.
    ''' </summary>
    Private Sub PopulateList()
        ' The count starts at zero on every scan, so the label shows only the ports found this
        ' time and not a running total across refreshes.
        total_ports = 0
        Dim myPorts As Long

        ' The list is cleared first so that a second scan does not add each port twice.
        Me.COMPortsBox1.Items.Clear()
        For myPorts = 1 To 32
            ' Obtain each available serial port.
            If Comm12.PortExists(CInt(myPorts)) Then
                COMPortsBox1.Items.Add("Com" & myPorts)
                ' total_ports is counted alongside the list, so it always equals the number of
                ' items just added.
                total_ports = total_ports + 1
            End If
        Next myPorts
        num_portsLabel.Text = Format(total_ports, "") & "   Ports"
    End Sub

    ''' <summary>
    ''' A channel whose time box reads "Ext" ignores the click. Otherwise channel 3 becomes the
    ''' current channel, only its focus marker is shown, and do_new_time runs for it.
    ''' </summary>
    Private Sub time_value3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles time_value3.Click
        If (time_value3.Text = "Ext") Then Exit Sub
        this_trig = 3
        focus_unit3.Visible = True
        focus_unit2.Visible = False
        focus_unit1.Visible = False
        focus_unit4.Visible = False
        Call do_new_time(this_trig)

    End Sub

    ''' <summary>
    ''' Same as the channel 3 handler, but for channel 4: an "Ext" channel is left alone, and
    ''' otherwise only focus_unit4 is shown before do_new_time runs with this_trig = 4.
    ''' </summary>
    Private Sub time_value4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles time_value4.Click
        If (time_value4.Text = "Ext") Then Exit Sub
        this_trig = 4
        focus_unit4.Visible = True
        focus_unit2.Visible = False
        focus_unit3.Visible = False
        focus_unit1.Visible = False
        Call do_new_time(this_trig)

    End Sub

    ''' <summary>
    ''' The caller must load timex from the channel's delay box first: this routine steps that value,
    ''' redraws it and sends it.
    ''' </summary>
    Private Sub DoDelay_ShiftUp(ByVal xtgs As Integer)

        ' A step is refused when the new delay would exceed the channel's unit_Timer1 value. For
        ' example, with a timer of 100 and timex at 100, 101 > 100, so the box is rewritten with
        ' the unchanged 100 and sent again before the warning appears. timex is not changed on
        ' this path.
        If (timex + 1 > unit_Timer1(xtgs)) Then
            'We have a problem. print delay is higher than fire time.
            If (xtgs = 1) Then Delay_Value1.Text = Format(timex)
            If (xtgs = 2) Then Delay_Value2.Text = Format(timex)
            If (xtgs = 3) Then Delay_Value3.Text = Format(timex)
            If (xtgs = 4) Then Delay_Value4.Text = Format(timex)
            Call Send_delays()
            MsgBox("Cant have the Print Delay grater than Fire Rate", MsgBoxStyle.Exclamation, "SmarT-Trigger4 Ver" & V_ersion)
            Exit Sub
        End If

        ' Upper clamp. Any timex of 2559 or more is first set to 2559 with a beep, then
        ' incremented. So timex 2559, or even 3000, ends at 2560, while timex 10 simply becomes
        ' 11.
        If (timex + 1 >= 256 * 10) Then
            timex = (256 * 10) - 1
            Beep()
        End If
        ' The value is written back only to the box of the channel passed in, and Send_delays then
        ' sends the delays.
        timex = timex + 1
        If (xtgs = 1) Then Delay_Value1.Text = Format(timex)
        If (xtgs = 2) Then Delay_Value2.Text = Format(timex)
        If (xtgs = 3) Then Delay_Value3.Text = Format(timex)
        If (xtgs = 4) Then Delay_Value4.Text = Format(timex)
        Send_delays()
    End Sub

    Private Sub Delay1_DWN_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Delay1_DWN.Click
    End Sub

    ''' <summary>
    ''' Key handler for channel 1's down button. Nothing happens when the channel is on "Ext" or
    ''' when key_busy is nonzero. timex is loaded from the box before dispatch, because
    ''' DoDelay_ShiftDn and DoDelay_ShiftUp both work on timex and not on the box. PageDown and
    ''' PageUp step the delay. F1 to F4 overwrite this_trig with the chosen channel before
    ''' sort_keycodes runs. F10 calls Do_BigReset and F11 calls change_focus.
    ''' </summary>
    Private Sub Delay1_DWN_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Delay1_DWN.KeyDown
        If (time_value1.Text = "Ext") Then Exit Sub

        If (key_busy <> 0) Then Exit Sub
        this_trig = 1
        ' Val reads the leading number in the text, so an empty or non-numeric box gives timex =
        ' 0.
        timex = Val(Delay_Value1.Text)

        Select Case eventArgs.KeyCode
            Case System.Windows.Forms.Keys.PageDown
                Call DoDelay_ShiftDn(1)
            Case System.Windows.Forms.Keys.PageUp
                Call DoDelay_ShiftUp(1)
            Case System.Windows.Forms.Keys.F1
                this_trig = 1
                sort_keycodes()
            Case System.Windows.Forms.Keys.F2
                this_trig = 2
                sort_keycodes()
            Case System.Windows.Forms.Keys.F3
                this_trig = 3
                sort_keycodes()
            Case System.Windows.Forms.Keys.F4
                this_trig = 4
                sort_keycodes()
            Case System.Windows.Forms.Keys.F10
                Call Do_BigReset()
            Case System.Windows.Forms.Keys.F11
                Call change_focus()
        End Select
    End Sub

    ''' <summary>
    ''' Same key map as channel 1's down button, but the delay comes from Delay_Value2 and the steps
    ''' act on channel 2.
    ''' </summary>
    Private Sub Delay2_DWN_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Delay2_DWN.KeyDown
        If (time_value2.Text = "Ext") Then Exit Sub

        If (key_busy <> 0) Then Exit Sub
        this_trig = 2
        timex = Val(Delay_Value2.Text)

        Select Case eventArgs.KeyCode
            Case System.Windows.Forms.Keys.PageDown
                Call DoDelay_ShiftDn(2)
            Case System.Windows.Forms.Keys.PageUp
                Call DoDelay_ShiftUp(2)
            Case System.Windows.Forms.Keys.F1
                this_trig = 1
                sort_keycodes()
            Case System.Windows.Forms.Keys.F2
                this_trig = 2
                sort_keycodes()
            Case System.Windows.Forms.Keys.F3
                this_trig = 3
                sort_keycodes()
            Case System.Windows.Forms.Keys.F4
                this_trig = 4
                sort_keycodes()
            Case System.Windows.Forms.Keys.F10
                Call Do_BigReset()
            Case System.Windows.Forms.Keys.F11
                Call change_focus()
        End Select
    End Sub

    ''' <summary>
    ''' Channel 3's down button uses the same key map as the others, plus the Up and Right arrows.
    ''' </summary>
    Private Sub Delay3_DWN_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Delay3_DWN.KeyDown
        If (time_value3.Text = "Ext") Then Exit Sub

        If (key_busy <> 0) Then Exit Sub
        this_trig = 3
        timex = Val(Delay_Value3.Text)

        Select Case eventArgs.KeyCode

            Case System.Windows.Forms.Keys.PageDown
                Call DoDelay_ShiftDn(3)
            Case System.Windows.Forms.Keys.PageUp
                Call DoDelay_ShiftUp(3)

            ' Up and Right also step the delay up, but only on this button. The other delay
            ' buttons ignore arrow keys.
            Case System.Windows.Forms.Keys.Up
                Call DoDelay_ShiftUp(3)
            Case System.Windows.Forms.Keys.Right
                Call DoDelay_ShiftUp(3)
            Case System.Windows.Forms.Keys.F1
                this_trig = 1
                sort_keycodes()
            Case System.Windows.Forms.Keys.F2
                this_trig = 2
                sort_keycodes()
            Case System.Windows.Forms.Keys.F3
                this_trig = 3
                sort_keycodes()
            Case System.Windows.Forms.Keys.F4
                this_trig = 4
                sort_keycodes()
            Case System.Windows.Forms.Keys.F10
                Call Do_BigReset()
            Case System.Windows.Forms.Keys.F11
                Call change_focus()

        End Select
    End Sub

    ''' <summary>
    ''' Same key map as channel 1's down button, applied to channel 4 with the value read from
    ''' Delay_Value4.
    ''' </summary>
    Private Sub Delay4_DWN_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Delay4_DWN.KeyDown
        If (time_value4.Text = "Ext") Then Exit Sub

        If (key_busy <> 0) Then Exit Sub
        this_trig = 4
        timex = Val(Delay_Value4.Text)

        Select Case eventArgs.KeyCode

            Case System.Windows.Forms.Keys.PageDown
                Call DoDelay_ShiftDn(4)
            Case System.Windows.Forms.Keys.PageUp
                Call DoDelay_ShiftUp(4)

            Case System.Windows.Forms.Keys.F1
                this_trig = 1
                sort_keycodes()
            Case System.Windows.Forms.Keys.F2
                this_trig = 2
                sort_keycodes()
            Case System.Windows.Forms.Keys.F3
                this_trig = 3
                sort_keycodes()
            Case System.Windows.Forms.Keys.F4
                this_trig = 4
                sort_keycodes()
            Case System.Windows.Forms.Keys.F10
                Call Do_BigReset()
            Case System.Windows.Forms.Keys.F11
                Call change_focus()

        End Select
    End Sub

    ''' <summary>
    ''' The up buttons share the down buttons' key map. The button that has focus decides only which
    ''' channel's box is read and stepped; PageUp and PageDown do the stepping, not the button.
    ''' </summary>
    Private Sub Delay1_UP_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Delay1_UP.KeyDown
        If (time_value1.Text = "Ext") Then Exit Sub

        If (key_busy <> 0) Then Exit Sub
        this_trig = 1
        timex = Val(Delay_Value1.Text)

        Select Case eventArgs.KeyCode
            Case System.Windows.Forms.Keys.PageDown
                Call DoDelay_ShiftDn(1)
            Case System.Windows.Forms.Keys.PageUp
                Call DoDelay_ShiftUp(1)
            Case System.Windows.Forms.Keys.F1
                this_trig = 1
                sort_keycodes()
            Case System.Windows.Forms.Keys.F2
                this_trig = 2
                sort_keycodes()
            Case System.Windows.Forms.Keys.F3
                this_trig = 3
                sort_keycodes()
            Case System.Windows.Forms.Keys.F4
                this_trig = 4
                sort_keycodes()
            Case System.Windows.Forms.Keys.F10
                Call Do_BigReset()
            Case System.Windows.Forms.Keys.F11
                Call change_focus()
        End Select
    End Sub

    ''' <summary>
    ''' Channel 2's up button, with the same checks and key map as its down button.
    ''' </summary>
    Private Sub Delay2_UP_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Delay2_UP.KeyDown
        If (time_value2.Text = "Ext") Then Exit Sub

        If (key_busy <> 0) Then Exit Sub
        this_trig = 2
        timex = Val(Delay_Value2.Text)

        Select Case eventArgs.KeyCode
            Case System.Windows.Forms.Keys.PageDown
                Call DoDelay_ShiftDn(2)
            Case System.Windows.Forms.Keys.PageUp
                Call DoDelay_ShiftUp(2)
            Case System.Windows.Forms.Keys.F1
                this_trig = 1
                sort_keycodes()
            Case System.Windows.Forms.Keys.F2
                this_trig = 2
                sort_keycodes()
            Case System.Windows.Forms.Keys.F3
                this_trig = 3
                sort_keycodes()
            Case System.Windows.Forms.Keys.F4
                this_trig = 4
                sort_keycodes()
            Case System.Windows.Forms.Keys.F10
                Call Do_BigReset()
            Case System.Windows.Forms.Keys.F11
                Call change_focus()
        End Select
    End Sub

    ''' <summary>
    ''' Channel 3's up button. Unlike Delay3_DWN, it has no arrow-key cases.
    ''' </summary>
    Private Sub Delay3_UP_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Delay3_UP.KeyDown
        If (time_value3.Text = "Ext") Then Exit Sub

        If (key_busy <> 0) Then Exit Sub
        this_trig = 3
        timex = Val(Delay_Value3.Text)

        Select Case eventArgs.KeyCode
            Case System.Windows.Forms.Keys.PageDown
                Call DoDelay_ShiftDn(3)
            Case System.Windows.Forms.Keys.PageUp
                Call DoDelay_ShiftUp(3)
            Case System.Windows.Forms.Keys.F1
                this_trig = 1
                sort_keycodes()
            Case System.Windows.Forms.Keys.F2
                this_trig = 2
                sort_keycodes()
            Case System.Windows.Forms.Keys.F3
                this_trig = 3
                sort_keycodes()
            Case System.Windows.Forms.Keys.F4
                this_trig = 4
                sort_keycodes()
            Case System.Windows.Forms.Keys.F10
                Call Do_BigReset()
            Case System.Windows.Forms.Keys.F11
                Call change_focus()
        End Select
    End Sub

    ''' <summary>
    ''' Channel 4's up button, with the same key map as its down button.
    ''' </summary>
    Private Sub Delay4_UP_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Delay4_UP.KeyDown
        If (time_value4.Text = "Ext") Then Exit Sub

        If (key_busy <> 0) Then Exit Sub
        this_trig = 4
        timex = Val(Delay_Value4.Text)

        Select Case eventArgs.KeyCode
            Case System.Windows.Forms.Keys.PageDown
                Call DoDelay_ShiftDn(4)
            Case System.Windows.Forms.Keys.PageUp
                Call DoDelay_ShiftUp(4)
            Case System.Windows.Forms.Keys.F1
                this_trig = 1
                sort_keycodes()
            Case System.Windows.Forms.Keys.F2
                this_trig = 2
                sort_keycodes()
            Case System.Windows.Forms.Keys.F3
                this_trig = 3
                sort_keycodes()
            Case System.Windows.Forms.Keys.F4
                this_trig = 4
                sort_keycodes()
            Case System.Windows.Forms.Keys.F10
                Call Do_BigReset()
            Case System.Windows.Forms.Keys.F11
                Call change_focus()
        End Select
    End Sub

    ''' <summary>
    ''' Stores the trigger port number through Put_Settings, under section "Serial" and key
    ''' "TrigPort".
    ''' </summary>
    Private Sub save_serial()
        Dim topi As String
        Dim ky As String
        Dim valu As String
        'save serial port.
        topi = "Serial"
        ky = "TrigPort"
        ' Format with no pattern writes the port as a plain number, such as 3 for Com3.
        valu = Format(Trig_port)
        Call Put_Settings(topi, ky, valu)
    End Sub

    Private Sub Panel1_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs)

    End Sub


    ''' <summary>
    ''' Scans the ports again and refills the drop-down, so ports attached since the last scan show
    ''' up.
    ''' </summary>
    Private Sub Refresh_ports_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Call PopulateList()
    End Sub

    Private Sub COMPortsBox1_BackColorChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' Switching ports closes the open port first. It then pumps messages and waits 200 ms before
    ''' reopening, so the close is handled before the port is reused.
    ''' </summary>
    Private Sub COMPortsBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If (Comm12.PortOpen = True) Then
            Comm12.PortOpen = False
            Application.DoEvents()
            System.Threading.Thread.Sleep(200)
        End If
        ' The port number is taken from the digits in the item text, so "Com7" selects port 7.
        Comm12.CommPort = GetNumberFromStringUsingSB(COMPortsBox1.Text)
        ' 19200 baud, no parity, 8 data bits, 1 stop bit.
        Comm12.Settings = "19200,n,8,1"
        Dim myport As String
        myport = COMPortsBox1.Text
        Dim ErrFlag As Boolean
        ' If opening fails, the message is shown and the handler stops. Trig_port and the saved
        ' setting keep their earlier values.
        Try

            ErrFlag = False
            Comm12.PortOpen = True
            indxt = 0
        Catch Excep As Exception
            MsgBox(Excep.Message)
            ErrFlag = True
        End Try
        If ErrFlag Then Exit Sub

        ' Trig_port is set, and then saved, only after a successful open, so the stored setting
        ' always names a port that opened.
        Trig_port = GetNumberFromStringUsingSB(myport)

        Call save_serial()
        ' The serial panel is hidden and moved back to a fixed spot once a port is working.
        Serial_Panel1.Visible = False
        Serial_Panel1.Location = New System.Drawing.Point(477, 282)
        ToolStripStatusLabel1.Text = "lOOKING FOR INTERFACE UNIT!"
        ' are_you_there is called with 80 after the status bar text is set, so that text is on
        ' screen while the call runs. not_found is set to -1 only after it returns.
        Call are_you_there(80)
        not_found = -1
    End Sub

    Private Sub num_portsLabel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub Trig4_form_MenuStart(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.MenuStart

    End Sub

    ''' <summary>
    ''' Resets all four channels to the normal "mS" look with Int/Ext switches shown, then marks the
    ''' channel named by sonar_unit: "Mtrs" in red, its switch hidden, and sonar_range shown in its
    ''' time box. A sonar_unit outside 1 to 4, such as the 5 that kill_sonar stores, matches no case
    ''' and leaves every channel normal. Unlike set_sonar, it changes no status bits, timers or
    ''' old_value.
    ''' </summary>
    Private Sub sort_boot_sonar()

        ms_Label1.Text = "mS"
        ms_Label2.Text = "mS"
        ms_Label3.Text = "mS"
        ms_Label4.Text = "mS"
        Unit_label1.Visible = True
        Unit_label2.Visible = True
        Unit_label3.Visible = True
        Unit_label4.Visible = True
        ihbt_label1.Text = "Inhibit On"
        ihbt_label2.Text = "Inhibit On"
        ihbt_label3.Text = "Inhibit On"
        ihbt_label4.Text = "Inhibit On"
        ms_Label1.ForeColor = Color.Black
        ms_Label2.ForeColor = Color.Black
        ms_Label3.ForeColor = Color.Black
        ms_Label4.ForeColor = Color.Black
        IntExt_OnOff1.Visible = True
        IntExt_OnOff2.Visible = True
        IntExt_OnOff3.Visible = True
        IntExt_OnOff4.Visible = True
        ' Only one channel can carry the sonar marks, because the reset above covers all four
        ' before one case is applied.
        Select Case sonar_unit
            Case 1
                ms_Label1.Text = "Mtrs"
                ms_Label1.ForeColor = Color.Red
                IntExt_OnOff1.Visible = False
                ihbt_label1.Text = "Sonar "
                ihbt_label1.Visible = True
                Unit_label1.Visible = False
                time_value1.Text = Format(sonar_range)

            Case 2
                ms_Label2.Text = "Mtrs"
                ms_Label2.ForeColor = Color.Red
                IntExt_OnOff2.Visible = False
                ihbt_label2.Text = "Sonar "
                ihbt_label2.Visible = True
                Unit_label2.Visible = False
                time_value2.Text = Format(sonar_range)

            Case 3
                ms_Label3.Text = "Mtrs"
                ms_Label3.ForeColor = Color.Red
                IntExt_OnOff3.Visible = False
                ihbt_label3.Text = "Sonar "
                ihbt_label3.Visible = True
                Unit_label3.Visible = False
                time_value3.Text = Format(sonar_range)

            Case 4
                ms_Label4.Text = "Mtrs"
                ms_Label4.ForeColor = Color.Red
                IntExt_OnOff4.Visible = False
                ihbt_label4.Text = "Sonar "
                ihbt_label4.Visible = True
                Unit_label4.Visible = False
                time_value4.Text = Format(sonar_range)
        End Select
    End Sub

    ''' <summary>
    ''' Puts the channel named by sonar_unit into sonar mode. It gives that channel the same display
    ''' as sort_boot_sonar, saves its unit_Timer1 in old_value for kill_sonar to restore, updates
    ''' its status bits, and then calls Do_SonarRange and change_mode.
    ''' </summary>
    Private Sub set_sonar()

        ms_Label1.Text = "mS"
        ms_Label2.Text = "mS"
        ms_Label3.Text = "mS"
        ms_Label4.Text = "mS"
        Unit_label1.Visible = True
        Unit_label2.Visible = True
        Unit_label3.Visible = True
        Unit_label4.Visible = True
        ihbt_label1.Text = "Inhibit On"
        ihbt_label2.Text = "Inhibit On"
        ihbt_label3.Text = "Inhibit On"
        ihbt_label4.Text = "Inhibit On"
        ms_Label1.ForeColor = Color.Black
        ms_Label2.ForeColor = Color.Black
        ms_Label3.ForeColor = Color.Black
        ms_Label4.ForeColor = Color.Black
        IntExt_OnOff1.Visible = True
        IntExt_OnOff2.Visible = True
        IntExt_OnOff3.Visible = True
        IntExt_OnOff4.Visible = True
        Select Case sonar_unit
            Case 1
                ms_Label1.Text = "Mtrs"
                ms_Label1.ForeColor = Color.Red
                IntExt_OnOff1.Visible = False
                ihbt_label1.Text = "Sonar "
                ihbt_label1.Visible = True
                Unit_label1.Visible = False
                ' The saved timer is what kill_sonar copies back into unit_Timer1(1) when sonar
                ' mode ends.
                old_value(1) = unit_Timer1(1)
            Case 2
                ms_Label2.Text = "Mtrs"
                ms_Label2.ForeColor = Color.Red
                IntExt_OnOff2.Visible = False
                ihbt_label2.Text = "Sonar "
                ihbt_label2.Visible = True
                Unit_label2.Visible = False
                old_value(2) = unit_Timer1(2)
            Case 3
                ms_Label3.Text = "Mtrs"
                ms_Label3.ForeColor = Color.Red
                IntExt_OnOff3.Visible = False
                ihbt_label3.Text = "Sonar "
                ihbt_label3.Visible = True
                Unit_label3.Visible = False
                old_value(3) = unit_Timer1(3)
            Case 4
                ms_Label4.Text = "Mtrs"
                ms_Label4.ForeColor = Color.Red
                IntExt_OnOff4.Visible = False
                ihbt_label4.Text = "Sonar "
                ihbt_label4.Visible = True
                Unit_label4.Visible = False
                old_value(4) = unit_Timer1(4)
        End Select
        ' this_trig is pointed at the sonar channel, so the status edits and the calls below act
        ' on it and not on whichever channel had focus.
        this_trig = sonar_unit

        ' IHBT_ONOFF, ALL_SPLIT and STDBY are cleared only when already set, so the subtraction cannot
        ' borrow into other bits. The result is the same as And Not.
        If (unit_stat(this_trig) And IHBT_ONOFF) Then unit_stat(this_trig) = unit_stat(this_trig) - IHBT_ONOFF
        If (unit_stat(this_trig) And ALL_SPLIT) Then unit_stat(this_trig) = unit_stat(this_trig) - ALL_SPLIT
        If (unit_stat(this_trig) And STDBY) Then unit_stat(this_trig) = unit_stat(this_trig) - STDBY

        ' EVENT_ONOFF marks this channel's status for sonar. It is set before Do_SonarRange and
        ' change_mode run, so both see the new status.
        unit_stat(this_trig) = (unit_stat(this_trig) Or EVENT_ONOFF)

        ' EXT_INT is cleared the same guarded way, so a sonar channel never keeps the
        ' external-trigger bit.
        If (unit_stat(this_trig) And EXT_INT) Then unit_stat(this_trig) = unit_stat(this_trig) - EXT_INT

        Call Do_SonarRange()
        Call change_mode()
        Dim i As Integer
        ' One hundred DoEvents passes let pending window messages, including the repaints from the
        ' label changes above, run before the method returns.
        For i = 1 To 100
            Application.DoEvents()
        Next i
    End Sub

    ''' <summary>
    ''' Splits the current channel's fixed rate into two bytes with SortLowHigh, keeps them in
    ''' FixedRateH and FixedRateL, and sends them. this_trig must already name the channel.
    ''' </summary>
    Private Sub sort_fixed_rate()
        SortLowHigh(Unit_Fixed_Rate(this_trig))   'Sort it So that we have high and low bytes.
        FixedRateH(this_trig) = High_Num
        FixedRateL(this_trig) = Low_Num

        Dim bws As Byte
        ' The command byte depends on the channel: channel 1 gives 213 and channel 4 gives 216.
        bws = 212 + this_trig
        ' The six-byte frame is 240, 4, the channel command, the high byte, the low byte, and 10.
        Outers = New Byte() {240, 4, bws, FixedRateH(this_trig), FixedRateL(this_trig), 10}
        ' When the port is closed, the split bytes are still stored but nothing is sent.
        If (Comm12.PortOpen = True) Then Comm12.writeBytes(Outers)

    End Sub

    ''' <summary>
    ''' Takes the sonar channel back to normal mode. It re-enables the start-sonar menu item and
    ''' disables the kill item, restores that channel's labels, its sonar_use flag and the timer
    ''' set_sonar saved in old_value, clears its sonar status bit, and stores sonar_unit = 5.
    ''' </summary>
    Private Sub kill_sonar()
        SonarunitToolStripMenuItem.Enabled = True
        KillSonarUnitStripMenuItem.Enabled = False
        Select Case sonar_unit
            Case 1
                ms_Label1.Text = "mS"
                ms_Label1.ForeColor = Color.Black
                time_value1.Text = Format(unit_Timer1(1))
                ihbt_label1.Text = "Inhibit On "
                ihbt_label1.Visible = False
                sonar_use(1) = False
                Unit_label1.Visible = True
                ' The timer saved by set_sonar comes back. The next line then shows that restored
                ' value, replacing the one written a few lines up.
                unit_Timer1(1) = old_value(1)
                time_value1.Text = Format(unit_Timer1(1))
                ' (Not x) And ALL_SPLIT is nonzero only when that bit of the status is clear. Only
                ' then are the delay controls and the Int/Ext switch shown again.
                If ((Not unit_stat(1)) And ALL_SPLIT) Then
                    Delay1_DWN.Visible = True
                    Delay1_UP.Visible = True
                    Delay_Value1.Visible = True
                    IntExt_OnOff1.Visible = True
                End If
            Case 2
                ms_Label2.Text = "mS"
                ms_Label2.ForeColor = Color.Black
                time_value2.Text = Format(unit_Timer1(2))
                sonar_use(2) = False
                ihbt_label2.Text = "Inhibit On "
                ihbt_label2.Visible = False
                Unit_label2.Visible = True
                unit_Timer1(2) = old_value(2)
                time_value2.Text = Format(unit_Timer1(2))
                ' Channel 2 gets its delay controls and Int/Ext switch back under the same
                ' ALL_SPLIT test as channel 1.
                If ((Not unit_stat(2)) And ALL_SPLIT) Then
                    Delay2_DWN.Visible = True
                    Delay2_UP.Visible = True
                    Delay_Value2.Visible = True
                    IntExt_OnOff2.Visible = True
                End If
            Case 3
                ms_Label3.Text = "mS"
                ms_Label3.ForeColor = Color.Black
                time_value3.Text = Format(unit_Timer1(3))
                sonar_use(3) = False
                ihbt_label3.Text = "Inhibit On "
                ihbt_label3.Visible = False
                Unit_label3.Visible = True
                unit_Timer1(3) = old_value(3)
                time_value3.Text = Format(unit_Timer1(3))
                ' Channel 3 follows the same ALL_SPLIT rule.
                If ((Not unit_stat(3)) And ALL_SPLIT) Then
                    Delay3_DWN.Visible = True
                    Delay3_UP.Visible = True
                    Delay_Value3.Visible = True
                    IntExt_OnOff3.Visible = True
                End If
            Case 4
                ms_Label4.Text = "mS"
                ms_Label4.ForeColor = Color.Black
                time_value4.Text = Format(unit_Timer1(4))
                sonar_use(4) = False
                ihbt_label4.Text = "Inhibit On "
                ihbt_label4.Visible = False
                Unit_label4.Visible = True
                unit_Timer1(4) = old_value(4)
                time_value4.Text = Format(unit_Timer1(4))
                ' Channel 4 follows the same ALL_SPLIT rule.
                If ((Not unit_stat(4)) And ALL_SPLIT) Then
                    Delay4_DWN.Visible = True
                    Delay4_UP.Visible = True
                    Delay_Value4.Visible = True
                    IntExt_OnOff4.Visible = True
                End If
        End Select
        ' The sonar bit EVENT_ONOFF is cleared the way set_sonar clears its bits, and the box gets the
        ' channel's own timer and mode back.
        this_trig = sonar_unit
        If (unit_stat(this_trig) And EVENT_ONOFF) Then unit_stat(this_trig) = unit_stat(this_trig) - EVENT_ONOFF
        Call change_timers()
        Call change_mode()
        ' 5 lies outside channels 1 to 4, so every Select Case on sonar_unit in this form matches
        ' nothing until a channel is chosen again.
        sonar_unit = 5
        topic = "General"
        key = "Sonar_Unit"
        mystr = Format(sonar_unit)
        ' The value is saved under "General"/"Sonar_Unit", so the no-sonar choice is stored as a
        ' setting and not only held in the form.
        Call Put_Settings(topic, key, mystr)
        ToolStripStatusLabel1.Text = ""

    End Sub
End Class
