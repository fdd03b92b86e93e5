<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Setup_DLG
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Setup_DLG))
        Me.setup_combo = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.descrip_label = New System.Windows.Forms.Label()
        Me.setID1 = New System.Windows.Forms.Label()
        Me.setID2 = New System.Windows.Forms.Label()
        Me.setID3 = New System.Windows.Forms.Label()
        Me.setID4 = New System.Windows.Forms.Label()
        Me.set_IDRate1 = New System.Windows.Forms.Label()
        Me.set_IDRate2 = New System.Windows.Forms.Label()
        Me.set_IDRate3 = New System.Windows.Forms.Label()
        Me.set_IDRate4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Save_setting = New System.Windows.Forms.Button()
        Me.Erase_settings = New System.Windows.Forms.Button()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.SuspendLayout()
        '
        'setup_combo
        '
        Me.setup_combo.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.setup_combo.FormattingEnabled = True
        Me.setup_combo.Location = New System.Drawing.Point(415, 12)
        Me.setup_combo.Name = "setup_combo"
        Me.setup_combo.Size = New System.Drawing.Size(172, 26)
        Me.setup_combo.TabIndex = 0
        Me.ToolTip1.SetToolTip(Me.setup_combo, "Select one of four presaved possible settings")
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.SystemColors.ButtonShadow
        Me.Label1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label1.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(593, -3)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(120, 30)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "CH Ident"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.SystemColors.ButtonShadow
        Me.Label2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label2.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(719, -3)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(78, 30)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Trig Rate"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'descrip_label
        '
        Me.descrip_label.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.descrip_label.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.descrip_label.Location = New System.Drawing.Point(21, 16)
        Me.descrip_label.Name = "descrip_label"
        Me.descrip_label.Size = New System.Drawing.Size(296, 60)
        Me.descrip_label.TabIndex = 3
        Me.descrip_label.Text = "Description"
        Me.descrip_label.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.descrip_label, "A brief user description of this setup")
        '
        'setID1
        '
        Me.setID1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.setID1.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.setID1.Location = New System.Drawing.Point(593, 31)
        Me.setID1.Name = "setID1"
        Me.setID1.Size = New System.Drawing.Size(120, 30)
        Me.setID1.TabIndex = 4
        Me.setID1.Text = " "
        Me.setID1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'setID2
        '
        Me.setID2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.setID2.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.setID2.Location = New System.Drawing.Point(593, 64)
        Me.setID2.Name = "setID2"
        Me.setID2.Size = New System.Drawing.Size(120, 30)
        Me.setID2.TabIndex = 5
        Me.setID2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'setID3
        '
        Me.setID3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.setID3.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.setID3.Location = New System.Drawing.Point(593, 94)
        Me.setID3.Name = "setID3"
        Me.setID3.Size = New System.Drawing.Size(120, 30)
        Me.setID3.TabIndex = 6
        Me.setID3.Text = " "
        Me.setID3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'setID4
        '
        Me.setID4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.setID4.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.setID4.Location = New System.Drawing.Point(593, 124)
        Me.setID4.Name = "setID4"
        Me.setID4.Size = New System.Drawing.Size(120, 30)
        Me.setID4.TabIndex = 7
        Me.setID4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'set_IDRate1
        '
        Me.set_IDRate1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.set_IDRate1.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.set_IDRate1.Location = New System.Drawing.Point(719, 31)
        Me.set_IDRate1.Name = "set_IDRate1"
        Me.set_IDRate1.Size = New System.Drawing.Size(78, 30)
        Me.set_IDRate1.TabIndex = 8
        Me.set_IDRate1.Text = " "
        Me.set_IDRate1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'set_IDRate2
        '
        Me.set_IDRate2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.set_IDRate2.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.set_IDRate2.Location = New System.Drawing.Point(719, 64)
        Me.set_IDRate2.Name = "set_IDRate2"
        Me.set_IDRate2.Size = New System.Drawing.Size(78, 30)
        Me.set_IDRate2.TabIndex = 9
        Me.set_IDRate2.Text = " "
        Me.set_IDRate2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'set_IDRate3
        '
        Me.set_IDRate3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.set_IDRate3.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.set_IDRate3.Location = New System.Drawing.Point(719, 94)
        Me.set_IDRate3.Name = "set_IDRate3"
        Me.set_IDRate3.Size = New System.Drawing.Size(78, 30)
        Me.set_IDRate3.TabIndex = 10
        Me.set_IDRate3.Text = " "
        Me.set_IDRate3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'set_IDRate4
        '
        Me.set_IDRate4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.set_IDRate4.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.set_IDRate4.Location = New System.Drawing.Point(719, 124)
        Me.set_IDRate4.Name = "set_IDRate4"
        Me.set_IDRate4.Size = New System.Drawing.Size(78, 30)
        Me.set_IDRate4.TabIndex = 11
        Me.set_IDRate4.Text = " "
        Me.set_IDRate4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.SystemColors.ButtonShadow
        Me.Label3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label3.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(45, 94)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(249, 30)
        Me.Label3.TabIndex = 12
        Me.Label3.Text = "Set Up Description"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Button1
        '
        Me.Button1.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.Location = New System.Drawing.Point(593, 157)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(94, 48)
        Me.Button1.TabIndex = 13
        Me.Button1.Text = "Select "
        Me.ToolTip1.SetToolTip(Me.Button1, "Selects the current setup ")
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button2.Location = New System.Drawing.Point(703, 157)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(94, 48)
        Me.Button2.TabIndex = 14
        Me.Button2.Text = "Cancel"
        Me.ToolTip1.SetToolTip(Me.Button2, "Cancels the operation closes the window")
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Save_setting
        '
        Me.Save_setting.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Save_setting.Location = New System.Drawing.Point(206, 155)
        Me.Save_setting.Name = "Save_setting"
        Me.Save_setting.Size = New System.Drawing.Size(172, 48)
        Me.Save_setting.TabIndex = 16
        Me.Save_setting.Text = "Save To Interface box"
        Me.ToolTip1.SetToolTip(Me.Save_setting, "Save the current settings to the Interface including current master chanel setup")
        Me.Save_setting.UseVisualStyleBackColor = True
        '
        'Erase_settings
        '
        Me.Erase_settings.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Erase_settings.Location = New System.Drawing.Point(12, 155)
        Me.Erase_settings.Name = "Erase_settings"
        Me.Erase_settings.Size = New System.Drawing.Size(172, 48)
        Me.Erase_settings.TabIndex = 17
        Me.Erase_settings.Text = "Clear Settings in box"
        Me.ToolTip1.SetToolTip(Me.Erase_settings, "Erase the saved settings from the Interface box , (no autosetup on boot when pc n" & _
        "ot connected)")
        Me.Erase_settings.UseVisualStyleBackColor = True
        '
        'Setup_DLG
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.ClientSize = New System.Drawing.Size(809, 217)
        Me.Controls.Add(Me.Erase_settings)
        Me.Controls.Add(Me.Save_setting)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.set_IDRate4)
        Me.Controls.Add(Me.set_IDRate3)
        Me.Controls.Add(Me.set_IDRate2)
        Me.Controls.Add(Me.set_IDRate1)
        Me.Controls.Add(Me.setID4)
        Me.Controls.Add(Me.setID3)
        Me.Controls.Add(Me.setID2)
        Me.Controls.Add(Me.setID1)
        Me.Controls.Add(Me.descrip_label)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.setup_combo)
        Me.DoubleBuffered = True
        Me.Name = "Setup_DLG"
        Me.Text = "Load Setup "
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents setup_combo As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents descrip_label As System.Windows.Forms.Label
    Friend WithEvents setID1 As System.Windows.Forms.Label
    Friend WithEvents setID2 As System.Windows.Forms.Label
    Friend WithEvents setID3 As System.Windows.Forms.Label
    Friend WithEvents setID4 As System.Windows.Forms.Label
    Friend WithEvents set_IDRate1 As System.Windows.Forms.Label
    Friend WithEvents set_IDRate2 As System.Windows.Forms.Label
    Friend WithEvents set_IDRate3 As System.Windows.Forms.Label
    Friend WithEvents set_IDRate4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Save_setting As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents Erase_settings As System.Windows.Forms.Button
End Class
