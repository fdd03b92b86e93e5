Public Class WindowTests

    ' Job 26, Msg_form, and job 4, read-back: a 4F status shows its two lines, asks for a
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

    ' Job 19, Show > Show Setup for Ch...: printfrm shows the chosen channel.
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

End Class
