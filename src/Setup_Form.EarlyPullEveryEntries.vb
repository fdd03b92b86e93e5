' Lets the operator edit three timing settings on each of four channels: early start period, pull
' rate and external trigger count. Clicking a value control, or pressing Enter on an early start
' or pull rate control, opens an InputBox prefilled from unit_EarlySt, unit_PullRate or
' unit_Extcount. Each entry goes through Val, is dropped if zero or below, and is clamped to a
' range before it is written back to the control's text. An accepted change turns that text red,
' shows the channel's Send button, reports on form_status and sets the channel's need_save flag;
' the unit arrays themselves are not written here. The changing flag, plus firstload or loading,
' keeps the dialogs from opening while the form is being filled, and the shared flashing flag ties
' each Enter-opened dialog to the key release that follows it.
Partial Public Class Setup_Form
    Inherits System.Windows.Forms.Form

    ' This is the setup form template for channel  1
    ' the adjustments on here are to do with the timing of inhibit periods
    ' and turning the measurement windows on and off

    ' flags for if search settings has changed and we need to save later

    Private Sub EarlyStart1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EarlyStart1.Click
        ' The lower limit is derived from the master inhibit and the block time, so it moves
        ' whenever either of them changes. For example, Master_Ihbt 500 and BlockTime 100 give 500
        ' + 100 - 350 = 250 mS. The upper limit is read live from this channel's Inhibit_period
        ' text, so the box always shows the current inhibit value.
        Dim minEarlyst As Integer
        ' they want to change early start time
        minEarlyst = Master_Ihbt + BlockTime - 350
        ' While the form is being populated, setting values can raise Click, so both guards return
        ' before any dialog appears.
        If changing Then Exit Sub
        If firstload = True Then Exit Sub
        ' they want to change early start time
        resultmbox = Val(InputBox("Enter the Early Start Period for Ch 1" & vbLf & "Maximum Period is  " & Inhibit_period1.Text & vbLf & "Minimum Period is " & Str(minEarlyst) & "  mS", "Change Early Start time for  Ch1", Str(unit_EarlySt(1))))
        ' Cancel and blank input give an empty string, which Val turns into 0, so they leave the
        ' setting untouched, as do negative numbers. Val reads only the leading digits, so an
        ' entry like "300ms" counts as 300.
        If resultmbox <= 0 Then Exit Sub
        ' Values above the inhibit period are pulled 5 mS inside it, not onto it. With an inhibit
        ' of 800, an entry of 1000 becomes 795.
        If resultmbox > Val(Inhibit_period1.Text) Then resultmbox = Val(Inhibit_period1.Text) - 5
        ' The minimum is checked after the maximum, so it wins whenever the two overlap. With a
        ' minimum of 250 and an inhibit of 240, an entry of 300 becomes 235 here and then 255. An
        ' entry of 200 against a minimum of 250 also becomes 255.
        If resultmbox < minEarlyst Then resultmbox = minEarlyst + 5

        ' Str puts a leading space in front of positive numbers, so the control text starts with a
        ' blank. Red text marks the value as entered but not yet sent.
        EarlyStart1.Text = Str(resultmbox)
        EarlyStart1.ForeColor = Drawing.Color.Red
        ' Only channel 1's Send button and save flag are touched, so edits on other channels stay
        ' pending on their own.
        Send_button1.Visible = True
        form_status.Text = " Ch1 Early Start Period setting has changed"
        need_save1 = True
    End Sub


    ''' <summary>
    ''' Same limits and clamping order as channel 1, using Inhibit_period2 for the maximum and
    ''' channel 2's button, flag and array slot.
    ''' </summary>
    Private Sub EarlyStart2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EarlyStart2.Click
        Dim minEarlyst As Integer
        ' they want to change early start time
        minEarlyst = Master_Ihbt + BlockTime - 350
        If changing Then Exit Sub
        If firstload = True Then Exit Sub
        ' they want to change early start time
        resultmbox = Val(InputBox("Enter the Early Start Period for Ch 2" & vbLf & "Maximum Period is  " & Inhibit_period2.Text & vbLf & "Minimum Period is " & Str(minEarlyst) & "  mS", "Change Early Start time for  Chd", Str(unit_EarlySt(2))))
        If resultmbox <= 0 Then Exit Sub
        If resultmbox > Val(Inhibit_period2.Text) Then resultmbox = Val(Inhibit_period2.Text) - 5
        If resultmbox < minEarlyst Then resultmbox = minEarlyst + 5

        EarlyStart2.Text = Str(resultmbox)
        EarlyStart2.ForeColor = Drawing.Color.Red
        Send_button2.Visible = True
        form_status.Text = " Ch2 Early Start Period setting has changed"
        need_save2 = True
    End Sub

    ''' <summary>
    ''' Channel 3 copy of the early start dialog, with the maximum taken from Inhibit_period3.
    ''' </summary>
    Private Sub EarlyStart3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EarlyStart3.Click
        Dim minEarlyst As Integer
        ' they want to change early start time
        minEarlyst = Master_Ihbt + BlockTime - 350
        If changing Then Exit Sub
        If firstload = True Then Exit Sub
        ' they want to change early start time
        resultmbox = Val(InputBox("Enter the Early Start Period for Ch 3" & vbLf & "Maximum Period is  " & Inhibit_period3.Text & vbLf & "Minimum Period is " & Str(minEarlyst) & "  mS", "Change Early Start time for  Ch3", Str(unit_EarlySt(3))))
        If resultmbox <= 0 Then Exit Sub
        If resultmbox > Val(Inhibit_period3.Text) Then resultmbox = Val(Inhibit_period3.Text) - 5
        If resultmbox < minEarlyst Then resultmbox = minEarlyst + 5

        EarlyStart3.Text = Str(resultmbox)
        EarlyStart3.ForeColor = Drawing.Color.Red
        Send_button3.Visible = True
        form_status.Text = " Ch3 Early Start Period setting has changed"
        need_save3 = True
    End Sub

    ''' <summary>
    ''' Channel 4 copy of the early start dialog, with the maximum taken from Inhibit_period4.
    ''' </summary>
    Private Sub EarlyStart4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EarlyStart4.Click
        Dim minEarlyst As Integer
        ' they want to change early start time
        minEarlyst = Master_Ihbt + BlockTime - 350
        If changing Then Exit Sub
        If firstload = True Then Exit Sub
        ' they want to change early start time
        resultmbox = Val(InputBox("Enter the Early Start Period for Ch 4" & vbLf & "Maximum Period is  " & Inhibit_period4.Text & vbLf & "Minimum Period is " & Str(minEarlyst) & "  mS", "Change Early Start time for  Ch4", Str(unit_EarlySt(4))))
        If resultmbox <= 0 Then Exit Sub
        If resultmbox > Val(Inhibit_period4.Text) Then resultmbox = Val(Inhibit_period4.Text) - 5
        If resultmbox < minEarlyst Then resultmbox = minEarlyst + 5

        EarlyStart4.Text = Str(resultmbox)
        EarlyStart4.ForeColor = Drawing.Color.Red
        Send_button4.Visible = True
        form_status.Text = " Ch4 Early Start Period setting has changed"
        need_save4 = True
    End Sub

    ''' <summary>
    ''' Enter opens the same dialog as a click. The flag is then set so that the next KeyUp is
    ''' swallowed and clears it, rather than opening another dialog.
    ''' </summary>
    Private Sub EarlyStart1_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles EarlyStart1.KeyUp
        ' flashing is shared by every early start and pull rate KeyUp handler, so the swallowed
        ' release can arrive on a different control from the one that opened the dialog.
        If flashing = True Then
            flashing = False
            Exit Sub
        End If
        If e.KeyCode = Keys.Enter Then 'if the enter key is pressed
            flashing = True
            Call EarlyStart1_Click(Me, EventArgs.Empty)
        End If
    End Sub

    ''' <summary>
    ''' Channel 2 copy of the Enter handling, sharing the same flashing flag.
    ''' </summary>
    Private Sub EarlyStart2_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles EarlyStart2.KeyUp
        If flashing = True Then
            flashing = False
            Exit Sub
        End If
        If e.KeyCode = Keys.Enter Then 'if the enter key is pressed
            flashing = True
            Call EarlyStart2_Click(Me, EventArgs.Empty)
        End If
    End Sub

    ''' <summary>
    ''' Channel 3 copy of the Enter handling.
    ''' </summary>
    Private Sub EarlyStart3_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles EarlyStart3.KeyUp
        If flashing = True Then
            flashing = False
            Exit Sub
        End If
        If e.KeyCode = Keys.Enter Then 'if the enter key is pressed
            flashing = True
            Call EarlyStart3_Click(Me, EventArgs.Empty)
        End If
    End Sub

    ''' <summary>
    ''' Channel 4 copy of the Enter handling.
    ''' </summary>
    Private Sub EarlyStart4_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles EarlyStart4.KeyUp
        If flashing = True Then
            flashing = False
            Exit Sub
        End If
        If e.KeyCode = Keys.Enter Then 'if the enter key is pressed
            flashing = True
            Call EarlyStart4_Click(Me, EventArgs.Empty)
        End If
    End Sub


    ''' <summary>
    ''' The LostFocus handlers do nothing, so leaving a control neither commits nor reverts a
    ''' pending value.
    ''' </summary>
    Private Sub Pull_rate1_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Pull_rate1.LostFocus
    End Sub

    Private Sub Pull_rate2_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Pull_rate2.LostFocus
    End Sub

    Private Sub Pull_rate3_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Pull_rate3.LostFocus
    End Sub

    Private Sub Pull_rate4_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Pull_rate4.LostFocus
    End Sub

    ''' <summary>
    ''' The pull rate is capped both at 254 and at 5 mS below BlockTime. Unlike early start, it has
    ''' no lower limit apart from being above zero.
    ''' </summary>
    Private Sub Pull_rate1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Pull_rate1.Click
        ' they want to change  pull rate for this unit
        If changing Then Exit Sub
        If firstload = True Then Exit Sub
        resultmbox = Val(InputBox("Enter the Pull Rate for Ch 1" & vbLf & "Maximum Period is 255 mS " & vbLf & "Or less than Block Period" & vbLf & "PRESS ENTER TO CHANGE SETTING", "Change Pull Rate for Ch1", Str(unit_PullRate(1))))


        If resultmbox <= 0 Then Exit Sub
        ' Anything over 255 becomes 254, but an entry of exactly 255 passes this test unchanged.
        If resultmbox > 255 Then resultmbox = 254
        ' The block time cap is applied second, so the smaller limit wins. With BlockTime 100, an
        ' entry of 300 becomes 254 and then 95, and 150 also becomes 95. With BlockTime 300, an
        ' entry of 300 stays at 254.
        If resultmbox > BlockTime Then resultmbox = BlockTime - 5

        ' As with early start, the text turns red to show an unsent change, and channel 1's Send
        ' button and need_save1 are set.
        Pull_rate1.Text = Str(resultmbox)
        Pull_rate1.ForeColor = Drawing.Color.Red
        Send_button1.Visible = True
        form_status.Text = " Ch1 Pull Rate for late finish during inhibit setting has changed"
        need_save1 = True

    End Sub

    ''' <summary>
    ''' Channel 2 copy of the pull rate dialog with the same two caps.
    ''' </summary>
    Private Sub Pull_rate2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Pull_rate2.Click
        ' they want to change  pull rate for this unit
        If changing Then Exit Sub
        If firstload = True Then Exit Sub
        resultmbox = Val(InputBox("Enter the Pull Rate for Ch 2" & vbLf & "Maximum Period is 255 mS " & vbLf & "Or less than Block Period" & vbLf & "PRESS ENTER TO CHANGE SETTING", "Change Pull Rate for Ch2", Str(unit_PullRate(2))))


        If resultmbox <= 0 Then Exit Sub
        If resultmbox > 255 Then resultmbox = 254
        If resultmbox > BlockTime Then resultmbox = BlockTime - 5

        Pull_rate2.Text = Str(resultmbox)
        Pull_rate2.ForeColor = Drawing.Color.Red
        Send_button2.Visible = True
        form_status.Text = " Ch2 Pull Rate for late finish during inhibit setting has changed"
        need_save2 = True
    End Sub

    ''' <summary>
    ''' Channel 3 copy of the pull rate dialog.
    ''' </summary>
    Private Sub Pull_rate3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Pull_rate3.Click
        ' they want to change  pull rate for this unit
        If changing Then Exit Sub
        If firstload = True Then Exit Sub
        resultmbox = Val(InputBox("Enter the Pull Rate for Ch 3" & vbLf & "Maximum Period is 255 mS " & vbLf & "Or less than Block Period" & vbLf & "PRESS ENTER TO CHANGE SETTING", "Change Pull Rate for Ch3", Str(unit_PullRate(3))))


        If resultmbox <= 0 Then Exit Sub
        If resultmbox > 255 Then resultmbox = 254
        If resultmbox > BlockTime Then resultmbox = BlockTime - 5

        Pull_rate3.Text = Str(resultmbox)
        Pull_rate3.ForeColor = Drawing.Color.Red
        Send_button3.Visible = True
        form_status.Text = " Ch3 Pull Rate for late finish during inhibit setting has changed"
        need_save3 = True
    End Sub


    ''' <summary>
    ''' Channel 4 copy of the pull rate dialog.
    ''' </summary>
    Private Sub Pull_rate4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Pull_rate4.Click
        ' they want to change  pull rate for this unit
        If changing Then Exit Sub
        If firstload = True Then Exit Sub
        resultmbox = Val(InputBox("Enter the Pull Rate for Ch 4" & vbLf & "Maximum Period is 255 mS " & vbLf & "Or less than Block Period" & vbLf & "PRESS ENTER TO CHANGE SETTING", "Change Pull Rate for Ch4", Str(unit_PullRate(4))))


        If resultmbox <= 0 Then Exit Sub
        If resultmbox > 255 Then resultmbox = 254
        If resultmbox > BlockTime Then resultmbox = BlockTime - 5

        Pull_rate4.Text = Str(resultmbox)
        Pull_rate4.ForeColor = Drawing.Color.Red
        Send_button4.Visible = True
        form_status.Text = " Ch4 Pull Rate for late finish during inhibit setting has changed"
        need_save4 = True

    End Sub

    ''' <summary>
    ''' Same Enter-and-swallow logic as the early start controls, using the same shared flashing
    ''' flag.
    ''' </summary>
    Private Sub Pull_rate1_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Pull_rate1.KeyUp
        If flashing = True Then
            flashing = False
            Exit Sub
        End If
        If e.KeyCode = Keys.Enter Then 'if the enter key is pressed
            flashing = True
            Call Pull_rate1_Click(Me, EventArgs.Empty)
        End If
    End Sub

    ''' <summary>
    ''' Channel 2 copy of the pull rate Enter handling.
    ''' </summary>
    Private Sub Pull_rate2_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Pull_rate2.KeyUp
        If flashing = True Then
            flashing = False
            Exit Sub
        End If
        If e.KeyCode = Keys.Enter Then 'if the enter key is pressed
            flashing = True
            Call Pull_rate2_Click(Me, EventArgs.Empty)
        End If
    End Sub

    ''' <summary>
    ''' Channel 3 copy of the pull rate Enter handling.
    ''' </summary>
    Private Sub Pull_rate3_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Pull_rate3.KeyUp
        If flashing = True Then
            flashing = False
            Exit Sub
        End If
        If e.KeyCode = Keys.Enter Then 'if the enter key is pressed
            flashing = True
            Call Pull_rate3_Click(Me, EventArgs.Empty)
        End If
    End Sub

    ''' <summary>
    ''' Channel 4 copy of the pull rate Enter handling.
    ''' </summary>
    Private Sub Pull_rate4_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Pull_rate4.KeyUp
        If flashing = True Then
            flashing = False
            Exit Sub
        End If
        If e.KeyCode = Keys.Enter Then 'if the enter key is pressed
            flashing = True
            Call Pull_rate4_Click(Me, EventArgs.Empty)
        End If
    End Sub


    Private Sub Every_Count1_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Every_Count1.LostFocus
    End Sub

    Private Sub Every_Count2_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Every_Count2.LostFocus
    End Sub

    Private Sub Every_Count3_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Every_Count3.LostFocus
    End Sub

    Private Sub Every_Count4_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Every_Count4.KeyPress

    End Sub

    Private Sub Every_Count4_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Every_Count4.LostFocus
    End Sub

    ''' <summary>
    ''' The trigger count dialogs check loading instead of firstload, so they follow a different
    ''' startup flag from the timing dialogs. Their KeyUp handlers do nothing, so only a click opens
    ''' these dialogs.
    ''' </summary>
    Private Sub Every_Count1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Every_Count1.Click
        ' they want to change the external trigger count for this unit
        If loading Then Exit Sub
        If changing Then Exit Sub

        resultmbox = Val(InputBox("Enter the External Trigger Count for Ch 1" & vbLf & "Sets Every How Many external triggers occur ,before a trigger is accepted" & vbLf & "Normally set to 1", "Change Ext Trig Count For Ch1", Str(unit_Extcount(1))))

        ' Cancel, zero or non-numeric entries (Val gives 0) leave the setting alone, and so do
        ' negative ones, as on channels 2 to 4.
        If resultmbox <= 0 Then Exit Sub
        ' On channel 1, any value over 255 falls back to 1, the normal setting, so an entry of 256
        ' becomes 1. An entry of 255 is kept.
        If resultmbox > 255 Then resultmbox = 1

        ' Red text, the Send button and need_save1 mark the count as pending, the same way as the
        ' timing settings.
        Every_Count1.Text = Str(resultmbox)
        Every_Count1.ForeColor = Drawing.Color.Red
        Send_button1.Visible = True
        form_status.Text = " Ch1 External Trigger count setting has changed"
        need_save1 = True

    End Sub

    ''' <summary>
    ''' Channel 2 uses the same guards and prompt, but it handles oversized entries differently from
    ''' channel 1.
    ''' </summary>
    Private Sub Every_Count2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Every_Count2.Click
        ' they want to change the external trigger count for this unit
        If loading Then Exit Sub
        If changing Then Exit Sub

        resultmbox = Val(InputBox("Enter the External Trigger Count for Ch 2" & vbLf & "Sets Every How Many external triggers occur ,before a trigger is accepted" & vbLf & "Normally set to 1", "Change Ext Trig Count For Ch2", Str(unit_Extcount(2))))


        If resultmbox <= 0 Then Exit Sub
        ' Here an over-range count becomes 254, so an entry of 256 becomes 254, whereas channel 1
        ' would give 1.
        If resultmbox > 255 Then resultmbox = 254

        Every_Count2.Text = Str(resultmbox)
        Every_Count2.ForeColor = Drawing.Color.Red
        Send_button2.Visible = True
        form_status.Text = " Ch2 External Trigger count setting has changed"
        need_save2 = True
    End Sub

    ''' <summary>
    ''' Channel 3 trigger count dialog, which also clamps oversized entries to 254.
    ''' </summary>
    Private Sub Every_Count3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Every_Count3.Click
        ' they want to change the external trigger count for this unit
        If loading Then Exit Sub
        If changing Then Exit Sub

        resultmbox = Val(InputBox("Enter the External Trigger Count for Ch 3" & vbLf & "Sets Every How Many external triggers occur ,before a trigger is accepted" & vbLf & "Normally set to 1", "Change Ext Trig Count For Ch3", Str(unit_Extcount(3))))


        If resultmbox <= 0 Then Exit Sub
        If resultmbox > 255 Then resultmbox = 254

        Every_Count3.Text = Str(resultmbox)
        Every_Count3.ForeColor = Drawing.Color.Red
        Send_button3.Visible = True
        form_status.Text = " Ch3 External Trigger count setting has changed"
        need_save3 = True
    End Sub

    ''' <summary>
    ''' Channel 4 trigger count dialog, which also clamps oversized entries to 254.
    ''' </summary>
    Private Sub Every_Count4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Every_Count4.Click
        ' they want to change the external trigger count for this unit
        If loading Then Exit Sub
        If changing Then Exit Sub

        resultmbox = Val(InputBox("Enter the External Trigger Count for Ch 4" & vbLf & "Sets Every How Many external triggers occur ,before a trigger is accepted" & vbLf & "Normally set to 1", "Change Ext Trig Count For Ch4", Str(unit_Extcount(4))))


        If resultmbox <= 0 Then Exit Sub
        If resultmbox > 255 Then resultmbox = 254

        Every_Count4.Text = Str(resultmbox)
        Every_Count4.ForeColor = Drawing.Color.Red
        Send_button4.Visible = True
        form_status.Text = " Ch4 External Trigger count setting has changed"
        need_save4 = True
    End Sub

    ''' <summary>
    ''' Because these KeyUp handlers do nothing, pressing Enter on a trigger count control neither
    ''' opens the dialog nor touches the flashing flag.
    ''' </summary>
    Private Sub Every_Count1_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Every_Count1.KeyUp
    End Sub

    Private Sub Every_Count2_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Every_Count2.KeyUp
    End Sub

    Private Sub Every_Count3_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Every_Count3.KeyUp
    End Sub

    Private Sub Every_Count4_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Every_Count4.KeyUp
    End Sub

    Private Sub standby4_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles standby4.TextChanged
    End Sub

    Private Sub Every_Count4_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Every_Count4.TextChanged
    End Sub
End Class
