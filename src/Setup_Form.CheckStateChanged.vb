' Tracks user edits on a four-channel setup form. A handler for channel n marks that channel as
' changed through need_save n or changeset n and shows Send_button n, so pending edits are
' visible. Shared form-level flags coordinate the handlers: loading mutes them while it is set,
' firstload blocks the fixed-count prompts, changing stops a handler from reacting to check
' changes that another handler makes, and flashing stops one Enter press from opening a prompt
' twice. Fixed-count and drop-shot values come from InputBox prompts and are range-checked before
' they are shown. Strict inhibit is kept apart from late finish and early start on each channel.
Partial Public Class Setup_Form
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Prompts for channel 2's fixed fire shot count and shows the new value in red until it is
    ''' sent. Unit_FixedCount(2) is only read here, as the default; the new count is kept in the
    ''' label text.
    ''' </summary>
    Private Sub Fixed_Count2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Fixed_Count2.Click
        ' The changing guard and the firstload check below both stop the prompt from opening while
        ' other code sets up or changes controls.
        If changing Then Return

        If firstload = True Then
            Return
        End If

        ' Val turns the reply into a number by reading leading digits. It gives 0 for empty or
        ' non-numeric text, and Cancel returns an empty string, so Cancel ends up as 0.
        resultmbox = Val(InputBox("Enter fixed fire Shots to attempt", "Change Fixed Fire shots Ch2  Maximum is 10 shots ", Str(Unit_FixedCount(2))))
        ' Zero or negative replies, including Cancel, leave the setting and the dirty flags
        ' untouched.
        If resultmbox <= 0 Then Return
        ' Clamps to the maximum named in the title: entering 25 stores 10, and entering 4 stores
        ' 4.
        If resultmbox > 10 Then resultmbox = 10
        ' Str adds a leading space for positive numbers, so 10 shows as " 10".
        Fixed_Count2.Text = Str(resultmbox)

        ' Red text and a visible Send button flag the channel as having unsent edits, and
        ' need_save2 records the same thing as a flag.
        Fixed_Count2.ForeColor = Color.Red
        Send_button2.Visible = True
        form_status.Text = " Ch2 Fixed Fire Count setting has changed"
        need_save2 = True

    End Sub

    ''' <summary>
    ''' Same prompt, guards and clamp as the channel 2 version, with Unit_FixedCount(3) as the
    ''' default.
    ''' </summary>
    Private Sub Fixed_Count3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Fixed_Count3.Click
        If changing Then Return

        If firstload = True Then
            Return
        End If


        resultmbox = Val(InputBox("Enter fixed fire Shots to attempt", "Change Fixed Fire shots Ch3  Maximum is 10 shots ", Str(Unit_FixedCount(3))))
        If resultmbox <= 0 Then Return
        ' e.g. 12 becomes 10, while 7 is kept as 7.
        If resultmbox > 10 Then resultmbox = 10
        Fixed_Count3.Text = Str(resultmbox)

        Fixed_Count3.ForeColor = Color.Red
        Send_button3.Visible = True
        form_status.Text = " Ch3 Fixed Fire Count setting has changed"
        need_save3 = True

    End Sub

    Private Sub Fixed_fireOn4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Fixed_fireOn4.Click

    End Sub

    ''' <summary>
    ''' Any toggle of HV_On2, on or off, marks channel 2 as changed. While loading is set this is
    ''' skipped, so changes made during loading don't count as edits.
    ''' </summary>
    Private Sub HV_On2_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles HV_On2.CheckStateChanged
        If loading Then Return
        need_save2 = True
        Send_button2.Visible = True
    End Sub
    ''' <summary>
    ''' Channel 4 counterpart; the flag and button always follow the channel digit in the control
    ''' name.
    ''' </summary>
    Private Sub HV_On4_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles HV_On4.CheckStateChanged
        If loading Then Return
        need_save4 = True
        Send_button4.Visible = True
    End Sub

    Private Sub HV_On3_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles HV_On3.CheckStateChanged
        If loading Then Return
        need_save3 = True
        Send_button3.Visible = True
    End Sub

    Private Sub HV_On1_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles HV_On1.CheckStateChanged
        If loading Then Return
        need_save1 = True
        Send_button1.Visible = True
    End Sub

    ''' <summary>
    ''' Standby toggles mark their channel in the same way as the HV boxes.
    ''' </summary>
    Private Sub Stdby_On1_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Stdby_On1.CheckStateChanged
        If loading Then Return
        need_save1 = True
        Send_button1.Visible = True
    End Sub

    Private Sub Stdby_On2_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Stdby_On2.CheckStateChanged
        If loading Then Return
        need_save2 = True
        Send_button2.Visible = True
    End Sub

    Private Sub Stdby_On3_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Stdby_On3.CheckStateChanged
        If loading Then Return
        need_save3 = True
        Send_button3.Visible = True
    End Sub

    Private Sub Stdby_On4_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Stdby_On4.CheckStateChanged
        If loading Then Return
        need_save4 = True
        Send_button4.Visible = True
    End Sub

    ''' <summary>
    ''' Run toggles follow the same pattern: ignored while loading, otherwise need_save4 is set and
    ''' the Send button shown.
    ''' </summary>
    Private Sub Ch_Run_On4_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Ch_Run_On4.CheckStateChanged
        If loading Then Return
        need_save4 = True
        Send_button4.Visible = True
    End Sub

    Private Sub Ch_Run_On3_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Ch_Run_On3.CheckStateChanged
        If loading Then Return
        need_save3 = True
        Send_button3.Visible = True
    End Sub

    Private Sub Ch_Run_On2_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Ch_Run_On2.CheckStateChanged
        If loading Then Return
        need_save2 = True
        Send_button2.Visible = True
    End Sub

    Private Sub Ch_Run_On1_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Ch_Run_On1.CheckStateChanged
        If loading Then Return
        need_save1 = True
        Send_button1.Visible = True
    End Sub

    ''' <summary>
    ''' Checking drop shot asks which shot to drop and accepts only 2 to 15; any other reply
    ''' unchecks the box again. Unchecking clears the dropped shot.
    ''' </summary>
    Private Sub Drop_shot_On1_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Drop_shot_On1.CheckStateChanged

        ' changing is tested first because the uncheck done below raises this event again. That
        ' nested call must return at once instead of prompting a second time.
        If changing Then Return

        If loading Then Return

        If Drop_shot_On1.Checked = True Then

            form_status.Text = "For test purposes only Shots 2 to 15 can be dropped ,please Enter The Test Value required"

            ' resul holds the raw reply text; both Cancel and an empty OK give "".
            resul = (InputBox("Enter the shot number to drop", "Enter Drop Shot Test value", ""))
            ' On an empty reply the box is unchecked with changing raised around the change. The
            ' method then returns before need_save1 or the Send button is touched, so a cancelled
            ' entry leaves the channel unchanged.
            If resul = "" Then
                changing = True
                Drop_shot_On1.Checked = False
                changing = False
                Return
            End If
            ' Val reads leading digits, so "7" and "7x" both give 7 and pass. "1", "16" and
            ' non-numeric text, which gives 0, all fail and uncheck the box.
            If Val(resul) <= 1 Or Val(resul) > 15 Then
                changing = True
                Drop_shot_On1.Checked = False
                changing = False
                Return
            End If
            ' DropShot(1) holds the chosen shot number; 0 means no shot is dropped, as set in the
            ' Else branch.
            DropShot(1) = Val(resul)
            drop_shot1.Visible = True
            drop_shot1.Text = Str(DropShot(1))
        Else

            ' Unchecking resets the value to 0 and hides the number label, then still falls
            ' through to mark the channel as changed.
            DropShot(1) = 0
            drop_shot1.Visible = False

        End If
        Send_button1.Visible = True
        need_save1 = True
        ' Only the drop shot handlers in this file set mode_change, and they set it in addition to
        ' need_save1.
        mode_change = True
        form_status.Text = "Ch1 Drop shot settings have been changed"

    End Sub

    ''' <summary>
    ''' Channel 2 copy of the drop shot handler, with the same 2 to 15 range and cancel rules, using
    ''' DropShot(2) and drop_shot2.
    ''' </summary>
    Private Sub Drop_shot_On2_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Drop_shot_On2.CheckStateChanged

        If changing Then Return

        If loading Then Return

        If Drop_shot_On2.Checked = True Then
            form_status.Text = "For test purposes only Shots 2 to 15 can be dropped ,please Enter The Test Value required"

            resul = (InputBox("Enter the shot number to drop", "Enter Drop Shot Test value", ""))
            If resul = "" Then
                changing = True
                Drop_shot_On2.Checked = False
                changing = False
                Return
            End If
            ' e.g. "15" passes and is stored, while "0" or "20" unchecks the box and returns.
            If Val(resul) <= 1 Or Val(resul) > 15 Then
                changing = True
                Drop_shot_On2.Checked = False
                changing = False
                Return
            End If

            DropShot(2) = Val(resul)
            drop_shot2.Visible = True
            drop_shot2.Text = Str(DropShot(2))
        Else
            DropShot(2) = 0
            drop_shot2.Visible = False

        End If
        Send_button2.Visible = True
        mode_change = True
        form_status.Text = "Ch2 Drop shot settings have been changed"
        need_save2 = True

    End Sub


    ''' <summary>
    ''' Channel 3 copy of the drop shot handler, writing DropShot(3) and drop_shot3.
    ''' </summary>
    Private Sub Drop_shot_On3_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Drop_shot_On3.CheckStateChanged

        If changing Then Return

        If loading Then Return

        If Drop_shot_On3.Checked = True Then
            form_status.Text = "For test purposes only Shots 2 to 15 can be dropped ,please Enter The Test Value required"
            resul = (InputBox("Enter the shot number to drop", "Enter Drop Shot Test value", ""))
            If resul = "" Then
                changing = True
                Drop_shot_On3.Checked = False
                changing = False
                Return
            End If
            ' Both the empty-reply path and this out-of-range path uncheck under changing, so no
            ' second prompt is raised.
            If Val(resul) <= 1 Or Val(resul) > 15 Then
                changing = True
                Drop_shot_On3.Checked = False
                changing = False
                Return
            End If

            DropShot(3) = Val(resul)
            drop_shot3.Visible = True
            drop_shot3.Text = Str(DropShot(3))
        Else
            DropShot(3) = 0
            drop_shot3.Visible = False

        End If
        Send_button3.Visible = True
        mode_change = True
        form_status.Text = "Ch3 Drop shot settings have been changed"
        need_save3 = True

    End Sub

    ''' <summary>
    ''' Channel 4 copy of the drop shot handler, writing DropShot(4) and drop_shot4.
    ''' </summary>
    Private Sub Drop_shot_On4_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Drop_shot_On4.CheckStateChanged

        If changing Then Return

        If loading Then Return

        If Drop_shot_On4.Checked = True Then
            form_status.Text = "For test purposes only Shots 2 to 15 can be dropped ,please Enter The Test Value required"
            resul = (InputBox("Enter the shot number to drop", "Enter Drop Shot Test value", ""))
            If resul = "" Then
                changing = True
                Drop_shot_On4.Checked = False
                changing = False
                Return
            End If
            If Val(resul) <= 1 Or Val(resul) > 15 Then
                changing = True
                Drop_shot_On4.Checked = False
                changing = False
                Return
            End If
            DropShot(4) = Val(resul)
            drop_shot4.Visible = True
            drop_shot4.Text = Str(DropShot(4))
        Else
            ' A 0 in DropShot(4) means no dropped shot, and the label is hidden so no old number
            ' stays on screen.
            DropShot(4) = 0
            drop_shot4.Visible = False

        End If
        Send_button4.Visible = True
        mode_change = True
        form_status.Text = "Ch4 Drop shot settings have been changed"
        need_save4 = True

    End Sub


    Private Sub Mesh_Delay_On4_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub Mesh_Delay_On3_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub Mesh_Delay_On2_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub Mesh_Delay_On1_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs)


    End Sub

    ''' <summary>
    ''' Sync event toggles mark channel 1 through changeset1, the same flag the strict inhibit, late
    ''' finish and early start handlers set, not through need_save1.
    ''' </summary>
    Private Sub Synch_Event_On1_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        If loading Then Return
        changeset1 = True
        Send_button1.Visible = True
    End Sub

    ''' <summary>
    ''' Channel 2 counterpart, setting changeset2.
    ''' </summary>
    Private Sub Synch_Event_On2_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        If loading Then Return
        changeset2 = True
        Send_button2.Visible = True
    End Sub

    Private Sub Synch_Event_On3_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        If loading Then Return
        changeset3 = True
        Send_button3.Visible = True
    End Sub

    Private Sub Synch_Event_On4_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        If loading Then Return
        changeset4 = True
        Send_button4.Visible = True
    End Sub

    ''' <summary>
    ''' Inhibit toggles mark their channel through need_save1 and show the Send button.
    ''' </summary>
    Private Sub Inhibit_On1_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Inhibit_On1.CheckStateChanged
        If loading Then Return
        need_save1 = True
        Send_button1.Visible = True
    End Sub

    Private Sub Inhibit_On2_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Inhibit_On2.CheckStateChanged
        If loading Then Return
        need_save2 = True
        Send_button2.Visible = True
    End Sub

    Private Sub Inhibit_On4_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Inhibit_On4.CheckStateChanged
        If loading Then Return
        need_save4 = True
        Send_button4.Visible = True
    End Sub

    Private Sub Inhibit_On3_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Inhibit_On3.CheckStateChanged
        If loading Then Return
        need_save3 = True
        Send_button3.Visible = True
    End Sub

    ''' <summary>
    ''' Turning external on shows the Every count box and its two labels, filled from
    ''' unit_Extcount(1). Turning it off only hides them and leaves their text as it was. This
    ''' channel sets changeset1 as well as need_save1.
    ''' </summary>
    Private Sub External_On1_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles External_On1.CheckStateChanged
        If loading Then Return
        If loading Then Return
        changeset1 = True
        Send_button1.Visible = True

        need_save1 = True
        If External_On1.Checked = True Then
            Every_Count1.Visible = True
            Every_labelA1.Visible = True
            Every_labelB1.Visible = True
            Every_Count1.Text = Str(unit_Extcount(1))
        Else
            Every_Count1.Visible = False
            Every_labelA1.Visible = False
            Every_labelB1.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Channel 2 shows or hides its Every count controls in the same way, filled from
    ''' unit_Extcount(2); here only need_save2 is set.
    ''' </summary>
    Private Sub External_On2_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles External_On2.CheckStateChanged
        If loading Then Return
        need_save2 = True
        Send_button2.Visible = True

        If External_On2.Checked = True Then
            Every_Count2.Visible = True
            Every_labelA2.Visible = True
            Every_LabelB2.Visible = True
            Every_Count2.Text = Str(unit_Extcount(2))
        Else
            Every_Count2.Visible = False
            Every_labelA2.Visible = False
            Every_LabelB2.Visible = False
        End If

    End Sub
    ''' <summary>
    ''' Channel 3 version, filled from unit_Extcount(3).
    ''' </summary>
    Private Sub External_On3_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles External_On3.CheckStateChanged
        If loading Then Return
        need_save3 = True
        Send_button3.Visible = True
        If External_On3.Checked = True Then
            Every_Count3.Visible = True
            Every_labelA3.Visible = True
            Every_labelB3.Visible = True
            Every_Count3.Text = Str(unit_Extcount(3))
        Else
            Every_Count3.Visible = False
            Every_labelA3.Visible = False
            Every_labelB3.Visible = False
        End If

    End Sub

    ''' <summary>
    ''' Channel 4 version, filled from unit_Extcount(4).
    ''' </summary>
    Private Sub External_On4_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles External_On4.CheckStateChanged
        If loading Then Return
        need_save4 = True
        Send_button4.Visible = True
        If External_On4.Checked = True Then
            Every_Count4.Visible = True
            Every_labelA4.Visible = True
            Every_labelB4.Visible = True
            Every_Count4.Text = Str(unit_Extcount(4))
        Else
            Every_Count4.Visible = False
            Every_labelA4.Visible = False
            Every_labelB4.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Print delay toggles show the Send button and set the channel's need_save flag; the order of
    ''' the two steps has no effect.
    ''' </summary>
    Private Sub Print_delayOn4_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Print_delayOn4.CheckStateChanged
        If loading Then Return
        Send_button4.Visible = True
        need_save4 = True
    End Sub

    Private Sub Print_delayOn3_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Print_delayOn3.CheckStateChanged
        If loading Then Return
        Send_button3.Visible = True
        need_save3 = True
    End Sub

    Private Sub Print_delayOn1_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Print_delayOn1.CheckStateChanged
        If loading Then Return
        Send_button1.Visible = True
        need_save1 = True
    End Sub

    Private Sub Print_delayOn2_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Print_delayOn2.CheckStateChanged
        If loading Then Return
        Send_button2.Visible = True
        need_save2 = True
    End Sub

    ''' <summary>
    ''' Checking strict inhibit on channel 1 clears late finish and early start. changing is raised
    ''' during those clears so their handlers return before they set flags or uncheck this box in
    ''' turn. Unchecking strict inhibit leaves the other two boxes alone.
    ''' </summary>
    Private Sub Strict_IHbt1_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Strict_IHbt1.CheckStateChanged

        If loading Then Return

        changeset1 = True
        Send_button1.Visible = True

        If Strict_IHbt1.Checked = True Then
            ' -1 is the numeric value of True in VB, so both the If changing test and the changing
            ' = True test in the other handlers treat it as set.
            changing = -1
            Late_Finish1.Checked = False
            Early_Start_on1.Checked = False
            changing = False

        End If
    End Sub

    ''' <summary>
    ''' Channel 3 version of the strict inhibit exclusion.
    ''' </summary>
    Private Sub Strict_IHbt3_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Strict_IHbt3.CheckStateChanged

        If loading Then Return

        changeset3 = True
        Send_button3.Visible = True

        If Strict_IHbt3.Checked = True Then
            changing = -1
            Late_Finish3.Checked = False
            Early_Start_on3.Checked = False
            changing = False

        End If
    End Sub

    ''' <summary>
    ''' Channel 4 version of the strict inhibit exclusion.
    ''' </summary>
    Private Sub Strict_IHbt4_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Strict_IHbt4.CheckStateChanged

        If loading Then Return

        changeset4 = True
        Send_button4.Visible = True

        If Strict_IHbt4.Checked = True Then
            changing = -1
            Late_Finish4.Checked = False
            Early_Start_on4.Checked = False
            changing = False

        End If
    End Sub

    ''' <summary>
    ''' Channel 2 version of the strict inhibit exclusion.
    ''' </summary>
    Private Sub Strict_IHbt2_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Strict_IHbt2.CheckStateChanged

        If loading Then Return

        changeset2 = True
        Send_button2.Visible = True

        If Strict_IHbt2.Checked = True Then
            changing = -1
            Late_Finish2.Checked = False
            Early_Start_on2.Checked = False
            changing = False

        End If
    End Sub


    ''' <summary>
    ''' Checking late finish clears strict inhibit. The strict inhibit handler has no changing
    ''' guard, so it still runs; because its box is now unchecked, it only sets changeset1 and shows
    ''' the button again.
    ''' </summary>
    Private Sub Late_Finish1_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Late_Finish1.CheckStateChanged

        If loading Then Return
        ' Returns when strict inhibit is clearing this box, so the change does not loop back into
        ' that handler.
        If changing = True Then Return
        changeset1 = True
        Send_button1.Visible = True
        If Late_Finish1.Checked = True Then
            changing = True
            Strict_IHbt1.Checked = False
            changing = False

        End If
    End Sub

    ''' <summary>
    ''' Channel 2 version; it clears Strict_IHbt2 when checked.
    ''' </summary>
    Private Sub Late_Finish2_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Late_Finish2.CheckStateChanged

        If loading Then Return
        If changing = True Then Return
        changeset2 = True
        Send_button2.Visible = True
        If Late_Finish2.Checked = True Then
            changing = True
            Strict_IHbt2.Checked = False
            changing = False

        End If
    End Sub

    Private Sub Late_Finish3_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Late_Finish3.CheckStateChanged

        If loading Then Return
        If changing = True Then Return
        changeset3 = True
        Send_button3.Visible = True
        If Late_Finish3.Checked = True Then
            changing = True
            Strict_IHbt3.Checked = False
            changing = False

        End If
    End Sub

    Private Sub Late_Finish4_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Late_Finish4.CheckStateChanged

        If loading Then Return
        If changing = True Then Return

        changeset4 = True
        Send_button4.Visible = True
        If Late_Finish4.Checked = True Then
            changing = True
            Strict_IHbt4.Checked = False
            changing = False

        End If
    End Sub

    ''' <summary>
    ''' Early start mirrors late finish: checking it clears strict inhibit and leaves late finish as
    ''' it is. Together these handlers stop the user from leaving strict inhibit checked alongside
    ''' either box.
    ''' </summary>
    Private Sub Early_Start_on1_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Early_Start_on1.CheckStateChanged
        If loading Then Return
        ' Skips the change made by the strict inhibit handler while changing is raised.
        If changing Then Return

        changeset1 = True
        Send_button1.Visible = True

        If Early_Start_on1.Checked = True Then
            changing = True
            Strict_IHbt1.Checked = False
            changing = False

        End If
    End Sub

    ''' <summary>
    ''' Channel 2 version of the early start rule.
    ''' </summary>
    Private Sub Early_Start_on2_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Early_Start_on2.CheckStateChanged
        If loading Then Return
        If changing Then Return

        changeset2 = True
        Send_button2.Visible = True
        If Early_Start_on2.Checked = True Then
            changing = True
            Strict_IHbt2.Checked = False
            changing = False

        End If
    End Sub

    ''' <summary>
    ''' Channel 3 version of the early start rule.
    ''' </summary>
    Private Sub Early_Start_on3_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Early_Start_on3.CheckStateChanged
        If loading Then Return
        If changing Then Return

        changeset3 = True
        Send_button3.Visible = True
        If Early_Start_on3.Checked = True Then
            changing = True
            Strict_IHbt3.Checked = False
            changing = False

        End If
    End Sub

    ''' <summary>
    ''' Channel 4 version of the early start rule.
    ''' </summary>
    Private Sub Early_Start_on4_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Early_Start_on4.CheckStateChanged
        If loading Then Return
        If changing Then Return

        changeset4 = True
        Send_button4.Visible = True
        If Early_Start_on4.Checked = True Then
            changing = True
            Strict_IHbt4.Checked = False
            changing = False

        End If
    End Sub

    Private Sub Drop_shot_On3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Drop_shot_On3.CheckedChanged

    End Sub


    ''' <summary>
    ''' Pressing Enter in Fixed_Count2 opens the same prompt as a click. flashing is set before the
    ''' call, so the next KeyUp here, such as one left by the Enter that closes the InputBox, only
    ''' clears the flag and does not reopen the prompt.
    ''' </summary>
    Private Sub Fixed_Count2_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Fixed_Count2.KeyUp
        If flashing Then
            flashing = False
            Return
        End If
        If (e.KeyCode = Keys.Enter) Then
            flashing = True
            Call Fixed_Count2_Click(Me, EventArgs.Empty)

        End If
    End Sub

    ''' <summary>
    ''' Channel 3 copy of the Enter handling, with the same one-shot flashing flag.
    ''' </summary>
    Private Sub Fixed_Count3_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Fixed_Count3.KeyUp
        If flashing Then
            flashing = False
            Return
        End If
        If (e.KeyCode = Keys.Enter) Then
            flashing = True
            Call Fixed_Count3_Click(Me, EventArgs.Empty)

        End If
    End Sub

    Private Sub Fixed_rate3_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Fixed_rate3.TextChanged


    End Sub


    Private Sub Every_Count1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Every_Count1.TextChanged

    End Sub


    Private Sub Send_NotOK4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub time_base3_TabStopChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles time_base3.TabStopChanged

    End Sub

    Private Sub time_base3_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles time_base3.TextChanged


    End Sub


    Private Sub time_base4_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles time_base4.TextChanged


    End Sub

    Private Sub Pulse_wdith4_TabStopChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Pulse_wdith4.TabStopChanged

    End Sub

    Private Sub Drop_shot_On4_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Drop_shot_On4.CheckedChanged

    End Sub

    Private Sub Drop_shot_On1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Drop_shot_On1.CheckedChanged

    End Sub

    Private Sub Mesh_Time3_MarginChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub drop_shot4_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles drop_shot4.TextChanged

    End Sub

    Private Sub Ch_Run_On1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Ch_Run_On1.CheckedChanged

    End Sub

    ''' <summary>
    ''' Writes a trace line to the console when time_base1 gets focus; no state changes.
    ''' </summary>
    Private Sub time_base1_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles time_base1.GotFocus
        Console.WriteLine(" Timebase Gotfocus")
    End Sub

    Private Sub time_base1_ClientSizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles time_base1.ClientSizeChanged

    End Sub

    ''' <summary>
    ''' Writes a trace line to the console when Print_delay1 gets focus; nothing else happens.
    ''' </summary>
    Private Sub Print_delay1_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Print_delay1.GotFocus
        Console.WriteLine(" PD Gotfocus")
    End Sub


    Private Sub Pull_rate1_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Pull_rate1.MouseUp

    End Sub
End Class
