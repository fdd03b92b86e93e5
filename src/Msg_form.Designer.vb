<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Msg_form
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
        Me.message_label1 = New System.Windows.Forms.Label()
        Me.message_label2 = New System.Windows.Forms.Label()
        Me.OK_button = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'message_label1
        '
        Me.message_label1.Font = New System.Drawing.Font("Arial", 9.75!)
        Me.message_label1.Location = New System.Drawing.Point(12, 15)
        Me.message_label1.Name = "message_label1"
        Me.message_label1.Size = New System.Drawing.Size(300, 21)
        Me.message_label1.TabIndex = 0
        Me.message_label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'message_label2
        '
        Me.message_label2.Font = New System.Drawing.Font("Arial", 9.75!)
        Me.message_label2.Location = New System.Drawing.Point(12, 42)
        Me.message_label2.Name = "message_label2"
        Me.message_label2.Size = New System.Drawing.Size(300, 21)
        Me.message_label2.TabIndex = 1
        Me.message_label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'OK_button
        '
        Me.OK_button.Font = New System.Drawing.Font("Arial", 9.75!)
        Me.OK_button.Location = New System.Drawing.Point(122, 75)
        Me.OK_button.Name = "OK_button"
        Me.OK_button.Size = New System.Drawing.Size(80, 28)
        Me.OK_button.TabIndex = 2
        Me.OK_button.Text = "OK"
        Me.OK_button.UseVisualStyleBackColor = True
        '
        'Msg_form
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(324, 115)
        Me.Controls.Add(Me.OK_button)
        Me.Controls.Add(Me.message_label2)
        Me.Controls.Add(Me.message_label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "Msg_form"
        Me.Text = "SmarT-Trigger4 Message"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents message_label1 As System.Windows.Forms.Label
    Friend WithEvents message_label2 As System.Windows.Forms.Label
    Friend WithEvents OK_button As System.Windows.Forms.Button
End Class
