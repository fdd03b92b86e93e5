Public Class ChannelTests

    Private Shared Function Bytes(frame As String) As Byte()
        Return frame.Split(" "c).Select(Function(h) Convert.ToByte(h, 16)).ToArray()
    End Function

    ' The delay the box is sent in a timer frame F0 06 9n TH TL PDH PDL 0A.
    Private Shared Function SentDelay(channel As Integer) As Integer
        Dim found As String = WaitSent("F0 06 " & Hex(&H94 + channel))
        Assert.True(found IsNot Nothing, "no timer frame for channel " & channel & ": " & String.Join(", ", Sent()) & " open " & Main().Comm12.PortOpen & " pd " & unit_pdelay(1) & " t " & unit_Timer1(1) & " tt " & this_trig)
        Dim frame As Byte() = Bytes(found)
        Return read_PdelaysHL(frame(5), frame(6), unit_PulseW(channel))
    End Function

    ' Job 11: >> and << step the print delay by 1 ms and send it; PageUp and PageDown too.
    <Fact>
    Public Sub DelayButtonsAndPageKeysStepByOneAndSend()
        OnUi(Sub()
                 Connected()
                 Dim start As Integer = unit_pdelay(1)
                 Dim press As New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0)
                 Raise(Main().Delay1_UP, "OnMouseDown", press)
                 Raise(Main().Delay1_UP, "OnMouseUp", press)
                 Assert.Equal(Format(start + 1), Main().Delay_Value1.Text)
                 Assert.Equal(start + 1, unit_pdelay(1))
                 Assert.Equal(start + 1, SentDelay(1))
                 ClearSent()
                 Raise(Main().Delay1_DWN, "OnMouseDown", press)
                 Raise(Main().Delay1_DWN, "OnMouseUp", press)
                 Assert.Equal(start, SentDelay(1))
                 ClearSent()
                 this_trig = 1
                 Key(Keys.PageUp)
                 Assert.Equal(start + 1, SentDelay(1))
                 Assert.Equal(start + 1, unit_pdelay(1))
                 ClearSent()
                 Key(Keys.PageDown)
                 Assert.Equal(start, SentDelay(1))
             End Sub)
    End Sub

    ' Job 3: choosing a port in the serial port panel reopens Comm12 on its number, saves it and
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

End Class
