Public Class MenuTests

    ''' <summary>
    ''' Gives one value per channel 1 to 4, masked to the run/stop and standby bits: in these tests
    ''' standby reads &amp;H11, stop 0 and run &amp;H10.
    ''' </summary>
    Private Shared Function Modes() As Integer()
        Return Enumerable.Range(1, 4).Select(Function(n) unit_stat(n) And (RUN_STOP Or 1)).ToArray()
    End Function

    ' F7, F5 and the Run Stop menu put every channel in standby, stop and run; F10 and
    ' the Reset button send the reset; F11 moves the focus; F8 opens Setup_Form.
    <Fact>
    Public Sub GroupKeysAndMenusChangeEveryChannel()
        OnUi(Sub()
                 Connected()
                 Key(Keys.F7)
                 ' F7, F5 and the menu item send group frames F0 03 83 with 91, 90 and 92. Each is
                 ' followed by a check that all four channels took the matching mode.
                 Assert.NotNull(WaitSent("F0 03 83 91 0A"))
                 Assert.Equal({&H11, &H11, &H11, &H11}, Modes())
                 ' F2 acts on channel 2 and steps it on from standby, first to Stop with red
                 ' figures, then to Run with lime-green ones.
                 Key(Keys.F2)
                 Assert.Equal({"Stop", Drawing.Color.Red.Name}, {Main().go_stopGo2.Text, Main().Delay_Value2.ForeColor.Name})
                 Key(Keys.F2)
                 Assert.Equal({"Run", Drawing.Color.LimeGreen.Name}, {Main().go_stopGo2.Text, Main().time_value2.ForeColor.Name})
                 Key(Keys.F5)
                 Assert.NotNull(WaitSent("F0 03 83 90 0A"))
                 Assert.Equal({0, 0, 0, 0}, Modes())
                 Assert.Equal("Stop", Main().go_stopGo3.Text)
                 Main().StopAllChsToolStripMenuItem.PerformClick()
                 Assert.NotNull(WaitSent("F0 03 83 92 0A"))
                 ' The assertions expect run (&H10) after this menu item, whatever its name says.
                 Assert.Equal({&H10, &H10, &H10, &H10}, Modes())
                 Assert.Equal("Run", Main().go_stopGo3.Text)
                 Key(Keys.F10)
                 Assert.NotNull(WaitSent("F0 03 83 96 0A"))
                 ' Cleared so that the wait after Big_Reset cannot be met by the reset frame that
                 ' F10 already sent.
                 ClearSent()
                 Main().Big_Reset.PerformClick()
                 Assert.NotNull(WaitSent("F0 03 83 96 0A"))
                 ' Starting on channel 4, F11 moves the focus on to channel 1.
                 this_trig = 4
                 Key(Keys.F11)
                 Assert.Equal(1, this_trig)
                 Assert.True(Main().focus_unit1.Visible)
                 Key(Keys.F8)
                 ' The form F8 opened is closed here, so later lookups with Single() find only the
                 ' form they expect.
                 Application.OpenForms.OfType(Of Setup_Form)().Single().Close()
             End Sub)
    End Sub

    ' The slave test panel drives the LEDs and outputs of the channel it names, and the
    ' master test panel sends a bad character, a probe and the hardware-lines pattern.
    <Fact>
    Public Sub TestPanelsExerciseTheBox()
        OnUi(Sub()
                 Connected()
                 ' The slave panel sends its LED and output frames for the channel in this_trig.
                 this_trig = 2
                 Main().TestSlaveChsToolStripMenuItem.PerformClick()
                 Assert.True(Main().Slave_Panel.Visible)
                 Main().Button12.PerformClick()
                 Assert.NotNull(WaitSent("F0 04 82 82 80 0A"))
                 Main().Change_channel.PerformClick()
                 Main().Button9.PerformClick()
                 Assert.NotNull(WaitSent("F0 04 82 83 83 0A"))
                 Main().TestSlaveChsToolStripMenuItem.PerformClick()
                 Main().TestMasterChToolStripMenuItem1.PerformClick()
                 Main().Button14.PerformClick()
                 Assert.NotNull(WaitSent("F0 02 8F 0A"))
                 Assert.True(WaitFor(Function() Main().ToolStripStatusLabel1.Text = "Interface reports BAD command from PC"))
                 ' Answer is given before the click that raises the prompt it is meant for.
                 Answer("Yes")
                 ClearSent()
                 Main().Button15.PerformClick()
                 Assert.NotNull(WaitSent("F0 02 80 0A"))
                 Assert.True(WaitFor(Function() Main().ToolStripStatusLabel1.Text = "Interface is allready setup "))
                 Main().Button16.PerformClick()
                 Assert.NotNull(WaitSent("F0 03 87 C2 0A"))
                 ' A second click on the menu item closes the master panel. The test then checks
                 ' that the hardware-lines timer has stopped and that Button16 is back to its
                 ' first caption.
                 Main().TestMasterChToolStripMenuItem1.PerformClick()
                 Assert.False(Main().hware_timer.Enabled)
                 Assert.Equal("Hardware Lines", Main().Button16.Text)
             End Sub)
    End Sub

    ' Re Load Parameters: sends every channel and the master again.
    <Fact>
    Public Sub ReloadSendsTheWholeSetupAgain()
        OnUi(Sub()
                 Connected()
                 Main().ReLoadParmaetersToolStripMenuItem.PerformClick()
                 ' The master frame F0 0D A0 comes last, so the wait allows 15 for the whole
                 ' reload.
                 Assert.True(WaitFor(Function() Sent().Any(Function(f) f.StartsWith("F0 0D A0")), 15), String.Join(", ", Sent()))
                 Assert.True(WaitFor(Function() Main().ToolStripStatusLabel1.Text = "Box Fully Setup"))
                 ' Substring(9, 2) takes the fourth byte, e.g. "84" from "F0 18 81 84 …", so the
                 ' expected order is channel 4 down to channel 1.
                 Dim channels As String() = Sent().Where(Function(f) f.StartsWith("F0 18 81")).Select(Function(f) f.Substring(9, 2)).ToArray()
                 Assert.Equal({"84", "83", "82", "81"}, channels)
             End Sub)
    End Sub

    ' Stop Beep and Start Beep toggle the beeper.
    <Fact>
    Public Sub BeepMenuTogglesTheBeeper()
        OnUi(Sub()
                 Connected()
                 ' The starting state is recorded because the test does not reset it; the two
                 ' clicks return it to that state.
                 Dim before As Boolean = Buzzeron
                 Main().StopBuzzerToolStripMenuItem.PerformClick()
                 Assert.Equal(Not before, Buzzeron)
                 Assert.Equal(If(before, "Start Beep", "Stop Beep"), Main().StopBuzzerToolStripMenuItem.Text)
                 Main().StopBuzzerToolStripMenuItem.PerformClick()
                 Assert.Equal(before, Buzzeron)
             End Sub)
    End Sub

    ' Test DTR: the line is toggled by hand, pulsed at the period entered, and left low
    ' when the window closes.
    <Fact>
    Public Sub DtrTestTogglesTheLine()
        OnUi(Sub()
                 Connected()
                 Main().TestDTRToolStripMenuItem.PerformClick()
                 Dim form As DTRTEST = Application.OpenForms.OfType(Of DTRTEST)().Single()
                 ' In the Comm64 stub DTR is only a stored value, so the test reads DTREnable
                 ' instead of a line.
                 form.DTR_LINE.PerformClick()
                 Assert.True(Main().Comm12.DTREnable)
                 Assert.Equal("DTR is High +6v ENABLED  ", form.Dtr_status.Text)
                 form.Button1.PerformClick()
                 Answer("250")
                 Click(form.time_period)
                 Assert.True(form.DTR_line_timer.Enabled)
                 Assert.Equal(250, form.DTR_line_timer.Interval)
                 ' Closing the window must leave DTR low whether or not the pulse timer is
                 ' running.
                 form.close_dtr_button.PerformClick()
                 Assert.False(Main().Comm12.DTREnable)
             End Sub)
    End Sub

    ' Load Setup and Save Setup: set-up 2 is shown, chosen and loaded and sent; it is
    ' named (a name of two letters is not taken), saved to the box, and the box is cleared.
    <Fact>
    Public Sub SetupDialogLoadsNamesSavesAndClears()
        OnUi(Sub()
                 Connected()
                 Main().LoadSetupToolStripMenuItem.PerformClick()
                 Dim dialog As Setup_DLG = Application.OpenForms.OfType(Of Setup_DLG)().Single()
                 Raise(dialog, "OnActivated", EventArgs.Empty)
                 ' Index 1 is set-up 2, whose records are kept under "Remote_Units2"; field 1 of a
                 ' record is the fire time.
                 dialog.setup_combo.SelectedIndex = 1
                 Dim rate As String = Get_Settings("Remote_Units2", "Unit1").Split("/"c)(1)
                 Assert.Equal(rate, dialog.set_IDRate1.Text)
                 dialog.Button1.PerformClick()
                 Assert.Equal("2", Get_Settings("SetUp", "Files"))
                 ClearSent()
                 Raise(Main(), "OnActivated", EventArgs.Empty)
                 Assert.Equal(rate, Main().time_value1.Text)
                 Assert.True(WaitFor(Function() Main().ToolStripStatusLabel1.Text = "Box Fully Setup", 15), Main().ToolStripStatusLabel1.Text)
                 Dim frame As Byte() = Bytes(Sent().Last(Function(f) f.StartsWith("F0 18 81 81")))
                 ' Bytes 4 and 5 of the channel-1 frame carry the fire time, low byte first.
                 Assert.Equal(CInt(rate), readLowHigh(frame(4), frame(5)))
                 Main().SaveSetuoToolStripMenuItem.PerformClick()
                 Answer("Night line")
                 Raise(Application.OpenForms.OfType(Of Setup_DLG)().Single(), "OnActivated", EventArgs.Empty)
                 Assert.Equal("Night line", Get_Settings("SetUp", "SetUpName2"))
                 Assert.Contains("Night line", Main().Text)
                 Main().SaveSetuoToolStripMenuItem.PerformClick()
                 ' A two-letter name is refused, so SetUpName2 keeps "Night line".
                 Answer("ab")
                 dialog = Application.OpenForms.OfType(Of Setup_DLG)().Single()
                 Raise(dialog, "OnActivated", EventArgs.Empty)
                 Assert.Equal("Night line", Get_Settings("SetUp", "SetUpName2"))
                 dialog.Save_setting.PerformClick()
                 Assert.NotNull(WaitSent("F0 03 BB 02 0A"))
                 Main().LoadSetupToolStripMenuItem.PerformClick()
                 dialog = Application.OpenForms.OfType(Of Setup_DLG)().Single()
                 Answer("Yes")
                 dialog.Erase_settings.PerformClick()
                 Assert.NotNull(WaitSent("F0 02 A2 0A"))
                 dialog.Button2.PerformClick()
                 StartAfresh()
             End Sub)
    End Sub

End Class
