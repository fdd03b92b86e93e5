' Handles the main menu commands and the hold-to-repeat delay buttons for four trigger channels,
' and walks the user through assigning one channel as the sonar unit. A MouseDown on a channel's
' up or down button sets the shared ups, this_trig and timex, steps the value once and starts
' Set_Time. Each tick then keeps stepping timex and writes it to that channel's Delay_Value label
' until a limit stops the timer. The matching MouseUp stops the timer and calls Send_delays, but
' only if the timer was still running. setup_Sonar asks for a channel, range and factor, stores
' the channel and range through Put_Settings, calls set_sonar, and then hides the manual delay
' controls for that channel.
Partial Public Class Trig4_form
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Prompts in order for the channel, the range and the conversion factor. Cancelling the first
    ''' prompt, entering a channel outside 1 to 4, or choosing a channel whose toggle shows "Ext"
    ''' all return before anything changes. Once the menus have been swapped, cancelling the range
    ''' prompt still calls set_sonar and hides the channel's controls.
    ''' </summary>
    Private Sub setup_Sonar()

        Dim ans As String
        Dim clun As String
        Dim x As Integer
        Dim result As Double

        ' Topic_4 and Key_4 are shared fields. Key_4 still holds "Sonar_Unit" when the channel
        ' number is saved, and it is switched to "Range" before the range is saved.
        Topic_4 = "General"
        Key_4 = "Sonar_Unit"

        ' InputBox returns an empty string on Cancel, and that is the signal to leave with no
        ' state changed.
        clun = InputBox("Enter the Channel Number Defined as Sonar", "")
        If clun = "" Then Exit Sub

        ' now insert sonar
        If Val(clun) < 1 Or Val(clun) > 4 Then Exit Sub

        If Val(clun) >= 1 And Val(clun) <= 4 Then

            ' now is the unit internal or external

            ans = ""
            ' Val turns any non-numeric text into 0, so such input has already been rejected by
            ' the 1 to 4 test above.
            result = Val(clun)
            Select Case result
                Case 1
                    If IntExt_OnOff1.Text = "Ext" Then
                        ans = "Set Channel1 to Internal first"
                    End If

                Case 2
                    If IntExt_OnOff2.Text = "Ext" Then
                        ans = "Set Channel2 to Internal first"
                    End If

                Case 3
                    If IntExt_OnOff3.Text = "Ext" Then
                        ans = "Set Channel3 to Internal first"
                    End If

                Case 4
                    If IntExt_OnOff4.Text = "Ext" Then
                        ans = "Set Channel4 to Internal first"
                    End If

            End Select

            ' An empty ans means the chosen channel is not set to external. Otherwise the message
            ' names the channel to switch to internal, and the sub exits before the menus or sonar
            ' state are touched.
            If ans = "" Then
            Else
                MsgBox(ans, , )
                Exit Sub
            End If

            ' Swapping the two menu items means a sonar unit cannot be set up again until
            ' KillSonarUnitStripMenuItem runs kill_sonar.
            SonarunitToolStripMenuItem.Enabled = False
            KillSonarUnitStripMenuItem.Enabled = True

            ' DoEvents processes pending window messages, so the menu changes are drawn before the
            ' next InputBox takes over.
            Application.DoEvents()
            Application.DoEvents()

            sonar_unit = Val(clun)
            ' Every channel's sonar_use flag is first cleared to 0, and then only the chosen
            ' channel is set to -1, which is True in VB. This leaves exactly one channel marked.
            ' The array must accept indexes 1 through 4.
            For x = 1 To 4
                sonar_use(x) = 0
            Next x

            sonar_use(sonar_unit) = -1
            ' Format with an empty pattern gives the plain text form of the number that
            ' Put_Settings stores.
            mystr_4 = Format(sonar_unit, "")
            Put_Settings(topic_4, key_4, mystr_4)

            'ask for range in mtrs and then set it
            Key_4 = "Range"

            ' The current range is offered as the default. Cancel applies the current range
            ' through set_sonar and skips the factor prompt, then hides the delay controls.
            clun = InputBox("Enter Sonar Range in Meters ", "Set Sonar Range", Format(sonar_range, ""))
            If clun = "" Then
                set_sonar()
                GoTo hide_delay
            End If

            ' Only 50 to 500 meters is accepted. For example, 600 or "abc" leaves sonar_range and
            ' the saved setting unchanged, with no message, and the code goes on to the factor
            ' prompt.
            If Val(clun) >= 50 And Val(clun) <= 500 Then

                sonar_range = Val(clun)
                mystr_4 = Format(sonar_range, "")
                Put_Settings(topic_4, key_4, mystr_4)  ' save range

            End If

            ' The current Mili_Meter value is offered as the default. Chr(10) breaks the prompt
            ' onto two lines. This value is not passed to Put_Settings here.
            clun = InputBox("Enter A Conversion factor for Mtrs/mSec" & Chr(10) & "Currently set to ...", "Meters to Miliseconds conversion Factor", Format(Mili_Meter, ""))
            ' An empty reply keeps the current factor. Any other reply is used as is, so text that
            ' does not start with a number sets Mili_Meter to 0.
            If clun = "" Then
            Else
                Mili_Meter = Val(clun)
            End If

            ' set_sonar runs once on this path and once on the cancel path above. Both paths then
            ' fall through to hide the channel's delay controls.
            set_sonar()

hide_delay:
            ' Hides the up and down buttons, the value label and the Int/Ext toggle of the sonar
            ' channel. Hidden WinForms controls receive no mouse events, so the manual delay
            ' handlers below cannot be used for that channel.
            Select Case sonar_unit

                Case 1

                    Delay1_DWN.Visible = False
                    Delay1_UP.Visible = False
                    Delay_Value1.Visible = False
                    IntExt_OnOff1.Visible = False

                Case 2

                    Delay2_DWN.Visible = False
                    Delay2_UP.Visible = False
                    Delay_Value2.Visible = False
                    IntExt_OnOff2.Visible = False

                Case 3

                    Delay3_DWN.Visible = False
                    Delay3_UP.Visible = False
                    Delay_Value3.Visible = False
                    IntExt_OnOff3.Visible = False

                Case 4

                    Delay4_DWN.Visible = False
                    Delay4_UP.Visible = False
                    Delay_Value4.Visible = False
                    IntExt_OnOff4.Visible = False

            End Select

        End If

    End Sub




    Private Sub ToolStripStatusLabel1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripStatusLabel1.Click
        ' Clicking the status label clears whatever message it is showing.
        ToolStripStatusLabel1.Text = ""
    End Sub

    Private Sub ToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem1.Click

    End Sub


    Private Sub SerialCOMPortF10ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SerialCOMPortF10ToolStripMenuItem.Click
        ' Shows the serial panel at a fixed spot on the form.
        Serial_Panel1.Visible = True
        Serial_Panel1.Location = New System.Drawing.Point(24, 306)

    End Sub

    Private Sub ReLoadParmaetersToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ReLoadParmaetersToolStripMenuItem.Click
        ' Reloads through make_reload, then calls the form's Activated handler directly with Me
        ' and EventArgs.Empty. This repeats whatever it does on activation without the form having
        ' to lose and regain focus.
        make_reload()
        Trig4_form_Activated(Me, EventArgs.Empty)
    End Sub

    Private Sub Big_Reset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Big_Reset.Click
        Do_BigReset()
    End Sub

    Private Sub SetUpSlaveChToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SetUpSlaveChToolStripMenuItem.Click
        Setup_Form.Show()
    End Sub

    Private Sub SetUpMasterChToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SetUpMasterChToolStripMenuItem.Click
        ' master_win is reset to 0 before Master_form is shown. Master_form is shown modeless, so
        ' this form stays usable.
        master_win = 0
        Master_form.Show()
    End Sub

    Private Sub SonarunitToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SonarunitToolStripMenuItem.Click
        setup_Sonar()
    End Sub

    ''' <summary>
    ''' Repeats the step begun in a MouseDown handler for the channel held in this_trig, one unit
    ''' per tick. When ups is True it counts up, otherwise down. A limit that disables the timer
    ''' also makes the later MouseUp return early, so only the pulse-width stop calls Send_delays
    ''' itself.
    ''' </summary>
    Private Sub Set_Time_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Set_Time.Tick

        If ups Then
            ' Upper stop from the channel's unit_Timer1. For example, with unit_Timer1 at 100 and
            ' timex at 99, the test 100 > 100 fails and timex becomes 100. On the next tick 101 >
            ' 100 holds, so the timer stops showing 100.
            If timex + 1 > unit_Timer1(this_trig) Then
                Select Case this_trig
                    Case 1
                        Delay_Value1.Text = Format(timex, "")
                    Case 2
                        Delay_Value2.Text = Format(timex, "")
                    Case 3
                        Delay_Value3.Text = Format(timex, "")
                    Case 4
                        Delay_Value4.Text = Format(timex, "")
                End Select
                Set_Time.Enabled = False
                Beep()
                Exit Sub
            End If
            timex = timex + 1
            ' Caps the value at 2400 (150 * 16) and beeps. The timer is not disabled here, so
            ' further ticks keep beeping and showing 2400 until MouseUp.
            If timex > 150 * 16 Then
                timex = 150 * 16
                Select Case this_trig
                    Case 1
                        Delay_Value1.Text = Format(timex, "")
                    Case 2
                        Delay_Value2.Text = Format(timex, "")
                    Case 3
                        Delay_Value3.Text = Format(timex, "")
                    Case 4
                        Delay_Value4.Text = Format(timex, "")
                End Select
                Beep()
            End If
        Else
            ' Lower stop from the pulse width, applied only when the pulse width is above 1. For
            ' example, with unit_PulseW at 5 and timex at 5, 4 < 5 stops the count at 5, shows the
            ' message and sends the delays at once.
            If unit_PulseW(this_trig) > 1 Then
                If timex - 1 < unit_PulseW(this_trig) Then
                    Beep()
                    MsgBox("Cant have Print Delay Less than Fire Pulse Width" & vbLf & "Reduce the Pulse Width in Channel Set up", vbExclamation, "SmarT-Trigger4 Ver" & V_ersion)
                    Select Case this_trig
                        Case 1
                            Delay_Value1.Text = Format(timex, "")
                        Case 2
                            Delay_Value2.Text = Format(timex, "")
                        Case 3
                            Delay_Value3.Text = Format(timex, "")
                        Case 4
                            Delay_Value4.Text = Format(timex, "")
                    End Select
                    Set_Time.Enabled = False
                    Send_delays()

                    Exit Sub
                End If
            End If

            ' When no pulse-width stop applies, reaching 1 and stepping again sets the value to 0.
            ' set_DelayOFF is then called for the channel and the timer stops.
            If timex - 1 = 0 Then
                timex = 0
                Select Case this_trig
                    Case 1
                        Delay_Value1.Text = Format(timex, "")
                    Case 2
                        Delay_Value2.Text = Format(timex, "")
                    Case 3
                        Delay_Value3.Text = Format(timex, "")
                    Case 4
                        Delay_Value4.Text = Format(timex, "")
                End Select
                set_DelayOFF(this_trig)
                Set_Time.Enabled = False
                Beep()
                Exit Sub
            End If
            timex = timex - 1

        End If
        ' Normal path for both directions: show the stepped timex in the active channel's label.
        Select Case this_trig
            Case 1
                Delay_Value1.Text = Format(timex, "")
            Case 2
                Delay_Value2.Text = Format(timex, "")
            Case 3
                Delay_Value3.Text = Format(timex, "")
            Case 4
                Delay_Value4.Text = Format(timex, "")
        End Select
    End Sub
    ''' <summary>
    ''' Ends a hold on the down button. It does nothing for an external channel, or when the timer
    ''' is already off because a limit stopped it or MouseDown left without starting it. Otherwise
    ''' it stops the repeat and sends the delays.
    ''' </summary>
    Private Sub Delay1_DWN_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Delay1_DWN.MouseUp


        If time_value1.Text = "Ext" Then Exit Sub
        If Set_Time.Enabled = False Then Exit Sub
        Set_Time.Enabled = False
        Send_delays()
    End Sub

    Private Sub Delay2_DWN_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Delay2_DWN.MouseUp


        If time_value2.Text = "Ext" Then Exit Sub
        If Set_Time.Enabled = False Then Exit Sub
        Set_Time.Enabled = False
        Send_delays()
    End Sub

    Private Sub Delay3_DWN_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Delay3_DWN.MouseUp


        If time_value3.Text = "Ext" Then Exit Sub
        If Set_Time.Enabled = False Then Exit Sub
        Set_Time.Enabled = False
        Send_delays()
    End Sub

    Private Sub Delay4_DWN_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Delay4_DWN.MouseUp


        If time_value4.Text = "Ext" Then Exit Sub
        If Set_Time.Enabled = False Then Exit Sub
        Set_Time.Enabled = False
        Send_delays()
    End Sub

    ''' <summary>
    ''' Starts a hold on channel 1's down button, unless the channel is external or key_busy is set.
    ''' timex is seeded from the label text, and only channel 1's focus marker is shown.
    ''' </summary>
    Private Sub Delay1_DWN_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Delay1_DWN.MouseDown
        If time_value1.Text = "Ext" Then Exit Sub
        If key_busy Then Exit Sub
        ups = False
        this_trig = 1
        timex = Val(Delay_Value1.Text)
        focus_unit1.Visible = True
        focus_unit2.Visible = False
        focus_unit3.Visible = False
        focus_unit4.Visible = False

        If unit_PulseW(1) > 1 Then
            ' This check uses the stored unit_pdelay, not the label value. For example, with
            ' unit_PulseW and unit_pdelay both at 5, 4 < 5 holds. The label is then raised by 2
            ' and the timer is not started, so the MouseUp that follows sends nothing.
            If unit_pdelay(1) - 1 < unit_PulseW(1) Then
                MsgBox("Cant have Print Delay Less than Fire Pulse Width" & vbLf & "Reduce the Pulse Width in Channel Set up", vbExclamation, "SmarT-Trigger4 Ver" & V_ersion)
                Beep()
                timex = timex + 2

                Delay_Value1.Text = Format(timex, "")
                Exit Sub
            End If
        End If

        ' At 1, the delay is turned off through set_DelayOFF(1) without changing the label or
        ' starting the repeat.
        If timex = 1 Then
            set_DelayOFF(1)
            Exit Sub
        End If

        ' The first step is taken at once, so a quick click changes the value by one even if no
        ' tick fires before MouseUp.
        timex = timex - 1
        Delay_Value1.Text = Format(timex, "")
        Set_Time.Enabled = True
    End Sub

    ''' <summary>
    ''' Same steps as the channel 1 down handler, using index 2 and channel 2's controls.
    ''' </summary>
    Private Sub Delay2_DWN_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Delay2_DWN.MouseDown
        If time_value2.Text = "Ext" Then Exit Sub
        If key_busy Then Exit Sub
        ups = False
        this_trig = 2
        timex = Val(Delay_Value2.Text)
        focus_unit2.Visible = True
        focus_unit1.Visible = False
        focus_unit3.Visible = False
        focus_unit4.Visible = False

        If unit_PulseW(2) > 1 Then
            If unit_pdelay(2) - 1 < unit_PulseW(2) Then
                MsgBox("Cant have Print Delay Less than Fire Pulse Width" & vbLf & "Reduce the Pulse Width in Channel Set up", vbExclamation, "SmarT-Trigger4 Ver" & V_ersion)
                Beep()
                timex = timex + 2

                Delay_Value2.Text = Format(timex, "")
                Exit Sub
            End If
        End If


        If timex = 1 Then
            set_DelayOFF(2)
            Exit Sub
        End If

        timex = timex - 1
        Delay_Value2.Text = Format(timex, "")
        Set_Time.Enabled = True
    End Sub

    ''' <summary>
    ''' Same steps as the channel 1 down handler, using index 3 and channel 3's controls.
    ''' </summary>
    Private Sub Delay3_DWN_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Delay3_DWN.MouseDown
        If time_value3.Text = "Ext" Then Exit Sub
        If key_busy Then Exit Sub
        ups = False
        this_trig = 3
        timex = Val(Delay_Value3.Text)
        focus_unit3.Visible = True
        focus_unit2.Visible = False
        focus_unit1.Visible = False
        focus_unit4.Visible = False

        If unit_PulseW(3) > 1 Then
            If unit_pdelay(3) - 1 < unit_PulseW(3) Then
                MsgBox("Cant have Print Delay Less than Fire Pulse Width" & vbLf & "Reduce the Pulse Width in Channel Set up", vbExclamation, "SmarT-Trigger4 Ver" & V_ersion)
                Beep()
                timex = timex + 2

                Delay_Value3.Text = Format(timex, "")
                Exit Sub
            End If
        End If

        If timex = 1 Then
            set_DelayOFF(3)
            Exit Sub
        End If

        timex = timex - 1

        Delay_Value3.Text = Format(timex, "")
        Set_Time.Enabled = True
    End Sub

    ''' <summary>
    ''' Same steps as the channel 1 down handler, using index 4 and channel 4's controls.
    ''' </summary>
    Private Sub Delay4_DWN_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Delay4_DWN.MouseDown

        If time_value4.Text = "Ext" Then Exit Sub
        If key_busy Then Exit Sub
        ups = False
        this_trig = 4
        timex = Val(Delay_Value4.Text)
        focus_unit4.Visible = True
        focus_unit2.Visible = False
        focus_unit3.Visible = False
        focus_unit1.Visible = False
        If unit_PulseW(4) > 1 Then
            If unit_pdelay(4) - 1 < unit_PulseW(4) Then
                MsgBox("Cant have Print Delay Less than Fire Pulse Width" & vbLf & "Reduce the Pulse Width in Channel Set up", vbExclamation, "SmarT-Trigger4 Ver" & V_ersion)
                Beep()
                timex = timex + 2

                Delay_Value4.Text = Format(timex, "")
                Exit Sub
            End If

        End If


        If timex = 1 Then
            set_DelayOFF(4)
            Exit Sub
        End If

        timex = timex - 1

        Delay_Value4.Text = Format(timex, "")
        Set_Time.Enabled = True
    End Sub

    ''' <summary>
    ''' Ends a hold on the up button with the same rules as the down button's MouseUp.
    ''' </summary>
    Private Sub Delay1_UP_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Delay1_UP.MouseUp


        If time_value1.Text = "Ext" Then Exit Sub
        If Set_Time.Enabled = False Then Exit Sub
        Set_Time.Enabled = False
        Send_delays()
    End Sub

    Private Sub Delay2_UP_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Delay2_UP.MouseUp


        If time_value2.Text = "Ext" Then Exit Sub
        If Set_Time.Enabled = False Then Exit Sub
        Set_Time.Enabled = False
        Send_delays()
    End Sub

    Private Sub Delay3_UP_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Delay3_UP.MouseUp


        If time_value3.Text = "Ext" Then Exit Sub
        If Set_Time.Enabled = False Then Exit Sub
        Set_Time.Enabled = False
        Send_delays()
    End Sub

    Private Sub Delay4_UP_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Delay4_UP.MouseUp


        If time_value4.Text = "Ext" Then Exit Sub
        If Set_Time.Enabled = False Then Exit Sub
        Set_Time.Enabled = False
        Send_delays()
    End Sub

    ''' <summary>
    ''' Starts a hold on channel 1's up button, unless the channel is external or key_busy is set.
    ''' It sets ups so Set_Time counts upward.
    ''' </summary>
    Private Sub Delay1_UP_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Delay1_UP.MouseDown
        If time_value1.Text = "Ext" Then Exit Sub
        If key_busy Then Exit Sub
        ups = True
        this_trig = 1
        timex = Val(Delay_Value1.Text)

        focus_unit1.Visible = True
        focus_unit2.Visible = False
        focus_unit3.Visible = False
        focus_unit4.Visible = False
        ' For example, with unit_Timer1(1) at 100 and the label at 100, 101 > 100 holds. The label
        ' is lowered to 98 and the timer is not started.
        If timex + 1 > unit_Timer1(1) Then
            MsgBox("Cant have Print Delay greater than Fire Rate", vbExclamation, "SmarT-Trigger4 Ver" & V_ersion)
            timex = timex - 2
            Delay_Value1.Text = Format(timex, "")
            Exit Sub
        End If

        ' Clamps the start so the first step lands on 2400 at most. For example, 2450 becomes
        ' 2399, and after the step below the label shows 2400 with a beep.
        If timex + 1 >= 150 * 16 Then
            timex = 150 * 16 - 1
            Beep()
        End If

        ' The immediate first step, matching the down handlers. After this, Set_Time takes over
        ' while the button is held.
        timex = timex + 1
        Delay_Value1.Text = Format(timex, "")
        Set_Time.Enabled = True
    End Sub

    ''' <summary>
    ''' Same steps as the channel 1 up handler, using index 2 and channel 2's controls.
    ''' </summary>
    Private Sub Delay2_UP_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Delay2_UP.MouseDown
        If time_value2.Text = "Ext" Then Exit Sub
        If key_busy Then Exit Sub
        ups = True
        this_trig = 2
        timex = Val(Delay_Value2.Text)

        focus_unit2.Visible = True
        focus_unit1.Visible = False
        focus_unit3.Visible = False
        focus_unit4.Visible = False
        If timex + 1 > unit_Timer1(2) Then
            MsgBox("Cant have Print Delay greater than Fire Rate", vbExclamation, "SmarT-Trigger4 Ver" & V_ersion)
            timex = timex - 2
            Delay_Value2.Text = Format(timex, "")
            Exit Sub
        End If

        If timex + 1 >= 150 * 16 Then
            timex = 150 * 16 - 1
            Beep()
        End If

        timex = timex + 1
        Delay_Value2.Text = Format(timex, "")
        Set_Time.Enabled = True
    End Sub

    ''' <summary>
    ''' Same steps as the channel 1 up handler, using index 3 and channel 3's controls.
    ''' </summary>
    Private Sub Delay3_UP_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Delay3_UP.MouseDown
        If time_value3.Text = "Ext" Then Exit Sub
        If key_busy Then Exit Sub
        ups = True
        this_trig = 3
        timex = Val(Delay_Value3.Text)

        focus_unit3.Visible = True
        focus_unit2.Visible = False
        focus_unit1.Visible = False
        focus_unit4.Visible = False
        If timex + 1 > unit_Timer1(3) Then
            MsgBox("Cant have Print Delay greater than Fire Rate", vbExclamation, "SmarT-Trigger4 Ver" & V_ersion)
            timex = timex - 2
            Delay_Value3.Text = Format(timex, "")
            Exit Sub
        End If

        If timex + 1 >= 150 * 16 Then
            timex = 150 * 16 - 1
            Beep()
        End If

        timex = timex + 1
        Delay_Value3.Text = Format(timex, "")
        Set_Time.Enabled = True
    End Sub

    ''' <summary>
    ''' Same steps as the channel 1 up handler, using index 4 and channel 4's controls.
    ''' </summary>
    Private Sub Delay4_UP_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Delay4_UP.MouseDown
        If time_value4.Text = "Ext" Then Exit Sub
        If key_busy Then Exit Sub
        ups = True
        this_trig = 4
        timex = Val(Delay_Value4.Text)

        focus_unit4.Visible = True
        focus_unit2.Visible = False
        focus_unit3.Visible = False
        focus_unit1.Visible = False
        If timex + 1 > unit_Timer1(4) Then
            MsgBox("Cant have Print Delay greater than Fire Rate", vbExclamation, "SmarT-Trigger4 Ver" & V_ersion)
            timex = timex - 2
            Delay_Value4.Text = Format(timex, "")
            Exit Sub
        End If

        If timex + 1 >= 150 * 16 Then
            timex = 150 * 16 - 1
            Beep()
        End If

        timex = timex + 1
        Delay_Value4.Text = Format(timex, "")
        Set_Time.Enabled = True
    End Sub


    Private Sub KillSonarUnitStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles KillSonarUnitStripMenuItem.Click
        ' This is the only place in this file that leads to kill_sonar. It is the counterpart of
        ' setup_Sonar, which enables this menu item.
        kill_sonar()
    End Sub

    Private Sub Delay1_UP_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Delay1_UP.Click

    End Sub

    Private Sub Delay_Value1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Delay_Value1.Click
        ' Clicking a value label makes channel 1 the current one in this_trig, which is the
        ' channel the slave test panel later names. It then passes the channel to do_new_delay.
        this_trig = 1

        focus_unit1.Visible = True
        focus_unit2.Visible = False
        focus_unit3.Visible = False
        focus_unit4.Visible = False
        do_new_delay(this_trig)
    End Sub

    Private Sub Delay_Value2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Delay_Value2.Click
        ' Same as the channel 1 label click, for channel 2.
        this_trig = 2

        focus_unit1.Visible = False
        focus_unit2.Visible = True
        focus_unit3.Visible = False
        focus_unit4.Visible = False
        do_new_delay(this_trig)
    End Sub

    Private Sub Delay_Value3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Delay_Value3.Click
        ' Same as the channel 1 label click, for channel 3.
        this_trig = 3

        focus_unit1.Visible = False
        focus_unit2.Visible = False
        focus_unit3.Visible = True
        focus_unit4.Visible = False
        do_new_delay(this_trig)

    End Sub

    Private Sub Delay_Value4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Delay_Value4.Click
        ' Same as the channel 1 label click, for channel 4.
        this_trig = 4

        focus_unit1.Visible = False
        focus_unit2.Visible = False
        focus_unit3.Visible = False
        focus_unit4.Visible = True
        do_new_delay(this_trig)
    End Sub

    Private Sub Unit_label4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Unit_label4.Click

    End Sub

    Private Sub TestSlaveChsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TestSlaveChsToolStripMenuItem.Click
        ' Toggles the slave test panel. Hiding it moves it back to x 507 and clears the status
        ' text. Showing it places it at 16,53 and labels it with the last selected channel from
        ' this_trig and its unit_ident entry.
        If Slave_Panel.Visible Then
            Slave_Panel.Visible = False
            Slave_Panel.Location = New System.Drawing.Point(507, 53)
            ToolStripStatusLabel1.Text = ""
        Else
            Slave_Panel.Visible = True
            topic_label.Text = "The Buttons above exercise the hardware for the selected channel " & "  Ch" & Format(this_trig, "") & "  " & unit_ident(this_trig)
            Slave_Panel.Location = New System.Drawing.Point(16, 53)
            ToolStripStatusLabel1.Text = "Exercise Hardware for Remote Ch " & Format(this_trig, "")
        End If
    End Sub

    Private Sub TestMasterChToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TestMasterChToolStripMenuItem1.Click

        ' Toggles the master test panel. It is shown at 15,266 and moved back to 507,277 when
        ' hidden.
        If Master_Panel.Visible Then
            Master_Panel.Visible = False
            Master_Panel.Location = New System.Drawing.Point(507, 277)
            ToolStripStatusLabel1.Text = ""
            ' Closing the master test panel also stops hware_timer and resets its button.
            hware_timer.Enabled = False
            Button16.Text = "Hardware Lines"
        Else
            Master_Panel.Visible = True
            Master_Panel.Location = New System.Drawing.Point(15, 266)
            ToolStripStatusLabel1.Text = "Test Serial link to Master Channel in Interface unit"
        End If

    End Sub

    Private Sub PrintSetupToPrinterToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrintSetupToPrinterToolStripMenuItem.Click
        Print_SetUp()
    End Sub

    Private Sub LoadSetupToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LoadSetupToolStripMenuItem.Click
        ' save_type is set before Setup_DLG is shown. It is the only thing in this handler that
        ' tells a load apart from a save, because both menu items open the same dialog. Show is
        ' modeless, so this form stays active.
        save_type = 1
        Setup_DLG.Show()
    End Sub

    Private Sub SaveSetuoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveSetuoToolStripMenuItem.Click
        ' Same dialog as Load, marked with save_type 2 for saving.
        save_type = 2
        Setup_DLG.Show()
    End Sub


    Private Sub ExitToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitToolStripMenuItem.Click
        Dim result As Integer
        ' MsgBox returns the pressed button. Cancel leaves the program running with nothing saved,
        ' and OK saves through save_trigger before the form closes.
        result = MsgBox("Do you want to Exit ", vbOKCancel, " Exit Smart Trigger")
        If result = vbCancel Then Exit Sub
        save_trigger()
        Me.Close()
    End Sub

End Class
