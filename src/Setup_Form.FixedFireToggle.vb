' Keeps per-channel mode settings for four channels and reacts to the fixed-fire, toggle,
' fixed-rate and fixed-count controls on the setup tabs. The checkbox handlers build each
' channel's mode byte in temp_opmode1 and show that channel's Send button. The rate and count
' click handlers prompt with an InputBox, check the reply against a range, colour the field red
' and set the channel's need_save flag. local_sort_fixedfire reads the mode byte for one channel,
' mirrors it onto Trig4_form's controls and ORs matching flags into unit_stat, so it reflects
' whatever the checkboxes last wrote. In a rate or count field, Enter reuses the click path, and
' the shared flashing flag swallows the key-up that follows.
Partial Public Class Setup_Form
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Indexed directly by channel number 1 to 4. Each byte collects flag bits such as FIXED_FIRE
    ''' and TOGGLE, which the CheckStateChanged handlers below set and clear one at a time.
    ''' </summary>
    Friend temp_opmode1(5) As Byte      ' working area, channel 1, 2, 3, 4
    ' working areas needed depending on channel as matrix, 0,1,2,3,4, 5
    ' the booleans have a value of "false" if unchecked and "true" if checked
    Friend sets(5) As Boolean
    Friend tims(5) As Boolean


    ''' <summary>
    ''' Mirrors channel xlp's mode byte onto the numbered controls of Trig4_form. Values of xlp
    ''' outside 1 to 4 match no Case and change nothing. Each case runs the same two steps: fixed
    ''' fire decides the time display and both buttons, and toggle decides whether the delay
    ''' controls or the toggle label show. Along the way it ORs IHBT_ONOFF and ALL_SPLIT into
    ''' unit_stat(xlp), so the status array changes as well as the screen.
    ''' </summary>
    Private Sub local_sort_fixedfire(ByVal xlp As Integer)
        'cant check settings for a fixed fire mode in Online test form
        'must retain mode information locally
        Select Case xlp
            Case 1
                ' Any nonzero result of the And counts as True, so this tests FIXED_FIRE alone.
                If (temp_opmode1(1) And FIXED_FIRE) Then
                    ' Fixed fire on: the time box shows the fixed rate in blue, and both buttons
                    ' are locked, with the Int/Ext button relabelled Fire.
                    Trig4_form.time_value1.ForeColor = System.Drawing.Color.Blue
                    Trig4_form.time_value1.Text = Format(Unit_Fixed_Rate(1), "")
                    Trig4_form.go_stopGo1.Text = "Fixed"
                    Trig4_form.go_stopGo1.Enabled = False

                    Trig4_form.IntExt_OnOff1.Text = "Fire"
                    Trig4_form.IntExt_OnOff1.Enabled = False
                    Trig4_form.ihbt_label1.Visible = True
                    ' Not flips every bit of the status, so the And is nonzero only when the bit
                    ' with value 8 is clear. Only then is IHBT_ONOFF ORed in.
                    If ((Not unit_stat(1)) And 8) Then
                        unit_stat(1) = unit_stat(1) Or IHBT_ONOFF
                    End If

                Else
                    ' Fixed fire off: shows the running timer value in green again and re-enables
                    ' both buttons with their Run and Int captions.
                    Trig4_form.time_value1.ForeColor = System.Drawing.Color.LimeGreen
                    Trig4_form.time_value1.Text = Format(unit_Timer1(1), "")
                    Trig4_form.go_stopGo1.Enabled = True
                    Trig4_form.go_stopGo1.Text = "Run"
                    Trig4_form.IntExt_OnOff1.Enabled = True
                    Trig4_form.IntExt_OnOff1.Text = "Int"
                End If

                ' Toggle on: all three delay controls are hidden and the toggle label takes their
                ' place.
                If (temp_opmode1(1) And TOGGLE) Then
                    Trig4_form.Delay_Value1.Visible = False
                    Trig4_form.Delay1_DWN.Visible = False
                    Trig4_form.Delay1_UP.Visible = False
                    Trig4_form.Toggle1_label.Visible = True
                    ' Same Not/And test as above, here on the bit with value 128. It gates adding
                    ' ALL_SPLIT.
                    If ((Not unit_stat(1)) And 128) Then
                        unit_stat(1) = unit_stat(1) Or ALL_SPLIT
                    End If
                Else

                    ' Toggle off: delay visibility is decided from unit_stat(1). The three hide
                    ' tests run first and the three show tests run after, so when both the
                    ' ALL_SPLIT test and the bit-128-clear test pass, the controls end up visible.
                    Trig4_form.Toggle1_label.Visible = False
                    If (unit_stat(1) And ALL_SPLIT) Then
                        Trig4_form.Delay_Value1.Visible = False
                    End If
                    If (unit_stat(1) And ALL_SPLIT) Then
                        Trig4_form.Delay1_DWN.Visible = False
                    End If
                    If (unit_stat(1) And ALL_SPLIT) Then
                        Trig4_form.Delay1_UP.Visible = False
                    End If
                    If ((Not unit_stat(1)) And 128) Then
                        Trig4_form.Delay_Value1.Visible = True

                    End If
                    If ((Not unit_stat(1)) And 128) Then
                        Trig4_form.Delay1_DWN.Visible = True
                    End If
                    If ((Not unit_stat(1)) And 128) Then
                        Trig4_form.Delay1_UP.Visible = True
                    End If

                End If
                ' Logs the channel status in hex after each update. For example, a status of 136
                ' prints as 88.
                Console.WriteLine("UNIT STAT1 Local = " & Hex(unit_stat(1)))

            ' Channel 2 repeats the channel 1 logic against the ...2 controls and unit_stat(2). A
            ' change to one case has to be copied to all four.
            Case 2
                If (temp_opmode1(2) And FIXED_FIRE) Then
                    Trig4_form.time_value2.ForeColor = System.Drawing.Color.Blue
                    Trig4_form.time_value2.Text = Format(Unit_Fixed_Rate(2), "")
                    Trig4_form.go_stopGo2.Text = "Fixed"
                    Trig4_form.go_stopGo2.Enabled = False

                    Trig4_form.IntExt_OnOff2.Text = "Fire"
                    Trig4_form.IntExt_OnOff2.Enabled = False
                    Trig4_form.ihbt_label2.Visible = True
                    If ((Not unit_stat(2)) And 8) Then
                        unit_stat(2) = unit_stat(2) Or IHBT_ONOFF
                    End If

                Else
                    Trig4_form.time_value2.ForeColor = System.Drawing.Color.LimeGreen
                    Trig4_form.time_value2.Text = Format(unit_Timer1(2), "")
                    Trig4_form.go_stopGo2.Enabled = True
                    Trig4_form.go_stopGo2.Text = "Run"
                    Trig4_form.IntExt_OnOff2.Enabled = True
                    Trig4_form.IntExt_OnOff2.Text = "Int"
                End If

                If (temp_opmode1(2) And TOGGLE) Then
                    Trig4_form.Delay_Value2.Visible = False
                    Trig4_form.Delay2_DWN.Visible = False
                    Trig4_form.Delay2_UP.Visible = False
                    Trig4_form.Toggle2_label.Visible = True
                    If ((Not unit_stat(2)) And 128) Then
                        unit_stat(2) = unit_stat(2) Or ALL_SPLIT
                    End If
                Else

                    Trig4_form.Toggle2_label.Visible = False
                    If (unit_stat(2) And ALL_SPLIT) Then
                        Trig4_form.Delay_Value2.Visible = False
                    End If
                    If (unit_stat(2) And ALL_SPLIT) Then
                        Trig4_form.Delay2_DWN.Visible = False
                    End If
                    If (unit_stat(2) And ALL_SPLIT) Then
                        Trig4_form.Delay2_UP.Visible = False
                    End If
                    If ((Not unit_stat(2)) And 128) Then
                        Trig4_form.Delay_Value2.Visible = True

                    End If
                    If ((Not unit_stat(2)) And 128) Then
                        Trig4_form.Delay2_DWN.Visible = True
                    End If
                    If ((Not unit_stat(2)) And 128) Then
                        Trig4_form.Delay2_UP.Visible = True
                    End If

                End If
                Console.WriteLine("UNIT STAT2 Local = " & Hex(unit_stat(2)))

            ' Channel 3 copy of the same two steps, using the ...3 controls and unit_stat(3).
            Case 3
                If (temp_opmode1(3) And FIXED_FIRE) Then
                    Trig4_form.time_value3.ForeColor = System.Drawing.Color.Blue
                    Trig4_form.time_value3.Text = Format(Unit_Fixed_Rate(3), "")
                    Trig4_form.go_stopGo3.Text = "Fixed"
                    Trig4_form.go_stopGo3.Enabled = False

                    Trig4_form.IntExt_OnOff3.Text = "Fire"
                    Trig4_form.IntExt_OnOff3.Enabled = False
                    Trig4_form.ihbt_label3.Visible = True
                    If ((Not unit_stat(3)) And 8) Then
                        unit_stat(3) = unit_stat(3) Or IHBT_ONOFF
                    End If

                Else
                    Trig4_form.time_value3.ForeColor = System.Drawing.Color.LimeGreen
                    Trig4_form.time_value3.Text = Format(unit_Timer1(3), "")
                    Trig4_form.go_stopGo3.Enabled = True
                    Trig4_form.go_stopGo3.Text = "Run"
                    Trig4_form.IntExt_OnOff3.Enabled = True
                    Trig4_form.IntExt_OnOff3.Text = "Int"
                End If

                If (temp_opmode1(3) And TOGGLE) Then
                    Trig4_form.Delay_Value3.Visible = False
                    Trig4_form.Delay3_DWN.Visible = False
                    Trig4_form.Delay3_UP.Visible = False
                    Trig4_form.Toggle3_label.Visible = True
                    If ((Not unit_stat(3)) And 128) Then
                        unit_stat(3) = unit_stat(3) Or ALL_SPLIT
                    End If
                Else

                    Trig4_form.Toggle3_label.Visible = False
                    If (unit_stat(3) And ALL_SPLIT) Then
                        Trig4_form.Delay_Value3.Visible = False
                    End If
                    If (unit_stat(3) And ALL_SPLIT) Then
                        Trig4_form.Delay3_DWN.Visible = False
                    End If
                    If (unit_stat(3) And ALL_SPLIT) Then
                        Trig4_form.Delay3_UP.Visible = False
                    End If
                    If ((Not unit_stat(3)) And 128) Then
                        Trig4_form.Delay_Value3.Visible = True

                    End If
                    If ((Not unit_stat(3)) And 128) Then
                        Trig4_form.Delay3_DWN.Visible = True
                    End If
                    If ((Not unit_stat(3)) And 128) Then
                        Trig4_form.Delay3_UP.Visible = True
                    End If

                End If
                Console.WriteLine("UNIT STAT3 Local = " & Hex(unit_stat(3)))

            ' Channel 4 copy, using the ...4 controls and unit_stat(4).
            Case 4
                If (temp_opmode1(4) And FIXED_FIRE) Then
                    Trig4_form.time_value4.ForeColor = System.Drawing.Color.Blue
                    Trig4_form.time_value4.Text = Format(Unit_Fixed_Rate(4), "")
                    Trig4_form.go_stopGo4.Text = "Fixed"
                    Trig4_form.go_stopGo4.Enabled = False

                    Trig4_form.IntExt_OnOff4.Text = "Fire"
                    Trig4_form.IntExt_OnOff4.Enabled = False
                    Trig4_form.ihbt_label4.Visible = True
                    If ((Not unit_stat(4)) And 8) Then
                        unit_stat(4) = unit_stat(4) Or IHBT_ONOFF
                    End If

                Else
                    Trig4_form.time_value4.ForeColor = System.Drawing.Color.LimeGreen
                    Trig4_form.time_value4.Text = Format(unit_Timer1(4), "")
                    Trig4_form.go_stopGo4.Enabled = True
                    Trig4_form.go_stopGo4.Text = "Run"
                    Trig4_form.IntExt_OnOff4.Enabled = True
                    Trig4_form.IntExt_OnOff4.Text = "Int"
                End If

                If (temp_opmode1(4) And TOGGLE) Then
                    Trig4_form.Delay_Value4.Visible = False
                    Trig4_form.Delay4_DWN.Visible = False
                    Trig4_form.Delay4_UP.Visible = False
                    Trig4_form.Toggle4_label.Visible = True
                    If ((Not unit_stat(4)) And 128) Then
                        unit_stat(4) = unit_stat(4) Or ALL_SPLIT
                    End If
                Else

                    Trig4_form.Toggle4_label.Visible = False
                    If (unit_stat(4) And ALL_SPLIT) Then
                        Trig4_form.Delay_Value4.Visible = False
                    End If
                    If (unit_stat(4) And ALL_SPLIT) Then
                        Trig4_form.Delay4_DWN.Visible = False
                    End If
                    If (unit_stat(4) And ALL_SPLIT) Then
                        Trig4_form.Delay4_UP.Visible = False
                    End If
                    If ((Not unit_stat(4)) And 128) Then
                        Trig4_form.Delay_Value4.Visible = True

                    End If
                    If ((Not unit_stat(4)) And 128) Then
                        Trig4_form.Delay4_DWN.Visible = True
                    End If
                    If ((Not unit_stat(4)) And 128) Then
                        Trig4_form.Delay4_UP.Visible = True
                    End If

                End If
                Console.WriteLine("UNIT STAT4 Local = " & Hex(unit_stat(4)))

        End Select

    End Sub

    Private Sub TabPage2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TabPage2.Click

    End Sub

    Private Sub TabPage5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TabPage5.Click

    End Sub

    ''' <summary>
    ''' Prompts for channel 4's fixed rate, offering the current Unit_Fixed_Rate(4) as the default.
    ''' Nothing happens while changing is nonzero or firstload is set. An accepted value only
    ''' updates the field, the status text, Send_button4 and need_save4; Unit_Fixed_Rate(4) itself
    ''' is not written here.
    ''' </summary>
    Private Sub Fixed_rate4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Fixed_rate4.Click

        If changing <> 0 Then Exit Sub
        If firstload Then Exit Sub

        ' Val reads the leading number of the reply and gives 0 for empty or non-numeric text.
        ' Cancel returns an empty string, so both cases become 0 and fail the range test below.
        resultmbox = Val(InputBox("Enter the Fixed fire rate in mS for Channel 4 ", "Change The Fixed Fire Time for Ch4", Str(Unit_Fixed_Rate(4))))

        ' Both bounds are exclusive, so 26 to 16382 pass. For example, 30 is taken, while 25 or
        ' 16383 leave the field as it was and show no message.
        If resultmbox > 25 And resultmbox < 16383 Then

            ' Str puts a leading space before a non-negative number, so 30 shows as " 30". The red
            ' colour marks the value as not yet sent.
            Fixed_rate4.Text = Str(resultmbox)
            Fixed_rate4.ForeColor = Color.Red
            Send_button4.Visible = True
            form_status.Text = " Ch4 Fixed Fire Rate setting has changed"
            need_save4 = True
        End If


    End Sub

    Private Sub Fixed_rate4_ClientSizeChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Fixed_rate4.ClientSizeChanged

    End Sub

    ''' <summary>
    ''' Enter in this field runs the click prompt. flashing is set before the prompt opens, so the
    ''' next key-up is swallowed and only clears the flag instead of starting another prompt. The
    ''' flag is shared by every rate and count field here.
    ''' </summary>
    Private Sub Fixed_rate4_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Fixed_rate4.KeyUp

        If flashing = True Then
            flashing = False
            Exit Sub
        End If
        If e.KeyCode = Keys.Enter Then
            flashing = True
            Fixed_rate4_Click(Me, EventArgs.Empty)
        End If


    End Sub

    ''' <summary>
    ''' Typing straight into the field sets no save or send flag; only the click or Enter prompt
    ''' does.
    ''' </summary>
    Private Sub Fixed_rate4_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Fixed_rate4.TextChanged

    End Sub

    '**********************************************************

    Private Sub Fixed_fireOn1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Fixed_fireOn1.CheckedChanged

    End Sub

    ''' <summary>
    ''' Skipped while loading, so checks applied by code neither change the mode byte nor set
    ''' changeset1. Checking fixed fire also checks Inhibit_On1, and unchecking it clears
    ''' Inhibit_On1, so the two boxes stay paired.
    ''' </summary>
    Private Sub Fixed_fireOn1_CheckStateChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Fixed_fireOn1.CheckStateChanged
        If loading Then Exit Sub
        If Fixed_fireOn1.Checked Then
            temp_opmode1(1) = temp_opmode1(1) Or FIXED_FIRE
            Inhibit_On1.Checked = True

        Else
            ' Clearing by subtraction relies on FIXED_FIRE being set at the moment the box is
            ' unchecked.
            temp_opmode1(1) = temp_opmode1(1) - FIXED_FIRE
            Inhibit_On1.Checked = False
        End If
        changeset1 = True  ' send button to appear to float changes to device
        Send_button1.Visible = True
    End Sub

    ''' <summary>
    ''' Prompts for channel 1's fixed-fire shot count, offering Unit_FixedCount(1) as the default,
    ''' under the same changing and firstload guards as the rate prompts.
    ''' </summary>
    Private Sub Fixed_Count1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Fixed_Count1.Click

        If changing <> 0 Then Exit Sub
        If firstload Then Exit Sub

        resultmbox = Val(InputBox("Enter fixed fire Shots to attempt", "Change Fixed Fire shots Ch1  Maximum is 10 shots ", Str(Unit_FixedCount(1))))

        ' Any positive reply is accepted: 3 stays 3, and 2.5 also passes and shows as " 2.5". A
        ' reply of 0, a negative number, Cancel or non-numeric text (Val gives 0) changes nothing.
        If resultmbox > 0 Then

            ' Caps the count rather than rejecting it, so 15 becomes 10.
            If resultmbox > 10 Then resultmbox = 10

            Fixed_Count1.Text = Str(resultmbox)
            Fixed_Count1.ForeColor = Color.Red
            Send_button1.Visible = True
            form_status.Text = " Ch1 Fixed Fire Count setting has changed"
            need_save1 = True
        End If
    End Sub

    ''' <summary>
    ''' Same Enter-to-prompt pattern as the rate fields, using the same flashing flag.
    ''' </summary>
    Private Sub Fixed_Count1_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Fixed_Count1.KeyUp

        If flashing = True Then
            flashing = False
            Exit Sub
        End If
        If e.KeyCode = Keys.Enter Then
            flashing = True
            Fixed_Count1_Click(Me, EventArgs.Empty)
        End If

    End Sub

    Private Sub Fixed_Count1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Fixed_Count1.TextChanged

    End Sub

    '**********************************************************

    Private Sub Toggle_On1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Toggle_On1.CheckedChanged

    End Sub

    ''' <summary>
    ''' Toggle and print delay are kept opposite: turning toggle on unchecks Print_delayOn1, and
    ''' turning it off checks it. Like the fixed-fire handler, it does nothing while loading.
    ''' </summary>
    Private Sub Toggle_On1_CheckStateChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Toggle_On1.CheckStateChanged
        If loading Then Exit Sub

        If Toggle_On1.Checked Then
            temp_opmode1(1) = temp_opmode1(1) Or TOGGLE

            Print_delayOn1.Checked = False
        Else
            ' Clearing by subtraction relies on TOGGLE being set at the moment the box is
            ' unchecked.
            temp_opmode1(1) = temp_opmode1(1) - TOGGLE
            Print_delayOn1.Checked = True
        End If
        changeset1 = True  ' send button to appear to float changes to device
        Send_button1.Visible = True
    End Sub

    '**********************************************************

    Private Sub Toggle_On2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Toggle_On2.CheckedChanged

    End Sub

    ''' <summary>
    ''' Channel 2 version of the toggle handler. It keeps Print_delayOn2 opposite to the toggle and
    ''' marks changeset2 and Send_button2.
    ''' </summary>
    Private Sub Toggle_On2_CheckStateChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Toggle_On2.CheckStateChanged
        If loading Then Exit Sub
        If Toggle_On2.Checked Then
            temp_opmode1(2) = temp_opmode1(2) Or TOGGLE

            Print_delayOn2.Checked = False
        Else
            ' The subtraction here changes the byte correctly only when TOGGLE is currently set in
            ' temp_opmode1(2).
            temp_opmode1(2) = temp_opmode1(2) - TOGGLE
            Print_delayOn2.Checked = True

        End If

        changeset2 = True  ' send button to appear to float changes to device
        Send_button2.Visible = True
    End Sub

    '**********************************************************

    Private Sub Toggle_On3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Toggle_On3.CheckedChanged

    End Sub

    ''' <summary>
    ''' Channel 3 version, updating temp_opmode1(3), Print_delayOn3, changeset3 and Send_button3.
    ''' </summary>
    Private Sub Toggle_On3_CheckStateChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Toggle_On3.CheckStateChanged
        If loading Then Exit Sub
        If Toggle_On3.Checked Then
            temp_opmode1(3) = temp_opmode1(3) Or TOGGLE

            Print_delayOn3.Checked = False
        Else
            temp_opmode1(3) = temp_opmode1(3) - TOGGLE
            Print_delayOn3.Checked = True
        End If
        changeset3 = True  ' send button to appear to float changes to device
        Send_button3.Visible = True
    End Sub

    '**********************************************************

    Private Sub Toggle_On4_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Toggle_On4.CheckedChanged

    End Sub

    ''' <summary>
    ''' Channel 4 version, updating temp_opmode1(4), Print_delayOn4, changeset4 and Send_button4.
    ''' </summary>
    Private Sub Toggle_On4_CheckStateChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Toggle_On4.CheckStateChanged
        If loading Then Exit Sub
        If Toggle_On4.Checked Then
            temp_opmode1(4) = temp_opmode1(4) Or TOGGLE

            Print_delayOn4.Checked = False

        Else
            temp_opmode1(4) = temp_opmode1(4) - TOGGLE
            Print_delayOn4.Checked = True
        End If
        changeset4 = True  ' send button to appear to float changes to device
        Send_button4.Visible = True
    End Sub

    Private Sub TabPage3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TabPage3.Click

    End Sub

    Private Sub Fixed_fireOn2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Fixed_fireOn2.CheckedChanged

    End Sub

    ''' <summary>
    ''' Channel 2 fixed fire: sets or clears FIXED_FIRE in temp_opmode1(2) and keeps Inhibit_On2 in
    ''' step, skipped while loading.
    ''' </summary>
    Private Sub Fixed_fireOn2_CheckStateChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Fixed_fireOn2.CheckStateChanged
        If loading Then Exit Sub
        If Fixed_fireOn2.Checked Then
            temp_opmode1(2) = temp_opmode1(2) Or FIXED_FIRE
            Inhibit_On2.Checked = True

        Else
            ' As with channel 1, this subtraction assumes FIXED_FIRE is currently set in the
            ' channel 2 byte.
            temp_opmode1(2) = temp_opmode1(2) - FIXED_FIRE
            Inhibit_On2.Checked = False
        End If
        changeset2 = True  ' send button to appear to float changes to device
        Send_button2.Visible = True
    End Sub

    Private Sub Fixed_fireOn3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Fixed_fireOn3.CheckedChanged

    End Sub

    ''' <summary>
    ''' Channel 3 fixed fire, pairing Inhibit_On3 with the box and marking changeset3.
    ''' </summary>
    Private Sub Fixed_fireOn3_CheckStateChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Fixed_fireOn3.CheckStateChanged
        If loading Then Exit Sub
        If Fixed_fireOn3.Checked Then
            temp_opmode1(3) = temp_opmode1(3) Or FIXED_FIRE
            Inhibit_On3.Checked = True

        Else
            temp_opmode1(3) = temp_opmode1(3) - FIXED_FIRE
            Inhibit_On3.Checked = False
        End If
        changeset3 = True  ' send button to appear to float changes to device
        Send_button3.Visible = True
    End Sub

    Private Sub Fixed_fireOn4_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Fixed_fireOn4.CheckedChanged

    End Sub

    ''' <summary>
    ''' Channel 4 fixed fire, pairing Inhibit_On4 with the box and marking changeset4.
    ''' </summary>
    Private Sub Fixed_fireOn4_CheckStateChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Fixed_fireOn4.CheckStateChanged
        If loading Then Exit Sub
        If Fixed_fireOn4.Checked Then
            temp_opmode1(4) = temp_opmode1(4) Or FIXED_FIRE
            Inhibit_On4.Checked = True

        Else
            temp_opmode1(4) = temp_opmode1(4) - FIXED_FIRE
            Inhibit_On4.Checked = False
        End If
        changeset4 = True  ' send button to appear to float changes to device
        Send_button4.Visible = True
    End Sub

    ''' <summary>
    ''' Channel 4 shot count prompt. It uses the same rule as channel 1: positive replies are capped
    ''' at 10, and anything else leaves the field alone.
    ''' </summary>
    Private Sub Fixed_Count4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Fixed_Count4.Click

        If changing <> 0 Then Exit Sub
        If firstload Then Exit Sub

        resultmbox = Val(InputBox("Enter fixed fire Shots to attempt", "Change Fixed Fire shots Ch4  Maximum is 10 shots ", Str(Unit_FixedCount(4))))

        If resultmbox > 0 Then

            ' For example, a reply of 12 is stored and shown as " 10".
            If resultmbox > 10 Then resultmbox = 10

            Fixed_Count4.Text = Str(resultmbox)
            Fixed_Count4.ForeColor = Color.Red
            Send_button4.Visible = True
            form_status.Text = " Ch4 Fixed Fire Count setting has changed"
            need_save4 = True
        End If

    End Sub

    ''' <summary>
    ''' Enter in the channel 4 count field opens its prompt, guarded by the shared flashing flag.
    ''' </summary>
    Private Sub Fixed_Count4_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Fixed_Count4.KeyUp

        If flashing = True Then
            flashing = False
            Exit Sub
        End If
        If e.KeyCode = Keys.Enter Then
            flashing = True
            Fixed_Count4_Click(Me, EventArgs.Empty)
        End If

    End Sub

    Private Sub Fixed_Count4_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Fixed_Count4.TextChanged

    End Sub

    ''' <summary>
    ''' InitializeComponent creates the designer controls, and the handlers in this class reference
    ''' them.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    Private Sub Setup_Form_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint


    End Sub

    Private Sub Setup_Form_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Validated

    End Sub


    Private Sub Fixed_rate1_ChangeUICues(ByVal sender As Object, ByVal e As System.Windows.Forms.UICuesEventArgs) Handles Fixed_rate1.ChangeUICues

    End Sub

    ''' <summary>
    ''' Channel 1 copy of the rate prompt. Accepted values, 26 to 16382, set need_save1 and show
    ''' Send_button1.
    ''' </summary>
    Private Sub Fixed_rate1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Fixed_rate1.Click

        If changing <> 0 Then Exit Sub
        If firstload Then Exit Sub

        resultmbox = Val(InputBox("Enter the Fixed fire rate in mS for Channel 1 ", "Change The Fixed Fire Time for Ch1", Str(Unit_Fixed_Rate(1))))

        If resultmbox > 25 And resultmbox < 16383 Then

            Fixed_rate1.Text = Str(resultmbox)
            Fixed_rate1.ForeColor = Color.Red
            Send_button1.Visible = True
            form_status.Text = " Ch1 Fixed Fire Rate setting has changed"
            need_save1 = True

        End If


    End Sub

    ''' <summary>
    ''' Enter opens the channel 1 rate prompt, and the following key-up only resets flashing.
    ''' </summary>
    Private Sub Fixed_rate1_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Fixed_rate1.KeyUp

        If flashing = True Then
            flashing = False
            Exit Sub
        End If
        If e.KeyCode = Keys.Enter Then
            flashing = True
            Fixed_rate1_Click(Me, EventArgs.Empty)
        End If

    End Sub

    Private Sub Fixed_rate1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Fixed_rate1.TextChanged

    End Sub

    Private Sub Close_button4_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Close_button4.KeyUp

    End Sub


    Private Sub Print_delay2_LocationChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Print_delay2.LocationChanged

    End Sub

    ''' <summary>
    ''' Channel 2 rate prompt, with the same exclusive 25 and 16383 bounds and the same changing and
    ''' firstload guards.
    ''' </summary>
    Private Sub Fixed_rate2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Fixed_rate2.Click

        If changing <> 0 Then Exit Sub
        If firstload Then Exit Sub

        resultmbox = Val(InputBox("Enter the Fixed fire rate in mS for Channel 2 ", "Change The Fixed Fire Time for Ch2", Str(Unit_Fixed_Rate(2))))

        If resultmbox > 25 And resultmbox < 16383 Then

            Fixed_rate2.Text = Str(resultmbox)
            Fixed_rate2.ForeColor = Color.Red
            Send_button2.Visible = True
            form_status.Text = " Ch2 Fixed Fire Rate setting has changed"
            need_save2 = True
        End If


    End Sub

    ''' <summary>
    ''' Enter opens the channel 2 rate prompt through the shared flashing flag.
    ''' </summary>
    Private Sub Fixed_rate2_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Fixed_rate2.KeyUp

        If flashing = True Then
            flashing = False
            Exit Sub
        End If
        If e.KeyCode = Keys.Enter Then
            flashing = True
            Fixed_rate2_Click(Me, EventArgs.Empty)
        End If

    End Sub

    ''' <summary>
    ''' Channel 3 rate prompt. An accepted value sets need_save3 and shows Send_button3.
    ''' </summary>
    Private Sub Fixed_rate3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Fixed_rate3.Click

        If changing <> 0 Then Exit Sub
        If firstload Then Exit Sub

        resultmbox = Val(InputBox("Enter the Fixed fire rate in mS for Channel 3 ", "Change The Fixed Fire Time for Ch3", Str(Unit_Fixed_Rate(3))))

        If resultmbox > 25 And resultmbox < 16383 Then

            Fixed_rate3.Text = Str(resultmbox)
            Fixed_rate3.ForeColor = Color.Red
            Send_button3.Visible = True
            form_status.Text = " Ch3 Fixed Fire Rate setting has changed"
            need_save3 = True
        End If

    End Sub

    ''' <summary>
    ''' Enter opens the channel 3 rate prompt, and the following key-up only resets flashing.
    ''' </summary>
    Private Sub Fixed_rate3_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Fixed_rate3.KeyUp

        If flashing = True Then
            flashing = False
            Exit Sub
        End If
        If e.KeyCode = Keys.Enter Then
            flashing = True
            Fixed_rate3_Click(Me, EventArgs.Empty)
        End If

    End Sub

    ''' <summary>
    ''' Editing standby1 runs no code here, so it sets neither a save flag nor a send flag.
    ''' </summary>
    Private Sub standby1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles standby1.TextChanged

    End Sub
End Class
