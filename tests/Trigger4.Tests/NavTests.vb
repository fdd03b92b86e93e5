Public Class NavTests

    ' Navlink: Start link opens Comm2, each line's speed field reaches the main window,
    ' a short line leaves the box blank, Run Stop Nav Link closes and reopens it, a new position
    ' and separator take effect at once, STOP closes it.
    <Fact>
    Public Sub NavLinesShowTheirSpeedField()
        OnUi(Sub()
                 Connected()
                 Dim nav As Navlink = Global.Trigger4_version4.My.MyProject.Forms.Navlink
                 nav.Show()
                 Raise(nav, "OnActivated", EventArgs.Empty)
                 ' The link needs a second serial port on the machine: say two were found.
                 nav.num_portslabel2.Text = "2   Ports Found "
                 nav.start_link.PerformClick()
                 Assert.True(Main().Comm2.PortOpen)
                 NavLine("NAV,120000,054.7,4.90,K")
                 Assert.True(WaitFor(Function() Main().Nav_Ships_Speed.Text = "4.90"), Main().Nav_Ships_Speed.Text)
                 Assert.Equal("NAV,120000,054.7,4.90,K" & vbCr, nav.input_label2.Text)
                 NavLine("NAV,120001,054.8,5.50,K")
                 Assert.True(WaitFor(Function() Main().Nav_Ships_Speed.Text = "5.50"), Main().Nav_Ships_Speed.Text)
                 NavLine("NAV,120002")
                 Assert.True(WaitFor(Function() Main().Nav_Ships_Speed.Text = ""), Main().Nav_Ships_Speed.Text)
                 Main().RunStopNavLinkToolStripMenuItem.PerformClick()
                 Assert.False(Main().Comm2.PortOpen)
                 Main().RunStopNavLinkToolStripMenuItem.PerformClick()
                 NavLine("NAV,120003,054.9,5.10,K")
                 Assert.True(WaitFor(Function() Main().Nav_Ships_Speed.Text = "5.10"), Main().Nav_Ships_Speed.Text)
                 Answer("3")
                 Click(nav.str_posn)
                 NavLine("NAV,120004,055.0,5.10,K")
                 Assert.True(WaitFor(Function() Main().Nav_Ships_Speed.Text = "055.0"), Main().Nav_Ships_Speed.Text)
                 nav.separator_combo.SelectedIndex = 1
                 NavLine("NAV 120005 055.1 5.10 K")
                 Assert.True(WaitFor(Function() Main().Nav_Ships_Speed.Text = "055.1"), Main().Nav_Ships_Speed.Text)
                 nav.Button2.PerformClick()
                 Assert.False(Main().Comm2.PortOpen)
             End Sub)
    End Sub

End Class
