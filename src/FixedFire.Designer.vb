<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FixedFire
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FixedFire))
        Me.Fixed_rate_set = New System.Windows.Forms.TextBox()
        Me.Fixed_On_OFF = New System.Windows.Forms.CheckBox()
        Me.Toggle_On_Off = New System.Windows.Forms.CheckBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Ident_Label = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Fixed_Count_set = New System.Windows.Forms.TextBox()
        Me.Send_Fixed_Fire = New System.Windows.Forms.Button()
        Me.Close_Fixed_fire = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Fixed_rate_set
        '
        Me.Fixed_rate_set.BackColor = System.Drawing.SystemColors.InfoText
        Me.Fixed_rate_set.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Fixed_rate_set.ForeColor = System.Drawing.Color.Yellow
        Me.Fixed_rate_set.Location = New System.Drawing.Point(292, 189)
        Me.Fixed_rate_set.Name = "Fixed_rate_set"
        Me.Fixed_rate_set.Size = New System.Drawing.Size(53, 26)
        Me.Fixed_rate_set.TabIndex = 4
        Me.Fixed_rate_set.Text = " 000"
        Me.Fixed_rate_set.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Fixed_On_OFF
        '
        Me.Fixed_On_OFF.AutoSize = True
        Me.Fixed_On_OFF.BackColor = System.Drawing.Color.Silver
        Me.Fixed_On_OFF.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Fixed_On_OFF.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Fixed_On_OFF.ForeColor = System.Drawing.Color.Black
        Me.Fixed_On_OFF.Location = New System.Drawing.Point(12, 12)
        Me.Fixed_On_OFF.Name = "Fixed_On_OFF"
        Me.Fixed_On_OFF.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Fixed_On_OFF.Size = New System.Drawing.Size(107, 24)
        Me.Fixed_On_OFF.TabIndex = 1
        Me.Fixed_On_OFF.Text = "Fixed Fire"
        Me.Fixed_On_OFF.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Fixed_On_OFF.UseVisualStyleBackColor = False
        '
        'Toggle_On_Off
        '
        Me.Toggle_On_Off.AutoSize = True
        Me.Toggle_On_Off.BackColor = System.Drawing.Color.Silver
        Me.Toggle_On_Off.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Toggle_On_Off.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Toggle_On_Off.ForeColor = System.Drawing.Color.Black
        Me.Toggle_On_Off.Location = New System.Drawing.Point(12, 44)
        Me.Toggle_On_Off.Name = "Toggle_On_Off"
        Me.Toggle_On_Off.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Toggle_On_Off.Size = New System.Drawing.Size(118, 24)
        Me.Toggle_On_Off.TabIndex = 2
        Me.Toggle_On_Off.Text = "Toggle Fire"
        Me.Toggle_On_Off.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Toggle_On_Off.UseVisualStyleBackColor = False
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.Silver
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(186, 191)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(100, 19)
        Me.Label8.TabIndex = 164
        Me.Label8.Text = "Fixed Rate"
        '
        'Ident_Label
        '
        Me.Ident_Label.BackColor = System.Drawing.Color.Silver
        Me.Ident_Label.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Ident_Label.Location = New System.Drawing.Point(158, 18)
        Me.Ident_Label.Name = "Ident_Label"
        Me.Ident_Label.Size = New System.Drawing.Size(187, 26)
        Me.Ident_Label.TabIndex = 165
        Me.Ident_Label.Text = "Unit Ident"
        Me.Ident_Label.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label20
        '
        Me.Label20.BackColor = System.Drawing.Color.Silver
        Me.Label20.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.Location = New System.Drawing.Point(351, 194)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(46, 19)
        Me.Label20.TabIndex = 166
        Me.Label20.Text = "mS"
        '
        'Label16
        '
        Me.Label16.BackColor = System.Drawing.Color.Silver
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.Location = New System.Drawing.Point(12, 191)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(108, 19)
        Me.Label16.TabIndex = 167
        Me.Label16.Text = "Fixed Count"
        '
        'Fixed_Count_set
        '
        Me.Fixed_Count_set.BackColor = System.Drawing.SystemColors.InfoText
        Me.Fixed_Count_set.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Fixed_Count_set.ForeColor = System.Drawing.Color.Yellow
        Me.Fixed_Count_set.Location = New System.Drawing.Point(126, 189)
        Me.Fixed_Count_set.Name = "Fixed_Count_set"
        Me.Fixed_Count_set.Size = New System.Drawing.Size(44, 26)
        Me.Fixed_Count_set.TabIndex = 3
        Me.Fixed_Count_set.Text = "1"
        Me.Fixed_Count_set.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Send_Fixed_Fire
        '
        Me.Send_Fixed_Fire.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Send_Fixed_Fire.Location = New System.Drawing.Point(435, 12)
        Me.Send_Fixed_Fire.Name = "Send_Fixed_Fire"
        Me.Send_Fixed_Fire.Size = New System.Drawing.Size(65, 40)
        Me.Send_Fixed_Fire.TabIndex = 5
        Me.Send_Fixed_Fire.Text = "Send"
        Me.Send_Fixed_Fire.UseVisualStyleBackColor = True
        Me.Send_Fixed_Fire.Visible = False
        '
        'Close_Fixed_fire
        '
        Me.Close_Fixed_fire.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Close_Fixed_fire.Location = New System.Drawing.Point(435, 175)
        Me.Close_Fixed_fire.Name = "Close_Fixed_fire"
        Me.Close_Fixed_fire.Size = New System.Drawing.Size(65, 40)
        Me.Close_Fixed_fire.TabIndex = 6
        Me.Close_Fixed_fire.Text = "Close"
        Me.Close_Fixed_fire.UseVisualStyleBackColor = True
        '
        'FixedFire
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(512, 222)
        Me.Controls.Add(Me.Close_Fixed_fire)
        Me.Controls.Add(Me.Send_Fixed_Fire)
        Me.Controls.Add(Me.Fixed_Count_set)
        Me.Controls.Add(Me.Label16)
        Me.Controls.Add(Me.Label20)
        Me.Controls.Add(Me.Ident_Label)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Toggle_On_Off)
        Me.Controls.Add(Me.Fixed_On_OFF)
        Me.Controls.Add(Me.Fixed_rate_set)
        Me.Name = "FixedFire"
        Me.Text = "Mini Gun FixedFire"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Fixed_rate_set As System.Windows.Forms.TextBox
    Friend WithEvents Fixed_On_OFF As System.Windows.Forms.CheckBox
    Friend WithEvents Toggle_On_Off As System.Windows.Forms.CheckBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Ident_Label As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Fixed_Count_set As System.Windows.Forms.TextBox
    Friend WithEvents Send_Fixed_Fire As System.Windows.Forms.Button
    Friend WithEvents Close_Fixed_fire As System.Windows.Forms.Button
End Class
