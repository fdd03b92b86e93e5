' Drives the trigger interface unit over two serial links. Comm12 sends command frames to the unit
' and collects its replies, and Comm2 receives the navigation feed. Each outgoing frame starts
' with &HF0 and ends with 10, and its second byte equals the number of bytes after it. Nav text
' builds up in output_string until EOF. It is then parsed into Nav_Ships_Speed, which turns vessel
' speed into an expected shot interval and sends it after enough updates. The event handlers pass
' their results through shared form fields and through text changes on hidden controls.
Partial Public Class Trig4_form
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Flips Buzzeron and relabels the menu item so its text names what the next click will do.
    ''' </summary>
    Private Sub StopBuzzerToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StopBuzzerToolStripMenuItem.Click
        Dim buzzerset As Boolean
        If Buzzeron = True Then
            buzzerset = False
            StopBuzzerToolStripMenuItem.Text = "Start Beep"
        Else
            buzzerset = True
            StopBuzzerToolStripMenuItem.Text = "Stop Beep"
        End If
        Buzzeron = buzzerset
    End Sub

    Private Sub flash_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)


    End Sub

    ''' <summary>
    ''' A new block time recalculates the expected extra time, Master_Sod included when USE_SOD
    ''' is set, through calculate_shouldbe.
    ''' </summary>
    Private Sub blocking_time_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles blocking_time.TextChanged
        calculate_shouldbe()
    End Sub

    Private Sub shouldbe_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles shouldbe.Click

    End Sub

    Private Sub shouldbe_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles shouldbe.TextChanged

    End Sub
    ''' <summary>
    ''' Expected extra time is the last firing delay minus Master_Ihbt and the block time. For
    ''' example, a delay of 500, Master_Ihbt of 100 and a block time of 250 give 150, or 170 if
    ''' USE_SOD is set and Master_Sod is 20. shouldbe is left unchanged when not shooting, or when
    ''' either value is empty or zero.
    ''' </summary>
    Private Sub calculate_shouldbe()

        Dim value2 As Integer
        Dim value3 As Integer
        Dim result As Integer

        If shooting = False Then Exit Sub
        If blocking_time.Text = "" Then Exit Sub

        value2 = Val(event_label.Text) 'delay time as calculated from last firing
        ' Val returns 0 for non-numeric text, so a label with no number stops the calculation
        ' here.
        If value2 = 0 Then Exit Sub

        value3 = Val(blocking_time.Text)

        If value3 = 0 Then Exit Sub

        'value = vesselextra time from BST
        result = value2 - (Master_Ihbt + value3)
        ' USE_SOD in Master_ExtSetUp selects dual pulse steer, which needs SOD time added back.
        If (Master_ExtSetUp And USE_SOD) <> 0 Then
            result = result + Master_Sod    'dual pulse steer field selected so compensate by adding SOD time to extra time 
        End If
        ' An empty format string gives the plain integer text.
        shouldbe.Text = Format(Val(result), "")


    End Sub
    Private Sub extra_time_label_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles extra_time_label.TextChanged
        If shooting = False Then Exit Sub
        ' calculate_shouldbe checks shooting again, so this guard only skips the call.
        calculate_shouldbe()

    End Sub

    Private Sub gerslabel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles gerslabel.Click

    End Sub

    ''' <summary>
    ''' Asks the unit for its version; the reply comes back through Comm12_OnComm.
    ''' </summary>
    Private Sub Version_label_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Version_label.Click
        ' this menu choice simply gets the Version number
        Dim ta(3) As Byte
        ta(0) = &HF0
        ta(1) = 2
        ta(2) = &HBE
        ta(3) = 10

        ' outers is the shared send buffer and n holds the write result; nothing is sent if the
        ' port is closed.
        outers = ta

        If Comm12.PortOpen Then
            n = Comm12.writeBytes(outers)
        End If
    End Sub

    Private Sub ExitClearRegistryToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitClearRegistryToolStripMenuItem.Click
        ' Both prompts must be answered Yes; any other answer to the first one leaves with nothing
        ' changed.
        resultmbox = MsgBox("Are you sure you wish to clear the registry settings for SmarTTrigger ?" + Chr(10) + " And also Exit the program ", MsgBoxStyle.YesNo, " Delete reigstry settings")
        Select Case resultmbox
            Case DialogResult.Yes
            Case DialogResult.No
                Exit Sub
            Case Else
                Exit Sub
        End Select
        resultmbox = MsgBox("Are you really sure you want to Clear all the system settings from the registry ?", MsgBoxStyle.YesNo, "Confirm Delete reigstry settings")
        Select Case resultmbox
            Case DialogResult.Yes
                Dim subkey As String = "Software\VB and VBA Program Settings\SmarTTrigger"
                ' Closing saves every setting (FormClosing), so the settings are deleted after it.
                Me.Close()
                ' Passing False to DeleteSubKeyTree means a missing key raises no error.
                My.Computer.Registry.CurrentUser.DeleteSubKeyTree(subkey, False)
            Case DialogResult.No
                Exit Sub
        End Select
    End Sub

    Private Sub Label12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub Change_channel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Change_channel.Click
        ' Cycles the selected channel 1, 2, 3, 4 and back to 1, so unit_ident must have entries 1
        ' to 4.
        this_trig = this_trig + 1
        If this_trig > 4 Then this_trig = 1
        topic_label.Text = "The Buttons above exercise the hardware for the selected channel   Ch" + Format(this_trig, "") + "  " + unit_ident(this_trig)
    End Sub

    Private Sub Button14_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button14.Click

        ' this tests by sending a bad character to the control
        Dim ta(3) As Byte
        ta(0) = &HF0
        ta(1) = 2
        ta(2) = &H8F
        ta(3) = 10
        outers = ta
        If Comm12.PortOpen Then
            n = Comm12.writeBytes(outers)
        End If
        ToolStripStatusLabel1.Text = "Check Serial link with Bad Character sent on Link"

    End Sub

    Private Sub Button15_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button15.Click

        ' this checks for a 'FIXED' response from the interface unit
        Dim ta(3) As Byte
        ta(0) = &HF0
        ta(1) = 2
        ta(2) = &H80
        ta(3) = 10
        outers = ta
        If Comm12.PortOpen Then
            n = Comm12.writeBytes(outers)
        End If
        ToolStripStatusLabel1.Text = "Check Serial link with check on status of Interface box "


    End Sub
    Private Sub Button16_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button16.Click


        ' The button text itself holds the on/off state, so changing the caption in the designer
        ' breaks this test.
        If Button16.Text = "Hardware Lines" Then
            hware_timer.Enabled = True
            ' The hardware timer starts its pattern from &HC1 and steps every 400 ms.
            testerx = &HC1
            hware_timer.Interval = 400
            Button16.Text = "Hardware Lines On"
            ToolStripStatusLabel1.Text = "Exercising hardware lines on control bus in Interface unit"
        Else
            Button16.Text = "Hardware Lines"
            hware_timer.Interval = 400
            hware_timer.Enabled = False
            ToolStripStatusLabel1.Text = ""
        End If


    End Sub

    Private Sub ShowFiringToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub NavSpeedUpdateToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub ToolStripMenuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem3.Click
        Navlink.Show()
    End Sub


    ''' <summary>
    ''' Nav link receive handler: pieces arrive on comEvReceive and are joined, and the whole
    ''' message is handed on at comEvEOF.
    ''' </summary>
    Private Sub Comm2_OnComm() Handles Comm2.OnComm
        Select Case Comm2.CommEvent
            Case Comm64.CommEventConstants.comEvReceive
                xcounter2 = Comm2.InBufferCount
                ' total_bytes2 adds the count waiting in the buffer, not the number of characters
                ' readString returned, which is at most 128.
                total_bytes2 = total_bytes2 + xcounter2

                input_text2 = Comm2.readString(128)
                output_string = output_string + input_text2

            Case Comm64.CommEventConstants.comEvEOF
                If Nav_link_form = True Then Navlink.input_label2.Text = output_string

                Comm2.InBufferCount = 0
                ' comm2_string holds the last complete message for serial_port_text2_TextChanged
                ' to split.
                comm2_string = output_string

                ' Clearing before setting "R" makes TextChanged fire even when the text is already
                ' "R"; the handler ignores the empty step.
                serial_port_text2.Text = ""
                serial_port_text2.Text = "R"

                output_string = ""
                input_text2 = ""

        End Select
    End Sub

    ''' <summary>
    ''' Splits the last nav message on NaVSpacer and takes field NavPosn, counted from 1. If there
    ''' are too few fields or NavPosn is below 1, the Catch swallows the error and leaves the speed
    ''' empty, and Nav_Ships_Speed_TextChanged ignores an empty speed.
    ''' </summary>
    Private Sub serial_port_text2_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles serial_port_text2.TextChanged

        If serial_port_text2.Text = "" Then Exit Sub
        aryTextFile = comm2_string.Split(NaVSpacer)

        Try

            ' Clearing first makes a repeated speed still raise TextChanged, so each message
            ' counts toward speed_update_count.
            Nav_Ships_Speed.Text = ""
            Nav_Ships_Speed.Text = aryTextFile(NavPosn - 1)


            If Nav_link_form = True Then Navlink.input_label4.Text = Nav_Ships_Speed.Text

        Catch

        End Try

    End Sub
    Private Sub RunStopNavLinkToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RunStopNavLinkToolStripMenuItem.Click

        Dim flip1 As Boolean
        ' Run/stop toggle: when the link is on it is turned off, otherwise it is turned on.
        If NavLnk = True Then flip1 = False Else flip1 = True



        If flip1 = True Then
            Turn_on_navlink()

        Else
            Turn_off_navlink()
        End If
    End Sub

    ''' <summary>
    ''' Splits total_time through SortInteger into the High_Num and Low_Num bytes and sends it in a
    ''' 6-byte frame. The count resets before the check, so a zero time still restarts the update
    ''' count but sends nothing.
    ''' </summary>
    Private Sub send_speed_update()
        Dim jax(5) As Byte
        speed_update_count = 0
        If total_time > 0 Then
            SortInteger(total_time)
            ExtraHi = High_Num
            ExtraLo = Low_Num

            jax(0) = &HF0
            jax(1) = &H4
            jax(2) = &HA6
            jax(3) = ExtraHi    ' Send as 10 mS     first SHOT
            jax(4) = ExtraLo    ' Send as 10 mS     first SHOT
            jax(5) = 10

            outers = jax
            If Comm12.PortOpen Then
                n = Comm12.writeBytes(outers)
            End If

            ToolStripStatusLabel1.Text = ""
            ' Str puts a leading space before positive numbers.
            ToolStripStatusLabel1.Text = "Nav Link Updated Interface with interval of " + Str(total_time) + " mS"

        End If

    End Sub

    ''' <summary>
    ''' Turns the nav speed into the expected time between shots at the selected shot point spacing
    ''' and keeps it in total_time for send_speed_update.
    ''' </summary>
    Private Sub Nav_Ships_Speed_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Nav_Ships_Speed.TextChanged

        If shooting = False Then Exit Sub

        If Nav_Ships_Speed.Text = "" Then Exit Sub


        ' Scale 0 means the feed is in knots, and 0.5144444 converts knots to m/s; otherwise the
        ' value is taken as already in m/s.
        If Nav_SpeedScale = 0 Then
            system_vessel_speed = Val(Nav_Ships_Speed.Text)
            speedy = system_vessel_speed * 0.5144444
        Else
            speedy = Val(Nav_Ships_Speed.Text)
        End If
        ' speed is in m/s   shotpoint interval is 3.125/6.25/12.5

        Select Case Shot_point_interval
            Case 0
                intervalx = 3.125 / speedy
            Case 1
                intervalx = 6.25 / speedy
            Case 2
                intervalx = 12.5 / speedy
        End Select
        intervalx = intervalx * 1000.0        ' now in mSec

        nav_interval_expected.Text = Format(intervalx, "####")

        ' Reading back from the formatted label rounds total_time to whole milliseconds.
        total_time = Val(nav_interval_expected.Text)
        speed_update_count = speed_update_count + 1

        ' With Nav_Updatetrigger at 3, the fourth speed update sends the interval, and
        ' send_speed_update sets the count back to 0.
        If speed_update_count > Nav_Updatetrigger Then send_speed_update()


    End Sub
    Private Sub HardWareToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HardWareToolStripMenuItem.Click


    End Sub

    Private Sub RunStopToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RunStopToolStripMenuItem.Click


    End Sub

    Private Sub TestDTRToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TestDTRToolStripMenuItem.Click
        DTRTEST.Show()

    End Sub

    Private Sub Received1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub Toggle1_label_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Toggle1_label.Click


    End Sub

    ''' <summary>
    ''' Comm12_OnComm fills this from index rxidx, and rxidx goes back to 0 at each EOF.
    ''' </summary>
    Public RXArray(2048) As Byte        ' receive buffer from port
    Public RXArray2(2048) As Byte        ' receive buffer from port

    Public Buffer1(32) As Byte
    Public Buffer2(32) As Byte
    Public Buffer3(32) As Byte
    Public Buffer4(32) As Byte

    Public Buffer12(128) As Byte
    Public Buffer22(128) As Byte
    Public Buffer32(128) As Byte
    Public Buffer42(128) As Byte

    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Interface unit receive handler: bytes are copied into RXArray as they arrive, and the end of
    ''' each reply is signalled through serial_port_text.
    ''' </summary>
    Private Sub Comm12_OnComm() Handles Comm12.OnComm


        Select Case Comm12.CommEvent

            Case Comm64.CommEventConstants.comEvReceive
                ' xcounter is the count waiting in the buffer when the event fired, but readBytes
                ' returns at most 128 bytes, so the loop also stops at the array's length.
                xcounter = Comm12.InBufferCount
                total_bytes = total_bytes + xcounter

                input_text = Comm12.readBytes(128)
                mycount = 0
                ' The loop also stops at the end of RXArray, so bytes past its end are dropped
                ' rather than written out of range.
                While mycount < xcounter AndAlso input_text IsNot Nothing AndAlso mycount < input_text.Length AndAlso rxidx >= 0 AndAlso rxidx < RXArray.Length
                    RXArray(rxidx) = input_text(mycount)
                    mycount = mycount + 1
                    rxidx = rxidx + 1

                End While

                Console.WriteLine("received " & total_bytes)

            Case Comm64.CommEventConstants.comEvEOF

                Console.WriteLine("EOF " & total_bytes)
                Console.WriteLine(Len(output_text))

                ' Setting the text raises TextChanged at once, so serial_port_text's handler reads
                ' RXArray while rxidx still marks the end of the reply.
                serial_port_text.Text = ""
                serial_port_text.Text = "R"

                xcounter = 0
                ' The next reply is written from the start of RXArray, over the old one.
                rxidx = 0
                Comm12.InBufferCount = 0

        End Select
    End Sub


    Private Sub Label16_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label16.Click

    End Sub

    Private Sub Label1_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label1.Click

    End Sub

    Private Sub ihbt_label4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub time_value1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles time_value1.TextChanged

    End Sub

    Private Sub time_value2_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles time_value2.TextChanged

    End Sub

    Private Sub time_value3_TabIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles time_value3.TabIndexChanged


    End Sub

    Private Sub time_value3_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles time_value3.TextChanged

    End Sub

    Private Sub time_value4_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles time_value4.TextChanged

    End Sub

    Private Sub time_value3_Validated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles time_value3.Validated

    End Sub

    Private Sub Delay4_DWN_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Delay4_DWN.Click


    End Sub
End Class
