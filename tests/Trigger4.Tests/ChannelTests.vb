Public Class ChannelTests

    ' A timer frame F0 06 9n TH TL PDH PDL 0A sent for a channel.
    Private Shared Function TimerFrame(channel As Integer) As Byte()
        Dim found As String = WaitSent("F0 06 " & Hex(&H94 + channel))
        Assert.True(found IsNot Nothing, "no timer frame for channel " & channel & ": " & String.Join(", ", Sent()))
        Return Bytes(found)
    End Function

    Private Shared Function SentTimer(channel As Integer) As Integer
        Dim frame As Byte() = TimerFrame(channel)
        Return readLowHigh(frame(3), frame(4))
    End Function

    Private Shared Function SentDelay(channel As Integer) As Integer
        Dim frame As Byte() = TimerFrame(channel)
        Return read_PdelaysHL(frame(5), frame(6), unit_PulseW(channel))
    End Function

    ' >> and << step the print delay by 1 ms and send it; PageUp and PageDown too.
    <Fact>
    Public Sub DelayButtonsAndPageKeysStepByOneAndSend()
        OnUi(Sub()
                 Connected()
                 Dim start As Integer = unit_pdelay(1)
                 Press(Main().Delay1_UP)
                 Assert.Equal(Format(start + 1), Main().Delay_Value1.Text)
                 Assert.Equal(start + 1, unit_pdelay(1))
                 Assert.Equal(start + 1, SentDelay(1))
                 ClearSent()
                 Press(Main().Delay1_DWN)
                 Assert.Equal(start, SentDelay(1))
                 ClearSent()
                 this_trig = 1
                 Key(Keys.PageUp)
                 Assert.Equal(start + 1, SentDelay(1))
                 Assert.Equal(start + 1, unit_pdelay(1))
                 ClearSent()
                 Key(Keys.PageDown)
                 Assert.Equal(start, SentDelay(1))
                 ' With the focus on a delay button, as after a click on it, one press acts once.
                 Main().ActiveControl = Main().Delay1_UP
                 ClearSent()
                 Key(Keys.PageUp)
                 Pump()
                 Assert.Equal(start + 1, unit_pdelay(1))
                 Assert.Single(Sent())
                 ' On an Ext channel that button's page keys do nothing; F2 still acts, once.
                 Dim timer1 As Integer = unit_Timer1(1), timer2 As Integer = unit_Timer1(2)
                 Main().IntExt_OnOff1.PerformClick()
                 ClearSent()
                 Key(Keys.PageUp)
                 Pump()
                 Assert.Empty(Sent())
                 Key(Keys.F2)
                 Assert.Equal("StdBy", Main().go_stopGo2.Text)
                 ' PageUp from the window sends the Ext channel's own timer, with no prompt.
                 Main().ActiveControl = Main().go_stopGo1
                 this_trig = 1
                 ClearSent()
                 Dialogs.Clear()
                 Key(Keys.PageUp)
                 Assert.Equal(timer1, SentTimer(1))
                 Assert.Empty(Dialogs)
                 ' A delay step on the StdBy channel sends its own timer, not the standby figure.
                 ClearSent()
                 Press(Main().Delay2_UP)
                 Assert.Equal(timer2, SentTimer(2))
                 StartAfresh()
             End Sub)
    End Sub

    ' Choosing a port in the serial port panel reopens Comm12 on its number, saves it and
    ' probes.
    <Fact>
    Public Sub SerialPanelReopensOnTheChosenPortNumber()
        OnUi(Sub()
                 Connected()
                 Main().Refresh_ports.PerformClick()
                 ' The machine's ports are /dev names; the rig's port 3 stands for /dev/ttyUSB3.
                 Main().COMPortsBox1.Items.Add("/dev/ttyUSB3")
                 Main().COMPortsBox1.SelectedItem = "/dev/ttyUSB3"
                 Assert.True(Main().Comm12.PortOpen)
                 Assert.Equal(3, Main().Comm12.CommPort)
                 Assert.Equal("3", Get_Settings("Serial", "TrigPort").Trim())
                 Assert.NotNull(WaitSent("F0 02 80 0A"))
             End Sub)
    End Sub

    ' The mode byte of the last change_mode frame F0 03 9n mode 0A for a channel.
    Private Shared Function SentMode(channel As Integer) As Integer
        Assert.True(WaitFor(Function() Sent().Any(Function(f) f.StartsWith("F0 03 " & Hex(&H90 + channel)))), String.Join(", ", Sent()))
        Dim mode As Integer = Bytes(Sent().Last(Function(f) f.StartsWith("F0 03 " & Hex(&H90 + channel))))(3)
        ClearSent()
        Return mode
    End Function

    ' A mouse click on a button, pressed and released.
    Private Shared Sub Press(button As Control)
        Dim args As New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0)
        Raise(button, "OnMouseDown", args)
        Raise(button, "OnMouseUp", args)
    End Sub

    ' The fields of a channel's saved record under the current set-up.
    Private Shared Function Saved(channel As Integer) As String()
        Return Get_Settings("Remote_Units" & this_setup, "Unit" & channel).Split("/"c)
    End Function

    ' Run, StdBy, Stop and Run again, each sent and saved; a StdBy channel starts again
    ' in StdBy, showing its standby figure.
    <Fact>
    Public Sub ModeButtonCyclesRunStandbyStop()
        OnUi(Sub()
                 Connected()
                 Dim steps As New List(Of String)
                 For Each expected As String In {"StdBy", "Stop", "Run"}
                     Main().go_stopGo2.PerformClick()
                     Assert.Equal(expected, Main().go_stopGo2.Text)
                     Dim mode As Integer = SentMode(2)
                     Assert.Equal(Format(mode), Saved(2)(8))
                     steps.Add(Hex(mode And (RUN_STOP Or 1)))
                 Next
                 Assert.Equal({"11", "0", "10"}, steps)
                 Assert.Equal(Format(unit_Timer1(2)), Main().time_value2.Text)
                 Main().go_stopGo2.PerformClick()
                 Restart(keepBox:=True)
                 Assert.Equal({"StdBy", Format(unit_Stdby(2) * 1000 + unit_Timer1(2))}, {Main().go_stopGo2.Text, Main().time_value2.Text})
                 StartAfresh()
             End Sub)
    End Sub

    ' Int/Ext sets and clears bit 0x40, sent and saved; while Ext, neither the mode button
    ' nor the focus bar does anything; a stopped channel comes back from Ext in Stop red.
    <Fact>
    Public Sub ExternalChannelIgnoresModeAndFixedFire()
        OnUi(Sub()
                 Connected()
                 Main().IntExt_OnOff4.PerformClick()
                 Assert.Equal("Ext", Main().time_value4.Text)
                 Dim mode As Integer = SentMode(4)
                 Assert.Equal(&H40, mode And &H40)
                 Assert.Equal(Format(mode), Saved(4)(8))
                 Main().go_stopGo4.PerformClick()
                 Click(Main().focus_unit4)
                 Assert.Equal("Run", Main().go_stopGo4.Text)
                 Assert.False(Application.OpenForms.OfType(Of FixedFire)().Any())
                 Main().IntExt_OnOff4.PerformClick()
                 Assert.Equal(0, SentMode(4) And &H40)
                 Assert.Equal(Format(unit_Timer1(4)), Main().time_value4.Text)
                 Main().go_stopGo4.PerformClick()
                 Main().go_stopGo4.PerformClick()
                 Main().IntExt_OnOff4.PerformClick()
                 Main().IntExt_OnOff4.PerformClick()
                 Assert.Equal(Drawing.Color.Red.Name, Main().time_value4.ForeColor.Name)
                 StartAfresh()
             End Sub)
    End Sub

    ' A new fire time is sent and saved; a cancelled prompt or a time not above the print
    ' delay changes nothing.
    <Fact>
    Public Sub TimeLabelSetsTheFireTime()
        OnUi(Sub()
                 Connected()
                 Answer("800")
                 Click(Main().time_value2)
                 Assert.Equal(800, SentTimer(2))
                 Assert.Equal("800", Saved(2)(1))
                 ClearSent()
                 Answer(Nothing)
                 Click(Main().time_value2)
                 Answer(Format(unit_pdelay(2)), "OK")
                 Click(Main().time_value2)
                 Assert.Equal("800", Main().time_value2.Text)
                 Assert.Equal(800, unit_Timer1(2))
                 Pump()
                 Assert.Empty(Sent())
                 StartAfresh()
             End Sub)
    End Sub

    ' A new print delay is sent and saved; "0" hides the delay and sends the channel with
    ' bit 0x80.
    <Fact>
    Public Sub DelayLabelSetsOrTurnsOffTheDelay()
        OnUi(Sub()
                 Connected()
                 Answer("120")
                 Click(Main().Delay_Value2)
                 Assert.Equal("120", Main().Delay_Value2.Text)
                 Assert.Equal(120, SentDelay(2))
                 Assert.Equal("120", Saved(2)(2))
                 Answer("0")
                 Click(Main().Delay_Value2)
                 Assert.False(Main().Delay_Value2.Visible)
                 Assert.Equal(&H80, Bytes(WaitSent("F0 18 81 82"))(12) And &H80)
                 StartAfresh()
             End Sub)
    End Sub

    ' The focus bar opens FixedFire for its channel, and FixedFire's Send saves under
    ' the current set-up and sends F0 07 Dn with the rate, the count (at most 9) and the fixed bit.
    <Fact>
    Public Sub FixedFireSavesTheCurrentSetupAndSends()
        OnUi(Sub()
                 Connected()
                 Dim otherSetup As String = Get_Settings("Remote_Units4", "Unit4")
                 Click(Main().focus_unit4)
                 Dim form As FixedFire = Application.OpenForms.OfType(Of FixedFire)().Single()
                 Raise(form, "OnActivated", EventArgs.Empty)
                 Answer("300", "12")
                 Click(form.Fixed_rate_set)
                 Click(form.Fixed_Count_set)
                 Click(form.Fixed_On_OFF)
                 form.Send_Fixed_Fire.PerformClick()
                 Dim frame As Byte() = Bytes(WaitSent("F0 07 D4"))
                 Assert.Equal(300, readLowHigh(frame(5), frame(6)))
                 Assert.Equal({2, 9, 8}, {frame(4) And 2, CInt(frame(7)), frame(3) And 8})
                 Assert.Equal({"300", "9", "2"}, Saved(4).Skip(11).Take(3).ToArray())
                 ' A delay step saves the whole record, the fixed fields too.
                 Press(Main().Delay4_UP)
                 Assert.Equal(unit_pdelay(4), SentDelay(4))
                 Assert.Equal({"300", "9", "2"}, Saved(4).Skip(11).Take(3).ToArray())
                 Assert.Equal(otherSetup, Get_Settings("Remote_Units4", "Unit4"))
                 Assert.Equal("Fixed", Main().go_stopGo4.Text)
                 Assert.Equal("300", Main().time_value4.Text)
                 StartAfresh()
             End Sub)
    End Sub

End Class
