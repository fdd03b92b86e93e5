<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class printfrm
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
        Me.channel_label = New System.Windows.Forms.Label()
        Me.setup_label = New System.Windows.Forms.Label()
        Me.Close_button = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'channel_label
        '
        Me.channel_label.Font = New System.Drawing.Font("Arial", 9.75!)
        Me.channel_label.Location = New System.Drawing.Point(12, 15)
        Me.channel_label.Name = "channel_label"
        Me.channel_label.Size = New System.Drawing.Size(300, 21)
        Me.channel_label.TabIndex = 0
        Me.channel_label.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'setup_label
        '
        Me.setup_label.Font = New System.Drawing.Font("Arial", 9.75!)
        Me.setup_label.Location = New System.Drawing.Point(12, 42)
        Me.setup_label.Name = "setup_label"
        Me.setup_label.Size = New System.Drawing.Size(300, 250)
        Me.setup_label.TabIndex = 1
        Me.setup_label.TextAlign = System.Drawing.ContentAlignment.TopLeft
        '
        'Close_button
        '
        Me.Close_button.Font = New System.Drawing.Font("Arial", 9.75!)
        Me.Close_button.Location = New System.Drawing.Point(122, 300)
        Me.Close_button.Name = "Close_button"
        Me.Close_button.Size = New System.Drawing.Size(80, 28)
        Me.Close_button.TabIndex = 2
        Me.Close_button.Text = "Close"
        Me.Close_button.UseVisualStyleBackColor = True
        '
        'printfrm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(324, 340)
        Me.Controls.Add(Me.Close_button)
        Me.Controls.Add(Me.setup_label)
        Me.Controls.Add(Me.channel_label)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "printfrm"
        Me.Text = "SmarT-Trigger4 Channel Set-up"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents channel_label As System.Windows.Forms.Label
    Friend WithEvents setup_label As System.Windows.Forms.Label
    Friend WithEvents Close_button As System.Windows.Forms.Button
End Class
