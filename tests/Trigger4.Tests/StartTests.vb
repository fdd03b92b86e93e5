Imports Trig4Box

Public Class StartTests

    ' Start (first run on an empty registry).
    <Fact>
    Public Sub FirstRunWritesDefaultsAndPaintsTheChannels()
        OnUi(Sub()
                 ClearRegistry()
                 Restart()
                 Assert.Contains(Dialogs, Function(d) d.Contains("No Trigger Set-up Detected"))
                 Assert.Equal("3", Get_Settings("Serial", "TrigPort"))
                 Assert.Equal("MiniG", Main().Unit_label1.Text)
                 Assert.Equal("500", Main().time_value1.Text)
                 Assert.Equal("60", Main().Delay_Value4.Text)
                 Assert.NotNull(WaitSent("F0 02 80 0A"))
             End Sub)
    End Sub

    ' Connect: probe, version, channels 4 to 1, master, each acknowledged by the box.
    <Fact>
    Public Sub ConnectDownloadsEveryChannelThenTheMaster()
        OnUi(Sub()
                 Restart()
                 Assert.True(WaitFor(Function() Main().ToolStripStatusLabel1.Text = "Box Fully Setup", 15), Main().ToolStripStatusLabel1.Text)
                 Dim commands As String() = Sent().Select(Function(f) If(f.Substring(6, 2) = "81", f.Substring(6, 5), f.Substring(6, 2))).ToArray()
                 Assert.Equal({"80", "BE", "80", "81 84", "81 83", "81 82", "81 81", "A0"}, commands)
                 Assert.Contains("Box Ver 4:" & Box.Version, Main().Version_label.Text)
             End Sub)
    End Sub

    ' Shooting: an external trigger (B7) while idle starts shooting, the start packet opens
    ' the shooting panel and locks the menus, event frames show the time and speed, B9 frames the
    ' extra time, the block click sends the BA frame and updates the expected extra time as
    ' calculate_shouldbe does, the filter click sends it too, and AF stops it.
    <Fact>
    Public Sub ShootingShowsEventsAndSendsBlockAndFilter()
        OnUi(Sub()
                 Connected()
                 Device.Play("B7 B7 7F")
                 Assert.True(WaitFor(Function() Main().ToolStripStatusLabel1.Text = "External trigger received"))
                 Assert.True(Main().shooting_panel.Visible And shooting)
                 Device.Play("92 92 7F")
                 Assert.True(WaitFor(Function() Main().ToolStripStatusLabel1.Text.StartsWith("Shooting has Commenced")))
                 Assert.False(Main().HardWareToolStripMenuItem.Enabled)
                 Device.Play("BC BC 35 30 30 30 7F")
                 Assert.True(WaitFor(Function() Main().event_label.Text = "5000"))
                 Assert.Contains("Vessel Speed as 4.860 kts", Main().ToolStripStatusLabel1.Text)
                 Device.Play("B9 B9 31 30 30 30 31 33 30 30 7F")
                 Assert.True(WaitFor(Function() Main().event_label.Text = "1300"))
                 Assert.Equal("1000", Main().extra_time_label.Text)
                 Answer("150", "3")
                 Click(Main().blocking_time)
                 Assert.NotNull(WaitSent("F0 05 BA 00 97 "))
                 Assert.Equal(&H80, Master_ExtSetUp And &H80)
                 Assert.Equal(Format(1300 - (Master_Ihbt + 150) + Master_Sod), Main().shouldbe.Text)
                 Click(Main().Label4)
                 Assert.NotNull(WaitSent("F0 05 BA 00 97 02 0A"))
                 Device.Play("AF AF 7F")
                 Assert.True(WaitFor(Function() Not Main().shooting_panel.Visible))
                 Assert.True(Main().HardWareToolStripMenuItem.Enabled)
                 StartAfresh()
             End Sub)
    End Sub

    ' A click on the version label asks the box again and shows its answer.
    <Fact>
    Public Sub VersionLabelAsksTheBox()
        OnUi(Sub()
                 Connected()
                 Main().Version_label.Text = ""
                 Click(Main().Version_label)
                 Assert.NotNull(WaitSent("F0 02 BE 0A"))
                 Assert.True(WaitFor(Function() Main().Version_label.Text.Contains("Box Ver 4:" & Box.Version)))
             End Sub)
    End Sub

End Class
