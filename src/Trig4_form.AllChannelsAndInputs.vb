' Hosts the Trig4 form's serial-port selection, group run/stop/standby menu actions, test-output
' buttons, the hardware exercise timer and the splitting of received serial data into commands.
' Port selection opens Comm12 and probes the unit; every other sender here writes its frame only
' while Comm12.PortOpen is true. Received bytes in RXArray are cut at each 127 terminator into up
' to four buffers, and each buffer is passed in order through Cmdx to sort_commands_input. The
' group menu actions change the RUN_STOP and STDBY flags in unit_stat for channels 1 to 4, repaint
' the channel displays, and then call a Do_single routine.
Imports System.IO.Ports
Imports System.Threading


Partial Public Class Trig4_form
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Moves the connection to the port picked in the list. Any open port is closed first, then the
    ''' number is taken from the list text and the port is opened at 19200 baud with no parity, 8
    ''' data bits and 1 stop bit. If the open fails, the error is shown, the choice is still saved,
    ''' and End then stops the whole application. If it succeeds, the unit is probed.
    ''' </summary>
    Private Sub COMPortsBox1_SelectedIndexChanged_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles COMPortsBox1.SelectedIndexChanged
        Dim openexception As Boolean = False
        Dim ex As Exception


        If Comm12.PortOpen Then
            Comm12.PortOpen = False
            Application.DoEvents()
            ' DoEvents lets queued UI messages run before the sleep, so the close has time to
            ' finish before CommPort is changed.
            System.Threading.Thread.Sleep(200) ' pause 200 ms  so port can settle before reopening
        End If

        Comm12.CommPort = GetNumberFromStringUsingSB(COMPortsBox1.Text)
        Comm12.Settings = "19200,n,8,1"

        Try
            Comm12.PortOpen = True ' open the serial port
            ' indxt is reset only after a successful open.
            indxt = 0

        Catch ex
            openexception = True
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Problem With selected Com Port")

        End Try
        ' Trig_port is set from the list text even when the open failed, so save_serial_port sees
        ' the selected number in both cases.
        Trig_port = GetNumberFromStringUsingSB(COMPortsBox1.Text)

        Comm12.DTREnable = False ' prevent reset of trig4 when we close after toggling DTR
        save_serial_port()
        Serial_Panel1.Visible = False
        Serial_Panel1.Location = New Point(477, 282)

        ' This check comes after the save and panel changes on purpose, so the failed choice is
        ' already stored when End runs.
        If (openexception = True) Then
            End

        End If


        ' are_you_there is called with 80, and then whatever outx currently holds is written if
        ' the port is open.
        are_you_there(80)

        If Comm12.PortOpen Then
            n = Comm12.writeBytes(outx)
        End If
        not_found = -1


        If errox = True Then
            errox = False
        End If

    End Sub

    ''' <summary>
    ''' Rebuilds the port list from the names the OS reports and counts them. With no ports, the
    ''' list is empty and the label reads "0   Ports Found ".
    ''' </summary>
    Private Sub Refresh_ports_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Refresh_ports.Click
        Dim port As String

        COMPortsBox1.Items.Clear()
        total_ports = 0
        For Each port In My.Computer.Ports.SerialPortNames
            COMPortsBox1.Items.Add(port)
            total_ports += 1
        Next

        num_portsLabel.Text = Format(total_ports, "") + "   Ports Found "

    End Sub

    ''' <summary>
    ''' Puts all four channels into the mode shown by "Stop" and red digits, then calls
    ''' Do_singleStop. Nothing changes if any channel display reads "Ext".
    ''' </summary>
    Private Sub RunAllChsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RunAllChsToolStripMenuItem.Click
        Dim keep_from_running As Boolean = False

        If time_value1.Text = "Ext" Then
            keep_from_running = True
        End If
        If time_value2.Text = "Ext" Then
            keep_from_running = True
        End If
        If time_value3.Text = "Ext" Then
            keep_from_running = True
        End If
        If time_value4.Text = "Ext" Then
            keep_from_running = True
        End If

        If keep_from_running = True Then

            MsgBox("The group changing of channel modes is not allowed when one channel is set to External", MsgBoxStyle.Critical, "Not allowed while one channel is external")
            keep_from_running = False
            Exit Sub
        End If

        ' RUN_STOP is subtracted only when the And test finds it set, so a channel that does not
        ' have the flag is left unchanged.
        If (unit_stat(1) And RUN_STOP) Then
            unit_stat(1) = unit_stat(1) - RUN_STOP
        End If

        If (unit_stat(2) And RUN_STOP) Then
            unit_stat(2) = unit_stat(2) - RUN_STOP
        End If
        If (unit_stat(3) And RUN_STOP) Then
            unit_stat(3) = unit_stat(3) - RUN_STOP
        End If
        If (unit_stat(4) And RUN_STOP) Then
            unit_stat(4) = unit_stat(4) - RUN_STOP
        End If

        go_stopGo1.Text = "Stop"
        go_stopGo2.Text = "Stop"
        go_stopGo3.Text = "Stop"
        go_stopGo4.Text = "Stop"

        ' Sonar channels show sonar_range, and the others show their unit_Timer1 value.
        If Not (sonar_use(1)) Then
            time_value1.Text = Format(unit_Timer1(1), "")
        Else
            time_value1.Text = Format(sonar_range, "")
        End If

        If Not (sonar_use(2)) Then
            time_value2.Text = Format(unit_Timer1(2), "")
        Else
            time_value2.Text = Format(sonar_range, "")
        End If

        If Not (sonar_use(3)) Then
            time_value3.Text = Format(unit_Timer1(3), "")
        Else
            time_value3.Text = Format(sonar_range, "")
        End If

        If Not (sonar_use(4)) Then
            time_value4.Text = Format(unit_Timer1(4), "")
        Else
            time_value4.Text = Format(sonar_range, "")
        End If


        time_value1.ForeColor = Color.Red
        time_value2.ForeColor = Color.Red
        time_value3.ForeColor = Color.Red
        time_value4.ForeColor = Color.Red

        Delay_Value1.ForeColor = Color.Red
        Delay_Value2.ForeColor = Color.Red
        Delay_Value3.ForeColor = Color.Red
        Delay_Value4.ForeColor = Color.Red

        Do_singleStop()

    End Sub

    ''' <summary>
    ''' Sets RUN_STOP and clears STDBY on all four channels, labels the buttons "Run", paints the
    ''' values lime green, then calls Do_singleRun. It is blocked by any "Ext" channel in the same
    ''' way as the run action.
    ''' </summary>
    Private Sub StopAllChsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StopAllChsToolStripMenuItem.Click
        Dim keep_from_running As Boolean = False

        If time_value1.Text = "Ext" Then
            keep_from_running = True
        End If
        If time_value2.Text = "Ext" Then
            keep_from_running = True
        End If
        If time_value3.Text = "Ext" Then
            keep_from_running = True
        End If
        If time_value4.Text = "Ext" Then
            keep_from_running = True
        End If

        If keep_from_running = True Then

            MsgBox("The group changing of channel modes is not allowed when one channel is set to External", MsgBoxStyle.Critical, "Not allowed while one channel is external")
            keep_from_running = False
            Exit Sub
        End If

        ' The Or sets RUN_STOP whether or not it was already set. STDBY is removed only when
        ' present, so both the run and the standby states end up in the same state.
        unit_stat(1) = unit_stat(1) Or RUN_STOP
        If (unit_stat(1) And STDBY) Then
            unit_stat(1) = unit_stat(1) - STDBY
        End If
        unit_stat(2) = unit_stat(2) Or RUN_STOP
        If (unit_stat(2) And STDBY) Then
            unit_stat(2) = unit_stat(2) - STDBY
        End If
        unit_stat(3) = unit_stat(3) Or RUN_STOP
        If (unit_stat(3) And STDBY) Then
            unit_stat(3) = unit_stat(3) - STDBY
        End If
        unit_stat(4) = unit_stat(4) Or RUN_STOP
        If (unit_stat(4) And STDBY) Then
            unit_stat(4) = unit_stat(4) - STDBY
        End If


        go_stopGo1.Text = "Run"
        go_stopGo2.Text = "Run"
        go_stopGo3.Text = "Run"
        go_stopGo4.Text = "Run"

        If Not (sonar_use(1)) Then
            time_value1.Text = Format(unit_Timer1(1), "")
        Else
            time_value1.Text = Format(sonar_range, "")
        End If

        If Not (sonar_use(2)) Then
            time_value2.Text = Format(unit_Timer1(2), "")
        Else
            time_value2.Text = Format(sonar_range, "")
        End If

        If Not (sonar_use(3)) Then
            time_value3.Text = Format(unit_Timer1(3), "")
        Else
            time_value3.Text = Format(sonar_range, "")
        End If

        If Not (sonar_use(4)) Then
            time_value4.Text = Format(unit_Timer1(4), "")
        Else
            time_value4.Text = Format(sonar_range, "")
        End If

        time_value1.ForeColor = Color.LimeGreen
        time_value2.ForeColor = Color.LimeGreen
        time_value3.ForeColor = Color.LimeGreen
        time_value4.ForeColor = Color.LimeGreen

        Delay_Value1.ForeColor = Color.LimeGreen
        Delay_Value2.ForeColor = Color.LimeGreen
        Delay_Value3.ForeColor = Color.LimeGreen
        Delay_Value4.ForeColor = Color.LimeGreen

        Do_singleRun()

    End Sub

    ''' <summary>
    ''' Puts non-sonar channels into standby by setting both RUN_STOP and STDBY, then calls
    ''' Do_singleStby. Sonar channels keep their flags and time text, but they still get the "StdBy"
    ''' label and the yellow colour.
    ''' </summary>
    Private Sub StdbyAllChsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StdbyAllChsToolStripMenuItem.Click
        Dim keep_from_running As Boolean = False
        If time_value1.Text = "Ext" Then
            keep_from_running = True
        End If
        If time_value2.Text = "Ext" Then
            keep_from_running = True
        End If
        If time_value3.Text = "Ext" Then
            keep_from_running = True
        End If
        If time_value4.Text = "Ext" Then
            keep_from_running = True
        End If

        If keep_from_running = True Then

            MsgBox("The group changing of channel modes is not allowed when one channel is set to External", MsgBoxStyle.Critical, "Not allowed while one channel is external")
            keep_from_running = False
            Exit Sub
        End If

        If Not (sonar_use(1)) Then
            unit_stat(1) = unit_stat(1) Or RUN_STOP
        End If
        If Not (sonar_use(1)) Then
            unit_stat(1) = unit_stat(1) Or STDBY
        End If
        If Not (sonar_use(2)) Then
            unit_stat(2) = unit_stat(2) Or RUN_STOP
        End If
        If Not (sonar_use(2)) Then
            unit_stat(2) = unit_stat(2) Or STDBY
        End If
        If Not (sonar_use(3)) Then
            unit_stat(3) = unit_stat(3) Or RUN_STOP
        End If
        If Not (sonar_use(3)) Then
            unit_stat(3) = unit_stat(3) Or STDBY
        End If
        If Not (sonar_use(4)) Then
            unit_stat(4) = unit_stat(4) Or RUN_STOP
        End If
        If Not (sonar_use(4)) Then
            unit_stat(4) = unit_stat(4) Or STDBY
        End If

        go_stopGo1.Text = "StdBy"
        go_stopGo2.Text = "StdBy"
        go_stopGo3.Text = "StdBy"
        go_stopGo4.Text = "StdBy"

        ' The standby display joins both values. For example, unit_Stdby = 2 and unit_Timer1 = 350
        ' show 2350.
        If Not (sonar_use(1)) Then
            time_value1.Text = Format((unit_Stdby(1) * 1000 + unit_Timer1(1)), "")
        End If
        If Not (sonar_use(2)) Then
            time_value2.Text = Format((unit_Stdby(2) * 1000 + unit_Timer1(2)), "")
        End If
        If Not (sonar_use(3)) Then
            time_value3.Text = Format((unit_Stdby(3) * 1000 + unit_Timer1(3)), "")
        End If
        If Not (sonar_use(4)) Then
            time_value4.Text = Format((unit_Stdby(4) * 1000 + unit_Timer1(4)), "")
        End If


        time_value1.ForeColor = Color.Yellow
        time_value2.ForeColor = Color.Yellow
        time_value3.ForeColor = Color.Yellow
        time_value4.ForeColor = Color.Yellow

        Delay_Value1.ForeColor = Color.Yellow
        Delay_Value2.ForeColor = Color.Yellow
        Delay_Value3.ForeColor = Color.Yellow
        Delay_Value4.ForeColor = Color.Yellow

        Do_singleStby()
    End Sub


    ''' <summary>
    ''' Builds a fixed six-byte frame for channel this_trig. The fourth byte adds 128 to the channel
    ''' number, so channel 3 sends 131. Only the fifth byte differs among Button9 to Button12.
    ''' </summary>
    Private Sub Button12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button12.Click
        ' In every frame built in this file, the second byte equals the number of bytes that
        ' follow it, so any new frame should keep that pattern.
        outers = New Byte(5) {240, 4, &H82, 128 + this_trig, &H80, 10}

        If Comm12.PortOpen Then

            n = Comm12.writeBytes(outers)

        End If
        ToolStripStatusLabel1.Text = "Turn ON all LEDS on Ch " + Format(this_trig, "")
    End Sub

    Private Sub Button11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button11.Click
        outers = New Byte(5) {240, 4, &H82, 128 + this_trig, &H81, 10}

        If Comm12.PortOpen Then

            n = Comm12.writeBytes(outers)

        End If
        ToolStripStatusLabel1.Text = "Turn OFF all LEDS on Ch " + Format(this_trig, "")
    End Sub

    Private Sub Button10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button10.Click
        outers = New Byte(5) {240, 4, &H82, 128 + this_trig, &H82, 10}

        If Comm12.PortOpen Then

            n = Comm12.writeBytes(outers)

        End If

        ToolStripStatusLabel1.Text = "Turn ON ALL Closure and PULSE O/PS on Ch " + Format(this_trig, "")
    End Sub

    Private Sub Button9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button9.Click
        outers = New Byte(5) {240, 4, &H82, 128 + this_trig, &H83, 10}

        If Comm12.PortOpen Then

            n = Comm12.writeBytes(outers)

        End If

        ToolStripStatusLabel1.Text = "Turn OFF ALL Closure and PULSE O/PS on Ch " + Format(this_trig, "")
    End Sub

    Private Sub Button14_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub Button15_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' On each tick, sends a frame whose fourth byte is testerx. Once testerx passes 195 it wraps
    ''' to 193, so after reaching that range it cycles 193, 194, 195.
    ''' </summary>
    Private Sub hware_timer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles hware_timer.Tick

        If hware_timer.Enabled Then
            testerx = testerx + 1
            If testerx > 195 Then
                testerx = 193


            End If
            ' hwarect counts ticks up to 9. Starting from 0, the ninth tick pushes it past 8,
            ' resets it to 0 and refreshes the status hint. The hint is therefore rewritten every
            ' ninth tick.
            hwarect = hwarect + 1
            If hwarect > 8 Then
                hwarect = 0
                ToolStripStatusLabel1.Text = "To STOP Exercising Hardware Run Test Master MENU Again"


            End If
            outx = New Byte(4) {240, 3, &H87, testerx, 10}

            If Comm12.PortOpen Then
                n = Comm12.writeBytes(outx)
            End If

        End If


    End Sub

    Private Sub Button16_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' Dispatches the latest text in trig4_rcvstr by its length. Only a single character is passed
    ''' on, to sort_single. Lengths 3 and 4 only update the status bar, and every other length does
    ''' nothing.
    ''' </summary>
    Private Sub sort_trig4ip()
        Dim temp_rcv As String
        Dim slength As Integer
        temp_rcv = trig4_rcvstr
        Console.WriteLine(temp_rcv)
        slength = Len(temp_rcv)

        Select Case slength
            Case 2
            Case 1
                sort_single(temp_rcv)
            Case 3
                ToolStripStatusLabel1.Text = "receieved 3 "
            Case 4
                ToolStripStatusLabel1.Text = "receieved 4 "
            Case 5
            Case 6
            Case 7
            Case 8
            Case 9
            Case 10
            Case 11
            Case 12
            Case 13
            Case 14
        End Select

    End Sub

    Private Sub trig4_event_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub Label15_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label15.Click

    End Sub

    Private Sub Unit_label2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Unit_label2.Click

    End Sub

    Private Sub Unit_label3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Unit_label3.Click

    End Sub

    Private Sub PictureBox1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox1.Click

    End Sub

    Private Sub HardWareToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HardWareToolStripMenuItem1.Click

    End Sub

    Private Sub event_label_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        event_label.Text = ""
        extra_time_label.Text = ""
    End Sub

    ''' <summary>
    ''' Splits the bytes in RXArray into Buffer1 to Buffer4 at each 127 terminator, then hands each
    ''' filled buffer to its Process_inputs routine in order. Nothing happens when the text box is
    ''' empty, so clearing it does not start a second pass.
    ''' </summary>
    Private Sub serial_port_text_TextChanged(sender As System.Object, e As System.EventArgs)
        Dim cntr As Integer
        Dim tc_found As Integer
        Dim idx As Integer

        If serial_port_text.Text = "" Then Exit Sub


        tc_found = 0 ' assume terminator not in buffer so we have not copied it into a new buffer

        ' Dumps the received bytes to the console in hex, separated by dashes, for tracing.
        For idx = 0 To total_bytes - 1
            Console.Write("-" + Hex(RXArray(idx)))

        Next
        Console.WriteLine("-")

        ' Scans indices 0 through total_bytes inclusive. If no 127 is found, the loop leaves cntr
        ' at total_bytes + 1, so buf1_count becomes total_bytes + 2.
        For cntr = 0 To total_bytes
            Buffer1(cntr) = RXArray(cntr)



            If Buffer1(cntr) = 127 Then


                tc_found = 1
                Exit For
            End If

        Next

        ' buf1_count includes the terminator. For RXArray = a, b, 127, the terminator is at cntr
        ' 2, which gives a count of 3.
        buf1_count = cntr + 1
        Console.WriteLine("Buf1 " & buf1_count)

        ' Moves cntr past the first terminator, so the second scan starts at the first byte of the
        ' next command.
        cntr += 1

        Dim Data2Count As Integer
        Dim idx2 As Integer

        If tc_found > 0 Then
            Data2Count = 0
            For idx2 = cntr To total_bytes
                Buffer2(Data2Count) = RXArray(idx2)

                If Buffer2(Data2Count) = 127 Then

                    tc_found = 2
                    Exit For
                End If
                ' Data2Count is not advanced on the terminator, so buf2_count excludes it. For c,
                ' 127 after the first command, buf2_count is 1.
                Data2Count += 1
            Next
            buf2_count = Data2Count

        End If

        If tc_found > 1 Then
            Data2Count = 0
            ' The third scan starts just after the second terminator and uses cntr as its index,
            ' so when it exits on a 127, cntr holds that terminator's position.
            For cntr = idx2 + 1 To total_bytes
                Buffer3(Data2Count) = RXArray(cntr)

                If Buffer3(Data2Count) = 127 Then

                    tc_found = 3
                    Exit For
                End If
                Data2Count += 1
            Next
            buf3_count = Data2Count

        End If
        If tc_found > 2 Then
            Data2Count = 0
            ' The fourth scan starts after the third terminator. It runs only if the third scan
            ' actually found a 127.
            For idx2 = cntr + 1 To total_bytes
                Buffer4(Data2Count) = RXArray(idx2)

                If Buffer4(Data2Count) = 127 Then

                    tc_found = 3
                    Exit For
                End If
                Data2Count += 1
            Next
            buf4_count = Data2Count

        End If

        ' The receive count is cleared before dispatch, because the commands have already been
        ' copied out of RXArray into the four buffers.
        total_bytes = 0


        ' Buffer1 is always processed. Each later buffer is processed only when tc_found shows
        ' that the terminator before it was found.
        Process_inputs1(buf1_count)
        If tc_found > 0 Then
            Process_inputs2(buf2_count)

        End If

        If tc_found > 1 Then
            Process_inputs3(buf3_count)

        End If
        If tc_found > 2 Then

            Process_inputs4(buf4_count)

        End If


    End Sub
    ''' <summary>
    ''' Copies entries 0 through ctz inclusive into Cmdx, then sorts them. Unlike the other three
    ''' routines, it does not wait for busy_sorting first.
    ''' </summary>
    Private Sub Process_inputs1(ctz As Integer)
        Dim my_idxz As Integer
        For my_idxz = 0 To ctz
            Cmdx(my_idxz) = Buffer1(my_idxz)

        Next
        sort_commands_input(ctz)
    End Sub
    Private Sub Process_inputs2(ctz As Integer)
        Dim my_idxz As Integer
        ' Spins until busy_sorting is False before overwriting Cmdx, because Cmdx is shared with
        ' the sort of the previous command.
        Do
        Loop Until busy_sorting = False
        For my_idxz = 0 To ctz
            Cmdx(my_idxz) = Buffer2(my_idxz)

        Next
        sort_commands_input(ctz)
    End Sub
    Private Sub Process_inputs3(ctz As Integer)
        Dim my_idxz As Integer
        ' Waits for the same shared Cmdx as Process_inputs2 does before copying Buffer3.
        Do
        Loop Until busy_sorting = False
        For my_idxz = 0 To ctz
            Cmdx(my_idxz) = Buffer3(my_idxz)

        Next
        sort_commands_input(ctz)
    End Sub
    Private Sub Process_inputs4(ctz As Integer)
        Dim my_idxz As Integer
        ' Waits for the same shared Cmdx as Process_inputs2 does before copying Buffer4.
        Do
        Loop Until busy_sorting = False
        For my_idxz = 0 To ctz
            Cmdx(my_idxz) = Buffer4(my_idxz)

        Next
        sort_commands_input(ctz)
    End Sub
    ''' <summary>
    ''' Sets the autosetup flag before sending the four-byte frame, so the flag is already set when
    ''' any reply to that frame is handled.
    ''' </summary>
    Public Sub Start_AutoSetup()
        autosetup = True
        'note this below will do autosetup ... it is ALSO the end of the startup index query sequences ( trig4 uses this)
        outers = New Byte(3) {240, 2, 197, 10}
        Console.WriteLine("step 5 autosetup start")
        If Comm12.PortOpen Then
            n = Comm12.writeBytes(outers)
        End If
    End Sub

End Class
