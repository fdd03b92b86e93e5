Imports Trig4Box

Public Class StartTests

    ' Job 1, Start (first run on an empty registry).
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

    ' Job 2, Connect: probe, version, channels 4 to 1, master, each acknowledged by the box.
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

End Class
