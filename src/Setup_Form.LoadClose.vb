' Keeps the setup form's own load and close state, and copies the status of units 1 to 4 into the
' controls of Trig4_form. Loading clears the four changeset flags and hides the four send buttons,
' and closing clears the shared SETUPFORM flag. new_close_setupForm first calls sort_ihbtstat and
' sort_unitstat for each unit. It then tests bit flags in each unit_stat entry in a fixed order:
' run or stop, standby, external, split and IHBT, so a later test can overwrite text and colour
' set by an earlier one. After that it handles the sonar menu items and setupsonar, and last calls
' sort_fixed_fire for each unit whose Unit_Opmode1 is positive.
Partial Public Class Setup_Form
    Inherits System.Windows.Forms.Form

    Private Sub Setup_Form_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Click

    End Sub

    Private Sub Setup_Form_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed

    End Sub

    ''' <summary>
    ''' Clears the shared SETUPFORM flag on every close, whatever the reason. e.Cancel is never set
    ''' here, so this handler never stops the form from closing.
    ''' </summary>
    Private Sub Setup_Form_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        SETUPFORM = False

    End Sub

    Private Sub Setup_Form_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Each load starts with all four changeset flags cleared and all four send buttons hidden,
        ' so these flags and buttons carry nothing over from an earlier opening of the form.
        changeset1 = False
        changeset2 = False
        changeset3 = False
        changeset4 = False

        Send_button1.Visible = False
        Send_button2.Visible = False
        Send_button3.Visible = False
        Send_button4.Visible = False

    End Sub

    ''' <summary>
    ''' Rebuilds the Trig4_form display from shared arrays, which are read only at indexes 1 to 4.
    ''' Each unit has its own copy of every test, so a change to one unit's logic must be made in
    ''' all four copies.
    ''' </summary>
    Private Sub new_close_setupForm()

        Dim tloop5 As Integer

        ' Both sort routines run for every unit before any unit_stat bit is tested below, so the
        ' display reflects whatever they leave in the shared state.
        For tloop5 = 1 To 4
            sort_ihbtstat(tloop5)
            sort_unitstat(tloop5)
        Next


        ' RUN_STOP chooses Run or Stop. The standby and external sections below may replace this
        ' text and colour.
        If (unit_stat(1) And RUN_STOP) <> 0 Then
            Trig4_form.go_stopGo1.Text = "Run"
            Trig4_form.time_value1.Text = Format(unit_Timer1(1), "")
            Trig4_form.time_value1.ForeColor = Color.LimeGreen
        Else
            Trig4_form.go_stopGo1.Text = "Stop"
            Trig4_form.time_value1.Text = Format(unit_Timer1(1), "")
            Trig4_form.time_value1.ForeColor = Color.Red
        End If

        If (unit_stat(2) And RUN_STOP) <> 0 Then
            Trig4_form.go_stopGo2.Text = "Run"
            Trig4_form.time_value2.Text = Format(unit_Timer1(2), "")
            Trig4_form.time_value2.ForeColor = Color.LimeGreen
        Else
            Trig4_form.go_stopGo2.Text = "Stop"
            Trig4_form.time_value2.Text = Format(unit_Timer1(2), "")
            Trig4_form.time_value2.ForeColor = Color.Red
        End If

        If (unit_stat(3) And RUN_STOP) <> 0 Then
            Trig4_form.go_stopGo3.Text = "Run"
            Trig4_form.time_value3.Text = Format(unit_Timer1(3), "")
            Trig4_form.time_value3.ForeColor = Color.LimeGreen
        Else
            Trig4_form.go_stopGo3.Text = "Stop"
            Trig4_form.time_value3.Text = Format(unit_Timer1(3), "")
            Trig4_form.time_value3.ForeColor = Color.Red
        End If

        If (unit_stat(4) And RUN_STOP) <> 0 Then
            Trig4_form.go_stopGo4.Text = "Run"
            Trig4_form.time_value4.Text = Format(unit_Timer1(4), "")
            Trig4_form.time_value4.ForeColor = Color.LimeGreen
        Else
            Trig4_form.go_stopGo4.Text = "Stop"
            Trig4_form.time_value4.Text = Format(unit_Timer1(4), "")
            Trig4_form.time_value4.ForeColor = Color.Red
        End If

        ' Standby is tested after run or stop, so a unit in standby shows StdBy in yellow
        ' whichever run bit it has. Its time text combines two arrays: with unit_Stdby(1) = 2 and
        ' unit_Timer1(1) = 50 it shows 2050.
        If (unit_stat(1) And STDBY) <> 0 Then
            Trig4_form.go_stopGo1.Text = "StdBy"
            Trig4_form.time_value1.Text = Format(unit_Stdby(1) * 1000 + unit_Timer1(1), "")
            Trig4_form.time_value1.ForeColor = Color.Yellow
        End If

        ' The delay colour is copied here, after the run and standby tests but before the external
        ' test, so it can only be lime green, red or yellow. A running unit on external triggering
        ' shows a red EXT beside a lime green delay.
        Trig4_form.Delay_Value1.Text = Format(unit_pdelay(1), "")
        Trig4_form.Delay_Value1.ForeColor = Trig4_form.time_value1.ForeColor

        If (unit_stat(2) And STDBY) <> 0 Then
            Trig4_form.go_stopGo2.Text = "StdBy"
            Trig4_form.time_value2.Text = Format(unit_Stdby(2) * 1000 + unit_Timer1(2), "")
            Trig4_form.time_value2.ForeColor = Color.Yellow
        End If

        Trig4_form.Delay_Value2.Text = Format(unit_pdelay(2), "")
        Trig4_form.Delay_Value2.ForeColor = Trig4_form.time_value2.ForeColor

        If (unit_stat(3) And STDBY) <> 0 Then
            Trig4_form.go_stopGo3.Text = "StdBy"
            Trig4_form.time_value3.Text = Format(unit_Stdby(3) * 1000 + unit_Timer1(3), "")
            Trig4_form.time_value3.ForeColor = Color.Yellow
        End If
        Trig4_form.Delay_Value3.Text = Format(unit_pdelay(3), "")
        Trig4_form.Delay_Value3.ForeColor = Trig4_form.time_value3.ForeColor

        If (unit_stat(4) And STDBY) <> 0 Then
            Trig4_form.go_stopGo4.Text = "StdBy"
            Trig4_form.time_value4.Text = Format(unit_Stdby(4) * 1000 + unit_Timer1(4), "")
            Trig4_form.time_value4.ForeColor = Color.Yellow
        End If
        Trig4_form.Delay_Value4.Text = Format(unit_pdelay(4), "")
        Trig4_form.Delay_Value4.ForeColor = Trig4_form.time_value4.ForeColor

        ' EXT_INT (external) is applied after run and standby, so "EXT" in red replaces the time
        ' text. When the bit is clear, only the time text of a channel out of standby is
        ' rewritten, and the colour chosen above stays.
        If (unit_stat(1) And EXT_INT) <> 0 Then
            ' On external triggering the ms label beside the time is hidden, and the Int or Ext
            ' button text follows the same bit.
            Trig4_form.time_value1.Text = "EXT"
            Trig4_form.time_value1.ForeColor = Color.Red
            Trig4_form.IntExt_OnOff1.Text = "Ext"
            Trig4_form.ms_Label1.Visible = False
        Else
            ' Skipping this in standby keeps the combined standby time written above, instead of
            ' the plain timer value.
            If (unit_stat(1) And STDBY) = 0 Then Trig4_form.time_value1.Text = Format(unit_Timer1(1), "")
            Trig4_form.IntExt_OnOff1.Text = "Int"
            Trig4_form.ms_Label1.Visible = True
        End If
        If (unit_stat(2) And EXT_INT) <> 0 Then
            Trig4_form.time_value2.Text = "EXT"
            Trig4_form.time_value2.ForeColor = Color.Red
            Trig4_form.IntExt_OnOff2.Text = "Ext"
            Trig4_form.ms_Label2.Visible = False
        Else
            If (unit_stat(2) And STDBY) = 0 Then Trig4_form.time_value2.Text = Format(unit_Timer1(2), "")
            Trig4_form.IntExt_OnOff2.Text = "Int"
            Trig4_form.ms_Label2.Visible = True
        End If
        If (unit_stat(3) And EXT_INT) <> 0 Then
            Trig4_form.time_value3.Text = "EXT"
            Trig4_form.time_value3.ForeColor = Color.Red
            Trig4_form.IntExt_OnOff3.Text = "Ext"
            Trig4_form.ms_Label3.Visible = False
        Else
            If (unit_stat(3) And STDBY) = 0 Then Trig4_form.time_value3.Text = Format(unit_Timer1(3), "")
            Trig4_form.IntExt_OnOff3.Text = "Int"
            Trig4_form.ms_Label3.Visible = True
        End If
        If (unit_stat(4) And EXT_INT) <> 0 Then
            Trig4_form.time_value4.Text = "EXT"
            Trig4_form.time_value4.ForeColor = Color.Red
            Trig4_form.IntExt_OnOff4.Text = "Ext"
            Trig4_form.ms_Label4.Visible = False
        Else
            If (unit_stat(4) And STDBY) = 0 Then Trig4_form.time_value4.Text = Format(unit_Timer1(4), "")
            Trig4_form.IntExt_OnOff4.Text = "Int"
            Trig4_form.ms_Label4.Visible = True
        End If

        ' ALL_SPLIT hides the delay value together with its up and down buttons. When the bit is
        ' clear, all three are shown again.
        If (unit_stat(1) And ALL_SPLIT) <> 0 Then
            Trig4_form.Delay_Value1.Visible = False
            Trig4_form.Delay1_UP.Visible = False
            Trig4_form.Delay1_DWN.Visible = False
        Else
            Trig4_form.Delay_Value1.Visible = True
            Trig4_form.Delay1_UP.Visible = True
            Trig4_form.Delay1_DWN.Visible = True
        End If
        If (unit_stat(2) And ALL_SPLIT) <> 0 Then
            Trig4_form.Delay_Value2.Visible = False
            Trig4_form.Delay2_UP.Visible = False
            Trig4_form.Delay2_DWN.Visible = False
        Else
            Trig4_form.Delay_Value2.Visible = True
            Trig4_form.Delay2_UP.Visible = True
            Trig4_form.Delay2_DWN.Visible = True
        End If
        If (unit_stat(3) And ALL_SPLIT) <> 0 Then
            Trig4_form.Delay_Value3.Visible = False
            Trig4_form.Delay3_UP.Visible = False
            Trig4_form.Delay3_DWN.Visible = False
        Else
            Trig4_form.Delay_Value3.Visible = True
            Trig4_form.Delay3_UP.Visible = True
            Trig4_form.Delay3_DWN.Visible = True
        End If
        If (unit_stat(4) And ALL_SPLIT) <> 0 Then
            Trig4_form.Delay_Value4.Visible = False
            Trig4_form.Delay4_UP.Visible = False
            Trig4_form.Delay4_DWN.Visible = False
        Else
            Trig4_form.Delay_Value4.Visible = True
            Trig4_form.Delay4_UP.Visible = True
            Trig4_form.Delay4_DWN.Visible = True
        End If

        ' Unit names are written on every call, whatever the status bits.
        Trig4_form.Unit_label1.Text = unit_ident(1)
        Trig4_form.Unit_label2.Text = unit_ident(2)
        Trig4_form.Unit_label3.Text = unit_ident(3)
        Trig4_form.Unit_label4.Text = unit_ident(4)


        ' Each ihbt label is shown exactly when its unit has the IHBT_ONOFF bit set.
        If (unit_stat(1) And IHBT_ONOFF) <> 0 Then
            Trig4_form.ihbt_label1.Visible = True
        Else
            Trig4_form.ihbt_label1.Visible = False
        End If
        If (unit_stat(2) And IHBT_ONOFF) <> 0 Then
            Trig4_form.ihbt_label2.Visible = True
        Else
            Trig4_form.ihbt_label2.Visible = False
        End If
        If (unit_stat(3) And IHBT_ONOFF) <> 0 Then
            Trig4_form.ihbt_label3.Visible = True
        Else
            Trig4_form.ihbt_label3.Visible = False
        End If
        If (unit_stat(4) And IHBT_ONOFF) <> 0 Then
            Trig4_form.ihbt_label4.Visible = True
        Else
            Trig4_form.ihbt_label4.Visible = False
        End If


        ' Both menu items are shared by all four units. Any unit with sonar_use set disables the
        ' sonar option and enables the kill option, and setupsonar can run once for each such
        ' unit. A unit without sonar on internal triggering (EXT_INT clear) and out of standby
        ' has its timer text written once more.
        If sonar_use(1) <> 0 Then
            ' Only this method's sonar branches set these two items, and only in this direction.
            ' If no unit has sonar_use set, both keep whatever enabled state they had before.
            Trig4_form.SonarunitToolStripMenuItem.Enabled = False
            Trig4_form.KillSonarUnitStripMenuItem.Enabled = True
            setupsonar()
        ElseIf ((Not unit_stat(1)) And EXT_INT) <> 0 Then
            If (unit_stat(1) And STDBY) = 0 Then Trig4_form.time_value1.Text = Format(unit_Timer1(1), "")
        End If

        If sonar_use(2) <> 0 Then
            Trig4_form.SonarunitToolStripMenuItem.Enabled = False
            Trig4_form.KillSonarUnitStripMenuItem.Enabled = True
            setupsonar()
        ElseIf ((Not unit_stat(2)) And EXT_INT) <> 0 Then
            If (unit_stat(2) And STDBY) = 0 Then Trig4_form.time_value2.Text = Format(unit_Timer1(2), "")
        End If


        If sonar_use(3) <> 0 Then
            Trig4_form.SonarunitToolStripMenuItem.Enabled = False
            Trig4_form.KillSonarUnitStripMenuItem.Enabled = True
            setupsonar()
        ElseIf ((Not unit_stat(3)) And EXT_INT) <> 0 Then
            If (unit_stat(3) And STDBY) = 0 Then Trig4_form.time_value3.Text = Format(unit_Timer1(3), "")
        End If


        If sonar_use(4) <> 0 Then
            Trig4_form.SonarunitToolStripMenuItem.Enabled = False
            Trig4_form.KillSonarUnitStripMenuItem.Enabled = True
            setupsonar()
        ElseIf ((Not unit_stat(4)) And EXT_INT) <> 0 Then
            If (unit_stat(4) And STDBY) = 0 Then Trig4_form.time_value4.Text = Format(unit_Timer1(4), "")
        End If

        ' Runs last, after all the display work, and only for units whose Unit_Opmode1 is above
        ' zero. A value of zero or below skips the call.
        If (Unit_Opmode1(1) > 0) Then sort_fixed_fire(1)
        If (Unit_Opmode1(2) > 0) Then sort_fixed_fire(2)
        If (Unit_Opmode1(3) > 0) Then sort_fixed_fire(3)
        If (Unit_Opmode1(4) > 0) Then sort_fixed_fire(4)

    End Sub


End Class
