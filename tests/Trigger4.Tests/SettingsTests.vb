Public Class SettingsTests

    ' Sonar Unit, and the F-keys on it: the sonar channel is saved where the loader
    ' reads it, is still the sonar channel after a restart, F3 from Stop sends Run, and its range
    ' set in Setup_Form shows on its own channel.
    <Fact>
    Public Sub SonarChannelIsKeptAfterARestart()
        OnUi(Sub()
                 Connected()
                 Answer("3", "200", Nothing)
                 Main().SonarunitToolStripMenuItem.PerformClick()
                 Restart()
                 Assert.True(sonar_use(3) <> 0)
                 Assert.Equal("Mtrs", Main().ms_Label3.Text)
                 Assert.Equal("200", Main().time_value3.Text)
                 Assert.True(WaitFor(Function() Main().ToolStripStatusLabel1.Text = "Box Fully Setup", 15))
                 Key(Keys.F3)
                 Key(Keys.F3)
                 Assert.Equal("Run", Main().go_stopGo3.Text)
                 Assert.True(WaitFor(Function() Sent().Where(Function(f) f.StartsWith("F0 03 93")).Count() = 2))
                 Dim mode As String = Sent().Last(Function(f) f.StartsWith("F0 03 93"))
                 Assert.True((Bytes(mode)(3) And RUN_STOP) = RUN_STOP, String.Join(", ", Sent()))
                 ' Setup_Form's range prompt for channel 3 shows on channel 3.
                 Dim form As Setup_Form = Global.Trigger4_version4.My.MyProject.Forms.Setup_Form
                 form.Show()
                 Raise(form, "OnActivated", EventArgs.Empty)
                 Answer("300")
                 Click(form.time_base3)
                 Assert.Equal("300", Main().time_value3.Text)
                 Assert.NotEqual("300", Main().time_value2.Text)
                 form.Close()
                 ClearSent()
                 Main().KillSonarUnitStripMenuItem.PerformClick()
                 Assert.Equal(0, sonar_use(3))
                 ' Kill gives the box the channel's own timer back, and a mode without the sonar bit.
                 Dim frame As Byte() = Bytes(WaitSent("F0 06 97"))
                 Assert.Equal(Format(readLowHigh(frame(3), frame(4))), Main().time_value3.Text)
                 Assert.Equal(0, Bytes(WaitSent("F0 03 93"))(3) And &H20)
                 ' Channel 1 gets its own time back too; a cancelled range prompt keeps the range and
                 ' still hides the delay controls.
                 Dim time1 As String = Main().time_value1.Text
                 Answer("1", Nothing)
                 Main().SonarunitToolStripMenuItem.PerformClick()
                 Assert.False(Main().Delay_Value1.Visible)
                 Main().KillSonarUnitStripMenuItem.PerformClick()
                 Assert.Equal(time1, Main().time_value1.Text)
                 ' A channel refused as sonar leaves the menus as they were.
                 Main().IntExt_OnOff2.PerformClick()
                 Answer("2", "OK")
                 Main().SonarunitToolStripMenuItem.PerformClick()
                 Assert.True(Main().SonarunitToolStripMenuItem.Enabled)
                 Assert.False(Main().KillSonarUnitStripMenuItem.Enabled)
                 StartAfresh()
             End Sub)
    End Sub

    ' Setup_Form: Next from CH 1 shows CH 2; Send for channel 3 saves under the current
    ' set-up only, touches no other setting, and sends the block time as SortInteger does.
    <Fact>
    Public Sub SetupFormSendSavesTheCurrentSetupOnly()
        OnUi(Sub()
                 Connected()
                 Dim setup3 As String = Get_Settings("Remote_Units3", "Unit3")
                 Dim navTrigger As String = Get_Settings("NavLink", "UpdateTrg")
                 this_trig = 1
                 Dim form As Setup_Form = Global.Trigger4_version4.My.MyProject.Forms.Setup_Form
                 form.Show()
                 Raise(form, "OnActivated", EventArgs.Empty)
                 form.Next_Button1.PerformClick()
                 Assert.Equal(1, form.range56.SelectedIndex)
                 BlockTime = 100
                 Click(form.Send_button3)
                 Assert.StartsWith("Sub Bottom/" & unit_Timer1(3) & "/", Get_Settings("Remote_Units" & this_setup, "Unit3"))
                 Assert.Equal(setup3, Get_Settings("Remote_Units3", "Unit3"))
                 Assert.Equal(navTrigger, Get_Settings("NavLink", "UpdateTrg"))
                 Dim frame As String() = WaitSent("F0 18 81 83").Split(" "c)
                 Assert.Equal({"00", "65"}, {frame(18), frame(19)})
                 form.Close()
             End Sub)
    End Sub

    ' File > Exit and F12: Cancel keeps the window; OK saves the channels and closes it.
    <Fact>
    Public Sub ExitSavesTheChannels()
        OnUi(Sub()
                 Connected()
                 Dim window As Trig4_form = Main()
                 unit_Timer1(4) += 1
                 Answer("Cancel")
                 window.ExitToolStripMenuItem.PerformClick()
                 Assert.True(window.Visible)
                 Answer("OK")
                 Key(Keys.F12)
                 Assert.True(window.IsDisposed)
                 Assert.Equal(Format(unit_Timer1(4)), Get_Settings("Remote_Units" & this_setup, "Unit4").Split("/"c)(1))
                 StartAfresh()
             End Sub)
    End Sub

    ' File > Exit clear Registry: the next start begins from the defaults.
    <Fact>
    Public Sub ExitClearRegistryLeavesNoSettings()
        OnUi(Sub()
                 Connected()
                 Answer("Yes", "Yes")
                 Main().ExitClearRegistryToolStripMenuItem.PerformClick()
                 Assert.Equal("?", Get_Settings("General", "Company"))
                 Dialogs.Clear()
                 Restart()
                 Assert.Contains(Dialogs, Function(d) d.Contains("No Trigger Set-up Detected"))
             End Sub)
    End Sub

    ' Shooting packets: a BF spare-time packet while not shooting, with another packet in the
    ' same batch, leaves the window working.
    <Fact>
    Public Sub SparePacketWhileIdleDoesNotStopTheNextPacket()
        OnUi(Sub()
                 Connected()
                 Device.Play("BF BF 31 32 7F F3 40 7F")
                 Assert.True(WaitFor(Function() Main().ToolStripStatusLabel1.Text = "All EEProm Settings Saved"), Main().ToolStripStatusLabel1.Text)
             End Sub)
    End Sub

End Class
