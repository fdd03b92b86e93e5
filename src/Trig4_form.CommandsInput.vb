' Handles the serial traffic from a trigger box with one master and four slave channels, and the
' form controls that change its settings. serial_port_text_TextChanged splits the receive array
' into up to four frames, each ending in 127, and passes them to the Process_inputs routines.
' Those lead to sort_commands_input, which decodes a frame by its repeated leading code byte and
' updates the form's shared state (shooting, trigger_count, slave1-4, master1, startup, setx1-4)
' and its labels. The acknowledgement frames clear the slaveN/master1 flags, and
' catchup_timer_Tick keeps resending each channel's stored packet while its flag is still set. The
' handlers for the block time and the trigger filter build the same seven-byte packet and write it
' through Comm12.
Partial Public Class Trig4_form
    Inherits System.Windows.Forms.Form

    '***************
    'Sort Busy process flag used to prevent a full recieve buffer reprocessing command word until prior reds is done with it.
    '*************

    Sub sort_commands_input(ByVal ctzy As Integer)
        'Massive body of code designed to take input from the process inputs routine and extract the trigger commands and or configurations so the software can take actions as it builds the status of the Smart Trigger Boxes triggers & configuration.. 

        busy_sorting = True
        ' Decodes the frame already copied into Cmdx; ctzy is its byte count. Every If block is
        ' tested in turn, so one frame can match more than one block. Most codes must appear in
        ' both Cmdx(0) and Cmdx(1). busy_sorting stays True for the whole call.
        Dim mystring As String
        Try

            ' The text frames carry ASCII digits from index 2 until the 127 terminator. For
            ' example [189,189,49,50,51,127] gives "123".
            If Cmdx(0) = 189 And Cmdx(1) = 189 Then
                mystring = ""

                Dim i As Integer = 2
                ' The loop stops at the 127 terminator or after index 5, so at most four
                ' characters are read.
                While (Cmdx(i) <> 127) And i <= 5
                    mystring = mystring + Chr(Cmdx(i))
                    i = i + 1
                End While

                ToolStripStatusLabel1.Text = "Master channel set with total time = " + mystring + " mSec"

            End If
            '*****************************************************************************************
            'Master decrementer reset -FOX
            If Cmdx(1) = 186 Then
                Console.WriteLine("BA")

            End If
            '*****************************************************************************************
            'read the setup -FOX
            ' values for the tigger setup

            If (Cmdx(0) = 177 And Cmdx(1) = 177) Then
                ' Only a 24-byte frame is read back into the slave channel's settings. A shorter
                ' 177-180 frame still updates the status text.
                If (ctzy = 24) Then
                    ReaD_setup(1)

                End If
                ToolStripStatusLabel1.Text = "Reading back Slave Channel 1 Settings"

            End If

            If (Cmdx(0) = 178 And Cmdx(1) = 178) Then
                If (ctzy = 24) Then
                    ReaD_setup(2)

                End If
                ToolStripStatusLabel1.Text = "Reading back Slave Channel 2 Settings"

            End If

            If (Cmdx(0) = 179 And Cmdx(1) = 179) Then
                If (ctzy = 24) Then
                    ReaD_setup(3)

                End If
                ToolStripStatusLabel1.Text = "Reading back Slave Channel 3 Settings"

            End If

            If (Cmdx(0) = 180 And Cmdx(1) = 180) Then
                If (ctzy = 24) Then
                    ReaD_setup(4)

                End If
                ToolStripStatusLabel1.Text = "Reading back Slave Channel 4 Settings"

            End If

            If (Cmdx(0) = 181 And Cmdx(1) = 181) Then
                ' The master read-back (181) has no frame-length check, unlike the slave codes.
                ReaD_setup(5)
                ToolStripStatusLabel1.Text = "Reading back Master Channel Settings"

            End If


            '************************************************************************************
            'stop the shooting process - FOX
            If (Cmdx(0) = 175 And Cmdx(1) = 175) Then


                ' Stopping clears shooting, hides the panel, ends the recording session and resets
                ' trigger_count, so the next start counts from 1.
                shooting = False
                shooting_panel.Visible = False

                message(1) = "Shooting has stopped "
                message(2) = "External Triggers Stopped !!"
                ToolStripStatusLabel1.Text = message(1) + " " + message(2)
                Stop_Recording_Session()
                trigger_count = 0

            End If

            '***************************************************************************************
            'Act on spare time information
            If (Cmdx(0) = 191 And Cmdx(1) = 191) Then
                ' Exit Try jumps past every later check in this call, including the version,
                ' acknowledgement and single-byte handling. busy_sorting is still cleared after
                ' End Try.
                If Not shooting Then Exit Try
                '****************************
                mystring = ""

                Dim i As Integer = 2
                While (Cmdx(i) <> 127) And i <= 5
                    mystring = mystring + Chr(Cmdx(i))
                    i = i + 1
                End While
                Console.WriteLine(" System 'Spare Time' Updated to = " + mystring + " mSec")

                '***********************

            End If

            If (Cmdx(0) = 190 And Cmdx(1) = 190) Then
                ' The Navlink value is only logged while shooting is False, which is the opposite
                ' of the 191 block above.
                If shooting Then Exit Try
                '****************************
                mystring = ""

                Dim i As Integer = 2
                While (Cmdx(i) <> 127) And i <= 5
                    mystring = mystring + Chr(Cmdx(i))
                    i = i + 1
                End While
                Console.WriteLine(" Navlink 'Spare Time' Updated to = " + mystring + " mSec")
                '***********************

            End If

            '***************************************************************************************
            'Act on extra time information
            If (Cmdx(0) = 189 And Cmdx(1) = 189) Then
                'Extra time keeps getting updated so it must be the total master time until last triggered received

                mystring = ""

                ' A 189 frame also matched the first block of this method. This later block
                ' overwrites the status text set there with the "Extra Time saved" message.
                Dim i As Integer = 2
                While (Cmdx(i) <> 127) And i <= 5
                    mystring = mystring + Chr(Cmdx(i))
                    i = i + 1
                End While

                'Get the Extra time and display it on the Smart Trigger Control Software Screen

                ToolStripStatusLabel1.Text = "Extra Time saved as = " + mystring

            End If

            '**************************************
            'start the shooting process - FOX
            'value = Addlow
            'value= Addhigh
            'Value6 = 127
            If (Cmdx(0) = 146 And Cmdx(1) = 146) Then

                ' A 146 frame always starts a recording session and counts as a trigger, even if
                ' shooting is already True.
                trigger_count += 1
                shooting_panel.Visible = True
                shooting = True
                Label4.Text = Str(trigger_filter + 1)
                blocking_time.Text = Format(BlockTime, "")
                Start_Recording_Session()

                message(1) = "Shooting has Commenced"
                message(2) = "External Triggers Started !!"
                ToolStripStatusLabel1.Text = message(1) + " " + message(2)
                If Buzzeron Then Beep()


            End If
            '**************************************

            'Normal trigger event - has been detected.-FOX
            '[188, addlow, addhigh, 127]
            If (Cmdx(0) = 188 And Cmdx(1) = 188) Then
                ' Each 188 frame counts one trigger. The first one seen while not shooting also
                ' starts the shooting display and the recording session.
                trigger_count += 1
                Console.WriteLine(" shooting")


                ' This guard keeps the 188 trigger events that follow from opening another
                ' recording session.
                If shooting = False Then

                    shooting = True
                    shooting_panel.Visible = True

                    message(1) = "Shooting has Commenced"
                    message(2) = "External Triggers Started !!"
                    ToolStripStatusLabel1.Text = message(1) + " " + message(2)
                    Label4.Text = Str(trigger_filter + 1)
                    blocking_time.Text = Format(BlockTime, "")
                    Start_Recording_Session()
                End If

                '****************************

                mystring = ""

                Dim i As Integer = 2
                While (Cmdx(i) <> 127) And i <= 5
                    mystring = mystring + Chr(Cmdx(i))
                    i = i + 1
                End While

                'Display event on the Smart Trigger Control Software Screen
                event_label.Text = ""
                ' Setting event_label.Text fires event_label_TextChanged, which works out the
                ' vessel speed from this value.
                event_label.Text = mystring
                If Buzzeron Then Beep()
            End If

            'An External trigger has been recived, 
            '[183] 159, [addlow, addhigh , 127]-Fox
            '************************************************************************************
            If (Cmdx(0) = 183 And Cmdx(1) = 183) Then

                ' A 183 frame counts a trigger like 188, but it only updates the status text and
                ' carries no payload.
                trigger_count += 1
                If Not shooting Then
                    shooting = True
                    shooting_panel.Visible = True

                    message(1) = "Shooting has Commenced"
                    message(2) = "External Triggers Started !!"
                    ToolStripStatusLabel1.Text = message(1) + " " + message(2)
                    Label4.Text = Str(trigger_filter + 1)
                    blocking_time.Text = Format(BlockTime, "")
                    Start_Recording_Session()

                End If
                If Buzzeron Then Beep()
                ToolStripStatusLabel1.Text = "External trigger received"

            End If
            '************************************************************************************

            'Normally active trigger event - and extra time.

            If (Cmdx(0) = 185 And Cmdx(1) = 185) Then

                ' A 185 frame carries two fields: the extra time at indices 2-5, then the event
                ' time from index 6.
                trigger_count += 1
                If Not shooting Then

                    shooting_panel.Visible = True

                    message(1) = "Shooting has Commenced"
                    message(2) = "External Triggers Started !!"
                    ToolStripStatusLabel1.Text = message(1) + " " + message(2)
                    Label4.Text = Str(trigger_filter + 1)
                    blocking_time.Text = Format(BlockTime, "")
                    Start_Recording_Session()

                End If
                ' shooting is set after the guard, so the session starts only on the transition
                ' from not shooting.
                shooting = True
                shooting_panel.Visible = True

                '******************************
                'Extra Time is here.

                mystring = ""

                Dim i As Integer = 2
                While (Cmdx(i) <> 127) And i <= 5
                    mystring = mystring + Chr(Cmdx(i))
                    i = i + 1
                End While

                'Get the Extra time and display it on the Smart Trigger Control Software Screen

                extra_time_label.Text = ""
                extra_time_label.Text = mystring

                '******************************
                'Event Time is here


                mystring = ""

                i = 6
                ' The event time can run up to the frame length ctzy rather than a fixed width. It
                ' still stops at the first 127.
                While (Cmdx(i) <> 127) And i <= ctzy
                    mystring = mystring + Chr(Cmdx(i))
                    i = i + 1
                End While

                'Display event on the Smart Trigger Control Software Screen
                event_label.Text = ""
                ' LTrim strips any leading spaces in the event time before it is shown and passed
                ' to the speed calculation.
                event_label.Text = LTrim(mystring)
                If Buzzeron Then Beep()
            End If

            If (Cmdx(0) = 245 And Cmdx(1) = 245) Then
                Console.WriteLine(" Fixcount2 = " + Hex(Cmdx(2)))
            End If

            '************************************************************************************
            'test the INT and other registers - FOX
            ' value = value from INTCON register
            ' value= value from T1CON
            'Value6 = value from T0CON
            If (Cmdx(0) = 133 And Cmdx(1) = 133) Then
                'test the values in the INT regesters -FOX

                Console.WriteLine("INTCON = " + Hex(Cmdx(2)))
                Console.WriteLine("T1CON  = " + Hex(Cmdx(3)))
                Console.WriteLine("T0CON  = " + Hex(Cmdx(4)))
            End If
            '*************************************************************************************
            'Value loaded to FOX registers to turn timer1 clock back on is displayed here
            If (Cmdx(0) = 243 And Cmdx(1) = 243) Then
                ' The 243,243 cases are empty, so only the logging takes effect. This frame also
                ' enters the next 243 block, where value_ret = 243 matches no case.
                myval = Cmdx(2)
                Console.WriteLine(" Values value = " + Hex(Cmdx(2)))
                Select Case myval
                    Case 9

                    Case 10

                    Case 14

                    Case 13

                    Case 12

                    Case 11

                End Select

            End If

            ' A 243 frame acknowledges a stored setting, keyed by the second byte. During startup
            ' each slave's acknowledgement triggers the next download in a chain: slave 1 leads to
            ' SetUpMaster, slaves 2-4 lead to sort_the_Downloads(1..3), and 53 ends startup.
            If (Cmdx(0) = 243) Then
                value_ret = Cmdx(1)

                Select Case value_ret

                    Case 64
                        ToolStripStatusLabel1.Text = "All EEProm Settings Saved"
                    Case 49

                        Console.WriteLine("slave 1 setup ")
                        ' Clearing slave1 stops catchup_timer_Tick from resending sort_one. setx1
                        ' is cleared with it.
                        slave1 = False
                        setx1 = False
                        If (startup = True) Then SetUpMaster()
                        ToolStripStatusLabel1.Text = "Slave 1 is Setup"

                    Case 50

                        Console.WriteLine("slave 2 setup ")
                        slave2 = False
                        setx2 = False
                        If (startup = True) Then
                            this_trig = 1
                            sort_the_Downloads(this_trig)
                        End If
                        ToolStripStatusLabel1.Text = "Slave 2 is Setup"

                    Case 51
                        Console.WriteLine("slave 3 setup")
                        slave3 = False
                        setx3 = False
                        If (startup = True) Then
                            this_trig = 2
                            sort_the_Downloads(this_trig)
                        End If
                        ToolStripStatusLabel1.Text = "Slave 3 is Setup"
                    Case 52
                        Console.WriteLine("slave 4 setup")
                        slave4 = False
                        setx4 = False
                        If (startup = True) Then
                            this_trig = 3
                            sort_the_Downloads(this_trig)
                        End If
                        ToolStripStatusLabel1.Text = "Slave 4 is Setup"

                    Case 53
                        Console.WriteLine("master all set up")
                        master1 = False
                        ' The master acknowledgement (53) is the only case here that ends the
                        ' startup sequence.
                        If (startup = True) Then startup = False
                        ToolStripStatusLabel1.Text = "Box Fully Setup"
                        ' Master_form is only touched when MASTERFORM is set.
                        If MASTERFORM Then Master_form.Label10.Text = " *** New Settings Received ***"

                    Case 162

                        ToolStripStatusLabel1.Text = " Interface Confirms EE Erased"

                    Case 55


                    Case 56


                End Select

            End If

            ' The AutoSetup acknowledgements (244) clear the same pending flags as the 243 frames
            ' but start no download chain. Both branches of case 53 show the same text; only
            ' startup differs.
            If (Cmdx(0) = 244) Then
                value_ret = Cmdx(1)
                Select Case value_ret

                    Case 49
                        slave1 = False
                        setx1 = False
                        ToolStripStatusLabel1.Text = " AutoSetup Slave Channel 1 "

                    Case 50
                        slave2 = False
                        setx2 = False
                        ToolStripStatusLabel1.Text = " AutoSetup Slave Channel 2 "

                    Case 51
                        slave3 = False
                        setx3 = False
                        ToolStripStatusLabel1.Text = " AutoSetup Slave Channe 3   "

                    Case 52
                        slave4 = False
                        setx4 = False
                        ToolStripStatusLabel1.Text = " AutoSetup Slave Channel 4 "


                    Case 53

                        master1 = False
                        If (startup = True) Then
                            startup = False
                            ToolStripStatusLabel1.Text = " AutoSetup Master Channel , System fully setup  "
                        Else
                            ToolStripStatusLabel1.Text = " AutoSetup Master Channel , System fully setup  "
                        End If
                End Select
            End If
            '****************************************************************************************************
            ' Box and setup version numbers - FOX
            If (Cmdx(0) = 169 And Cmdx(1) = 169) Then
                ' The 169 frame gives the box version in byte 2 and the stored setup number in
                ' byte 3.
                box_version = Cmdx(2)
                EE_Version = Cmdx(3)
                Dim set_text As String
                ' A setup number of 255 is shown as set 0.
                If EE_Version = 255 Then
                    set_text = "0"
                Else
                    set_text = CStr(EE_Version)
                End If
                ' Chr(45) is the hyphen, so the label reads "SmarT-Trigger4 Box Ver 4:...".
                Version_label.Text = "SmarT" + Chr(45) + "Trigger4 Box Ver 4:" + box_version.ToString + " (set" + set_text + ")"

                ' need_version is a one-shot flag. Only the first 169 reply after it is set calls
                ' are_you_there(100).
                If need_version Then
                    need_version = False
                    are_you_there(100)
                End If

                ' When the PC's this_setup matches the box, AutoSetup is started. Otherwise the
                ' downloads begin at channel 4. Neither happens while booting_up is True.
                If this_setup = EE_Version Then
                    ToolStripStatusLabel1.Text = "PC has same the Setup as the current Box Setup Number " + CStr(EE_Version)

                    If booting_up = False Then
                        Start_AutoSetup()
                    End If


                Else


                    If booting_up = False Then
                        are_you_there(80)
                        this_trig = 4
                        sort_the_Downloads(this_trig)
                    End If


                End If

            End If

            '****************************************************************************

            'Single command byte - FOX

            If (Cmdx(1) = 127) Then
                ' Any frame whose second byte is the 127 terminator is a one-byte command and goes
                ' to sort_single. This test runs after all the two-byte codes.
                sort_single(Cmdx(0))
            End If
            '****************************************************************************

        Catch ex As Exception
            'it failed
            Console.WriteLine("sort_commands_input failed: " & ex.Message)
        End Try

        ' This line is after End Try, and the Catch swallows the exception, so busy_sorting is
        ' reset after any failure or Exit Try.
        busy_sorting = False

    End Sub
    Private Sub COMPort_Disposed(sender As Object, e As System.EventArgs)
    End Sub

    Private Sub catchup_timer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs)


        ' On each tick, every channel whose pending flag is still set gets its stored packet
        ' resent. Several packets can go out in one tick. The flags are only cleared by the
        ' acknowledgement handling in sort_commands_input.
        Dim pinged As Boolean = False

        If slave1 Then
            pinged = True
            outers = sort_one
            ' If the port is closed nothing is written, and the flag stays set, so the packet is
            ' tried again on the next tick.
            If Comm12.PortOpen Then n = Comm12.writeBytes(outers)

        End If

        If slave2 Then
            pinged = True
            outers = sort_two
            If Comm12.PortOpen Then n = Comm12.writeBytes(outers)

        End If

        If slave3 Then
            pinged = True
            outers = sort_three
            If Comm12.PortOpen Then n = Comm12.writeBytes(outers)

        End If

        If slave4 Then
            outers = sort_four
            pinged = True
            If Comm12.PortOpen Then n = Comm12.writeBytes(outers)
        End If

        If master1 Then

            pinged = True
            outers = sort_master1
            If Comm12.PortOpen Then n = Comm12.writeBytes(outers)

        End If

        If master2 Then

            pinged = True
            outers = sort_master2
            If Comm12.PortOpen Then n = Comm12.writeBytes(outers)

        End If
    End Sub


    Private Sub ms_Label2_Click(sender As System.Object, e As System.EventArgs) Handles ms_Label2.Click

    End Sub
    Private Sub trig4_event_TextChanged_1(sender As System.Object, e As System.EventArgs) Handles trig4_event.TextChanged

        ' Only the text "R" triggers sort_trig4ip. An empty text, such as after clearing, is
        ' ignored.
        If (trig4_event.Text = "") Then Exit Sub
        If (trig4_event.Text = "R") Then
            sort_trig4ip()

            Exit Sub

        End If

    End Sub
    Private Sub serial_port_text_TextChanged_1(sender As System.Object, e As System.EventArgs) Handles serial_port_text.TextChanged

        ' Runs when serial_port_text changes to any non-empty text. It splits
        ' RXArray[0..total_bytes] into up to four frames, each ending in 127, in Buffer1-Buffer4.
        If (serial_port_text.Text = "") Then Exit Sub
        Dim buf_checker As Integer = 0
        Dim count As Integer = 0
        Dim k As Integer
        Dim m As Integer
        ' Logs the raw bytes as hexadecimal, separated by dashes.
        For k = 0 To total_bytes - 1
            Console.Write("-" + Hex(RXArray(k)))
        Next
        Console.WriteLine("-")

        ' This copy includes the terminator. buf_checker becomes 1 only if a 127 is found.
        For k = 0 To total_bytes
            Buffer1(k) = RXArray(k)
            If (Buffer1(k) = 127) Then
                buf_checker = 1
                Exit For
            End If


        Next
        ' The count includes the terminator. For RXArray [188,188,49,50,127,175,175,127], the
        ' terminator is at k=4, so buf1_count=5, and frame 2 starts at index 5.
        buf1_count = k + 1
        Console.WriteLine("Buf1 " & buf1_count)
        k += 1 'move on from the end character

        'move on to the next buffer
        If (buf_checker > 0) Then


            ' Frame 2 is copied from just after frame 1's terminator. For the example above,
            ' Buffer2 is [175,175,127], buf2_count=3 and buf_checker becomes 2.
            count = 0

            For m = k To total_bytes
                Buffer2(count) = RXArray(m)
                If (Buffer2(count) = 127) Then
                    buf_checker = 2
                    Exit For
                End If
                count += 1
            Next
            buf2_count = count + 1
            Console.WriteLine("Buf2 " & buf2_count)
            m += 1
        End If

        ' Each later frame is copied only if the one before it was terminated. The index moves
        ' past that frame's 127 each time.
        If (buf_checker > 1) Then
            count = 0
            For k = m To total_bytes
                Buffer3(count) = RXArray(k)
                If (Buffer3(count) = 127) Then
                    buf_checker = 3
                    Exit For
                End If
                count += 1


            Next
            buf3_count = count + 1
            Console.WriteLine("Buf3 " & buf3_count)
            k += 1
        End If

        If (buf_checker > 2) Then
            count = 0
            For m = k To total_bytes
                Buffer4(count) = RXArray(m)

                If (Buffer4(count) = 127) Then
                    buf_checker = 3
                    Exit For
                End If
                count += 1

            Next
            buf4_count = count + 1
            Console.WriteLine("Buf4 " & buf4_count)
        End If

        ' total_bytes is reset before any frame is processed, so whatever fills RXArray next
        ' starts from zero.
        total_bytes = 0

        Console.WriteLine("going to do buf 1")

        ' Frame 1 is always processed. Frames 2-4 are processed once buf_checker shows the frame
        ' before them ended in 127, so a frame whose own terminator was not found can still be
        ' passed on.
        Process_inputs1(buf1_count)


        If buf_checker > 0 Then
            Process_inputs2(buf2_count)

        End If

        If buf_checker > 1 Then
            Process_inputs3(buf3_count)

        End If

        If buf_checker > 2 Then
            Process_inputs4(buf4_count)

        End If

    End Sub

    Private Sub blocking_time_Click(sender As System.Object, e As System.EventArgs) Handles blocking_time.Click
        Dim value As String
        value = InputBox("Eter the new pre trigger inhibit value", "set the value of BLOCK PERIOD mSec", Format(BlockTime, ""))


        ' Val turns non-numeric or empty input into 0, and the check below then ignores it.
        ' Cancelling the InputBox ends up the same way.
        Dim fixval As Integer = Val(value)
        If (fixval > 0) Then
            ' Values above 1999 are set to 1950, so an entry of 2500 is sent as 1950.
            If fixval > 1999 Then fixval = 1950
            blocking_time.Text = ""
            blocking_time.Text = Format(fixval, "")

            BlockTime = fixval

            ' The high and low bytes sent are read from High_Num and Low_Num after SortInteger
            ' runs.
            SortInteger(fixval)


            BlockHi = High_Num
            BlockLo = Low_Num
            ' Packet layout: 240, a count of the bytes that follow (5 here: 186, hi, lo, filter,
            ' 10), then 10 at the end. Every packet built in this file follows this count rule.
            ReDim outers(6)
            outers(0) = 240
            outers(1) = 5
            outers(2) = 186
            outers(3) = BlockHi
            outers(4) = BlockLo
            ' The current trigger_filter is sent with the block time, because both settings travel
            ' in the same packet.
            outers(5) = trigger_filter
            outers(6) = 10


            If (Comm12.PortOpen) Then
                n = Comm12.writeBytes(outers)
                ToolStripStatusLabel1.Text = " Block Time Value Sent to Master Channel"
            End If
        End If

    End Sub

    Private Sub event_label_Click_1(sender As System.Object, e As System.EventArgs) Handles event_label.Click
        If (event_label.Text = "") Then Exit Sub
        event_label.Text = ""
        extra_time_label.Text = ""
    End Sub

    Private Sub extra_time_label_Click(sender As System.Object, e As System.EventArgs) Handles extra_time_label.Click
        If (extra_time_label.Text = "") Then Exit Sub
        extra_time_label.ForeColor = Color.Black
        event_label.Text = ""
        extra_time_label.Text = ""

    End Sub

    Private Sub Label4_Click(sender As System.Object, e As System.EventArgs) Handles Label4.Click
        Dim value As String
        value = InputBox("Eter the new external trigger filter value", "set the value of external trigger filter", Str(trigger_filter + 1))


        ' The user enters a value from 1 to 7, stored as 0-6. For example, 3 is stored as 2, 0 or
        ' text is stored as 0, and 9 is stored as 6.
        If (Val(value) < 1) Then
            trigger_filter = 0
        ElseIf (Val(value) > 7) Then
            trigger_filter = 6
        Else
            trigger_filter = Val(value) - 1
        End If
        If trigger_filter > 6 Then trigger_filter = 6


        Label4.Text = Str(trigger_filter + 1)

        ' The same packet is used as for the block time, so the last BlockHi/BlockLo are sent
        ' again with the new filter.
        ReDim outers(6)
        outers(0) = 240
        outers(1) = 5
        outers(2) = 186
        outers(3) = BlockHi
        outers(4) = BlockLo
        outers(5) = trigger_filter
        outers(6) = 10


        If (Comm12.PortOpen) Then
            n = Comm12.writeBytes(outers)
            ToolStripStatusLabel1.Text = " Trigger Filter Value Sent to Master Channel"
        End If

    End Sub

    Private Sub Label4_TextChanged(sender As System.Object, e As System.EventArgs) Handles Label4.TextChanged
        If shooting = False Then Exit Sub
        ' Str puts a leading space before positive numbers, and Val ignores it, so " 3" gives
        ' "Triggers". The label only changes while shooting.
        If Val(Label4.Text) > 1 Then
            gerslabel.Text = "Triggers"
        Else
            gerslabel.Text = "Trigger"
        End If
    End Sub


    Private Sub event_label_TextChanged(sender As System.Object, e As System.EventArgs) Handles event_label.TextChanged
        Dim error_calcualtor As Double
        Dim shot_interval As Double

        Dim ci = New System.Globalization.CultureInfo("en-US", False)
        Dim nfi As System.Globalization.NumberFormatInfo = ci.NumberFormat
        Dim addval As Double


        ' Works out the vessel speed from the event value, only while shooting and only for a
        ' non-zero value.
        If shooting = False Then Exit Sub
        If (Val(event_label.Text) = 0) Then Exit Sub

        error_calcualtor = Val(event_label.Text)
        Select Case (Shot_point_interval)
            Case 0

                ' The numerator depends on Shot_point_interval (0, 1, 2). Any other value leaves
                ' shot_interval at 0. For example, event 1000 with interval 0 gives 3.125 m/s.
                shot_interval = 3125 / error_calcualtor

            Case 1
                shot_interval = 6250 / error_calcualtor

            Case 2

                shot_interval = 12500 / error_calcualtor

        End Select

        ' Dividing m/s by 0.514444 converts it to knots. For example, 3.125 m/s is about 6.07 kts.
        addval = shot_interval / 0.514444
        nfi.NumberDecimalDigits = 3
        ' Speeds above 10 kts are not shown. For example, event 250 with interval 0 gives 12.5
        ' m/s, about 24.3 kts, so the status text stays as it was.
        If addval > 10 Then
            Exit Sub
        End If
        ' The trigger count is zero-padded to six digits, so 42 is shown as "000042". The speeds
        ' are shown in the F format with three decimals, using en-US number formatting.
        mystring = trigger_count.ToString.PadLeft(6, "0"c)

        ToolStripStatusLabel1.Text = "External trigger " + mystring + " calculated Vessel Speed as " + addval.ToString("F", nfi) + " kts    or .. " + shot_interval.ToString("F", nfi) + " m/sec"

    End Sub

    Private Sub Button1_Click_1(sender As System.Object, e As System.EventArgs)
        ' The entered number is set as the shared this_trig and passed to sort_the_Downloads. Text
        ' that is not a number becomes 0.
        Dim fixval As Integer = Val(InputBox("enter trig", "", ""))
        this_trig = fixval
        sort_the_Downloads(this_trig)

    End Sub

    Private Sub Button2_Click(sender As System.Object, e As System.EventArgs)
        ' Sends a three-byte command: 134 followed by 131. Button3 and Button4 send the same frame
        ' with 130 and 129.
        ReDim outers(4)

        outers(0) = 240
        outers(1) = 3
        outers(2) = 134
        outers(3) = 131
        outers(4) = 10
        If (Comm12.PortOpen) Then n = Comm12.writeBytes(outers)

    End Sub

    Private Sub Button3_Click(sender As System.Object, e As System.EventArgs)
        ReDim outers(4)

        outers(0) = 240
        outers(1) = 3
        outers(2) = 134
        outers(3) = 130
        outers(4) = 10
        If (Comm12.PortOpen) Then n = Comm12.writeBytes(outers)

    End Sub

    Private Sub Button4_Click(sender As System.Object, e As System.EventArgs)
        ReDim outers(4)

        outers(0) = 240
        outers(1) = 3
        outers(2) = 134
        outers(3) = 129
        outers(4) = 10
        If (Comm12.PortOpen) Then n = Comm12.writeBytes(outers)

    End Sub

    Private Sub Delay2_DWN_Click(sender As System.Object, e As System.EventArgs) Handles Delay2_DWN.Click

    End Sub

    Private Sub Delay2_UP_Click(sender As System.Object, e As System.EventArgs) Handles Delay2_UP.Click


    End Sub

    Private Sub focus_unit4_Click(sender As System.Object, e As System.EventArgs) Handles focus_unit4.Click
        ' A channel set to "Ext", or one marked in sonar_use, opens nothing. Otherwise the shared
        ' this_trig is set to the channel before FixedFire is shown.
        If IntExt_OnOff4.Text = "Ext" Then Exit Sub
        If sonar_use(4) Then Exit Sub
        this_trig = 4

        FixedFire.Show()

    End Sub

    Private Sub focus_unit3_Click(sender As System.Object, e As System.EventArgs) Handles focus_unit3.Click
        If IntExt_OnOff3.Text = "Ext" Then Exit Sub
        If sonar_use(3) Then Exit Sub
        this_trig = 3
        FixedFire.Show()

    End Sub

    Private Sub focus_unit2_Click(sender As System.Object, e As System.EventArgs) Handles focus_unit2.Click
        If IntExt_OnOff2.Text = "Ext" Then Exit Sub
        If sonar_use(2) Then Exit Sub
        this_trig = 2
        FixedFire.Show()

    End Sub

    Private Sub focus_unit1_Click(sender As System.Object, e As System.EventArgs) Handles focus_unit1.Click
        If IntExt_OnOff1.Text = "Ext" Then Exit Sub
        If sonar_use(1) Then Exit Sub
        this_trig = 1
        FixedFire.Show()

    End Sub

    Private Sub Delay4_UP_Click(sender As System.Object, e As System.EventArgs) Handles Delay4_UP.Click

    End Sub

    Private Sub Delay4_UP_MouseLeave(sender As Object, e As System.EventArgs) Handles Delay4_UP.MouseLeave

    End Sub

    Private Sub Delay2_UP_MouseWheel(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles Delay2_UP.MouseWheel

    End Sub

    Private Sub IntExt_OnOff2_MouseUp(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles IntExt_OnOff2.MouseUp


    End Sub

    Private Sub ms_Label4_Click(sender As System.Object, e As System.EventArgs) Handles ms_Label4.Click

    End Sub

    Private Sub ms_Label3_Click(sender As System.Object, e As System.EventArgs) Handles ms_Label3.Click

    End Sub

    Private Sub ms_Label1_Click(sender As System.Object, e As System.EventArgs) Handles ms_Label1.Click

    End Sub

    Private Sub shooting_panel_Paint(sender As System.Object, e As System.Windows.Forms.PaintEventArgs) Handles shooting_panel.Paint

    End Sub

    Private Sub ToolStripMenuItem2_Click(sender As System.Object, e As System.EventArgs)

    End Sub
End Class
