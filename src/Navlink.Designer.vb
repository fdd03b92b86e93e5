<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Navlink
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Navlink))
        Me.mainlabel = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.COMPortsBox2 = New System.Windows.Forms.ComboBox()
        Me.num_portslabel2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.portsettings = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.separator_combo = New System.Windows.Forms.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.str_posn = New System.Windows.Forms.Label()
        Me.input_label2 = New System.Windows.Forms.Label()
        Me.input_label1 = New System.Windows.Forms.Label()
        Me.input_label3 = New System.Windows.Forms.Label()
        Me.input_label4 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.start_link = New System.Windows.Forms.Button()
        Me.close_button = New System.Windows.Forms.Button()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.port_label = New System.Windows.Forms.Label()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.update_count = New System.Windows.Forms.Label()
        Me.Combo_SpeedScale = New System.Windows.Forms.ComboBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.port_number_label = New System.Windows.Forms.Label()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'mainlabel
        '
        Me.mainlabel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.mainlabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mainlabel.Location = New System.Drawing.Point(54, 200)
        Me.mainlabel.Name = "mainlabel"
        Me.mainlabel.Size = New System.Drawing.Size(554, 25)
        Me.mainlabel.TabIndex = 0
        Me.mainlabel.Text = "Set up Second Com port (if fitted) to set up nav link to auto update vessel speed" & _
    " settings "
        Me.mainlabel.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(12, 77)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(97, 25)
        Me.Button1.TabIndex = 1
        Me.Button1.Text = "Refresh ports"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'COMPortsBox2
        '
        Me.COMPortsBox2.FormattingEnabled = True
        Me.COMPortsBox2.Location = New System.Drawing.Point(12, 29)
        Me.COMPortsBox2.Name = "COMPortsBox2"
        Me.COMPortsBox2.Size = New System.Drawing.Size(120, 21)
        Me.COMPortsBox2.TabIndex = 23
        '
        'num_portslabel2
        '
        Me.num_portslabel2.Location = New System.Drawing.Point(9, 55)
        Me.num_portslabel2.Name = "num_portslabel2"
        Me.num_portslabel2.Size = New System.Drawing.Size(120, 22)
        Me.num_portslabel2.TabIndex = 24
        Me.num_portslabel2.Text = " "
        Me.num_portslabel2.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(152, 4)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(91, 22)
        Me.Label1.TabIndex = 26
        Me.Label1.Text = " Port Settings"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'portsettings
        '
        Me.portsettings.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.portsettings.Location = New System.Drawing.Point(155, 26)
        Me.portsettings.Name = "portsettings"
        Me.portsettings.Size = New System.Drawing.Size(88, 24)
        Me.portsettings.TabIndex = 27
        Me.portsettings.Text = " "
        Me.portsettings.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(135, 55)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(134, 22)
        Me.Label2.TabIndex = 28
        Me.Label2.Text = "(Baud , Parity, Data , Stop)"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(135, 72)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(134, 22)
        Me.Label3.TabIndex = 29
        Me.Label3.Text = "Click Label to Change"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(381, 4)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(88, 22)
        Me.Label4.TabIndex = 30
        Me.Label4.Text = "String Separator"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'separator_combo
        '
        Me.separator_combo.FormattingEnabled = True
        Me.separator_combo.Location = New System.Drawing.Point(384, 31)
        Me.separator_combo.Name = "separator_combo"
        Me.separator_combo.Size = New System.Drawing.Size(88, 21)
        Me.separator_combo.TabIndex = 31
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(475, 4)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(92, 22)
        Me.Label5.TabIndex = 32
        Me.Label5.Text = "String Position"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'str_posn
        '
        Me.str_posn.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.str_posn.Location = New System.Drawing.Point(501, 28)
        Me.str_posn.Name = "str_posn"
        Me.str_posn.Size = New System.Drawing.Size(45, 24)
        Me.str_posn.TabIndex = 33
        Me.str_posn.Text = " 0"
        Me.str_posn.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'input_label2
        '
        Me.input_label2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.input_label2.Location = New System.Drawing.Point(54, 167)
        Me.input_label2.Name = "input_label2"
        Me.input_label2.Size = New System.Drawing.Size(554, 24)
        Me.input_label2.TabIndex = 34
        Me.input_label2.Text = "Nav link received string appears here ....................... "
        Me.input_label2.Visible = False
        '
        'input_label1
        '
        Me.input_label1.Location = New System.Drawing.Point(-4, 111)
        Me.input_label1.Name = "input_label1"
        Me.input_label1.Size = New System.Drawing.Size(52, 22)
        Me.input_label1.TabIndex = 35
        Me.input_label1.Text = "Input ="
        Me.input_label1.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.input_label1.Visible = False
        '
        'input_label3
        '
        Me.input_label3.Location = New System.Drawing.Point(443, 85)
        Me.input_label3.Name = "input_label3"
        Me.input_label3.Size = New System.Drawing.Size(52, 22)
        Me.input_label3.TabIndex = 36
        Me.input_label3.Text = "Speed ="
        Me.input_label3.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.input_label3.Visible = False
        '
        'input_label4
        '
        Me.input_label4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.input_label4.Location = New System.Drawing.Point(501, 83)
        Me.input_label4.Name = "input_label4"
        Me.input_label4.Size = New System.Drawing.Size(89, 24)
        Me.input_label4.TabIndex = 37
        Me.input_label4.Text = " "
        Me.input_label4.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.input_label4.Visible = False
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(12, 4)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(120, 22)
        Me.Label6.TabIndex = 38
        Me.Label6.Text = "PC Com Ports "
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'start_link
        '
        Me.start_link.Location = New System.Drawing.Point(614, 120)
        Me.start_link.Name = "start_link"
        Me.start_link.Size = New System.Drawing.Size(69, 30)
        Me.start_link.TabIndex = 39
        Me.start_link.Text = "Start link"
        Me.start_link.UseVisualStyleBackColor = True
        '
        'close_button
        '
        Me.close_button.Location = New System.Drawing.Point(614, 156)
        Me.close_button.Name = "close_button"
        Me.close_button.Size = New System.Drawing.Size(69, 30)
        Me.close_button.TabIndex = 40
        Me.close_button.Text = "Close"
        Me.close_button.UseVisualStyleBackColor = True
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(587, 7)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(92, 19)
        Me.Label7.TabIndex = 42
        Me.Label7.Text = "Speed Scale"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'port_label
        '
        Me.port_label.Location = New System.Drawing.Point(135, 94)
        Me.port_label.Name = "port_label"
        Me.port_label.Size = New System.Drawing.Size(75, 21)
        Me.port_label.TabIndex = 43
        Me.port_label.Text = "Link Port"
        Me.port_label.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(612, 192)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(67, 30)
        Me.Button2.TabIndex = 44
        Me.Button2.Text = "STOP"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'update_count
        '
        Me.update_count.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.update_count.Location = New System.Drawing.Point(612, 82)
        Me.update_count.Name = "update_count"
        Me.update_count.Size = New System.Drawing.Size(44, 19)
        Me.update_count.TabIndex = 45
        Me.update_count.Text = "10"
        Me.update_count.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Combo_SpeedScale
        '
        Me.Combo_SpeedScale.FormattingEnabled = True
        Me.Combo_SpeedScale.Location = New System.Drawing.Point(591, 29)
        Me.Combo_SpeedScale.Name = "Combo_SpeedScale"
        Me.Combo_SpeedScale.Size = New System.Drawing.Size(88, 21)
        Me.Combo_SpeedScale.TabIndex = 46
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(587, 60)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(92, 19)
        Me.Label9.TabIndex = 47
        Me.Label9.Text = "Update count"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'port_number_label
        '
        Me.port_number_label.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.port_number_label.Location = New System.Drawing.Point(155, 126)
        Me.port_number_label.Name = "port_number_label"
        Me.port_number_label.Size = New System.Drawing.Size(45, 24)
        Me.port_number_label.TabIndex = 48
        Me.port_number_label.Text = " 0"
        Me.port_number_label.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PictureBox1
        '
        Me.PictureBox1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(275, 60)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(162, 104)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox1.TabIndex = 49
        Me.PictureBox1.TabStop = False
        '
        'Navlink
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(693, 234)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.port_number_label)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Combo_SpeedScale)
        Me.Controls.Add(Me.update_count)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.port_label)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.close_button)
        Me.Controls.Add(Me.start_link)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.input_label4)
        Me.Controls.Add(Me.input_label3)
        Me.Controls.Add(Me.input_label1)
        Me.Controls.Add(Me.input_label2)
        Me.Controls.Add(Me.str_posn)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.separator_combo)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.portsettings)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.num_portslabel2)
        Me.Controls.Add(Me.COMPortsBox2)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.mainlabel)
        Me.Name = "Navlink"
        Me.Text = "Nav link set up control"
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents mainlabel As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents COMPortsBox2 As System.Windows.Forms.ComboBox
    Friend WithEvents num_portslabel2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents portsettings As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents separator_combo As System.Windows.Forms.ComboBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents str_posn As System.Windows.Forms.Label
    Friend WithEvents input_label2 As System.Windows.Forms.Label
    Friend WithEvents input_label1 As System.Windows.Forms.Label
    Friend WithEvents input_label3 As System.Windows.Forms.Label
    Friend WithEvents input_label4 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents start_link As System.Windows.Forms.Button
    Friend WithEvents close_button As System.Windows.Forms.Button
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents port_label As System.Windows.Forms.Label
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents update_count As System.Windows.Forms.Label
    Friend WithEvents Combo_SpeedScale As System.Windows.Forms.ComboBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents port_number_label As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
End Class
