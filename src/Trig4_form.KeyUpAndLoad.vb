' Handles the four-channel trigger form's keyboard shortcuts, its startup, and the Int/Ext and
' Run/StdBy/Stop buttons for channels 1 and 2. Each channel's state is held in the flag word
' unit_stat(n). A flag is set with Or and cleared by subtracting it, but only after an And test
' shows it is set. The display texts "Ext", "Run", "StdBy" and "Stop" are also read back as state,
' so text and flags must be changed together for the keys and buttons to agree. this_trig picks
' the channel, and after the flags change the handlers call change_mode and save_timers, or one of
' the Do_single* group calls.
Partial Public Class Trig4_form
    Inherits System.Windows.Forms.Form

    Private Sub Trig4_form_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyUp

        ' A nonzero key_busy turns every key into a no-op; the Int/Ext and Run/Stop handlers below
        ' put it back to 0 on some of their paths.
        If key_busy <> 0 Then Exit Sub   'if a key is already grabbed and is busy working
        ' A focused delay button has already acted on the page keys, F1 to F4, F10 and F11 in its
        ' KeyDown. On an Ext channel it acts on none of them, and only its page keys stay dead.
        If TypeOf ActiveControl Is Button AndAlso ActiveControl.Name Like "Delay#_*" Then
            Select Case e.KeyCode
                Case Keys.PageUp, Keys.PageDown
                    Exit Sub
                Case Keys.F1 To Keys.F4, Keys.F10, Keys.F11
                    ' Mid(Name, 6, 1) is the sixth character, the digit matched by # in the
                    ' pattern, so a button named Delay3_x checks time_value3. The key falls
                    ' through to the handling below only when that channel shows "Ext".
                    If Controls("time_value" & Mid(ActiveControl.Name, 6, 1)).Text <> "Ext" Then Exit Sub
            End Select
        End If
        ' timex is loaded from the current channel's delay box before any key is handled, even for
        ' keys that never use it. Val reads leading digits, so "12.5ms" gives 12.5 and text with
        ' no number gives 0. If this_trig is outside 1 to 4, timex keeps its previous value.
        Select Case this_trig
            Case 1
                timex = Val(Delay_Value1.Text)
            Case 2
                timex = Val(Delay_Value2.Text)
            Case 3
                timex = Val(Delay_Value3.Text)
            Case 4
                timex = Val(Delay_Value4.Text)
        End Select

        Select Case e.KeyCode
            Case Keys.PageDown
                ' In sonar mode PageDown shortens sonar_range by 25; otherwise it shifts the
                ' channel's delay through DoDelay_ShiftDn.
                If sonar_use(this_trig) = True Then
                    ' Keeps the range at 25 or more. Starting from the load value of 200, presses
                    ' give 175, 150 and so on down to 25, and further presses return here.
                    If sonar_range <= 25 Then Exit Sub
                    sonar_range = sonar_range - 25
                    Do_SonarRange()
                Else
                    DoDelay_ShiftDn(this_trig)
                End If
                Exit Sub

            Case Keys.PageUp
                If sonar_use(this_trig) <> False Then
                    ' Caps the range at 500. From 200, twelve presses reach 500 (200 + 12 × 25),
                    ' and after that presses are ignored.
                    If sonar_range >= 500 Then Exit Sub
                    sonar_range = sonar_range + 25
                    Do_SonarRange()
                Else
                    DoDelay_ShiftUp(this_trig)
                End If
                Exit Sub

            Case Keys.F1
                ' F1 to F4 only select the channel, and sort_keycodes runs after the assignment so
                ' that it sees the new this_trig.
                this_trig = 1
                sort_keycodes()
                Exit Sub
            Case Keys.F2
                this_trig = 2
                sort_keycodes()
                Exit Sub
            Case Keys.F3
                this_trig = 3
                sort_keycodes()
                Exit Sub
            Case Keys.F4
                this_trig = 4
                sort_keycodes()
                Exit Sub

                'stop all this_trig
            Case Keys.F5
                    ' Any single channel showing "Ext" refuses the whole group change. baddo is
                    ' shared state, and it is put back to False before leaving so the next group
                    ' key starts clear.
                    If Me.time_value1.Text = "Ext" Then baddo = True
                    If Me.time_value2.Text = "Ext" Then baddo = True
                    If Me.time_value3.Text = "Ext" Then baddo = True
                    If Me.time_value4.Text = "Ext" Then baddo = True

                    If baddo = True Then
                        MsgBox("The group changing of channel modes is not allowed when one channel is set to External", MsgBoxStyle.Critical, "Not allowed while one channel is external")
                        baddo = False
                        Exit Sub
                    End If
                    ' Each line clears RUN_STOP only when the And test finds it set, because
                    ' subtracting a flag that is not set would alter other bits of the word.
                    If unit_stat(1) And RUN_STOP Then unit_stat(1) = unit_stat(1) - RUN_STOP
                    If unit_stat(2) And RUN_STOP Then unit_stat(2) = unit_stat(2) - RUN_STOP
                    If unit_stat(3) And RUN_STOP Then unit_stat(3) = unit_stat(3) - RUN_STOP
                    If unit_stat(4) And RUN_STOP Then unit_stat(4) = unit_stat(4) - RUN_STOP

                    Me.go_stopGo1.Text = "Stop"
                    Me.go_stopGo2.Text = "Stop"
                    Me.go_stopGo3.Text = "Stop"
                    Me.go_stopGo4.Text = "Stop"

                    ' Sonar channels keep their displayed range, and the others show unit_Timer1
                    ' as plain number text. The colours change on all four channels either way.
                    If Not sonar_use(1) Then Me.time_value1.Text = Format(unit_Timer1(1), "")
                    If Not sonar_use(2) Then Me.time_value2.Text = Format(unit_Timer1(2), "")
                    If Not sonar_use(3) Then Me.time_value3.Text = Format(unit_Timer1(3), "")
                    If Not sonar_use(4) Then Me.time_value4.Text = Format(unit_Timer1(4), "")
                    Me.time_value1.ForeColor = Color.Red
                    Me.time_value2.ForeColor = Color.Red
                    Me.time_value3.ForeColor = Color.Red
                    Me.time_value4.ForeColor = Color.Red
                    Me.Delay_Value1.ForeColor = Color.Red
                    Me.Delay_Value2.ForeColor = Color.Red
                    Me.Delay_Value3.ForeColor = Color.Red
                    Me.Delay_Value4.ForeColor = Color.Red

                    ' The flags and the display are brought to the stopped state before
                    ' Do_singleStop is called.
                    Do_singleStop()
                    Exit Sub

            Case Keys.F6
                    If Me.time_value1.Text = "Ext" Then baddo = True
                    If Me.time_value2.Text = "Ext" Then baddo = True
                    If Me.time_value3.Text = "Ext" Then baddo = True
                    If Me.time_value4.Text = "Ext" Then baddo = True

                    If baddo = True Then
                        MsgBox("The group changing of channel modes is not allowed when one channel is set to External", MsgBoxStyle.Critical, "Not allowed while one channel is external")
                        baddo = False
                        Exit Sub
                    End If
                    ' Run sets RUN_STOP and drops STDBY, so a channel that was in standby leaves
                    ' it as it starts running.
                    unit_stat(1) = unit_stat(1) Or RUN_STOP
                    If unit_stat(1) And STDBY Then unit_stat(1) = unit_stat(1) - STDBY
                    unit_stat(2) = unit_stat(2) Or RUN_STOP
                    If unit_stat(2) And STDBY Then unit_stat(2) = unit_stat(2) - STDBY
                    unit_stat(3) = unit_stat(3) Or RUN_STOP
                    If unit_stat(3) And STDBY Then unit_stat(3) = unit_stat(3) - STDBY
                    unit_stat(4) = unit_stat(4) Or RUN_STOP
                    If unit_stat(4) And STDBY Then unit_stat(4) = unit_stat(4) - STDBY

                    Me.go_stopGo1.Text = "Run"
                    Me.go_stopGo2.Text = "Run"
                    Me.go_stopGo3.Text = "Run"
                    Me.go_stopGo4.Text = "Run"

                    If Not sonar_use(1) Then Me.time_value1.Text = Format(unit_Timer1(1), "")
                    If Not sonar_use(2) Then Me.time_value2.Text = Format(unit_Timer1(2), "")
                    If Not sonar_use(3) Then Me.time_value3.Text = Format(unit_Timer1(3), "")
                    If Not sonar_use(4) Then Me.time_value4.Text = Format(unit_Timer1(4), "")

                    Me.time_value1.ForeColor = Color.LimeGreen
                    Me.time_value2.ForeColor = Color.LimeGreen
                    Me.time_value3.ForeColor = Color.LimeGreen
                    Me.time_value4.ForeColor = Color.LimeGreen
                    Me.Delay_Value1.ForeColor = Color.LimeGreen
                    Me.Delay_Value2.ForeColor = Color.LimeGreen
                    Me.Delay_Value3.ForeColor = Color.LimeGreen
                    Me.Delay_Value4.ForeColor = Color.LimeGreen

                    ' Do_singleRun is called only after every channel's flags and display have
                    ' been switched to Run.
                    Do_singleRun()
                    Exit Sub

            Case Keys.F7       'stdby is bad for sonar range
                    If Me.time_value1.Text = "Ext" Then baddo = True
                    If Me.time_value2.Text = "Ext" Then baddo = True
                    If Me.time_value3.Text = "Ext" Then baddo = True
                    If Me.time_value4.Text = "Ext" Then baddo = True

                    If baddo = True Then
                        MsgBox("The group changing of channel modes is not allowed when one channel is set to External", MsgBoxStyle.Critical, "Not allowed while one channel is external")
                        baddo = False
                        Exit Sub
                    End If

                    ' Only non-sonar channels receive both RUN_STOP and STDBY, which together mark
                    ' standby. Sonar channels keep their flags, yet their button text and colour
                    ' still change to StdBy and yellow below.
                    If Not sonar_use(1) Then unit_stat(1) = unit_stat(1) Or RUN_STOP
                    If Not sonar_use(1) Then unit_stat(1) = unit_stat(1) Or STDBY
                    If Not sonar_use(2) Then unit_stat(2) = unit_stat(2) Or RUN_STOP
                    If Not sonar_use(2) Then unit_stat(2) = unit_stat(2) Or STDBY
                    If Not sonar_use(3) Then unit_stat(3) = unit_stat(3) Or RUN_STOP
                    If Not sonar_use(3) Then unit_stat(3) = unit_stat(3) Or STDBY
                    If Not sonar_use(4) Then unit_stat(4) = unit_stat(4) Or RUN_STOP
                    If Not sonar_use(4) Then unit_stat(4) = unit_stat(4) Or STDBY

                    Me.go_stopGo1.Text = "StdBy"
                    Me.go_stopGo2.Text = "StdBy"
                    Me.go_stopGo3.Text = "StdBy"
                    Me.go_stopGo4.Text = "StdBy"

                    ' The standby figure is unit_Stdby times 1000 plus unit_Timer1; for example,
                    ' unit_Stdby 2 and unit_Timer1 350 show as 2350.
                    If Not sonar_use(1) Then Me.time_value1.Text = Format(unit_Stdby(1) * 1000 + unit_Timer1(1), "")
                    If Not sonar_use(2) Then Me.time_value2.Text = Format(unit_Stdby(2) * 1000 + unit_Timer1(2), "")
                    If Not sonar_use(3) Then Me.time_value3.Text = Format(unit_Stdby(3) * 1000 + unit_Timer1(3), "")
                    If Not sonar_use(4) Then Me.time_value4.Text = Format(unit_Stdby(4) * 1000 + unit_Timer1(4), "")
                    Me.time_value1.ForeColor = Color.Yellow
                    Me.time_value2.ForeColor = Color.Yellow
                    Me.time_value3.ForeColor = Color.Yellow
                    Me.time_value4.ForeColor = Color.Yellow
                    Me.Delay_Value1.ForeColor = Color.Yellow
                    Me.Delay_Value2.ForeColor = Color.Yellow
                    Me.Delay_Value3.ForeColor = Color.Yellow
                    Me.Delay_Value4.ForeColor = Color.Yellow

                    Do_singleStby()
                    Exit Sub

            Case Keys.F8
                    ' F8 to F12 have no Exit Sub, but nothing follows the Select, so the handler
                    ' ends after their call.
                    Setup_Form.Show()


            Case Keys.F9
                ' F9 opens the master form; like F8, it only shows the form and changes no channel
                ' state here.
                Master_form.Show()


            Case Keys.F10
                ' F10 runs Do_BigReset. When a delay button has focus, this happens only if that
                ' button's channel is external.
                Do_BigReset()

            Case Keys.F11
                ' F11 hands focus handling to change_focus, under the same delay-button condition
                ' as F10.
                change_focus()

            Case Keys.F12
                ' F12 calls the Exit menu item's handler directly, with the form as sender and
                ' empty event args.
                ExitToolStripMenuItem_Click(Me, EventArgs.Empty)
        End Select

    End Sub

    Private Sub Trig4_form_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Leave

    End Sub

    Private Sub Trig4_form_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' The defaults are set before the port scan, so the status text and port list below are
        ' filled on top of them.
        Buzzeron = True
        booting_up = True
        ' Each channel's old_value starts at 500; switching a channel to Ext later overwrites it
        ' with the time that was shown.
        old_value(1) = 500
        old_value(2) = 500
        old_value(3) = 500
        old_value(4) = 500

        Comm12.EOFChar = &H7F     '127 is the buffer
        Comm12.EOFEnable = True         'the buffer is ON
        Comm12.rThreshold = 1  ' this triggers the commevent, make it a CR to rec the whole line
        Comm12.InputLen = 0             'not limited so will read till the buffer is empty or CorrThreshold is hit
        Comm12.RxTimeout = 0
        Comm12.TxTimeout = 0


        ' sonar_range starts at 200, inside the 25 to 500 limits that PageUp and PageDown keep.
        sonar_range = 200

        system_vessel_speed = 4.5

        ToolStripStatusLabel1.Text = "loading system settings"

        Dim sPort As String    'because total_ports is global
        ' total_ports is reset before counting, so afterwards it equals the number of names added
        ' to COMPortsBox1 here.
        total_ports = 0
        App_Title = "SmarTTrigger"
        firstload = True

        ' SerialPortNames lists the ports present when the form loads; with none, the box stays
        ' empty and the label reads 0.
        For Each sPort In My.Computer.Ports.SerialPortNames
            ' Add the port to the list of com ports
            Me.COMPortsBox1.Items.Add(sPort)
            total_ports = total_ports + 1
        Next sPort
        ' Three ports, for example, give "3   Ports Found ".
        Me.num_portsLabel.Text = Format(total_ports, "") + "   Ports Found "

        need_version = False
        shooting = False
        shooting_panel.Visible = False

        trigger_count = 0

        not_found = -1
    End Sub

    ''' <summary>
    ''' Toggles channel 1 between internal and external based on the button's own text; any text
    ''' other than "Int" or "Ext" only selects the channel and moves the focus marker.
    ''' </summary>
    Private Sub IntExt_OnOff1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles IntExt_OnOff1.Click   ' control AND with 64
        this_trig = 1

        ' Only channel 1's focus marker is shown, so the marker matches the this_trig just set.
        Me.focus_unit1.Visible = True
        focus_unit3.Visible = False
        focus_unit2.Visible = False
        focus_unit4.Visible = False


        If Me.IntExt_OnOff1.Text = "Int" Then
            Me.IntExt_OnOff1.Text = "Ext"

            ' Going external sets EXT_INT and replaces the time display with "Ext", which KeyUp
            ' and the F5 to F7 group keys read back as the external state.
            unit_stat(this_trig) = unit_stat(this_trig) Or EXT_INT
            ' The number shown before the switch is kept in old_value(1), because the display is
            ' overwritten with "Ext" on the next lines.
            old_value(1) = Val(time_value1.Text)
            Me.time_value1.Text = "Ext"
            Me.time_value1.ForeColor = Color.Red
            Me.ms_Label1.Visible = False
            change_mode()
            save_timers()

            ' key_busy is cleared once the mode has been saved, which lets KeyUp act on keys
            ' again.
            key_busy = 0
        ElseIf Me.IntExt_OnOff1.Text = "Ext" Then
            Me.IntExt_OnOff1.Text = "Int"

            ' EXT_INT is subtracted only when set, so clicking with the flag already clear leaves
            ' the other bits intact.
            If (unit_stat(this_trig) And EXT_INT) <> 0 Then unit_stat(this_trig) = unit_stat(this_trig) - EXT_INT

            ' Bit 1 decides the restored display: standby shows the combined standby figure in
            ' yellow, otherwise unit_Timer1, green when running (bit 16) and red when stopped.
            If (unit_stat(this_trig) And STDBY) <> 0 Then
                Me.time_value1.Text = Format(unit_Stdby(this_trig) * 1000 + unit_Timer1(this_trig), "")
                Me.time_value1.ForeColor = Color.Yellow
            Else
                Me.time_value1.Text = Format(unit_Timer1(this_trig), "")
                Me.time_value1.ForeColor = If((unit_stat(this_trig) And RUN_STOP) <> 0, Color.LimeGreen, Color.Red)
            End If

            ' The ms label comes back with the numeric display; change_mode and save_timers run
            ' after the display has been restored.
            Me.ms_Label1.Visible = True
            change_mode()
            save_timers()

            key_busy = 0
        End If
    End Sub


    ''' <summary>
    ''' Steps channel 1 through its modes based on the button text. A timer channel cycles Run,
    ''' StdBy, Stop, Run; a sonar channel cycles Run, Stop, Run. A StdBy left on a sonar channel by
    ''' F7 still goes to Stop.
    ''' </summary>
    Private Sub go_stopGo1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles go_stopGo1.Click
        ' An external channel ignores the click, so its "Ext" display and flags stay as they are.
        If Me.IntExt_OnOff1.Text = "Ext" Then Exit Sub
        this_trig = 1

        Me.focus_unit1.Visible = True
        focus_unit2.Visible = False
        focus_unit3.Visible = False
        focus_unit4.Visible = False

        If Not sonar_use(this_trig) Then
            If Me.go_stopGo1.Text = "Run" Then
                Me.go_stopGo1.Text = "StdBy"

                ' StdBy adds STDBY on top of the RUN_STOP bit that a running channel already has.
                ' The yellow figure is written after save_timers.
                unit_stat(this_trig) = unit_stat(this_trig) Or STDBY

                change_mode()
                save_timers()

                Me.time_value1.Text = Format(unit_Stdby(this_trig) * 1000 + unit_Timer1(this_trig), "")
                Me.time_value1.ForeColor = Color.Yellow
                If Me.Delay_Value1.Visible = True Then Me.Delay_Value1.ForeColor = Me.time_value1.ForeColor
                Exit Sub
            End If
        Else
            If Me.go_stopGo1.Text = "Run" Then
                Me.go_stopGo1.Text = "Stop"
                ' For sonar, Run to Stop clears RUN_STOP and recolours the display but leaves the
                ' range text that is shown.
                If (unit_stat(this_trig) And RUN_STOP) <> 0 Then unit_stat(this_trig) = unit_stat(this_trig) - RUN_STOP

                change_mode()
                save_timers()

                Me.time_value1.ForeColor = Color.Red
                If Me.Delay_Value1.Visible = True Then Me.Delay_Value1.ForeColor = Me.time_value1.ForeColor
                Exit Sub
            End If
        End If

        ' Reached in either mode; it clears both bits and shows unit_Timer1 in red, a sonar
        ' channel included.
        If Me.go_stopGo1.Text = "StdBy" Then
            Me.go_stopGo1.Text = "Stop"
            If (unit_stat(this_trig) And STDBY) <> 0 Then unit_stat(this_trig) = unit_stat(this_trig) - STDBY
            If (unit_stat(this_trig) And RUN_STOP) <> 0 Then unit_stat(this_trig) = unit_stat(this_trig) - RUN_STOP

            Me.time_value1.Text = Format(unit_Timer1(this_trig), "")
            Me.time_value1.ForeColor = Color.Red

            change_mode()
            save_timers()

            If Me.Delay_Value1.Visible = True Then Me.Delay_Value1.ForeColor = Me.time_value1.ForeColor
            Exit Sub
        Else
            If Not sonar_use(this_trig) Then
                If Me.go_stopGo1.Text = "Stop" Then
                    Me.go_stopGo1.Text = "Run"

                    unit_stat(this_trig) = unit_stat(this_trig) Or RUN_STOP
                    If (unit_stat(this_trig) And STDBY) <> 0 Then unit_stat(this_trig) = unit_stat(this_trig) - STDBY

                    change_mode()
                    save_timers()

                    Me.time_value1.Text = Format(unit_Timer1(this_trig), "") ' used we are here from ext long .5 dbl click
                    Me.time_value1.ForeColor = Color.LimeGreen
                    If Me.Delay_Value1.Visible = True Then Me.Delay_Value1.ForeColor = Me.time_value1.ForeColor
                    Exit Sub
                End If
            Else
                If Me.go_stopGo1.Text = "Stop" Then
                    Me.go_stopGo1.Text = "Run"

                    unit_stat(this_trig) = unit_stat(this_trig) Or RUN_STOP
                    If (unit_stat(this_trig) And STDBY) <> 0 Then unit_stat(this_trig) = unit_stat(this_trig) - STDBY

                    change_mode()
                    save_timers()

                    ' A sonar channel shows sonar_range instead of unit_Timer1 when it starts
                    ' running.
                    Me.time_value1.Text = Format(sonar_range, "")
                    Me.time_value1.ForeColor = Color.LimeGreen
                    If Me.Delay_Value1.Visible = True Then Me.Delay_Value1.ForeColor = Me.time_value1.ForeColor
                    Exit Sub
                End If
            End If
        End If
        ' Reached only when the button text is none of Run, StdBy or Stop, because every branch
        ' that acts leaves earlier through Exit Sub.
        key_busy = 0

    End Sub

    ''' <summary>
    ''' Applies the same cycle as channel 1 to channel 2's controls, gated on IntExt_OnOff2 and
    ''' showing focus_unit2.
    ''' </summary>
    Private Sub go_stopGo2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles go_stopGo2.Click
        If IntExt_OnOff2.Text = "Ext" Then Exit Sub
        this_trig = 2

        Me.focus_unit2.Visible = True
        focus_unit1.Visible = False
        focus_unit3.Visible = False
        focus_unit4.Visible = False

        If Not sonar_use(this_trig) Then
            If Me.go_stopGo2.Text = "Run" Then
                Me.go_stopGo2.Text = "StdBy"

                unit_stat(this_trig) = unit_stat(this_trig) Or STDBY

                change_mode()
                save_timers()

                Me.time_value2.Text = Format(unit_Stdby(this_trig) * 1000 + unit_Timer1(this_trig), "")
                Me.time_value2.ForeColor = Color.Yellow
                If Me.Delay_Value2.Visible = True Then Me.Delay_Value2.ForeColor = Me.time_value2.ForeColor
                Exit Sub
            End If
        Else
            If Me.go_stopGo2.Text = "Run" Then
                Me.go_stopGo2.Text = "Stop"

                ' As for channel 1, the sonar Run to Stop step clears RUN_STOP and recolours the
                ' display without touching the range text.
                If (unit_stat(this_trig) And RUN_STOP) <> 0 Then unit_stat(this_trig) = unit_stat(this_trig) - RUN_STOP

                change_mode()
                save_timers()

                Me.time_value2.ForeColor = Color.Red
                If Me.Delay_Value2.Visible = True Then Me.Delay_Value2.ForeColor = Me.time_value2.ForeColor
                Exit Sub
            End If
        End If


        ' The StdBy to Stop step clears both flags whatever the mode, then writes the timer value
        ' in red.
        If Me.go_stopGo2.Text = "StdBy" Then
            Me.go_stopGo2.Text = "Stop"
            If (unit_stat(this_trig) And STDBY) <> 0 Then unit_stat(this_trig) = unit_stat(this_trig) - STDBY
            If (unit_stat(this_trig) And RUN_STOP) <> 0 Then unit_stat(this_trig) = unit_stat(this_trig) - RUN_STOP

            Me.time_value2.Text = Format(unit_Timer1(this_trig), "")
            Me.time_value2.ForeColor = Color.Red

            change_mode()
            save_timers()

            If Me.Delay_Value2.Visible = True Then Me.Delay_Value2.ForeColor = Me.time_value2.ForeColor
            Exit Sub
        Else
            If Not sonar_use(this_trig) Then
                If Me.go_stopGo2.Text = "Stop" Then
                    Me.go_stopGo2.Text = "Run"

                    unit_stat(this_trig) = unit_stat(this_trig) Or RUN_STOP
                    If (unit_stat(this_trig) And STDBY) <> 0 Then unit_stat(this_trig) = unit_stat(this_trig) - STDBY

                    change_mode()
                    save_timers()

                    Me.time_value2.Text = Format(unit_Timer1(this_trig), "")
                    Me.time_value2.ForeColor = Color.LimeGreen
                    If Me.Delay_Value2.Visible = True Then Me.Delay_Value2.ForeColor = Me.time_value2.ForeColor
                    Exit Sub
                End If
            Else
                If Me.go_stopGo2.Text = "Stop" Then
                    Me.go_stopGo2.Text = "Run"

                    unit_stat(this_trig) = unit_stat(this_trig) Or RUN_STOP
                    If (unit_stat(this_trig) And STDBY) <> 0 Then unit_stat(this_trig) = unit_stat(this_trig) - STDBY

                    change_mode()
                    save_timers()

                    ' Channel 2 in sonar mode shows the shared sonar_range, the same value channel
                    ' 1 would show.
                    Me.time_value2.Text = Format(sonar_range, "")
                    Me.time_value2.ForeColor = Color.LimeGreen
                    If Me.Delay_Value2.Visible = True Then Me.Delay_Value2.ForeColor = Me.time_value2.ForeColor
                    Exit Sub
                End If
            End If
        End If
        ' As for channel 1, this line is reached only when the button text matched none of the
        ' three modes.
        key_busy = 0

    End Sub

End Class
