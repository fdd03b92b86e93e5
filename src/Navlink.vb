''' <summary>
''' Sets up and starts a serial navigation link on Trig4_form.Comm2. The port, port settings, field
''' separator, field position, speed scale and update count are loaded from the "NavLink" settings
''' on the form's first activation, and save_nav_link writes them back. Module-level variables such
''' as NavPort, NaVSpacer, NavPosn, Nav_SpeedScale and Nav_Updatetrigger carry these choices to the
''' rest of the program. The first_in flag is set in Load and cleared during the first Activated
''' pass; until then, the selection handlers ignore changes made while the combos are filled and
''' restored. start_link opens Comm2, shows the speed display on Trig4_form and saves the settings,
''' close_button saves and closes, and Button2 turns the link off and closes.
''' </summary>
Public Class Navlink
    ''' <summary>
    ''' True from Load until the first Activated pass loads the settings, so that selection handlers
    ''' fired by that loading return early.
    ''' </summary>
    Dim first_in As Boolean
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim portname As String
        COMPortsBox2.Items.Clear()
        ' total_ports is module-level and is recounted from zero on each scan.
        total_ports = 0
        For Each portname In My.Computer.Ports.SerialPortNames
            COMPortsBox2.Items.Add(portname)
            total_ports = total_ports + 1
        Next
        ' Format with an empty pattern gives the plain count, e.g. 2 becomes "2   Ports Found ".
        ' start_link reads this label back with Val, which takes only the leading number, so the
        ' count must stay first.
        num_portslabel2.Text = Format(total_ports, "") & "   Ports Found "
    End Sub

    Private Sub Navlink_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        Dim portname As String
        Dim spacer_setting As Integer
        ' Settings are read only once per form instance, not on every activation.
        If first_in = True Then
            topic = "NavLink"
            key = "LinkPort"
            ' Val of a missing or non-numeric setting yields 0.
            NavPort = Val(Get_Settings(topic, key))
            port_number_label.Text = Str(NavPort)
            Trig4_form.Comm2.CommPort = NavPort


            key = "PortSet"
            mystr = Get_Settings(topic, key)
            Navbaud = mystr
            ' The stored string, e.g. "9600,n,8,1", is applied to Comm2 unchanged.
            Trig4_form.Comm2.Settings = Navbaud
            portsettings.Text = Trig4_form.Comm2.Settings
            '***** Scale
            Combo_SpeedScale.Items.Clear()
            Combo_SpeedScale.Items.Add("KNOTS")
            Combo_SpeedScale.Items.Add("M/SEC")

            key = "SpeedScale"
            Nav_SpeedScale = Val(Get_Settings(topic, key))
            ' Index 0 is KNOTS and 1 is M/SEC, so the stored value must be 0 or 1 for this
            ' assignment to succeed.
            Combo_SpeedScale.SelectedIndex = Nav_SpeedScale

            separator_combo.Items.Clear()
            separator_combo.Items.Add("COMMA")
            separator_combo.Items.Add("SPACE")
            separator_combo.Items.Add("TAB")

            key = "Spacer"
            mystr = Get_Settings(topic, key)
            spacer_setting = Val(mystr)
            ' Maps 0, 1 and 2 to comma, space and tab, the order of separator_combo. Any other
            ' value leaves NaVSpacer as it was. The mapping is done here because the separator
            ' handler returns early while first_in is True.
            If spacer_setting = 0 Then
                NaVSpacer = ","
            End If
            If spacer_setting = 1 Then
                NaVSpacer = " "
            End If
            If spacer_setting = 2 Then
                NaVSpacer = Convert.ToChar(9)
            End If
            separator_combo.SelectedIndex = Val(mystr)

            key = "StrPosn"
            mystr = Get_Settings(topic, key)
            NavPosn = Val(mystr)
            ' Shows the stored text itself, not the parsed number.
            str_posn.Text = mystr

            key = "UpdateTrg"
            mystr = Get_Settings(topic, key)
            Nav_Updatetrigger = Val(mystr)
            update_count.Text = Str(Nav_Updatetrigger)
            ' Cleared before the port list is rebuilt, so later COMPortsBox2 selections update
            ' NavPort.
            first_in = False

            COMPortsBox2.Items.Clear()
            total_ports = 0
            For Each portname In My.Computer.Ports.SerialPortNames
                COMPortsBox2.Items.Add(portname)

                total_ports = total_ports + 1

            Next
            num_portslabel2.Text = Format(total_ports, "") & "   Ports Found "
            ' Only a count of exactly one triggers the warning. With zero ports found, start_link
            ' still refuses to start because it requires more than one.
            If total_ports = 1 Then
                MsgBox("Nav link needs a second com port to be fitted")
            End If

        End If
        ' The menu item is enabled by a successful start_link, so it indicates that the link is
        ' running and its input labels should show.
        If Trig4_form.RunStopNavLinkToolStripMenuItem.Enabled = True Then
            input_label1.Visible = True
            input_label2.Visible = True
            input_label3.Visible = True
            input_label4.Visible = True
        End If

        ' Marks the form as open. FormClosing clears it.
        Nav_link_form = True

    End Sub

    Private Sub Navlink_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing

        Nav_link_form = False
    End Sub

    Private Sub Navlink_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        first_in = True

    End Sub

    Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub portsettings_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles portsettings.Click
        Dim comr2 As String
        comr2 = InputBox("Just Edit the Baud Rate for the nav link port " & vbLf & _
        "n,8,1 = No parity 8 data bits 1 stop bit is assumed" & vbLf & _
        "Be Careful not to put any spaces before or after baud rate", _
        "Change Navlink port settings ", Trig4_form.Comm2.Settings)
        ' A cancelled or empty box gives 0 and changes nothing. Val reads only the leading number,
        ' so "4800,n,8,1" passes as 4800 and the whole string is applied.
        If Val(comr2) <= 0 Then Exit Sub
        Dim comstring As String
        ' Only leading spaces are removed. Trailing spaces are passed on to Settings.
        comstring = LTrim(comr2)
        Trig4_form.Comm2.Settings = comstring
        portsettings.Text = Trig4_form.Comm2.Settings

    End Sub

    Private Sub Label5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub str_posn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles str_posn.Click

        resultmbox = Val(InputBox("Enter the positon of the Speed value within the nav link string", "Set String Position for Speed Value"))
        ' Zero, negative or non-numeric entries are ignored.
        If resultmbox > 0 Then
            str_posn.Text = Str(resultmbox)
            NavPosn = resultmbox
        End If
    End Sub

    Private Sub Label6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles input_label2.Click

    End Sub

    Private Sub close_button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles close_button.Click
        save_nav_link()
        Me.Close()

    End Sub
    ''' <summary>
    ''' Keeps every digit in order and parses the result, e.g. "COM12" gives 12. A name with no
    ''' digits leaves an empty string, which Long.Parse rejects with a FormatException.
    ''' </summary>
    Private Function GetNumberFromStringUsingSBx(ByVal theString As String) As Long
        ' uses StringBuilder only
        Dim digits As New System.Text.StringBuilder(theString.Length)
        For Each c As Char In theString
            If Char.IsDigit(c) Then
                digits.Append(c)

            End If
        Next
        Return Long.Parse(digits.ToString())

    End Function

    Private Sub start_link_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles start_link.Click
        Dim port_error As Boolean
        ' Refuses to reconfigure a port that is already open.
        If Trig4_form.Comm2.PortOpen = True Then
            MsgBox("Link is Already open and running on Comport " & Str(Trig4_form.Comm2.CommPort), MsgBoxStyle.Critical, "Nav LINK is RUNNING NOW")
            Exit Sub

        End If
        ' Requires at least two ports in the count shown by num_portslabel2.
        If Val(num_portslabel2.Text) <= 1 Then
            Navlink_Available = False
            Exit Sub
        End If

        NavPort = Val(port_number_label.Text)
        ' The nav link may not share the trigger port.
        If (NavPort = Trig_port) Then ' can this happen
            Exit Sub ' do nothing more
        End If
        ' open navlink port if set up

        If Trig4_form.Comm2.PortOpen = True Then
            Trig4_form.Comm2.PortOpen = False
        End If
        Trig4_form.Comm2.CommPort = NavPort
        Trig4_form.Comm2.EOFEnable = True
        ' Carriage return (13) is set as the end-of-input character, and a receive threshold of 1
        ' reacts to each arriving character.
        Trig4_form.Comm2.EOFChar = 13
        Trig4_form.Comm2.RThreshold = 1
        Trig4_form.Comm2.InputLen = 0
        Trig4_form.Comm2.RxTimeout = 0
        Trig4_form.Comm2.TxTimeout = 0
        Try
            Trig4_form.Comm2.PortOpen = True
            ' The input buffer and both strings are emptied right after opening, so leftover data
            ' is not parsed as a new reading.
            Trig4_form.Comm2.InBufferCount = 0
            Trig4_form.output_string = ""
            input_string = ""
        Catch ex As Exception
            port_error = True
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Problem With selected Nav Link Com Port")
        End Try
        ' On failure, the display stays hidden and nothing is saved or flagged as running.
        If port_error = True Then
            Exit Sub
        End If

        input_label1.Visible = True
        input_label2.Visible = True
        input_label3.Visible = True
        input_label4.Visible = True
        Trig4_form.speed_label.Visible = True
        ' The speed heading follows the scale chosen at start. Changing the combo later does not
        ' relabel it until the next start.
        If Nav_SpeedScale = 0 Then
            Trig4_form.speed_label.Text = "Speed Kts"
        End If
        If Nav_SpeedScale = 1 Then
            Trig4_form.speed_label.Text = "Speed m/s"
        End If
        Trig4_form.Nav_Ships_Speed.Visible = True


        ' Saves the settings before NavLnk and Navlink_Available are set, so only a successful
        ' open stores them as running settings.
        save_nav_link()
        NavLnk = True
        Navlink_Available = True
        Trig4_form.RunStopNavLinkToolStripMenuItem.Enabled = True

    End Sub
    ''' <summary>
    ''' Writes every setting under the "NavLink" topic and refreshes the shared variables from the
    ''' controls along the way. A port of 0 is stored as 1.
    ''' </summary>
    Private Sub save_nav_link()

        topic = "NavLink"
        key = "LinkPort"
        NavPort = Val(port_number_label.Text)
        If NavPort = 0 Then
            NavPort = 1
        End If
        mystr = Str(NavPort)
        Call Put_Settings(topic, key, mystr)

        key = "PortSet"
        mystr = Trig4_form.Comm2.Settings
        Call Put_Settings(topic, key, mystr)
        key = "Spacer"
        ' Str puts a leading space before non-negative numbers, e.g. " 2". Val strips it when the
        ' value is reloaded.
        mystr = Str(separator_combo.SelectedIndex)
        Call Put_Settings(topic, key, mystr)

        key = "StrPosn"
        ' Stores the label text as shown rather than NavPosn.
        mystr = str_posn.Text
        Call Put_Settings(topic, key, mystr)

        key = "SpeedScale"
        Nav_SpeedScale = Combo_SpeedScale.SelectedIndex
        mystr = Str(Nav_SpeedScale)
        Call Put_Settings(topic, key, mystr)

        key = "UpdateTrg"
        Nav_Updatetrigger = Val(update_count.Text)
        mystr = Str(Nav_Updatetrigger)
        Call Put_Settings(topic, key, mystr)

    End Sub

    Private Sub COMPortsBox2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles COMPortsBox2.SelectedIndexChanged
        ' Ignored while the first activation is still restoring controls.
        If first_in Then Exit Sub
        ' The selected name's digits become the port number, e.g. "COM3" gives 3.
        NavPort = GetNumberFromStringUsingSBx(COMPortsBox2.Text)
        port_number_label.Text = Str(NavPort)
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' Unlike close_button, this path does not save the settings.
        Turn_off_navlink()
        Me.Close()


    End Sub

    Private Sub ComboTerminator_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub Combo_SpeedScale_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Combo_SpeedScale.SelectedIndexChanged

    End Sub

    Private Sub separator_combo_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles separator_combo.SelectedIndexChanged
        If first_in Then Exit Sub
        ' Same order as the items: comma, space, tab.
        NaVSpacer = Choose(separator_combo.SelectedIndex + 1, ",", " ", Convert.ToChar(9))
    End Sub

    Private Sub Combo_SpeedScale_SelectedValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Combo_SpeedScale.SelectedValueChanged
        If first_in Then Exit Sub
        ' Updates the scale at once. The on-screen heading only changes on the next start.
        Nav_SpeedScale = Combo_SpeedScale.SelectedIndex

    End Sub

    Private Sub update_count_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles update_count.Click
        resultmbox = Val(InputBox("Enter the update count for the Navlink" & vbLf & _
                                  "How many strings received before update occurs", "Set Update interval for Speed Value"))
        ' Only positive counts are accepted. The label is updated first, and the trigger is then
        ' parsed back from it.
        If resultmbox > 0 Then
            update_count.Text = Str(resultmbox)
            Nav_Updatetrigger = Val(update_count.Text)
        End If
    End Sub
End Class
