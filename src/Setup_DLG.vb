''' <summary>
''' A dialog for choosing one of four numbered setups, showing the four remote unit IDs and rates
''' stored for it in the settings, and either making it the active setup or sending save and erase
''' commands to the interface box through Trig4_form's serial port. Load copies this_setup into
''' local_number and sets firstLoadex, so the first Activated event reads the stored units and
''' description and, when save_type is 2, asks for a new description. The same flag makes the combo
''' handler ignore the index change made during Load. Later combo changes update local_number and
''' reload the display, and OK commits local_number as the active setup.
''' </summary>
Public Class Setup_DLG
    Dim firstLoadex As Boolean
    Dim local_number As Integer
    Dim countex As Integer
    Dim opt As Integer
    Dim outx As Byte
    Dim saveEE As Boolean
    Private Sub Label1_Click(sender As Object, e As EventArgs) Handles Label1.Click

    End Sub
    Private Sub Setup_DLG_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        If firstLoadex Then
            Dim ids, item As Object
            Dim tag As Object
            Dim entry As Object
            Dim descrip_string As Object
            Dim entry1 As Object
            ' Cleared at once so that later Activated events, such as focus returning from the
            ' InputBox, do not rerun this block.
            firstLoadex = False
            ' Section names follow the setup number, e.g. local_number 2 reads keys Unit1 to Unit4
            ' from "Remote_Units2".
            tag = "Remote_Units" & Format(local_number, "")
            For ids = 1 To 4 Step 1
                item = "Unit" & Format(ids, "")
                unit_inistring(ids) = Get_Settings(tag, item)
                Call sort_theunits(ids)
            Next ids

            'get the description from the INI file
            tag = "SetUp"               'group Name
            entry = "SetUpName" & Format(local_number, "")
            descrip_label.Text = Get_Settings(tag, entry)
            'if selecting do not let user change the descritption
            If save_type = 2 Then
                'update the description for the saved setting
                descrip_string = InputBox("Enter a Brief Description for this set up", "Description of Set Up", descrip_label.Text)
                'IF Empty string entry abort
                If descrip_string = "" Then
                    Me.Close()
                End If

                ' Only descriptions of three or more characters are stored; one or two characters
                ' leave the dialog open with nothing saved.
                If Len(descrip_string) > 2 Then
                    tag = "SetUp"               'group Name
                    entry = "SetUpName" & Format(local_number, "")
                    entry1 = descrip_string
                    Call Put_Settings(tag, entry, entry1)
                    'change the form name
                    Trig4_form.Text = ("Trigger4 PC [Win7] " & entry1 & " " & myLittleVer)

                    Me.Close()
                End If
            End If
            firstLoadex = False
        End If
    End Sub

    Private Sub Setup_DLG_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        firstLoadex = True
        saveEE = True
        local_number = this_setup
        If save_type = 1 Then
            Me.Text = "Load Set-Up "
        Else
            Me.Text = "Save Set-Up "
        End If
        setup_combo.Items.Clear()
        setup_combo.Items.Add("Setup 1")
        setup_combo.Items.Add("Setup 2")
        setup_combo.Items.Add("Setup 3")
        setup_combo.Items.Add("Setup 4")
        ' Setting SelectedIndex raises SelectedIndexChanged, but firstLoadex is already True, so
        ' the handler returns without reloading; this_setup must be 1 to 4 or this assignment
        ' throws.
        setup_combo.SelectedIndex = this_setup - 1


        Dim tag As String
        tag = "Remote_Units" & Format(this_setup, "")
    End Sub

    Private Sub Setup_DLG_MenuStart(sender As Object, e As EventArgs) Handles Me.MenuStart

    End Sub

    Private Sub save_settings()
        Dim tag_1 As Object 'for saving modified files
        Dim tag_2 As Object
        Dim tag_3 As Object
        tag_1 = "SetUp"
        tag_2 = "Files"
        tag_3 = Format(local_number, "")
        Put_Settings(tag_1, tag_2, tag_3)
    End Sub


    Private Sub sort_theunits(ByVal ids As Integer)

        Dim astring As String
        Dim ipa As Integer
        Dim kkk As Object
        ' Static storage keeps values between calls, which is why fields 0 to 11 are emptied at
        ' entry before parsing.
        Static a(12) As String
        Dim loopcount As Integer

        Dim counter As Integer = 0
        On Error Resume Next
        For counter = 0 To 11
            a(counter) = ""
        Next counter

        ' 123456789012 ,  1234321 , 555555 / 1234321 / 555555
        ipa = 1
        loopcount = 0
        'get the set-up
        astring = unit_inistring(ids)

        ' Reads one character at a time and moves to the next field on each "/", e.g. "123/45/6"
        ' gives a(0)="123", a(1)="45", a(2)="6". Positions past the end make Mid return "", so the
        ' two extra steps add nothing, and the loop stops after 12 fields.
        Do While loopcount < 12 And ipa <= (Len(astring) + 2)
            kkk = Mid(astring, ipa, 1)
            ipa = ipa + 1
            If kkk = "/" Then       'end of the field
                loopcount = loopcount + 1
            Else
                a(loopcount) = a(loopcount) + kkk
            End If
        Loop

        ' Only the first two fields are shown, and the rate goes through Val, so non-numeric rate
        ' text displays as 0.
        Select Case ids

            Case 1
                setID1.Text = a(0)
                set_IDRate1.Text = Val(a(1))

            Case 2
                setID2.Text = a(0)
                set_IDRate2.Text = Val(a(1))

            Case 3
                setID3.Text = a(0)
                set_IDRate3.Text = Val(a(1))

            Case 4
                setID4.Text = a(0)
                set_IDRate4.Text = Val(a(1))
        End Select
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        ' cancel button
        Close()
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ' Only a changed selection is committed: the number is stored under SetUp/Files, and
        ' force_reboot, startup and firstload are set before the dialog closes.
        If local_number <> this_setup Then
            this_setup = local_number
            Call save_settings()
            force_reboot = True
            startup = True
            firstload = True
            Close()
        Else
            MsgBox("Setup Selection not changed")
        End If
    End Sub

    Private Sub show_changes()
        Dim tag2 As Object
        Dim unit As Object
        Dim ipa As Object

        ' Repeats the read done on first activation, but for the newly selected number and without
        ' the description prompt.
        tag2 = "Remote_Units" & Format(local_number, "")
        For ipa = 1 To 4 Step 1
            unit = "Unit" & Format(ipa, "")
            unit_inistring(ipa) = Get_Settings(tag2, unit)
            Call sort_theunits(ipa)
        Next ipa

        tag2 = "SetUp"               'group Name
        unit = "SetUpName" & Format(local_number, "")
        descrip_label.Text = Get_Settings(tag2, unit)
    End Sub

    Private Sub setup_combo_SelectedIndexChanged(sender As Object, e As EventArgs) Handles setup_combo.SelectedIndexChanged
        If firstLoadex = True Then Exit Sub
        ' The combo index is zero-based while setup numbers run from 1 to 4.
        local_number = 1 + setup_combo.SelectedIndex
        Call show_changes()
    End Sub

    Private Sub Save_setting_Click(sender As Object, e As EventArgs) Handles Save_setting.Click
        ' The selected setup number is the fourth byte of the frame; the frame is written only
        ' when the port is open, but the status text is set either way.
        outers = New Byte() {240, 3, 187, CByte(local_number), 10}
        If Trig4_form.Comm12.PortOpen Then n = Trig4_form.Comm12.writeBytes(outers)
        Trig4_form.ToolStripStatusLabel1.Text = ("Saving set up " & Format(local_number, "") & " To interface box")
        Call Me.Close()
    End Sub

    Private Sub Erase_settings_Click(sender As Object, e As EventArgs) Handles Erase_settings.Click
        outers = New Byte() {240, 2, 162, 10}

        ' MsgBox returns 6 for Yes and 7 for No, so the erase frame is sent only after Yes.
        resultmbox = Val(MsgBox("Erase all settings in the interface unit", MsgBoxStyle.YesNo, "Confirm Delete Interface unit EEProm settings"))
        Select Case resultmbox
            Case 6 'Yes
                If Trig4_form.Comm12.PortOpen Then n = Trig4_form.Comm12.writeBytes(outers)
                Trig4_form.ToolStripStatusLabel1.Text = "Cleared all settings in interface box"

            Case 7
                Exit Sub
        End Select
    End Sub
End Class
