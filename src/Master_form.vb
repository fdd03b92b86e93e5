''' <summary>
''' Form for editing the master channel's timing setup: inhibit time, SOD time, block time, vessel
''' speed, shot point interval, trigger filter, external trigger count and the edge, SOD and
''' inhibit-sync options. Load clamps the shared settings to their ranges and fills the controls
''' while the loading flag blocks the change handlers. Edits mark the form as changed through
''' change_Extset and show the send button; local_time_calculate recomputes the expected shot
''' interval and the spare time left after inhibit and block. Send runs sortExtset (only when
''' something changed), then save_master and SetUpMaster, then closes. Vessel speed edits are saved
''' and sent at once, without waiting for Send.
''' </summary>
Public Class Master_form
    Private bug_flag As Integer
    Private sent_out As Integer
    Private msg As String
    ''' <summary>
    ''' Set by every edit handler. Cancel asks before discarding only when this is set and the send
    ''' button is visible, and Send calls sortExtset only when it is set.
    ''' </summary>
    Private change_Extset As Boolean
    Private fixed_fire As Boolean
    ''' <summary>
    ''' True only while Master_form_Load fills the controls, so handlers that check it ignore the
    ''' change events that filling raises.
    ''' </summary>
    Private loading As Boolean
    Private changeset As Boolean
    Private old_chan As Integer
    ''' <summary>
    ''' Shared by the four Enter-key handlers. It is set before the input box opens, so the next
    ''' KeyUp (the Enter that closes the box) is swallowed instead of opening the box again.
    ''' </summary>
    Public flashing As Boolean

    ''' <summary>
    ''' Flags the form as open through the global MASTERFORM (cleared again in FormClosing) and
    ''' moves it to the same corner as Trig4_form each time it is activated.
    ''' </summary>
    Private Sub Master_form_Activated(sender As Object, e As EventArgs) Handles MyBase.Activated
        MASTERFORM = True
        Me.Top = Trig4_form.Top
        Me.Left = Trig4_form.Left
    End Sub
    ''' <summary>
    ''' Computes the expected time between shots from the vessel speed and the selected shot point
    ''' interval, then subtracts the inhibit and block times. Example: speed 4.9 with index 2 gives
    ''' speedy ≈ 2.5208, 12.5 / 2.5208 ≈ 4.9588, times 1000 shows as 4959; with inhibit 2000 and
    ''' block 200 the spare time is 2759.
    ''' </summary>
    Private Sub local_time_calculate()
        Dim local_blocktime As Integer
        Dim local_inhibittime As Integer
        system_vessel_speed = Val(vessel_speed_text.Text)
        local_inhibittime = Val(inhibit_value_text.Text)
        local_blocktime = Val(Block_time_text.Text)
        ' The combo index also becomes the global Shot_point_interval, so this is stored even when
        ' the form is cancelled.
        Shot_point_interval = spi_combo.SelectedIndex
        speedy = system_vessel_speed * 0.5144444
        Select Case Shot_point_interval
            Case 0
                intervalx = 3.125 / speedy
            Case 1
                intervalx = 6.25 / speedy
            Case 2
                intervalx = 12.5 / speedy
        End Select
        ' Converts the seconds result to the millisecond scale used by the inhibit and block
        ' times.
        intervalx = intervalx * 1000
        Time_interval_expected.Text = Format(intervalx, "####")
        ' total_time is read back from the rounded display text, so the subtraction below works on
        ' whole milliseconds.
        total_time = Val(Time_interval_expected.Text)

        remainder_time = total_time - local_inhibittime - local_blocktime
        ' Str puts a leading space before a non-negative number, and a negative result shows that
        ' inhibit plus block take longer than the interval.
        spare_time_text.Text = Str(remainder_time)
    End Sub

    Private Sub Master_form_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        MASTERFORM = False
    End Sub

    Private Sub Master_form_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        loading = True
        master_win = -1
        ' Stored values above 16383, the largest 14-bit value, are replaced with defaults before
        ' they are shown.
        If Master_Ihbt > ((2 ^ 14) - 1) Then
            Master_Ihbt = 2000
        End If
        If Master_Sod > ((2 ^ 14) - 1) Then
            Master_Sod = 50
        End If

        ' Master_ExtSetUp is read as bit flags: EXT_CLOCK selects the falling edge (otherwise
        ' rising), USE_SOD turns on SOD time and IHBT_SYNC turns on sync on inhibit.
        If Master_ExtSetUp And EXT_CLOCK Then
            Edge_Falling0.Checked = True
            Edge_Falling1.Checked = False
        Else
            Edge_Falling0.Checked = False
            Edge_Falling1.Checked = True
        End If
        If Master_ExtSetUp And USE_SOD Then
            Edge_Falling2.Checked = True
        Else
            Edge_Falling2.Checked = False
        End If
        If Master_ExtSetUp And IHBT_SYNC Then
            Edge_Falling3.Checked = True
        Else
            Edge_Falling3.Checked = False
        End If

        ' Block time is kept in the range 0 to 2000 and vessel speed in 0 to 10. Values outside
        ' them reset to 200 and 4.9.
        If (BlockTime > 2000 Or BlockTime < 0) Then
            BlockTime = 200
        End If
        Block_time_text.Text = Format(BlockTime)

        If (system_vessel_speed > 10 Or system_vessel_speed < 0) Then
            system_vessel_speed = 4.9
        End If
        vessel_speed_text.Text = Format(system_vessel_speed)
        inhibit_value_text.Text = Format(Master_Ihbt)
        master_value.Text = Format(Master_Sod)
        ext_count_master.Text = Format(Master_ExtCount)
        Filter_Combo.Items.Add("Every Trigger")
        Filter_Combo.Items.Add("2 triggers")
        Filter_Combo.Items.Add("3 triggers")
        Filter_Combo.Items.Add("4 triggers")
        Filter_Combo.Items.Add("5 triggers")
        Filter_Combo.Items.Add("6 triggers")
        ' Out-of-range filter values reset to 1 before the index is applied. The index is the
        ' number of triggers minus one, so 0 means every trigger.
        If trigger_filter > 6 Or trigger_filter < 0 Then
            trigger_filter = 1
        End If
        Filter_Combo.SelectedIndex = trigger_filter

        spi_combo.Items.Add("3.125 m SPI")
        spi_combo.Items.Add("6.250 m SPI")
        spi_combo.Items.Add("12.50 m SPI")
        ' Out-of-range shot point intervals reset to index 2 before the index is applied.
        If Shot_point_interval > 2 Or Shot_point_interval < 0 Then
            Shot_point_interval = 2
        End If
        spi_combo.SelectedIndex = Shot_point_interval
        calculate_ext_int(1)


        ' sent_out is cleared here and set to -1 by a successful Send. Hiding the send button
        ' means it only appears after an edit.
        sent_out = 0
        send_master.Visible = False
        Console.WriteLine("Inhibit= " & Master_Ihbt)
        Console.WriteLine("Inhibit= " & Master_Ihbt)
        Console.WriteLine("SOD= " & Master_Sod)
        Console.WriteLine("Ext Set= " & Master_ExtSetUp)
        Console.WriteLine("Ext Cnt= " & Master_ExtCount)
        ' loading is cleared last, so none of the control changes above count as user edits.
        changeset = False
        loading = False

    End Sub

    ''' <summary>
    ''' Explains in a message box what turning inhibit sync on or off does, then marks the setup as
    ''' changed.
    ''' </summary>
    Private Sub Edge_Falling3_CheckedChanged(sender As Object, e As EventArgs)
        If loading = True Then Exit Sub

        If Edge_Falling3.Checked Then
            msg = "The System will be Set So that Timers" & Chr(10)
            msg = msg & ("On The Channels Set to INHIBIT, " & Chr(10))
            msg = msg & ("Will be reset at the Start Or the End " & Chr(10))
            msg = msg & ("Of The Inhibit Period" & Chr(10))
            msg = msg & (Chr(10))
            msg = msg & (Chr(10))
            msg = msg & ("This will destroy Precise Time Relationships" & Chr(10))
            msg = msg & ("Between the output Fire Pulses" & Chr(10))
            msg = msg & ("Established after a System Reset")

        Else
            msg = "The System will be Set So that Timers" & Chr(10)
            msg = msg & ("On The Channels Set to INHIBIT, " & Chr(10))
            msg = msg & (" Will not be reset During The Inhibit Period" & Chr(10))

        End If
        MsgBox(msg, MsgBoxStyle.Critical, "Master Channel SET-UP Change")
        change_Extset = True
        send_master.Visible = True
    End Sub
    ''' <summary>
    ''' Explains in a message box whether the inhibit start waits for the SOD time or follows the
    ''' external trigger at once, then marks the setup as changed.
    ''' </summary>
    Private Sub Edge_Falling2_CheckedChanged(sender As Object, e As EventArgs)
        If loading = True Then Exit Sub

        If Edge_Falling2.Checked Then
            msg = "The System will Wait For " & Chr(10)
            msg = msg & ("SOD Time to elapse before, " & Chr(10))
            msg = msg & ("Signaling INHIBIT Start ")


        Else
            msg = "The System will Signal the " & Chr(10)
            msg = msg & ("Start INHIBIT Period as soon as , " & Chr(10))
            msg = msg & ("An External Trigger is Detected ")

        End If
        MsgBox(msg, MsgBoxStyle.Critical, "Master Channel SET-UP Change")
        change_Extset = True
        send_master.Visible = True
    End Sub

    Private Sub Edge_Falling0_CheckedChanged(sender As Object, e As EventArgs) Handles Edge_Falling0.CheckedChanged

    End Sub

    Private Sub Edge_Falling1_CheckedChanged(sender As Object, e As EventArgs) Handles Edge_Falling1.CheckedChanged
        If loading = True Then Exit Sub
        ' Falling and rising edge are kept mutually exclusive: checking this box clears
        ' Edge_Falling0.
        If send_master.Visible = False Then
            send_master.Visible = True
        End If

        change_Extset = True
        If Edge_Falling1.Checked = True Then
            Edge_Falling0.Checked = False
        End If
    End Sub

    Private Sub inhibit_value_Click(sender As Object, e As EventArgs)

    End Sub

    Private Sub param_panel1_Click(sender As Object, e As EventArgs)
    End Sub

    Private Sub master_value_Click(sender As Object, e As EventArgs)

    End Sub

    ''' <summary>
    ''' Keeps the inhibit text within 1 to 16383 by overwriting it with 16300 or 10. Writing Text
    ''' raises this event again, but the new value is in range, so it stops there.
    ''' </summary>
    Private Sub inhibit_value_TextChanged(sender As Object, e As EventArgs)
        send_master.Visible = True
        If Val(inhibit_value_text.Text) > (2 ^ 14) - 1 Then
            inhibit_value_text.Text = "16300"
        End If
        If Val(inhibit_value_text.Text) < 1 Then
            inhibit_value_text.Text = "10"
        End If

    End Sub

    ''' <summary>
    ''' Same clamping for the SOD text, except the lower replacement is 1.
    ''' </summary>
    Private Sub master_value_TextChanged(sender As Object, e As EventArgs)
        send_master.Visible = True
        If Val(master_value.Text) > (2 ^ 14) - 1 Then
            master_value.Text = "16300"
        End If
        If Val(master_value.Text) < 1 Then
            master_value.Text = "1"
        End If

    End Sub

    Private Sub cancel_button_Click(sender As Object, e As EventArgs) Handles cancel_button.Click
        'don't apply the change just close the box , display warning if changes apply
        If send_master.Visible = True And change_Extset = True Then
            Select Case MsgBox("Discard Changes" & vbLf & "If Not ...     Then Press Send", MsgBoxStyle.YesNo, "Discard changes to Master Setup")
                Case MsgBoxResult.Yes
                    Me.Close()
                Case MsgBoxResult.No
                    Exit Sub
            End Select
        End If
        Me.Close()
    End Sub

    Private Sub send_master_Click(sender As Object, e As EventArgs) Handles send_master.Click
        ' Order matters here: sortExtset runs only when setup options changed, then save_master,
        ' then SetUpMaster. sent_out is set to -1 before the form closes.
        If change_Extset = True Then
            sortExtset()
        End If
        save_master()
        SetUpMaster()
        sent_out = -1
        change_Extset = False
        Me.Close()
    End Sub

    Private Sub ext_count_master_Click(sender As Object, e As EventArgs) Handles ext_count_master.Click
        ' Zero, negative or non-numeric input (Val gives 0) leaves the count unchanged. Values
        ' above 255 are stored as 254, for example 300 becomes 254, while 255 itself is kept.
        resultmbox = Val(InputBox("Enter the External trigger count , Normaly set to 1 ", "Change The External trigger count ", Format(Master_ExtCount), -1, -1))
        If resultmbox <= 0 Then
            Exit Sub
        End If
        If resultmbox > 255 Then
            resultmbox = 254
        End If
        ext_count_master.Text = Str(resultmbox)
        ' Red text marks a value that has been edited but not yet sent.
        ext_count_master.ForeColor = Color.Red
        If send_master.Visible = False Then
            send_master.Visible = True
        End If
        change_Extset = True
    End Sub

    Private Sub ext_count_master_KeyUp(sender As Object, e As KeyEventArgs) Handles ext_count_master.KeyUp
        If flashing = True Then
            flashing = False
            Exit Sub
        End If

        ' Only Enter opens the input box, by calling the click handler directly.
        If e.KeyCode = Keys.Enter Then
            'convert enter in key up to enter in click
            ' send the click event
            flashing = True
            ext_count_master_Click(Me, System.EventArgs.Empty)
        End If
    End Sub
    Private Sub ext_count_master_TextChanged(sender As Object, e As EventArgs) Handles ext_count_master.TextChanged

    End Sub

    Private Sub spi_combo_SelectedIndexChanged(sender As Object, e As EventArgs)
        Shot_point_interval = spi_combo.SelectedIndex
        calculate_ext_int(1)
    End Sub

    Private Sub Time_interval_expected_TextChanged(sender As Object, e As EventArgs)

    End Sub

    Private Sub vessel_speed_text_Click(sender As Object, e As EventArgs) Handles vessel_speed_text.Click
        Dim interimvalue As Double

        ' Speeds below 2 or above 10 are ignored without a message. A valid speed is recomputed,
        ' saved and sent straight away, not held for the Send button.
        interimvalue = Val(InputBox("Enter the Vessel Speed to at least two decimal places " + vbLf + vbLf + "Pressing Enter will send update to Master channel", "Update vessel speed to Master Channel", Format(system_vessel_speed), -1, -1))
        If interimvalue <= 0 Then
            Exit Sub
        End If
        If interimvalue > 10 Or interimvalue < 2 Then
            Exit Sub
        End If
        ' assume there is a real number 
        vessel_speed_text.Text = Format(interimvalue)
        system_vessel_speed = interimvalue
        local_time_calculate()
        save_master()
        SetUpMaster()
    End Sub

    Private Sub vessel_speed_text_KeyUp(sender As Object, e As KeyEventArgs) Handles vessel_speed_text.KeyUp
        If flashing = True Then
            flashing = False
            Exit Sub
        End If

        If e.KeyCode = Keys.Enter Then
            'convert enter in key up to enter in click
            flashing = True
            vessel_speed_text_Click(Me, System.EventArgs.Empty)
        End If
    End Sub


    Private Sub Block_time_text_MouseHover(sender As Object, e As EventArgs)
    End Sub
    Private Sub Block_time_text_TextChanged(sender As Object, e As EventArgs)
    End Sub

    Private Sub Filter_Combo_SelectedIndexChanged(sender As Object, e As EventArgs)

    End Sub

    Private Sub ToolTip1_Popup(sender As Object, e As PopupEventArgs) Handles ToolTip1.Popup

    End Sub


    Private Sub Label12_Click(sender As Object, e As EventArgs) Handles Label12.Click

    End Sub

    Private Sub inhibit_value_text_ChangeUICues(sender As Object, e As UICuesEventArgs) Handles inhibit_value_text.ChangeUICues
    End Sub

    Private Sub inhibit_value_text_Click(sender As Object, e As EventArgs) Handles inhibit_value_text.Click
        ' Inhibit time must be positive. Anything above 16383 becomes 16382, for example 20000
        ' gives 16382. The spare time is recomputed with the speed taken from the text box.
        resultmbox = Val(InputBox("Enter the Ihibit time in mS for the system", "Change The Overall Inhibit time", Format(Master_Ihbt), -1, -1))
        If resultmbox <= 0 Then
            Exit Sub
        End If
        If resultmbox > (2 ^ 14) - 1 Then
            resultmbox = (2 ^ 14) - 2
        End If
        inhibit_value_text.Text = Str(resultmbox)
        inhibit_value_text.ForeColor = Color.Red
        system_vessel_speed = Val(vessel_speed_text.Text)
        local_time_calculate()
        If send_master.Visible = False Then
            send_master.Visible = True
        End If
        change_Extset = True
    End Sub

    Private Sub inhibit_value_text_KeyUp(sender As Object, e As KeyEventArgs) Handles inhibit_value_text.KeyUp
        If flashing = True Then
            flashing = False
            Exit Sub
        End If

        If e.KeyCode = Keys.Enter Then
            'convert enter in key up to enter in click
            flashing = True
            inhibit_value_text_Click(Me, System.EventArgs.Empty)
        End If
    End Sub


    Private Sub inhibit_value_text_TextChanged(sender As Object, e As EventArgs) Handles inhibit_value_text.TextChanged
    End Sub

    Private Sub Panel3_Paint(sender As Object, e As PaintEventArgs) Handles Panel3.Paint

    End Sub

    Private Sub master_value_Click1(sender As Object, e As EventArgs) Handles master_value.Click
        ' SOD time uses the same limits as inhibit time. The prompt points out that it only takes
        ' effect when USE SOD is ticked.
        resultmbox = Val(InputBox("Enter the Start of Data time in mS" + vbLf + vbLf + "Also Needs to have USE SOD time ticked", "Change The System SOD time", Format(Master_Sod), -1, -1))
        If resultmbox <= 0 Then
            Exit Sub
        End If
        If resultmbox > (2 ^ 14) - 1 Then
            resultmbox = (2 ^ 14) - 2
        End If
        master_value.Text = Str(resultmbox)
        master_value.ForeColor = Color.Red
        If send_master.Visible = False Then
            send_master.Visible = True
        End If
        change_Extset = True
    End Sub

    Private Sub master_value_KeyUp(sender As Object, e As KeyEventArgs) Handles master_value.KeyUp
        If flashing = True Then
            flashing = False
            Exit Sub
        End If

        If e.KeyCode = Keys.Enter Then
            'convert enter in key up to enter in click
            flashing = True
            master_value_Click1(Me, System.EventArgs.Empty)
        End If
    End Sub

    Private Sub master_value_TextChanged_1(sender As Object, e As EventArgs) Handles master_value.TextChanged
    End Sub

    Private Sub Block_time_text_Click(sender As Object, e As EventArgs) Handles Block_time_text.Click
        ' Block time must be positive. Values above 2000 become 1999, for example 2500 gives 1999.
        ' The spare time is then recomputed.
        resultmbox = Val(InputBox("Enter the Block time in mS for the system", "Change The Pre Inhibit block time", Format(BlockTime), -1, -1))
        If resultmbox <= 0 Then
            Exit Sub
        End If
        If resultmbox > 2000 Then
            resultmbox = 1999
        End If
        Block_time_text.Text = Str(resultmbox)
        Block_time_text.ForeColor = Color.Red
        system_vessel_speed = Val(vessel_speed_text.Text)
        local_time_calculate()
        If send_master.Visible = False Then
            send_master.Visible = True
        End If
        change_Extset = True
    End Sub

    Private Sub Block_time_text_KeyUp(sender As Object, e As KeyEventArgs) Handles Block_time_text.KeyUp
        If flashing = True Then
            flashing = False
            Exit Sub
        End If

        If e.KeyCode = Keys.Enter Then
            'convert enter in key up to enter in click
            flashing = True
            Block_time_text_Click(Me, System.EventArgs.Empty)
        End If
    End Sub

    Private Sub Block_time_text_TextChanged_1(sender As Object, e As EventArgs) Handles Block_time_text.TextChanged
    End Sub

    ''' <summary>
    ''' A new shot point interval changes the expected interval, so the times are recomputed. Focus
    ''' returns to the speed box.
    ''' </summary>
    Private Sub spi_combo_SelectedIndexChanged_1(sender As Object, e As EventArgs) Handles spi_combo.SelectedIndexChanged
        If loading = True Then Exit Sub
        local_time_calculate()
        vessel_speed_text.Focus()
        change_Extset = True
        If send_master.Visible = False Then
            send_master.Visible = True
        End If

    End Sub

    ''' <summary>
    ''' Clicking the computed interval field moves focus to the speed box instead of leaving the
    ''' cursor in the result.
    ''' </summary>
    Private Sub Time_interval_expected_Click(sender As Object, e As EventArgs) Handles Time_interval_expected.Click
        If loading = True Then Exit Sub
        vessel_speed_text.Focus()
    End Sub

    Private Sub Time_interval_expected_TextChanged_1(sender As Object, e As EventArgs) Handles Time_interval_expected.TextChanged

    End Sub

    ''' <summary>
    ''' Clicking the spare time field also moves focus to the speed box.
    ''' </summary>
    Private Sub spare_time_text_Click(sender As Object, e As EventArgs) Handles spare_time_text.Click
        vessel_speed_text.Focus()
    End Sub

    Private Sub spare_time_text_TextChanged(sender As Object, e As EventArgs) Handles spare_time_text.TextChanged

    End Sub

    ''' <summary>
    ''' The filter index is written to the global trigger_filter at once. Like the other edits, it
    ''' also shows the send button.
    ''' </summary>
    Private Sub Filter_Combo_SelectedIndexChanged_1(sender As Object, e As EventArgs) Handles Filter_Combo.SelectedIndexChanged
        If loading = True Then Exit Sub
        vessel_speed_text.Focus()
        change_Extset = True
        If send_master.Visible = False Then
            send_master.Visible = True
        End If
        trigger_filter = Filter_Combo.SelectedIndex
    End Sub

    ''' <summary>
    ''' Inhibit sync check changes only mark the setup as changed, with no message.
    ''' </summary>
    Private Sub Edge_Falling3_CheckedChanged_1(sender As Object, e As EventArgs) Handles Edge_Falling3.CheckedChanged
        If loading = True Then Exit Sub

        If send_master.Visible = False Then
            send_master.Visible = True
        End If
        change_Extset = True
    End Sub

    ''' <summary>
    ''' SOD check changes likewise only mark the setup as changed.
    ''' </summary>
    Private Sub Edge_Falling2_CheckedChanged_1(sender As Object, e As EventArgs) Handles Edge_Falling2.CheckedChanged
        If loading = True Then Exit Sub
        If send_master.Visible = False Then
            send_master.Visible = True
        End If
        change_Extset = True
    End Sub

    Private Sub vessel_speed_text_Leave(sender As Object, e As EventArgs) Handles vessel_speed_text.Leave
    End Sub


    Private Sub vessel_speed_text_TextChanged(sender As Object, e As EventArgs) Handles vessel_speed_text.TextChanged

    End Sub

    ''' <summary>
    ''' Checking Edge_Falling0 unchecks Edge_Falling1. The shared changing flag is non-zero during
    ''' that update, so the other box's handler exits at once and does not act on the change again.
    ''' </summary>
    Private Sub Edge_Falling0_CheckStateChanged(sender As Object, e As EventArgs) Handles Edge_Falling0.CheckStateChanged
        If loading = True Then Exit Sub
        If changing <> 0 Then Exit Sub
        If Edge_Falling0.Checked = True Then
            changing = -1
            Edge_Falling1.Checked = False
            changing = 0
        End If
        change_Extset = True
        If send_master.Visible = False Then
            send_master.Visible = True
        End If
    End Sub

    ''' <summary>
    ''' Mirror of the handler above: checking Edge_Falling1 unchecks Edge_Falling0 under the same
    ''' changing guard.
    ''' </summary>
    Private Sub Edge_Falling1_CheckStateChanged(sender As Object, e As EventArgs) Handles Edge_Falling1.CheckStateChanged
        If loading = True Then Exit Sub
        If changing <> 0 Then Exit Sub
        If Edge_Falling1.Checked = True Then
            changing = -1
            Edge_Falling0.Checked = False
            changing = 0
        End If
        change_Extset = True
        If send_master.Visible = False Then
            send_master.Visible = True
        End If


    End Sub


    Private Sub Label9_Click(sender As Object, e As EventArgs) Handles Label9.Click

    End Sub

    Private Sub ListBox1_SelectedIndexChanged(sender As Object, e As EventArgs)

    End Sub

End Class
