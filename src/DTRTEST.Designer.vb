<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DTRTEST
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(DTRTEST))
        Me.Label1 = New System.Windows.Forms.Label()
        Me.DTR_LINE = New System.Windows.Forms.Button()
        Me.time_period = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Dtr_status = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.DTR_line_timer = New System.Windows.Forms.Timer(Me.components)
        Me.periodlabel = New System.Windows.Forms.Label()
        Me.close_dtr_button = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.LightGray
        Me.Label1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label1.Font = New System.Drawing.Font("Arial", 9.75!)
        Me.Label1.Location = New System.Drawing.Point(13, 196)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(380, 21)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Tests the Trigger Serial port Line Data terminal Ready  (pin4) "
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'DTR_LINE
        '
        Me.DTR_LINE.Font = New System.Drawing.Font("Arial", 9.75!)
        Me.DTR_LINE.Location = New System.Drawing.Point(24, 13)
        Me.DTR_LINE.Name = "DTR_LINE"
        Me.DTR_LINE.Size = New System.Drawing.Size(100, 55)
        Me.DTR_LINE.TabIndex = 1
        Me.DTR_LINE.Text = "Change Line status"
        Me.DTR_LINE.UseVisualStyleBackColor = True
        '
        'time_period
        '
        Me.time_period.BackColor = System.Drawing.Color.LightGray
        Me.time_period.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.time_period.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.time_period.Location = New System.Drawing.Point(207, 151)
        Me.time_period.Name = "time_period"
        Me.time_period.Size = New System.Drawing.Size(67, 24)
        Me.time_period.TabIndex = 2
        Me.time_period.Text = "5000"
        Me.time_period.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.time_period.Visible = False
        '
        'Button1
        '
        Me.Button1.Font = New System.Drawing.Font("Arial", 9.75!)
        Me.Button1.Location = New System.Drawing.Point(24, 127)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(100, 48)
        Me.Button1.TabIndex = 3
        Me.Button1.Text = "Run External DTR triggers"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Dtr_status
        '
        Me.Dtr_status.BackColor = System.Drawing.Color.LightGray
        Me.Dtr_status.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Dtr_status.Font = New System.Drawing.Font("Arial", 9.75!)
        Me.Dtr_status.Location = New System.Drawing.Point(130, 47)
        Me.Dtr_status.Name = "Dtr_status"
        Me.Dtr_status.Size = New System.Drawing.Size(254, 21)
        Me.Dtr_status.TabIndex = 4
        Me.Dtr_status.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.LightGray
        Me.Label2.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(161, 13)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(168, 21)
        Me.Label2.TabIndex = 5
        Me.Label2.Text = "Current DTR Line Status "
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'DTR_line_timer
        '
        Me.DTR_line_timer.Interval = 5000
        '
        'periodlabel
        '
        Me.periodlabel.BackColor = System.Drawing.Color.LightGray
        Me.periodlabel.Font = New System.Drawing.Font("Arial", 9.75!)
        Me.periodlabel.Location = New System.Drawing.Point(151, 107)
        Me.periodlabel.Name = "periodlabel"
        Me.periodlabel.Size = New System.Drawing.Size(178, 21)
        Me.periodlabel.TabIndex = 6
        Me.periodlabel.Text = "Ext DTR Trigger Period m/s"
        Me.periodlabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.periodlabel.Visible = False
        '
        'close_dtr_button
        '
        Me.close_dtr_button.Font = New System.Drawing.Font("Arial", 9.75!)
        Me.close_dtr_button.Location = New System.Drawing.Point(335, 127)
        Me.close_dtr_button.Name = "close_dtr_button"
        Me.close_dtr_button.Size = New System.Drawing.Size(73, 48)
        Me.close_dtr_button.TabIndex = 7
        Me.close_dtr_button.Text = "Close "
        Me.close_dtr_button.UseVisualStyleBackColor = True
        '
        'DTRTEST
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(408, 236)
        Me.Controls.Add(Me.close_dtr_button)
        Me.Controls.Add(Me.periodlabel)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Dtr_status)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.time_period)
        Me.Controls.Add(Me.DTR_LINE)
        Me.Controls.Add(Me.Label1)
        Me.Name = "DTRTEST"
        Me.Text = "DTR line test "
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents DTR_LINE As System.Windows.Forms.Button
    Friend WithEvents time_period As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Dtr_status As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents DTR_line_timer As System.Windows.Forms.Timer
    Friend WithEvents periodlabel As System.Windows.Forms.Label
    Friend WithEvents close_dtr_button As System.Windows.Forms.Button
End Class
