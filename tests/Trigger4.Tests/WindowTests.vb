Public Class WindowTests

    ' Msg_form, and read-back: a 4F status shows its two lines, asks for a
    ' read-back, and the B1..B5 frames reload the channels (a 60 ms delay comes back as 60).
    <Fact>
    Public Sub Status4FShowsMsgFormAndReadsTheBoxBack()
        OnUi(Sub()
                 Connected()
                 unit_pdelay(2) = 0
                 Device.Play("4F 7F")
                 Assert.NotNull(WaitSent("F0 02 AE 0A"))
                 Dim shown As Msg_form = Global.Trigger4_version4.My.MyProject.Forms.Msg_form
                 Assert.Equal("Unit Set from EEProm Stored setup", shown.message_label1.Text)
                 Assert.Equal("PC Will Read Back settings", shown.message_label2.Text)
                 shown.OK_button.PerformClick()
                 Assert.True(WaitFor(Function() Main().ToolStripStatusLabel1.Text = "Reading back Master Channel Settings"), Main().ToolStripStatusLabel1.Text)
                 Assert.Equal(60, unit_pdelay(2))
                 Assert.Equal("60", Main().Delay_Value2.Text)
             End Sub)
    End Sub

    ' Show > Show Setup for Ch...: printfrm shows the chosen channel.
    <Fact>
    Public Sub PrintfrmShowsTheChosenChannel()
        OnUi(Sub()
                 Connected()
                 unit_Timer1(2) = 733
                 Answer("2")
                 Main().PrintSetupToPrinterToolStripMenuItem.PerformClick()
                 Dim shown As printfrm = Global.Trigger4_version4.My.MyProject.Forms.printfrm
                 Assert.Equal("Channel 2   Boomer", shown.channel_label.Text)
                 Assert.Contains("Fire time" & vbTab & "733 mS", shown.setup_label.Text)
                 Assert.Contains("Print delay" & vbTab & Format(unit_pdelay(2)) & " mS", shown.setup_label.Text)
                 shown.Close_button.PerformClick()
             End Sub)
    End Sub

    ' Setup_Form's prompts and check boxes: the ident, fire rate, print delay (cut to just
    ' under the fire rate) and standby prompts and the HV box all reach the channel frame, the
    ' saved record and the main window on Send; cancelled prompts change nothing; Close repaints
    ' a standby channel with its standby figure.
    <Fact>
    Public Sub SetupFormPromptsAndCheckBoxesReachTheChannelFrame()
        OnUi(Sub()
                 Connected()
                 Main().go_stopGo1.PerformClick()
                 this_trig = 2
                 Dim form As Setup_Form = Global.Trigger4_version4.My.MyProject.Forms.Setup_Form
                 form.Show()
                 Raise(form, "OnActivated", EventArgs.Empty)
                 Answer("Airgun", "800", "900", "5")
                 Click(form.Unit_Ident2)
                 Click(form.time_base2)
                 Click(form.Print_delay2)
                 Click(form.standby2)
                 Assert.Equal("798", form.Print_delay2.Text)
                 Click(form.HV_On2)
                 Click(form.Send_button2)
                 Dim frame As Byte() = Bytes(WaitSent("F0 18 81 82"))
                 Assert.Equal(800, readLowHigh(frame(4), frame(5)))
                 Assert.Equal(798, read_PdelaysHL(frame(6), frame(7), frame(14) And &HF))
                 Assert.Equal({5, 2}, {frame(14) >> 4, frame(12) And 2})
                 Assert.Equal({"Airgun", "800", "798"}, Get_Settings("Remote_Units" & this_setup, "Unit2").Split("/"c).Take(3).ToArray())
                 Assert.Equal("Airgun", Main().Unit_label2.Text)
                 Assert.Equal("800", Main().time_value2.Text.Trim())
                 form.range56.SelectedIndex = 0
                 Answer(Nothing, Nothing)
                 Click(form.standby1)
                 Click(form.Every_Count1)
                 Assert.False(form.Send_button1.Visible)
                 form.Close_button1.PerformClick()
                 Assert.Equal(Format(unit_Stdby(1) * 1000 + unit_Timer1(1)), Main().time_value1.Text)
                 StartAfresh()
             End Sub)
    End Sub

    ' Master_form (opened with F9): a new inhibit time and the falling edge are saved and
    ' sent on Send, a block time and speed the entries take are still shown on reopening; Cancel
    ' after a change asks first and sends nothing.
    <Fact>
    Public Sub MasterFormSendsAndSavesTheMasterFrame()
        OnUi(Sub()
                 Connected()
                 Key(Keys.F9)
                 Dim form As Master_form = Application.OpenForms.OfType(Of Master_form)().Single()
                 Answer("2500", "1500", "9.5")
                 Click(form.inhibit_value_text)
                 Click(form.Edge_Falling0)
                 Assert.False(form.Edge_Falling1.Checked)
                 Click(form.Block_time_text)
                 Click(form.vessel_speed_text)
                 form.send_master.PerformClick()
                 Dim frame As Byte() = Bytes(WaitSent("F0 0D A0"))
                 Assert.Equal(2500, readLowHigh(frame(3), frame(4)))
                 Assert.Equal(&H40, frame(7) And &H40)
                 Assert.Equal({"2500", Format(Master_ExtSetUp)}, {Get_Settings("Master", "Inhibit"), Get_Settings("Master", "ExtSetup")})
                 ' The speed entry sent the frame once already.
                 Assert.True(WaitFor(Function() Sent().Where(Function(f) f.StartsWith("F0 0D A0")).Count() = 2))
                 ClearSent()
                 Key(Keys.F9)
                 form = Application.OpenForms.OfType(Of Master_form)().Single()
                 Assert.Equal({"1500", "9.5"}, {form.Block_time_text.Text, form.vessel_speed_text.Text})
                 Answer("300", "Yes")
                 Click(form.master_value)
                 form.cancel_button.PerformClick()
                 Assert.False(Application.OpenForms.OfType(Of Master_form)().Any())
                 Assert.Contains(Dialogs, Function(d) d.Contains("Discard Changes"))
                 Pump()
                 Assert.Empty(Sent())
                 StartAfresh()
             End Sub)
    End Sub

End Class
