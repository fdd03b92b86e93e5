' On the form's first activation, the code loads the trigger set-up and fills the four channel
' rows from the shared per-unit arrays (unit_stat, unit_Timer1, unit_Stdby, unit_pdelay,
' unit_ident, sonar_use, Unit_Opmode1). It then opens the serial control Comm12 and calls
' are_you_there. The firstload flag makes that work happen once, so later activations do nothing.
' When the form closes, both serial controls are closed and save_trigger is called. save_timers
' writes only the channel held in this_trig, which activation sets to 1. ClosePort1 closes only
' Comm12, and GetNumberFromStringUsingSB pulls the digits out of a string.
Imports Microsoft.VisualBasic.PowerPacks
Imports System.Runtime.InteropServices
Imports System.Drawing.Graphics
Partial Public Class Trig4_form
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Only the channel selected by this_trig is written, so the other three channels' records are
    ''' left as they were.
    ''' </summary>
    Private Sub save_timers()
        Console.WriteLine("save timers")
        ' The channel's record goes under the current set-up, all fifteen fields, as
        ' save_this_unit writes it.
        save_this_unit(this_trig)

    End Sub

    Private Sub logo_Panel_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles logo_Panel.Paint

    End Sub

    Private Sub Trig4_form_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated

        ' Activated fires each time the form regains focus, so firstload is cleared before
        ' anything else. Without that, the set-up would be reloaded and the port reopened on every
        ' return to the form.
        If firstload = True Then
            firstload = False

            box_version = 0
            Version_label.Text = "SmarT-Trigger4 Win7 Ver ??"

            conteryq = 1

            ' Any value other than "The Company" counts as no saved set-up. make_ini runs before
            ' Get_trigger_Setup so that the load which follows finds a set-up to read.
            Dim loadres As String = Get_Settings("General", "Company")
            If loadres <> "The Company" Then
                message(1) = "No Trigger Set-up Detected"
                message(2) = "System will load a Default Set-up"
                message(3) = "To Your windows Registry"
                ' Style 64 is the information icon, and the three message lines are joined with
                ' vbLf.
                MsgBox(message(1) + vbLf + message(2) + vbLf + message(3), 64)
                make_ini()
                Get_trigger_Setup()

            Else
                Get_trigger_Setup()

            End If
            ' These delay texts are assigned again below, together with their colour, once the run
            ' and standby states are known.
            Delay_Value1.Text = Format(unit_pdelay(1))
            Delay_Value2.Text = Format(unit_pdelay(2))
            Delay_Value3.Text = Format(unit_pdelay(3))
            Delay_Value4.Text = Format(unit_pdelay(4))


            ' The status bits are tested in a fixed order and later tests overwrite earlier ones:
            ' RUN_STOP sets Run or Stop, STDBY overrides with StdBy, EXT_INT overrides the time
            ' text with Ext.
            If unit_stat(1) And RUN_STOP Then              ' io go
                ' And with a bit mask gives a nonzero value when the bit is set, and If treats
                ' that as True. A clear bit falls through to Stop in red.
                go_stopGo1.Text = "Run"
                time_value1.Text = Format(unit_Timer1(1))
                time_value1.ForeColor = Color.LimeGreen
            Else
                go_stopGo1.Text = "Stop"             'io go
                time_value1.Text = Format(unit_Timer1(1))
                time_value1.ForeColor = Color.Red
            End If

            If unit_stat(2) And RUN_STOP Then              ' io go
                go_stopGo2.Text = "Run"
                time_value2.Text = Format(unit_Timer1(2))
                time_value2.ForeColor = Color.LimeGreen
            Else
                go_stopGo2.Text = "Stop"             'io go
                time_value2.Text = Format(unit_Timer1(2))
                time_value2.ForeColor = Color.Red
            End If

            If unit_stat(3) And RUN_STOP Then              ' io go
                go_stopGo3.Text = "Run"
                time_value3.Text = Format(unit_Timer1(3))
                time_value3.ForeColor = Color.LimeGreen
            Else
                go_stopGo3.Text = "Stop"             'io go
                time_value3.Text = Format(unit_Timer1(3))
                time_value3.ForeColor = Color.Red
            End If

            If unit_stat(4) And RUN_STOP Then              ' io go
                go_stopGo4.Text = "Run"
                time_value4.Text = Format(unit_Timer1(4))
                time_value4.ForeColor = Color.LimeGreen
            Else
                go_stopGo4.Text = "Stop"             'io go
                time_value4.Text = Format(unit_Timer1(4))
                time_value4.ForeColor = Color.Red
            End If
            If unit_stat(1) And STDBY Then
                go_stopGo1.Text = "StdBy"
                ' A standby channel shows unit_Stdby times 1000 plus its timer: unit_Stdby 2 and
                ' unit_Timer1 150 display as 2150, in yellow.
                time_value1.Text = Format(unit_Stdby(1) * 1000 + unit_Timer1(1))
                time_value1.ForeColor = Color.Yellow
            End If
            Delay_Value1.Text = Format(unit_pdelay(1))
            ' The delay takes the time label's colour at this point, after Run/Stop and StdBy are
            ' settled but before the Ext check. An Ext channel's delay therefore keeps its green,
            ' red or yellow rather than the Ext red.
            Delay_Value1.ForeColor = time_value1.ForeColor

            If unit_stat(2) And STDBY Then
                go_stopGo2.Text = "StdBy"
                time_value2.Text = Format(unit_Stdby(2) * 1000 + unit_Timer1(2))
                time_value2.ForeColor = Color.Yellow
            End If
            Delay_Value2.Text = Format(unit_pdelay(2))
            Delay_Value2.ForeColor = time_value2.ForeColor

            If unit_stat(3) And STDBY Then
                go_stopGo3.Text = "StdBy"
                time_value3.Text = Format(unit_Stdby(3) * 1000 + unit_Timer1(3))
                time_value3.ForeColor = Color.Yellow
            End If
            Delay_Value3.Text = Format(unit_pdelay(3))
            Delay_Value3.ForeColor = time_value3.ForeColor

            If unit_stat(4) And STDBY Then
                go_stopGo4.Text = "StdBy"
                time_value4.Text = Format(unit_Stdby(4) * 1000 + unit_Timer1(4))
                time_value4.ForeColor = Color.Yellow
            End If
            Delay_Value4.Text = Format(unit_pdelay(4))
            Delay_Value4.ForeColor = time_value4.ForeColor

            If unit_stat(1) And EXT_INT Then
                time_value1.Text = "Ext"
                time_value1.ForeColor = Color.Red
                IntExt_OnOff1.Text = "Ext"
                ' An Ext channel shows no internal time figure, so the ms unit label is hidden
                ' with it.
                ms_Label1.Visible = False            'ext
            Else                                    ' int
                ' For an internal channel the plain timer text is written again unless standby is
                ' set, so a standby figure such as 2150 survives. The colour is not touched here.
                If (unit_stat(1) And STDBY) = 0 Then time_value1.Text = Format(unit_Timer1(1))
                IntExt_OnOff1.Text = "Int"
                ' The ms label is made visible again for an internal channel, because it may have
                ' been hidden on an earlier pass.
                ms_Label1.Visible = True

            End If

            If unit_stat(2) And EXT_INT Then
                time_value2.Text = "Ext"
                time_value2.ForeColor = Color.Red
                IntExt_OnOff2.Text = "Ext"
                ms_Label2.Visible = False            'ext
            Else                                    ' int
                If (unit_stat(2) And STDBY) = 0 Then time_value2.Text = Format(unit_Timer1(2))
                IntExt_OnOff2.Text = "Int"
                ms_Label2.Visible = True
            End If

            If unit_stat(3) And EXT_INT Then
                time_value3.Text = "Ext"
                time_value3.ForeColor = Color.Red
                IntExt_OnOff3.Text = "Ext"
                ms_Label3.Visible = False            'ext
            Else                                    ' int
                If (unit_stat(3) And STDBY) = 0 Then time_value3.Text = Format(unit_Timer1(3))
                IntExt_OnOff3.Text = "Int"
                ms_Label3.Visible = True
            End If

            If unit_stat(4) And EXT_INT Then
                time_value4.Text = "Ext"
                time_value4.ForeColor = Color.Red
                IntExt_OnOff4.Text = "Ext"
                ms_Label4.Visible = False            'ext
            Else                                    'int
                If (unit_stat(4) And STDBY) = 0 Then time_value4.Text = Format(unit_Timer1(4))
                IntExt_OnOff4.Text = "Int"
                ms_Label4.Visible = True
            End If

            ' The ALL_SPLIT bit hides the delay value and its up and down buttons.
            If unit_stat(1) And ALL_SPLIT Then
                Delay_Value1.Visible = False            'ext
                Delay1_UP.Visible = False
                Delay1_DWN.Visible = False
            Else                                    'int
                ' All three delay controls are made visible again when ALL_SPLIT is clear, so the
                ' state set here always matches the bit.
                Delay_Value1.Visible = True
                Delay1_UP.Visible = True
                Delay1_DWN.Visible = True
            End If

            If unit_stat(2) And ALL_SPLIT Then
                Delay_Value2.Visible = False            'ext
                Delay2_UP.Visible = False
                Delay2_DWN.Visible = False
            Else                                    'int
                Delay_Value2.Visible = True
                Delay2_UP.Visible = True
                Delay2_DWN.Visible = True
            End If

            If unit_stat(3) And ALL_SPLIT Then
                Delay_Value3.Visible = False            'ext
                Delay3_UP.Visible = False
                Delay3_DWN.Visible = False
            Else                                    'int
                Delay_Value3.Visible = True
                Delay3_UP.Visible = True
                Delay3_DWN.Visible = True

            End If

            If unit_stat(4) And ALL_SPLIT Then
                Delay_Value4.Visible = False            'ext
                Delay4_UP.Visible = False
                Delay4_DWN.Visible = False
            Else                                    'int
                Delay_Value4.Visible = True
                Delay4_UP.Visible = True
                Delay4_DWN.Visible = True
            End If

            ' Each channel's name label takes its unit_ident entry.
            Unit_label1.Text = unit_ident(1)
            Unit_label2.Text = unit_ident(2)
            Unit_label3.Text = unit_ident(3)
            Unit_label4.Text = unit_ident(4)

            ' The IHBT_ONOFF bit controls only whether the ihbt label is visible.
            If unit_stat(1) And IHBT_ONOFF Then                               'ihbt charge 
                ihbt_label1.Visible = True
            Else
                ihbt_label1.Visible = False
            End If
            If unit_stat(2) And IHBT_ONOFF Then                               'ihbt charge 
                ihbt_label2.Visible = True
            Else
                ihbt_label2.Visible = False
            End If
            If unit_stat(3) And IHBT_ONOFF Then                               'ihbt charge 
                ihbt_label3.Visible = True
            Else
                ihbt_label3.Visible = False
            End If
            If unit_stat(4) And IHBT_ONOFF Then                               'ihbt charge 
                ihbt_label4.Visible = True
            Else
                ihbt_label4.Visible = False
            End If

            ' Each channel with sonar_use set disables the sonar menu item, enables the kill item
            ' and calls sort_boot_sonar. With several sonar channels, sort_boot_sonar is called
            ' once per channel, up to four times.
            If sonar_use(1) Then
                SonarunitToolStripMenuItem.Enabled = False
                KillSonarUnitStripMenuItem.Enabled = True
                sort_boot_sonar()
            Else
                ' Not applies to unit_stat before And, so this is true only when the EXT_INT bit is
                ' clear, and an "Ext" display is left as it is; so is a standby figure.
                If Not unit_stat(1) And EXT_INT Then
                    If (unit_stat(1) And STDBY) = 0 Then time_value1.Text = Format(unit_Timer1(1))
                End If
            End If

            If sonar_use(2) Then
                SonarunitToolStripMenuItem.Enabled = False
                KillSonarUnitStripMenuItem.Enabled = True
                sort_boot_sonar()
            Else
                If Not unit_stat(2) And EXT_INT Then
                    If (unit_stat(2) And STDBY) = 0 Then time_value2.Text = Format(unit_Timer1(2))
                End If
            End If

            If sonar_use(3) Then
                SonarunitToolStripMenuItem.Enabled = False
                KillSonarUnitStripMenuItem.Enabled = True
                sort_boot_sonar()
            Else
                If Not unit_stat(3) And EXT_INT Then
                    If (unit_stat(3) And STDBY) = 0 Then time_value3.Text = Format(unit_Timer1(3))
                End If
            End If

            If sonar_use(4) Then
                SonarunitToolStripMenuItem.Enabled = False
                KillSonarUnitStripMenuItem.Enabled = True
                sort_boot_sonar()
            Else
                If Not unit_stat(4) And EXT_INT Then
                    If (unit_stat(4) And STDBY) = 0 Then time_value4.Text = Format(unit_Timer1(4))
                End If
            End If

            ' sort_fixed_fire runs only for channels whose Unit_Opmode1 is above zero, and it is
            ' called with that channel's number. A zero or negative mode skips the call.
            If Unit_Opmode1(1) > 0 Then
                sort_fixed_fire(1)
            End If
            If Unit_Opmode1(2) > 0 Then
                sort_fixed_fire(2)
            End If
            If Unit_Opmode1(3) > 0 Then
                sort_fixed_fire(3)
            End If
            If Unit_Opmode1(4) > 0 Then
                sort_fixed_fire(4)
            End If
            ' Channel 1 starts as the selected channel, and its focus marker is shown. save_timers
            ' later writes whichever channel this_trig holds.
            this_trig = 1
            focus_unit1.Visible = True

            ' The port is closed before CommPort and Settings are assigned. DoEvents and the 200
            ' ms sleep put a gap between that close and the reopen below.
            If Comm12.PortOpen Then
                Comm12.PortOpen = False
                System.Windows.Forms.Application.DoEvents()
                System.Threading.Thread.Sleep(200)
            End If


            Comm12.CommPort = Trig_port
            ' The settings string means 19200 baud, no parity, 8 data bits and 1 stop bit.
            Comm12.Settings = "19200,n,8,1"
            Try

                ' errox is cleared before the attempt and set only in the Catch, so the test after
                ' the Try reflects this open alone.
                errox = False

                Comm12.PortOpen = True

                ' DTR is turned off once the port has opened. An exception from the open skips
                ' this line.
                Comm12.DTREnable = False

            Catch ex As Exception

                MsgBox(ex.Message, MsgBoxStyle.Critical, _
                       "Problem With selected Com Port")

                errox = True

            End Try
            ' On failure the serial panel is shown at a fixed spot with a prompt to pick another
            ' port, and the handler returns before are_you_there. Because firstload is already
            ' False, a later activation does not repeat this set-up.
            If errox Then
                ToolStripStatusLabel1.Text = "Problems with Selected Serial COM Port "
                Serial_Panel1.Visible = True
                Serial_Panel1.Location = New Point(24, 306)
                MsgBox("PLEASE Select Another Com Port", 48, "SERIAL COMPORT PROBLEMS")

                Return
            End If


            not_found = -1
            are_you_there(80)
            ' The finished message is reached only on the path where the port opened.
            ToolStripStatusLabel1.Text = " PC Finished Loading Settings  "

        End If

    End Sub
    ''' <summary>
    ''' Every non-digit character is dropped and the remaining digits are parsed, so "T-12a3" gives
    ''' "123" and then 123. A minus sign is discarded too, so the result is never negative. A string
    ''' with no digits makes Long.Parse throw FormatException, more than 19 digits can throw
    ''' OverflowException, and Nothing fails at theString.Length.
    ''' </summary>
    Private Function GetNumberFromStringUsingSB(ByVal theString As String) As Long
        ' The builder's capacity is the input length, because the digits can never be longer than
        ' the string.
        Dim sb As New System.Text.StringBuilder(theString.Length)

        For Each c As Char In theString
            If Char.IsDigit(c) Then
                sb.Append(c)
            End If
        Next

        Return Long.Parse(sb.ToString())
    End Function


    ''' <summary>
    ''' Only Comm12 is closed, and only when it is open, so calling this on a closed port does
    ''' nothing. Comm2 is left alone.
    ''' </summary>
    Private Sub ClosePort1()

        If Comm12.PortOpen Then
            Comm12.PortOpen = False
        End If
    End Sub

    Private Sub Trig4_form_AutoSizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.AutoSizeChanged

    End Sub

    Private Sub Trig4_form_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Click

    End Sub

    Private Sub Trig4_form_ClientSizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ClientSizeChanged

    End Sub


    ''' <summary>
    ''' This runs on every close path. Both serial controls are closed, each only if open, before
    ''' save_trigger runs, so the save happens with neither port held.
    ''' </summary>
    Private Sub Trig4_form_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        If Comm12.PortOpen Then
            Comm12.PortOpen = False
        End If

        If Comm2.PortOpen Then
            Comm2.PortOpen = False
        End If
        save_trigger()


    End Sub
End Class
