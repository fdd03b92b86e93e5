''' <summary>
''' A form for editing one unit's fixed-fire rate, its shot count, and the FIXED_FIRE and TOGGLE
''' bits of its opmode modifier; the unit is the one indexed by this_trig. Load sets firstload, so
''' the first Activated copies the stored values into the controls and into temp_opmode and
''' temp_opmode1. Edits reveal Send_Fixed_Fire, and the checkbox handlers update temp_opmode1.
''' Sending writes everything back to the shared unit arrays, saves the unit, sends a 9-byte frame
''' when Comm12 is open, and closes the form.
''' </summary>
Public Class FixedFire
    ''' <summary>
    ''' loading is True only while Activated fills the controls, so the change handlers ignore those
    ''' programmatic edits. firstload limits that fill to the first activation after Load.
    ''' </summary>
    Public loading, firstload, setchange As Boolean
    Public resultmbox As Integer
    ''' <summary>
    ''' flashing skips one KeyUp after an Enter has opened the input box, so a following Enter
    ''' release does not reopen it.
    ''' </summary>
    Public flashing As Boolean
    ''' <summary>
    ''' These are working copies of unit_stat and Unit_Opmode1. The stored arrays change only when
    ''' Send is clicked.
    ''' </summary>
    Public temp_opmode, temp_opmode1 As Byte

    Private Sub FixedFire_Activated(sender As Object, e As System.EventArgs) Handles Me.Activated
        ' Activated fires again whenever the form regains focus, for example after an InputBox
        ' closes. Without this guard, the controls would be reset to the stored values and the
        ' edits lost.
        If (firstload = True) Then
            temp_opmode = unit_stat(this_trig) 'load opmode
            Console.WriteLine("Entry Fix Form Unit Stat = " & Hex(temp_opmode))
            temp_opmode1 = Unit_Opmode1(this_trig) 'load modifier
            loading = True
            Ident_Label.Text = unit_ident(this_trig)
            Fixed_rate_set.Text = Format(Unit_Fixed_Rate(this_trig), "")
            Fixed_Count_set.Text = Format(Unit_FixedCount(this_trig), "")

            If ((temp_opmode1 And TOGGLE) <> 0) Then
                Toggle_On_Off.Checked = True
            End If
            If ((temp_opmode1 And FIXED_FIRE) <> 0) Then
                Fixed_On_OFF.Checked = True
            End If
            ' loading is cleared only after the boxes are set, so their CheckedChanged handlers
            ' neither reveal the Send button nor alter temp_opmode1.
            loading = False
            firstload = False
        End If
    End Sub

    Private Sub FixedFire_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        firstload = True
    End Sub

    Private Sub Fixed_rate_set_Click(sender As Object, e As System.EventArgs) Handles Fixed_rate_set.Click
        If (loading = True) Then Exit Sub
        ' Non-numeric or cancelled input gives Val 0 and is ignored. The rate must exceed 50, so
        ' 50 is rejected and 51 is shown by Str as " 51". Setting Text also raises TextChanged.
        resultmbox = Val(InputBox("Enter the new fixed fire rate in mSec", "Change Fixed Fire Rate", Str(Unit_Fixed_Rate(this_trig))))
        If resultmbox > 50 Then
            Fixed_rate_set.Text = Str(resultmbox)
            setchange = True
            Send_Fixed_Fire.Visible = True
            Send_Fixed_Fire.Focus()
        End If
    End Sub

    Private Sub Fixed_rate_set_KeyUp(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Fixed_rate_set.KeyUp
        If flashing = True Then
            flashing = False
            Exit Sub
        End If
        If e.KeyCode = Keys.Enter Then
            flashing = True
            Call Fixed_rate_set_Click(Me, System.EventArgs.Empty)
        End If
    End Sub

    Private Sub Fixed_rate_set_TextChanged(sender As Object, e As System.EventArgs) Handles Fixed_rate_set.TextChanged
        If (loading = True) Then Exit Sub
        setchange = True
        Send_Fixed_Fire.Visible = True
    End Sub

    Private Sub Fixed_Count_set_Click(sender As Object, e As System.EventArgs) Handles Fixed_Count_set.Click
        If (loading = True) Then Exit Sub
        ' The count must exceed 1. Send later clamps it to at most 9.
        resultmbox = Val(InputBox("Enter fixed fire Shots to attempt", "Change Fixed Fire shots", Str(Unit_FixedCount(this_trig))))
        If resultmbox > 1 Then
            Fixed_Count_set.Text = Str(resultmbox)
            setchange = True
            Send_Fixed_Fire.Visible = True
            Send_Fixed_Fire.Focus()
        End If
    End Sub

    Private Sub Fixed_Count_set_KeyUp(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Fixed_Count_set.KeyUp
        If flashing = True Then
            flashing = False
            Exit Sub
        End If
        If e.KeyCode = Keys.Enter Then
            flashing = True
            Call Fixed_Count_set_Click(Me, System.EventArgs.Empty)
        End If
    End Sub

    Private Sub Fixed_Count_set_TextChanged(sender As Object, e As System.EventArgs) Handles Fixed_Count_set.TextChanged
        If (loading = True) Then Exit Sub
        setchange = True
        Send_Fixed_Fire.Visible = True
    End Sub

    Private Sub Fixed_On_OFF_CheckedChanged(sender As Object, e As System.EventArgs) Handles Fixed_On_OFF.CheckedChanged
        If (loading = True) Then Exit Sub
        setchange = True
        Send_Fixed_Fire.Visible = True
    End Sub

    Private Sub Toggle_On_Off_CheckedChanged(sender As Object, e As System.EventArgs) Handles Toggle_On_Off.CheckedChanged
        If (loading = True) Then Exit Sub
        setchange = True
        Send_Fixed_Fire.Visible = True
    End Sub

    Private Sub Close_Fixed_fire_Click(sender As Object, e As System.EventArgs) Handles Close_Fixed_fire.Click
        Dim result As Object
        ' The visibility of Send_Fixed_Fire serves as the unsaved-changes flag. Answering No
        ' leaves the form open with the edits intact.
        If Send_Fixed_Fire.Visible = False Then
            Me.Close()
        Else
            result = MsgBox("Discard changes", MsgBoxStyle.YesNo, "Changed fire settings")
            Select Case result
                Case MsgBoxResult.Yes
                    Me.Close()
                    Exit Sub
                Case MsgBoxResult.No
            End Select
        End If
    End Sub

    Private Sub Send_Fixed_Fire_Click(sender As Object, e As System.EventArgs) Handles Send_Fixed_Fire.Click
        ' The count is clamped before it is stored, so 12 becomes 9.
        If Val(Fixed_Count_set.Text) > 9 Then Fixed_Count_set.Text = "9"
        Unit_Fixed_Rate(this_trig) = Val(Fixed_rate_set.Text)
        Unit_FixedCount(this_trig) = Val(Fixed_Count_set.Text)
        ' SortLowHigh leaves its result in High_Num and Low_Num, which must be read right after
        ' the call.
        SortLowHigh(Unit_Fixed_Rate(this_trig))
        FixedRateH(this_trig) = High_Num
        FixedRateL(this_trig) = Low_Num
        ' Enabling fixed fire forces IHBT_ONOFF on, and enabling toggle forces ALL_SPLIT on. These
        ' lines only ever add bits, so switching a mode off leaves its bit as it was.
        If ((temp_opmode1 And FIXED_FIRE) <> 0) And (temp_opmode And IHBT_ONOFF) = 0 Then temp_opmode = temp_opmode Or IHBT_ONOFF
        If ((temp_opmode1 And TOGGLE) <> 0) And (temp_opmode And ALL_SPLIT) = 0 Then temp_opmode = temp_opmode Or ALL_SPLIT
        Unit_Opmode1(this_trig) = temp_opmode1

        ' RUN_STOP is always set in the opmode that gets stored and sent, whatever it held before.
        If (Not (temp_opmode) And RUN_STOP) <> 0 Then temp_opmode = (temp_opmode) Or RUN_STOP

        unit_stat(this_trig) = temp_opmode
        Console.WriteLine("Exit Fix Form Unit Stat = " & Hex(unit_stat(this_trig)))
        OppMode(this_trig) = unit_stat(this_trig)

        ' Frame layout: byte 2 is 208 + this_trig (unit 2 gives 210), bytes 3–4 hold the opmodes,
        ' bytes 5–6 hold the rate split, and byte 7 holds the count. this_trig above 47 would
        ' overflow byte 2.
        save_this_unit(this_trig)
        Dim MarkOUT(8) As Byte
        MarkOUT(0) = &HF0
        MarkOUT(1) = 7
        MarkOUT(2) = 208 + this_trig
        MarkOUT(3) = temp_opmode
        MarkOUT(4) = temp_opmode1
        MarkOUT(5) = FixedRateH(this_trig)
        MarkOUT(6) = FixedRateL(this_trig)
        MarkOUT(7) = Unit_FixedCount(this_trig)
        MarkOUT(8) = 10
        outers = MarkOUT
        ' When the port is closed, the frame is not sent, but the values are still saved.
        If (Trig4_form.Comm12.PortOpen = True) Then
            Trig4_form.Comm12.writeBytes(outers)
        End If
        sort_fixed_fire(this_trig)
        Console.WriteLine("After sort Fix Form Unit Stat = " & Hex(unit_stat(this_trig)))

        Me.Close()

    End Sub

    Private Sub Fixed_On_OFF_CheckStateChanged(sender As Object, e As System.EventArgs) Handles Fixed_On_OFF.CheckStateChanged
        If (loading = True) Then Exit Sub
        ' The bit is subtracted only when it is set, so the subtraction clears just that bit and
        ' cannot borrow into others.
        If Fixed_On_OFF.Checked = True Then
            temp_opmode1 = temp_opmode1 Or FIXED_FIRE
        ElseIf (temp_opmode1 And FIXED_FIRE) <> 0 Then
            temp_opmode1 = temp_opmode1 - FIXED_FIRE
        End If
    End Sub

    ''' <summary>
    ''' The TOGGLE bit is kept in temp_opmode1 the same way.
    ''' </summary>
    Private Sub Toggle_On_Off_CheckStateChanged(sender As Object, e As System.EventArgs) Handles Toggle_On_Off.CheckStateChanged
        If (loading = True) Then Exit Sub
        If Toggle_On_Off.Checked = True Then
            temp_opmode1 = temp_opmode1 Or TOGGLE
        ElseIf (temp_opmode1 And TOGGLE) <> 0 Then
            temp_opmode1 = temp_opmode1 - TOGGLE
        End If
    End Sub
End Class
