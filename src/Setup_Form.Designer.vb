Partial Class Setup_Form
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Setup_Form))
        Me.range56 = New System.Windows.Forms.TabControl()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.title_label1 = New System.Windows.Forms.Label()
        Me.fixed_label1 = New System.Windows.Forms.Label()
        Me.sonar_label1 = New System.Windows.Forms.Label()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.drop_shot1 = New System.Windows.Forms.TextBox()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.Pulse_wdith1 = New System.Windows.Forms.TextBox()
        Me.Fixed_fireOn1 = New System.Windows.Forms.CheckBox()
        Me.ms_fixed1 = New System.Windows.Forms.Label()
        Me.Toggle_On1 = New System.Windows.Forms.CheckBox()
        Me.count_label1 = New System.Windows.Forms.Label()
        Me.Fixed_Count1 = New System.Windows.Forms.TextBox()
        Me.Fixed_rate1 = New System.Windows.Forms.TextBox()
        Me.Label78 = New System.Windows.Forms.Label()
        Me.mslabel1 = New System.Windows.Forms.Label()
        Me.Last_button1 = New System.Windows.Forms.Button()
        Me.Next_Button1 = New System.Windows.Forms.Button()
        Me.Send_button1 = New System.Windows.Forms.Button()
        Me.Close_button1 = New System.Windows.Forms.Button()
        Me.Every_labelB1 = New System.Windows.Forms.Label()
        Me.Every_Count1 = New System.Windows.Forms.TextBox()
        Me.Every_labelA1 = New System.Windows.Forms.Label()
        Me.Ch_Run_On1 = New System.Windows.Forms.CheckBox()
        Me.Stdby_On1 = New System.Windows.Forms.CheckBox()
        Me.HV_On1 = New System.Windows.Forms.CheckBox()
        Me.Drop_shot_On1 = New System.Windows.Forms.CheckBox()
        Me.Inhibit_On1 = New System.Windows.Forms.CheckBox()
        Me.External_On1 = New System.Windows.Forms.CheckBox()
        Me.Print_delayOn1 = New System.Windows.Forms.CheckBox()
        Me.Label84 = New System.Windows.Forms.Label()
        Me.Pull_rate1 = New System.Windows.Forms.TextBox()
        Me.Label85 = New System.Windows.Forms.Label()
        Me.Label86 = New System.Windows.Forms.Label()
        Me.EarlyStart1 = New System.Windows.Forms.TextBox()
        Me.Label87 = New System.Windows.Forms.Label()
        Me.Label88 = New System.Windows.Forms.Label()
        Me.Inhibit_period1 = New System.Windows.Forms.TextBox()
        Me.Label89 = New System.Windows.Forms.Label()
        Me.Early_Start_on1 = New System.Windows.Forms.CheckBox()
        Me.Late_Finish1 = New System.Windows.Forms.CheckBox()
        Me.Strict_IHbt1 = New System.Windows.Forms.CheckBox()
        Me.Label90 = New System.Windows.Forms.Label()
        Me.Label91 = New System.Windows.Forms.Label()
        Me.Label92 = New System.Windows.Forms.Label()
        Me.range1 = New System.Windows.Forms.Label()
        Me.Label94 = New System.Windows.Forms.Label()
        Me.standby1 = New System.Windows.Forms.TextBox()
        Me.Print_delay1 = New System.Windows.Forms.TextBox()
        Me.time_base1 = New System.Windows.Forms.TextBox()
        Me.Label95 = New System.Windows.Forms.Label()
        Me.Unit_Ident1 = New System.Windows.Forms.Label()
        Me.ShapeContainer1 = New Microsoft.VisualBasic.PowerPacks.ShapeContainer()
        Me.LineShape4 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.LineShape3 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.LineShape2 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.LineShape1 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.title_label2 = New System.Windows.Forms.Label()
        Me.fixed_label2 = New System.Windows.Forms.Label()
        Me.sonar_label2 = New System.Windows.Forms.Label()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.drop_shot2 = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Fixed_fireOn2 = New System.Windows.Forms.CheckBox()
        Me.ms_fixed2 = New System.Windows.Forms.Label()
        Me.Toggle_On2 = New System.Windows.Forms.CheckBox()
        Me.count_label2 = New System.Windows.Forms.Label()
        Me.Fixed_Count2 = New System.Windows.Forms.TextBox()
        Me.Fixed_rate2 = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.mslabel2 = New System.Windows.Forms.Label()
        Me.Last_button2 = New System.Windows.Forms.Button()
        Me.Next_Button2 = New System.Windows.Forms.Button()
        Me.Send_button2 = New System.Windows.Forms.Button()
        Me.Close_button2 = New System.Windows.Forms.Button()
        Me.Every_LabelB2 = New System.Windows.Forms.Label()
        Me.Every_Count2 = New System.Windows.Forms.TextBox()
        Me.Every_labelA2 = New System.Windows.Forms.Label()
        Me.Ch_Run_On2 = New System.Windows.Forms.CheckBox()
        Me.Stdby_On2 = New System.Windows.Forms.CheckBox()
        Me.HV_On2 = New System.Windows.Forms.CheckBox()
        Me.Drop_shot_On2 = New System.Windows.Forms.CheckBox()
        Me.Inhibit_On2 = New System.Windows.Forms.CheckBox()
        Me.External_On2 = New System.Windows.Forms.CheckBox()
        Me.Print_delayOn2 = New System.Windows.Forms.CheckBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Pull_rate2 = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.EarlyStart2 = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Inhibit_period2 = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Early_Start_on2 = New System.Windows.Forms.CheckBox()
        Me.Late_Finish2 = New System.Windows.Forms.CheckBox()
        Me.Strict_IHbt2 = New System.Windows.Forms.CheckBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.range2 = New System.Windows.Forms.Label()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.Pulse_wdith2 = New System.Windows.Forms.TextBox()
        Me.standby2 = New System.Windows.Forms.TextBox()
        Me.Print_delay2 = New System.Windows.Forms.TextBox()
        Me.time_base2 = New System.Windows.Forms.TextBox()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.Unit_Ident2 = New System.Windows.Forms.Label()
        Me.ShapeContainer2 = New Microsoft.VisualBasic.PowerPacks.ShapeContainer()
        Me.LineShape12 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.LineShape11 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.LineShape10 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.LineShape9 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.title_label3 = New System.Windows.Forms.Label()
        Me.fixed_label3 = New System.Windows.Forms.Label()
        Me.sonar_label3 = New System.Windows.Forms.Label()
        Me.PictureBox3 = New System.Windows.Forms.PictureBox()
        Me.drop_shot3 = New System.Windows.Forms.TextBox()
        Me.Fixed_fireOn3 = New System.Windows.Forms.CheckBox()
        Me.ms_fixed3 = New System.Windows.Forms.Label()
        Me.Toggle_On3 = New System.Windows.Forms.CheckBox()
        Me.count_label3 = New System.Windows.Forms.Label()
        Me.Fixed_Count3 = New System.Windows.Forms.TextBox()
        Me.Fixed_rate3 = New System.Windows.Forms.TextBox()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.mslabel3 = New System.Windows.Forms.Label()
        Me.Last_button3 = New System.Windows.Forms.Button()
        Me.Next_Button3 = New System.Windows.Forms.Button()
        Me.Send_button3 = New System.Windows.Forms.Button()
        Me.Close_button3 = New System.Windows.Forms.Button()
        Me.Every_labelB3 = New System.Windows.Forms.Label()
        Me.Every_Count3 = New System.Windows.Forms.TextBox()
        Me.Every_labelA3 = New System.Windows.Forms.Label()
        Me.Ch_Run_On3 = New System.Windows.Forms.CheckBox()
        Me.Stdby_On3 = New System.Windows.Forms.CheckBox()
        Me.HV_On3 = New System.Windows.Forms.CheckBox()
        Me.Drop_shot_On3 = New System.Windows.Forms.CheckBox()
        Me.Inhibit_On3 = New System.Windows.Forms.CheckBox()
        Me.External_On3 = New System.Windows.Forms.CheckBox()
        Me.Print_delayOn3 = New System.Windows.Forms.CheckBox()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.Pull_rate3 = New System.Windows.Forms.TextBox()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.Label48 = New System.Windows.Forms.Label()
        Me.EarlyStart3 = New System.Windows.Forms.TextBox()
        Me.Label49 = New System.Windows.Forms.Label()
        Me.Label50 = New System.Windows.Forms.Label()
        Me.Inhibit_period3 = New System.Windows.Forms.TextBox()
        Me.Label51 = New System.Windows.Forms.Label()
        Me.Early_Start_on3 = New System.Windows.Forms.CheckBox()
        Me.Late_Finish3 = New System.Windows.Forms.CheckBox()
        Me.Strict_IHbt3 = New System.Windows.Forms.CheckBox()
        Me.Label52 = New System.Windows.Forms.Label()
        Me.Label53 = New System.Windows.Forms.Label()
        Me.Label54 = New System.Windows.Forms.Label()
        Me.range3 = New System.Windows.Forms.Label()
        Me.Label56 = New System.Windows.Forms.Label()
        Me.Pulse_wdith3 = New System.Windows.Forms.TextBox()
        Me.standby3 = New System.Windows.Forms.TextBox()
        Me.Print_delay3 = New System.Windows.Forms.TextBox()
        Me.time_base3 = New System.Windows.Forms.TextBox()
        Me.Label57 = New System.Windows.Forms.Label()
        Me.Unit_ident3 = New System.Windows.Forms.Label()
        Me.ShapeContainer3 = New Microsoft.VisualBasic.PowerPacks.ShapeContainer()
        Me.LineShape16 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.LineShape15 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.LineShape14 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.LineShape13 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.TabPage5 = New System.Windows.Forms.TabPage()
        Me.title_label4 = New System.Windows.Forms.Label()
        Me.sonar_label4 = New System.Windows.Forms.Label()
        Me.PictureBox4 = New System.Windows.Forms.PictureBox()
        Me.drop_shot4 = New System.Windows.Forms.TextBox()
        Me.Fixed_fireOn4 = New System.Windows.Forms.CheckBox()
        Me.ms_fixed4 = New System.Windows.Forms.Label()
        Me.Toggle_On4 = New System.Windows.Forms.CheckBox()
        Me.count_label4 = New System.Windows.Forms.Label()
        Me.Fixed_Count4 = New System.Windows.Forms.TextBox()
        Me.Fixed_rate4 = New System.Windows.Forms.TextBox()
        Me.fixed_label4 = New System.Windows.Forms.Label()
        Me.Label59 = New System.Windows.Forms.Label()
        Me.mslabel4 = New System.Windows.Forms.Label()
        Me.Last_button4 = New System.Windows.Forms.Button()
        Me.Next_Button4 = New System.Windows.Forms.Button()
        Me.Send_button4 = New System.Windows.Forms.Button()
        Me.Close_button4 = New System.Windows.Forms.Button()
        Me.Every_labelB4 = New System.Windows.Forms.Label()
        Me.Every_Count4 = New System.Windows.Forms.TextBox()
        Me.Every_labelA4 = New System.Windows.Forms.Label()
        Me.Ch_Run_On4 = New System.Windows.Forms.CheckBox()
        Me.Stdby_On4 = New System.Windows.Forms.CheckBox()
        Me.HV_On4 = New System.Windows.Forms.CheckBox()
        Me.Drop_shot_On4 = New System.Windows.Forms.CheckBox()
        Me.Inhibit_On4 = New System.Windows.Forms.CheckBox()
        Me.External_On4 = New System.Windows.Forms.CheckBox()
        Me.Print_delayOn4 = New System.Windows.Forms.CheckBox()
        Me.Label65 = New System.Windows.Forms.Label()
        Me.Pull_rate4 = New System.Windows.Forms.TextBox()
        Me.Label66 = New System.Windows.Forms.Label()
        Me.Label67 = New System.Windows.Forms.Label()
        Me.EarlyStart4 = New System.Windows.Forms.TextBox()
        Me.Label68 = New System.Windows.Forms.Label()
        Me.Label69 = New System.Windows.Forms.Label()
        Me.Inhibit_period4 = New System.Windows.Forms.TextBox()
        Me.Label70 = New System.Windows.Forms.Label()
        Me.Early_Start_on4 = New System.Windows.Forms.CheckBox()
        Me.Late_Finish4 = New System.Windows.Forms.CheckBox()
        Me.Strict_IHbt4 = New System.Windows.Forms.CheckBox()
        Me.Label71 = New System.Windows.Forms.Label()
        Me.Label72 = New System.Windows.Forms.Label()
        Me.Label73 = New System.Windows.Forms.Label()
        Me.range4 = New System.Windows.Forms.Label()
        Me.Label75 = New System.Windows.Forms.Label()
        Me.Pulse_wdith4 = New System.Windows.Forms.TextBox()
        Me.standby4 = New System.Windows.Forms.TextBox()
        Me.Print_delay4 = New System.Windows.Forms.TextBox()
        Me.time_base4 = New System.Windows.Forms.TextBox()
        Me.Label76 = New System.Windows.Forms.Label()
        Me.Unit_ident4 = New System.Windows.Forms.Label()
        Me.ShapeContainer4 = New Microsoft.VisualBasic.PowerPacks.ShapeContainer()
        Me.LineShape20 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.LineShape19 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.LineShape18 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.LineShape17 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.LineShape5 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.LineShape6 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.LineShape7 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.LineShape8 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.form_status = New System.Windows.Forms.Label()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.range56.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage3.SuspendLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage4.SuspendLayout()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage5.SuspendLayout()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'range56
        '
        Me.range56.Controls.Add(Me.TabPage2)
        Me.range56.Controls.Add(Me.TabPage3)
        Me.range56.Controls.Add(Me.TabPage4)
        Me.range56.Controls.Add(Me.TabPage5)
        Me.range56.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold)
        Me.range56.Location = New System.Drawing.Point(-7, 3)
        Me.range56.Name = "range56"
        Me.range56.SelectedIndex = 0
        Me.range56.Size = New System.Drawing.Size(612, 471)
        Me.range56.TabIndex = 98
        Me.ToolTip1.SetToolTip(Me.range56, "Selects Toggle fire between fire output and print delay pulse output channels , u" & _
        "sed for dual mini gun")
        '
        'TabPage2
        '
        Me.TabPage2.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.TabPage2.Controls.Add(Me.title_label1)
        Me.TabPage2.Controls.Add(Me.fixed_label1)
        Me.TabPage2.Controls.Add(Me.sonar_label1)
        Me.TabPage2.Controls.Add(Me.PictureBox1)
        Me.TabPage2.Controls.Add(Me.drop_shot1)
        Me.TabPage2.Controls.Add(Me.Label30)
        Me.TabPage2.Controls.Add(Me.Pulse_wdith1)
        Me.TabPage2.Controls.Add(Me.Fixed_fireOn1)
        Me.TabPage2.Controls.Add(Me.ms_fixed1)
        Me.TabPage2.Controls.Add(Me.Toggle_On1)
        Me.TabPage2.Controls.Add(Me.count_label1)
        Me.TabPage2.Controls.Add(Me.Fixed_Count1)
        Me.TabPage2.Controls.Add(Me.Fixed_rate1)
        Me.TabPage2.Controls.Add(Me.Label78)
        Me.TabPage2.Controls.Add(Me.mslabel1)
        Me.TabPage2.Controls.Add(Me.Last_button1)
        Me.TabPage2.Controls.Add(Me.Next_Button1)
        Me.TabPage2.Controls.Add(Me.Send_button1)
        Me.TabPage2.Controls.Add(Me.Close_button1)
        Me.TabPage2.Controls.Add(Me.Every_labelB1)
        Me.TabPage2.Controls.Add(Me.Every_Count1)
        Me.TabPage2.Controls.Add(Me.Every_labelA1)
        Me.TabPage2.Controls.Add(Me.Ch_Run_On1)
        Me.TabPage2.Controls.Add(Me.Stdby_On1)
        Me.TabPage2.Controls.Add(Me.HV_On1)
        Me.TabPage2.Controls.Add(Me.Drop_shot_On1)
        Me.TabPage2.Controls.Add(Me.Inhibit_On1)
        Me.TabPage2.Controls.Add(Me.External_On1)
        Me.TabPage2.Controls.Add(Me.Print_delayOn1)
        Me.TabPage2.Controls.Add(Me.Label84)
        Me.TabPage2.Controls.Add(Me.Pull_rate1)
        Me.TabPage2.Controls.Add(Me.Label85)
        Me.TabPage2.Controls.Add(Me.Label86)
        Me.TabPage2.Controls.Add(Me.EarlyStart1)
        Me.TabPage2.Controls.Add(Me.Label87)
        Me.TabPage2.Controls.Add(Me.Label88)
        Me.TabPage2.Controls.Add(Me.Inhibit_period1)
        Me.TabPage2.Controls.Add(Me.Label89)
        Me.TabPage2.Controls.Add(Me.Early_Start_on1)
        Me.TabPage2.Controls.Add(Me.Late_Finish1)
        Me.TabPage2.Controls.Add(Me.Strict_IHbt1)
        Me.TabPage2.Controls.Add(Me.Label90)
        Me.TabPage2.Controls.Add(Me.Label91)
        Me.TabPage2.Controls.Add(Me.Label92)
        Me.TabPage2.Controls.Add(Me.range1)
        Me.TabPage2.Controls.Add(Me.Label94)
        Me.TabPage2.Controls.Add(Me.standby1)
        Me.TabPage2.Controls.Add(Me.Print_delay1)
        Me.TabPage2.Controls.Add(Me.time_base1)
        Me.TabPage2.Controls.Add(Me.Label95)
        Me.TabPage2.Controls.Add(Me.Unit_Ident1)
        Me.TabPage2.Controls.Add(Me.ShapeContainer1)
        Me.TabPage2.Location = New System.Drawing.Point(4, 25)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(604, 442)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "CH 1"
        '
        'title_label1
        '
        Me.title_label1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.title_label1.Font = New System.Drawing.Font("Arial", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.title_label1.Location = New System.Drawing.Point(195, 6)
        Me.title_label1.Name = "title_label1"
        Me.title_label1.Size = New System.Drawing.Size(333, 40)
        Me.title_label1.TabIndex = 172
        Me.title_label1.Text = "Slave Channel Settings"
        Me.title_label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'fixed_label1
        '
        Me.fixed_label1.Location = New System.Drawing.Point(437, 50)
        Me.fixed_label1.Name = "fixed_label1"
        Me.fixed_label1.Size = New System.Drawing.Size(55, 42)
        Me.fixed_label1.TabIndex = 171
        Me.fixed_label1.Text = "Fixed Rate"
        Me.fixed_label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'sonar_label1
        '
        Me.sonar_label1.BackColor = System.Drawing.Color.LightGray
        Me.sonar_label1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sonar_label1.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.sonar_label1.Image = CType(resources.GetObject("sonar_label1.Image"), System.Drawing.Image)
        Me.sonar_label1.Location = New System.Drawing.Point(6, 128)
        Me.sonar_label1.Name = "sonar_label1"
        Me.sonar_label1.Size = New System.Drawing.Size(576, 139)
        Me.sonar_label1.TabIndex = 168
        Me.sonar_label1.Text = "SONAR CHANNEL"
        Me.sonar_label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.sonar_label1, "Inhbit features are not available when channel is used as sonar trigger channel ")
        Me.sonar_label1.Visible = False
        '
        'PictureBox1
        '
        Me.PictureBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(440, 289)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(134, 134)
        Me.PictureBox1.TabIndex = 167
        Me.PictureBox1.TabStop = False
        '
        'drop_shot1
        '
        Me.drop_shot1.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.drop_shot1.ForeColor = System.Drawing.Color.Black
        Me.drop_shot1.Location = New System.Drawing.Point(155, 308)
        Me.drop_shot1.Name = "drop_shot1"
        Me.drop_shot1.Size = New System.Drawing.Size(44, 29)
        Me.drop_shot1.TabIndex = 166
        Me.drop_shot1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.drop_shot1, "Sets the external trigger count for this channel  default is 1 Every trigger ")
        Me.drop_shot1.Visible = False
        '
        'Label30
        '
        Me.Label30.Location = New System.Drawing.Point(14, 96)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(78, 19)
        Me.Label30.TabIndex = 106
        Me.Label30.Text = "Standby  "
        '
        'Pulse_wdith1
        '
        Me.Pulse_wdith1.BackColor = System.Drawing.SystemColors.InfoText
        Me.Pulse_wdith1.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Bold)
        Me.Pulse_wdith1.ForeColor = System.Drawing.Color.Lime
        Me.Pulse_wdith1.Location = New System.Drawing.Point(344, 96)
        Me.Pulse_wdith1.Name = "Pulse_wdith1"
        Me.Pulse_wdith1.Size = New System.Drawing.Size(36, 29)
        Me.Pulse_wdith1.TabIndex = 101
        Me.Pulse_wdith1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Fixed_fireOn1
        '
        Me.Fixed_fireOn1.AutoSize = True
        Me.Fixed_fireOn1.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Fixed_fireOn1.ForeColor = System.Drawing.Color.Black
        Me.Fixed_fireOn1.Location = New System.Drawing.Point(466, 149)
        Me.Fixed_fireOn1.Name = "Fixed_fireOn1"
        Me.Fixed_fireOn1.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Fixed_fireOn1.Size = New System.Drawing.Size(92, 20)
        Me.Fixed_fireOn1.TabIndex = 106
        Me.Fixed_fireOn1.Text = "Fixed Fire"
        Me.Fixed_fireOn1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.Fixed_fireOn1, "Selects fixed fire at a rate and count as set above , normally used with channels " & _
        "that have Inhibit on ")
        Me.Fixed_fireOn1.UseVisualStyleBackColor = True
        '
        'ms_fixed1
        '
        Me.ms_fixed1.Location = New System.Drawing.Point(562, 54)
        Me.ms_fixed1.Name = "ms_fixed1"
        Me.ms_fixed1.Size = New System.Drawing.Size(34, 19)
        Me.ms_fixed1.TabIndex = 158
        Me.ms_fixed1.Text = "mS"
        '
        'Toggle_On1
        '
        Me.Toggle_On1.AutoSize = True
        Me.Toggle_On1.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Toggle_On1.ForeColor = System.Drawing.Color.Black
        Me.Toggle_On1.Location = New System.Drawing.Point(466, 220)
        Me.Toggle_On1.Name = "Toggle_On1"
        Me.Toggle_On1.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Toggle_On1.Size = New System.Drawing.Size(99, 20)
        Me.Toggle_On1.TabIndex = 109
        Me.Toggle_On1.Text = "Toggle Fire"
        Me.Toggle_On1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.Toggle_On1, "Selects Toggle fire between fire output and print delay pulse output channels , u" & _
        "sed for dual mini gun")
        Me.Toggle_On1.UseVisualStyleBackColor = True
        '
        'count_label1
        '
        Me.count_label1.Location = New System.Drawing.Point(508, 100)
        Me.count_label1.Name = "count_label1"
        Me.count_label1.Size = New System.Drawing.Size(88, 19)
        Me.count_label1.TabIndex = 154
        Me.count_label1.Text = "Fixed Count"
        '
        'Fixed_Count1
        '
        Me.Fixed_Count1.BackColor = System.Drawing.SystemColors.InfoText
        Me.Fixed_Count1.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Bold)
        Me.Fixed_Count1.ForeColor = System.Drawing.Color.Lime
        Me.Fixed_Count1.Location = New System.Drawing.Point(466, 96)
        Me.Fixed_Count1.Name = "Fixed_Count1"
        Me.Fixed_Count1.Size = New System.Drawing.Size(36, 29)
        Me.Fixed_Count1.TabIndex = 102
        Me.Fixed_Count1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Fixed_rate1
        '
        Me.Fixed_rate1.BackColor = System.Drawing.SystemColors.InfoText
        Me.Fixed_rate1.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Bold)
        Me.Fixed_rate1.ForeColor = System.Drawing.Color.Lime
        Me.Fixed_rate1.Location = New System.Drawing.Point(498, 50)
        Me.Fixed_rate1.Name = "Fixed_rate1"
        Me.Fixed_rate1.Size = New System.Drawing.Size(58, 29)
        Me.Fixed_rate1.TabIndex = 99
        Me.Fixed_rate1.Text = " "
        Me.Fixed_rate1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label78
        '
        Me.Label78.Location = New System.Drawing.Point(385, 96)
        Me.Label78.Name = "Label78"
        Me.Label78.Size = New System.Drawing.Size(34, 19)
        Me.Label78.TabIndex = 140
        Me.Label78.Text = "mS"
        '
        'mslabel1
        '
        Me.mslabel1.Location = New System.Drawing.Point(170, 51)
        Me.mslabel1.Name = "mslabel1"
        Me.mslabel1.Size = New System.Drawing.Size(59, 19)
        Me.mslabel1.TabIndex = 139
        Me.mslabel1.Text = "mS"
        '
        'Last_button1
        '
        Me.Last_button1.Location = New System.Drawing.Point(26, 408)
        Me.Last_button1.Name = "Last_button1"
        Me.Last_button1.Size = New System.Drawing.Size(91, 31)
        Me.Last_button1.TabIndex = 138
        Me.Last_button1.Text = "<  Last Ch"
        Me.ToolTip1.SetToolTip(Me.Last_button1, "Moves settings panel display back to previous channel ")
        Me.Last_button1.UseVisualStyleBackColor = True
        '
        'Next_Button1
        '
        Me.Next_Button1.Location = New System.Drawing.Point(130, 408)
        Me.Next_Button1.Name = "Next_Button1"
        Me.Next_Button1.Size = New System.Drawing.Size(91, 31)
        Me.Next_Button1.TabIndex = 137
        Me.Next_Button1.Text = "Next Ch >"
        Me.ToolTip1.SetToolTip(Me.Next_Button1, "Moves settings panel to next channel ")
        Me.Next_Button1.UseVisualStyleBackColor = True
        '
        'Send_button1
        '
        Me.Send_button1.Font = New System.Drawing.Font("Arial Black", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Send_button1.ForeColor = System.Drawing.Color.Red
        Me.Send_button1.Location = New System.Drawing.Point(247, 408)
        Me.Send_button1.Name = "Send_button1"
        Me.Send_button1.Size = New System.Drawing.Size(75, 31)
        Me.Send_button1.TabIndex = 117
        Me.Send_button1.Text = "Send"
        Me.ToolTip1.SetToolTip(Me.Send_button1, "Sends this channels curent setting to the interface unit")
        Me.Send_button1.UseVisualStyleBackColor = True
        Me.Send_button1.Visible = False
        '
        'Close_button1
        '
        Me.Close_button1.Location = New System.Drawing.Point(344, 408)
        Me.Close_button1.Name = "Close_button1"
        Me.Close_button1.Size = New System.Drawing.Size(75, 31)
        Me.Close_button1.TabIndex = 135
        Me.Close_button1.Text = "Close"
        Me.ToolTip1.SetToolTip(Me.Close_button1, "Closes the form with a warning if settings have changed")
        Me.Close_button1.UseVisualStyleBackColor = True
        '
        'Every_labelB1
        '
        Me.Every_labelB1.Location = New System.Drawing.Point(74, 368)
        Me.Every_labelB1.Name = "Every_labelB1"
        Me.Every_labelB1.Size = New System.Drawing.Size(57, 19)
        Me.Every_labelB1.TabIndex = 133
        Me.Every_labelB1.Text = "Triggers"
        Me.Every_labelB1.Visible = False
        '
        'Every_Count1
        '
        Me.Every_Count1.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Bold)
        Me.Every_Count1.ForeColor = System.Drawing.Color.Black
        Me.Every_Count1.Location = New System.Drawing.Point(77, 341)
        Me.Every_Count1.Name = "Every_Count1"
        Me.Every_Count1.Size = New System.Drawing.Size(44, 29)
        Me.Every_Count1.TabIndex = 132
        Me.Every_Count1.Text = "1"
        Me.Every_Count1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.Every_Count1, "Sets the external trigger count for this channel  default is 1 Every trigger ")
        '
        'Every_labelA1
        '
        Me.Every_labelA1.Location = New System.Drawing.Point(28, 344)
        Me.Every_labelA1.Name = "Every_labelA1"
        Me.Every_labelA1.Size = New System.Drawing.Size(43, 19)
        Me.Every_labelA1.TabIndex = 131
        Me.Every_labelA1.Text = "Every"
        Me.Every_labelA1.Visible = False
        '
        'Ch_Run_On1
        '
        Me.Ch_Run_On1.AutoSize = True
        Me.Ch_Run_On1.ForeColor = System.Drawing.Color.Black
        Me.Ch_Run_On1.Location = New System.Drawing.Point(290, 341)
        Me.Ch_Run_On1.Name = "Ch_Run_On1"
        Me.Ch_Run_On1.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Ch_Run_On1.Size = New System.Drawing.Size(131, 20)
        Me.Ch_Run_On1.TabIndex = 116
        Me.Ch_Run_On1.Text = "Channel Run On"
        Me.Ch_Run_On1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.Ch_Run_On1, "Sets Channel to run mode default is on ")
        Me.Ch_Run_On1.UseVisualStyleBackColor = True
        '
        'Stdby_On1
        '
        Me.Stdby_On1.AutoSize = True
        Me.Stdby_On1.ForeColor = System.Drawing.Color.Black
        Me.Stdby_On1.Location = New System.Drawing.Point(320, 315)
        Me.Stdby_On1.Name = "Stdby_On1"
        Me.Stdby_On1.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Stdby_On1.Size = New System.Drawing.Size(101, 20)
        Me.Stdby_On1.TabIndex = 114
        Me.Stdby_On1.Text = "Standby On"
        Me.Stdby_On1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.Stdby_On1, "Sets Standby mode on for this channel  ( plus 1000 mSec to normal rate) ")
        Me.Stdby_On1.UseVisualStyleBackColor = True
        '
        'HV_On1
        '
        Me.HV_On1.AutoSize = True
        Me.HV_On1.ForeColor = System.Drawing.Color.Black
        Me.HV_On1.Location = New System.Drawing.Point(315, 289)
        Me.HV_On1.Name = "HV_On1"
        Me.HV_On1.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.HV_On1.Size = New System.Drawing.Size(106, 20)
        Me.HV_On1.TabIndex = 112
        Me.HV_On1.Text = "High Volt On"
        Me.HV_On1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.HV_On1, "Turns on the HV relay to allow pulse outputs to be driven from the supply voltag" & _
        "e rather than the normal 5V level  (resets to  normal 5v at power up )")
        Me.HV_On1.UseVisualStyleBackColor = True
        '
        'Drop_shot_On1
        '
        Me.Drop_shot_On1.AutoSize = True
        Me.Drop_shot_On1.ForeColor = System.Drawing.Color.Black
        Me.Drop_shot_On1.Location = New System.Drawing.Point(152, 341)
        Me.Drop_shot_On1.Name = "Drop_shot_On1"
        Me.Drop_shot_On1.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Drop_shot_On1.Size = New System.Drawing.Size(119, 20)
        Me.Drop_shot_On1.TabIndex = 115
        Me.Drop_shot_On1.Text = "Test Drop Shot"
        Me.Drop_shot_On1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Drop_shot_On1.UseVisualStyleBackColor = True
        '
        'Inhibit_On1
        '
        Me.Inhibit_On1.AutoSize = True
        Me.Inhibit_On1.ForeColor = System.Drawing.Color.Black
        Me.Inhibit_On1.Location = New System.Drawing.Point(182, 289)
        Me.Inhibit_On1.Name = "Inhibit_On1"
        Me.Inhibit_On1.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Inhibit_On1.Size = New System.Drawing.Size(89, 20)
        Me.Inhibit_On1.TabIndex = 111
        Me.Inhibit_On1.Text = "Inhibit On"
        Me.Inhibit_On1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.Inhibit_On1, "Sets Inhibit on for this Channel ")
        Me.Inhibit_On1.UseVisualStyleBackColor = True
        '
        'External_On1
        '
        Me.External_On1.AutoSize = True
        Me.External_On1.ForeColor = System.Drawing.Color.Black
        Me.External_On1.Location = New System.Drawing.Point(34, 315)
        Me.External_On1.Name = "External_On1"
        Me.External_On1.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.External_On1.Size = New System.Drawing.Size(102, 20)
        Me.External_On1.TabIndex = 113
        Me.External_On1.Text = "External On"
        Me.External_On1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.External_On1, "Sets External mode for this Channel")
        Me.External_On1.UseVisualStyleBackColor = True
        '
        'Print_delayOn1
        '
        Me.Print_delayOn1.AutoSize = True
        Me.Print_delayOn1.ForeColor = System.Drawing.Color.Black
        Me.Print_delayOn1.Location = New System.Drawing.Point(17, 289)
        Me.Print_delayOn1.Name = "Print_delayOn1"
        Me.Print_delayOn1.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Print_delayOn1.Size = New System.Drawing.Size(119, 20)
        Me.Print_delayOn1.TabIndex = 110
        Me.Print_delayOn1.Text = "Print Delay On"
        Me.Print_delayOn1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.Print_delayOn1, "Sets Print delay on for this Channel ")
        Me.Print_delayOn1.UseVisualStyleBackColor = True
        '
        'Label84
        '
        Me.Label84.Location = New System.Drawing.Point(165, 239)
        Me.Label84.Name = "Label84"
        Me.Label84.Size = New System.Drawing.Size(34, 19)
        Me.Label84.TabIndex = 119
        Me.Label84.Text = "mS"
        '
        'Pull_rate1
        '
        Me.Pull_rate1.BackColor = System.Drawing.SystemColors.InfoText
        Me.Pull_rate1.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Bold)
        Me.Pull_rate1.ForeColor = System.Drawing.Color.Lime
        Me.Pull_rate1.Location = New System.Drawing.Point(108, 234)
        Me.Pull_rate1.Name = "Pull_rate1"
        Me.Pull_rate1.Size = New System.Drawing.Size(56, 29)
        Me.Pull_rate1.TabIndex = 108
        Me.Pull_rate1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.Pull_rate1, "With Late Finish selected , the Time in mSec after start of INHIBIT that a fire c" & _
        "an occue inside the blocking perio")
        '
        'Label85
        '
        Me.Label85.ForeColor = System.Drawing.Color.Red
        Me.Label85.Location = New System.Drawing.Point(14, 242)
        Me.Label85.Name = "Label85"
        Me.Label85.Size = New System.Drawing.Size(98, 19)
        Me.Label85.TabIndex = 117
        Me.Label85.Text = "Late Pull mS"
        '
        'Label86
        '
        Me.Label86.Location = New System.Drawing.Point(358, 203)
        Me.Label86.Name = "Label86"
        Me.Label86.Size = New System.Drawing.Size(34, 19)
        Me.Label86.TabIndex = 116
        Me.Label86.Text = "mS"
        '
        'EarlyStart1
        '
        Me.EarlyStart1.BackColor = System.Drawing.SystemColors.InfoText
        Me.EarlyStart1.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Bold)
        Me.EarlyStart1.ForeColor = System.Drawing.Color.Lime
        Me.EarlyStart1.Location = New System.Drawing.Point(299, 200)
        Me.EarlyStart1.Name = "EarlyStart1"
        Me.EarlyStart1.Size = New System.Drawing.Size(56, 29)
        Me.EarlyStart1.TabIndex = 107
        Me.EarlyStart1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.EarlyStart1, "The Time of the first fire for this channel afte the start of Inhbit period ")
        '
        'Label87
        '
        Me.Label87.ForeColor = System.Drawing.Color.Red
        Me.Label87.Location = New System.Drawing.Point(216, 203)
        Me.Label87.Name = "Label87"
        Me.Label87.Size = New System.Drawing.Size(77, 19)
        Me.Label87.TabIndex = 114
        Me.Label87.Text = "Early Start"
        '
        'Label88
        '
        Me.Label88.Location = New System.Drawing.Point(165, 208)
        Me.Label88.Name = "Label88"
        Me.Label88.Size = New System.Drawing.Size(34, 19)
        Me.Label88.TabIndex = 113
        Me.Label88.Text = "mS"
        '
        'Inhibit_period1
        '
        Me.Inhibit_period1.BackColor = System.Drawing.SystemColors.InfoText
        Me.Inhibit_period1.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Bold)
        Me.Inhibit_period1.ForeColor = System.Drawing.Color.Lime
        Me.Inhibit_period1.Location = New System.Drawing.Point(108, 200)
        Me.Inhibit_period1.Name = "Inhibit_period1"
        Me.Inhibit_period1.Size = New System.Drawing.Size(56, 29)
        Me.Inhibit_period1.TabIndex = 199
        Me.Inhibit_period1.Text = " "
        Me.Inhibit_period1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.Inhibit_period1, "Inhibit Period set on Master channel  can not be changed here ")
        '
        'Label89
        '
        Me.Label89.ForeColor = System.Drawing.Color.Red
        Me.Label89.Location = New System.Drawing.Point(10, 203)
        Me.Label89.Name = "Label89"
        Me.Label89.Size = New System.Drawing.Size(98, 19)
        Me.Label89.TabIndex = 111
        Me.Label89.Text = "Inhibit Period"
        Me.ToolTip1.SetToolTip(Me.Label89, "Full Inhibit is Master Inhibit time plus pre trigger Block Period ")
        '
        'Early_Start_on1
        '
        Me.Early_Start_on1.AutoSize = True
        Me.Early_Start_on1.ForeColor = System.Drawing.Color.Red
        Me.Early_Start_on1.Location = New System.Drawing.Point(299, 149)
        Me.Early_Start_on1.Name = "Early_Start_on1"
        Me.Early_Start_on1.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Early_Start_on1.Size = New System.Drawing.Size(115, 20)
        Me.Early_Start_on1.TabIndex = 105
        Me.Early_Start_on1.Text = "Early Start On"
        Me.Early_Start_on1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Early_Start_on1.UseVisualStyleBackColor = True
        '
        'Late_Finish1
        '
        Me.Late_Finish1.AutoSize = True
        Me.Late_Finish1.ForeColor = System.Drawing.Color.Red
        Me.Late_Finish1.Location = New System.Drawing.Point(152, 149)
        Me.Late_Finish1.Name = "Late_Finish1"
        Me.Late_Finish1.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Late_Finish1.Size = New System.Drawing.Size(119, 20)
        Me.Late_Finish1.TabIndex = 104
        Me.Late_Finish1.Text = "Late Finish On"
        Me.Late_Finish1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Late_Finish1.UseVisualStyleBackColor = True
        '
        'Strict_IHbt1
        '
        Me.Strict_IHbt1.AutoSize = True
        Me.Strict_IHbt1.ForeColor = System.Drawing.Color.Red
        Me.Strict_IHbt1.Location = New System.Drawing.Point(17, 149)
        Me.Strict_IHbt1.Name = "Strict_IHbt1"
        Me.Strict_IHbt1.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Strict_IHbt1.Size = New System.Drawing.Size(126, 20)
        Me.Strict_IHbt1.TabIndex = 103
        Me.Strict_IHbt1.Text = "Strict Inhibit On"
        Me.Strict_IHbt1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Strict_IHbt1.UseVisualStyleBackColor = True
        '
        'Label90
        '
        Me.Label90.Location = New System.Drawing.Point(244, 96)
        Me.Label90.Name = "Label90"
        Me.Label90.Size = New System.Drawing.Size(86, 19)
        Me.Label90.TabIndex = 107
        Me.Label90.Text = "Pulse Width"
        '
        'Label91
        '
        Me.Label91.Location = New System.Drawing.Point(28, 96)
        Me.Label91.Name = "Label91"
        Me.Label91.Size = New System.Drawing.Size(78, 19)
        Me.Label91.TabIndex = 106
        Me.Label91.Text = "Standby  "
        '
        'Label92
        '
        Me.Label92.Location = New System.Drawing.Point(245, 54)
        Me.Label92.Name = "Label92"
        Me.Label92.Size = New System.Drawing.Size(78, 19)
        Me.Label92.TabIndex = 105
        Me.Label92.Text = "Print Delay"
        '
        'range1
        '
        Me.range1.Location = New System.Drawing.Point(14, 50)
        Me.range1.Name = "range1"
        Me.range1.Size = New System.Drawing.Size(80, 19)
        Me.range1.TabIndex = 104
        Me.range1.Text = "Fire Rate"
        '
        'Label94
        '
        Me.Label94.Location = New System.Drawing.Point(390, 51)
        Me.Label94.Name = "Label94"
        Me.Label94.Size = New System.Drawing.Size(34, 19)
        Me.Label94.TabIndex = 103
        Me.Label94.Text = "mS"
        '
        'standby1
        '
        Me.standby1.BackColor = System.Drawing.SystemColors.InfoText
        Me.standby1.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Bold)
        Me.standby1.ForeColor = System.Drawing.Color.Lime
        Me.standby1.Location = New System.Drawing.Point(116, 92)
        Me.standby1.Name = "standby1"
        Me.standby1.Size = New System.Drawing.Size(27, 29)
        Me.standby1.TabIndex = 100
        Me.standby1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Print_delay1
        '
        Me.Print_delay1.BackColor = System.Drawing.SystemColors.InfoText
        Me.Print_delay1.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Bold)
        Me.Print_delay1.ForeColor = System.Drawing.Color.Lime
        Me.Print_delay1.Location = New System.Drawing.Point(344, 51)
        Me.Print_delay1.Name = "Print_delay1"
        Me.Print_delay1.Size = New System.Drawing.Size(45, 29)
        Me.Print_delay1.TabIndex = 98
        Me.Print_delay1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'time_base1
        '
        Me.time_base1.BackColor = System.Drawing.SystemColors.InfoText
        Me.time_base1.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Bold)
        Me.time_base1.ForeColor = System.Drawing.Color.Lime
        Me.time_base1.Location = New System.Drawing.Point(100, 46)
        Me.time_base1.Name = "time_base1"
        Me.time_base1.Size = New System.Drawing.Size(58, 29)
        Me.time_base1.TabIndex = 97
        Me.time_base1.Text = " "
        Me.time_base1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label95
        '
        Me.Label95.Location = New System.Drawing.Point(170, 96)
        Me.Label95.Name = "Label95"
        Me.Label95.Size = New System.Drawing.Size(50, 19)
        Me.Label95.TabIndex = 101
        Me.Label95.Text = "+ Secs"
        '
        'Unit_Ident1
        '
        Me.Unit_Ident1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Unit_Ident1.Location = New System.Drawing.Point(6, 6)
        Me.Unit_Ident1.Name = "Unit_Ident1"
        Me.Unit_Ident1.Size = New System.Drawing.Size(164, 26)
        Me.Unit_Ident1.TabIndex = 99
        Me.Unit_Ident1.Text = "Unit Ident"
        Me.Unit_Ident1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ShapeContainer1
        '
        Me.ShapeContainer1.Location = New System.Drawing.Point(3, 3)
        Me.ShapeContainer1.Margin = New System.Windows.Forms.Padding(0)
        Me.ShapeContainer1.Name = "ShapeContainer1"
        Me.ShapeContainer1.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me.LineShape4, Me.LineShape3, Me.LineShape2, Me.LineShape1})
        Me.ShapeContainer1.Size = New System.Drawing.Size(598, 436)
        Me.ShapeContainer1.TabIndex = 141
        Me.ShapeContainer1.TabStop = False
        '
        'LineShape4
        '
        Me.LineShape4.Name = "LineShape4"
        Me.LineShape4.X1 = 21
        Me.LineShape4.X2 = 402
        Me.LineShape4.Y1 = 387
        Me.LineShape4.Y2 = 387
        '
        'LineShape3
        '
        Me.LineShape3.Name = "LineShape3"
        Me.LineShape3.X1 = 22
        Me.LineShape3.X2 = 403
        Me.LineShape3.Y1 = 267
        Me.LineShape3.Y2 = 267
        '
        'LineShape2
        '
        Me.LineShape2.Name = "LineShape2"
        Me.LineShape2.X1 = 21
        Me.LineShape2.X2 = 402
        Me.LineShape2.Y1 = 179
        Me.LineShape2.Y2 = 179
        '
        'LineShape1
        '
        Me.LineShape1.Name = "LineShape1"
        Me.LineShape1.X1 = 21
        Me.LineShape1.X2 = 402
        Me.LineShape1.Y1 = 125
        Me.LineShape1.Y2 = 125
        '
        'TabPage3
        '
        Me.TabPage3.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.TabPage3.Controls.Add(Me.title_label2)
        Me.TabPage3.Controls.Add(Me.fixed_label2)
        Me.TabPage3.Controls.Add(Me.sonar_label2)
        Me.TabPage3.Controls.Add(Me.PictureBox2)
        Me.TabPage3.Controls.Add(Me.drop_shot2)
        Me.TabPage3.Controls.Add(Me.Label2)
        Me.TabPage3.Controls.Add(Me.Fixed_fireOn2)
        Me.TabPage3.Controls.Add(Me.ms_fixed2)
        Me.TabPage3.Controls.Add(Me.Toggle_On2)
        Me.TabPage3.Controls.Add(Me.count_label2)
        Me.TabPage3.Controls.Add(Me.Fixed_Count2)
        Me.TabPage3.Controls.Add(Me.Fixed_rate2)
        Me.TabPage3.Controls.Add(Me.Label1)
        Me.TabPage3.Controls.Add(Me.mslabel2)
        Me.TabPage3.Controls.Add(Me.Last_button2)
        Me.TabPage3.Controls.Add(Me.Next_Button2)
        Me.TabPage3.Controls.Add(Me.Send_button2)
        Me.TabPage3.Controls.Add(Me.Close_button2)
        Me.TabPage3.Controls.Add(Me.Every_LabelB2)
        Me.TabPage3.Controls.Add(Me.Every_Count2)
        Me.TabPage3.Controls.Add(Me.Every_labelA2)
        Me.TabPage3.Controls.Add(Me.Ch_Run_On2)
        Me.TabPage3.Controls.Add(Me.Stdby_On2)
        Me.TabPage3.Controls.Add(Me.HV_On2)
        Me.TabPage3.Controls.Add(Me.Drop_shot_On2)
        Me.TabPage3.Controls.Add(Me.Inhibit_On2)
        Me.TabPage3.Controls.Add(Me.External_On2)
        Me.TabPage3.Controls.Add(Me.Print_delayOn2)
        Me.TabPage3.Controls.Add(Me.Label9)
        Me.TabPage3.Controls.Add(Me.Pull_rate2)
        Me.TabPage3.Controls.Add(Me.Label10)
        Me.TabPage3.Controls.Add(Me.Label11)
        Me.TabPage3.Controls.Add(Me.EarlyStart2)
        Me.TabPage3.Controls.Add(Me.Label12)
        Me.TabPage3.Controls.Add(Me.Label13)
        Me.TabPage3.Controls.Add(Me.Inhibit_period2)
        Me.TabPage3.Controls.Add(Me.Label14)
        Me.TabPage3.Controls.Add(Me.Early_Start_on2)
        Me.TabPage3.Controls.Add(Me.Late_Finish2)
        Me.TabPage3.Controls.Add(Me.Strict_IHbt2)
        Me.TabPage3.Controls.Add(Me.Label15)
        Me.TabPage3.Controls.Add(Me.Label35)
        Me.TabPage3.Controls.Add(Me.range2)
        Me.TabPage3.Controls.Add(Me.Label37)
        Me.TabPage3.Controls.Add(Me.Pulse_wdith2)
        Me.TabPage3.Controls.Add(Me.standby2)
        Me.TabPage3.Controls.Add(Me.Print_delay2)
        Me.TabPage3.Controls.Add(Me.time_base2)
        Me.TabPage3.Controls.Add(Me.Label38)
        Me.TabPage3.Controls.Add(Me.Unit_Ident2)
        Me.TabPage3.Controls.Add(Me.ShapeContainer2)
        Me.TabPage3.Location = New System.Drawing.Point(4, 25)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage3.Size = New System.Drawing.Size(604, 442)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "CH 2"
        '
        'title_label2
        '
        Me.title_label2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.title_label2.Font = New System.Drawing.Font("Arial", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.title_label2.Location = New System.Drawing.Point(195, 6)
        Me.title_label2.Name = "title_label2"
        Me.title_label2.Size = New System.Drawing.Size(333, 40)
        Me.title_label2.TabIndex = 174
        Me.title_label2.Text = "Slave Channel Settings"
        Me.title_label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'fixed_label2
        '
        Me.fixed_label2.Location = New System.Drawing.Point(437, 50)
        Me.fixed_label2.Name = "fixed_label2"
        Me.fixed_label2.Size = New System.Drawing.Size(55, 42)
        Me.fixed_label2.TabIndex = 171
        Me.fixed_label2.Text = "Fixed Rate"
        Me.fixed_label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'sonar_label2
        '
        Me.sonar_label2.BackColor = System.Drawing.Color.LightGray
        Me.sonar_label2.Font = New System.Drawing.Font("Arial", 9.75!)
        Me.sonar_label2.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.sonar_label2.Image = CType(resources.GetObject("sonar_label2.Image"), System.Drawing.Image)
        Me.sonar_label2.Location = New System.Drawing.Point(6, 128)
        Me.sonar_label2.Name = "sonar_label2"
        Me.sonar_label2.Size = New System.Drawing.Size(576, 139)
        Me.sonar_label2.TabIndex = 145
        Me.sonar_label2.Text = "SONAR CHANNEL"
        Me.sonar_label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.sonar_label2, "Inhbit features are not available when channel is used as sonar trigger channel ")
        Me.sonar_label2.Visible = False
        '
        'PictureBox2
        '
        Me.PictureBox2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.PictureBox2.Image = CType(resources.GetObject("PictureBox2.Image"), System.Drawing.Image)
        Me.PictureBox2.Location = New System.Drawing.Point(440, 289)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(134, 134)
        Me.PictureBox2.TabIndex = 168
        Me.PictureBox2.TabStop = False
        '
        'drop_shot2
        '
        Me.drop_shot2.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.drop_shot2.ForeColor = System.Drawing.Color.Black
        Me.drop_shot2.Location = New System.Drawing.Point(152, 308)
        Me.drop_shot2.Name = "drop_shot2"
        Me.drop_shot2.Size = New System.Drawing.Size(44, 29)
        Me.drop_shot2.TabIndex = 165
        Me.drop_shot2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.drop_shot2, "Sets the external trigger count for this channel  default is 1 Every trigger ")
        Me.drop_shot2.Visible = False
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(14, 96)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(78, 19)
        Me.Label2.TabIndex = 162
        Me.Label2.Text = "Standby  "
        '
        'Fixed_fireOn2
        '
        Me.Fixed_fireOn2.AutoSize = True
        Me.Fixed_fireOn2.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Fixed_fireOn2.ForeColor = System.Drawing.Color.Black
        Me.Fixed_fireOn2.Location = New System.Drawing.Point(466, 149)
        Me.Fixed_fireOn2.Name = "Fixed_fireOn2"
        Me.Fixed_fireOn2.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Fixed_fireOn2.Size = New System.Drawing.Size(92, 20)
        Me.Fixed_fireOn2.TabIndex = 106
        Me.Fixed_fireOn2.Text = "Fixed Fire"
        Me.Fixed_fireOn2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.Fixed_fireOn2, "Selects fixed fire at a rate and count as set above , normally used with channels " & _
        "that have Inhibit on ")
        Me.Fixed_fireOn2.UseVisualStyleBackColor = True
        '
        'ms_fixed2
        '
        Me.ms_fixed2.Location = New System.Drawing.Point(562, 54)
        Me.ms_fixed2.Name = "ms_fixed2"
        Me.ms_fixed2.Size = New System.Drawing.Size(34, 19)
        Me.ms_fixed2.TabIndex = 158
        Me.ms_fixed2.Text = "mS"
        '
        'Toggle_On2
        '
        Me.Toggle_On2.AutoSize = True
        Me.Toggle_On2.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Toggle_On2.ForeColor = System.Drawing.Color.Black
        Me.Toggle_On2.Location = New System.Drawing.Point(466, 220)
        Me.Toggle_On2.Name = "Toggle_On2"
        Me.Toggle_On2.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Toggle_On2.Size = New System.Drawing.Size(99, 20)
        Me.Toggle_On2.TabIndex = 109
        Me.Toggle_On2.Text = "Toggle Fire"
        Me.Toggle_On2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.Toggle_On2, "Selects Toggle fire between fire output and print delay pulse output channels , u" & _
        "sed for dual mini gun")
        Me.Toggle_On2.UseVisualStyleBackColor = True
        '
        'count_label2
        '
        Me.count_label2.Location = New System.Drawing.Point(508, 100)
        Me.count_label2.Name = "count_label2"
        Me.count_label2.Size = New System.Drawing.Size(88, 19)
        Me.count_label2.TabIndex = 154
        Me.count_label2.Text = "Fixed Count"
        '
        'Fixed_Count2
        '
        Me.Fixed_Count2.BackColor = System.Drawing.SystemColors.InfoText
        Me.Fixed_Count2.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Bold)
        Me.Fixed_Count2.ForeColor = System.Drawing.Color.Lime
        Me.Fixed_Count2.Location = New System.Drawing.Point(466, 96)
        Me.Fixed_Count2.Name = "Fixed_Count2"
        Me.Fixed_Count2.Size = New System.Drawing.Size(36, 29)
        Me.Fixed_Count2.TabIndex = 102
        Me.Fixed_Count2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Fixed_rate2
        '
        Me.Fixed_rate2.BackColor = System.Drawing.SystemColors.InfoText
        Me.Fixed_rate2.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Bold)
        Me.Fixed_rate2.ForeColor = System.Drawing.Color.Lime
        Me.Fixed_rate2.Location = New System.Drawing.Point(498, 50)
        Me.Fixed_rate2.Name = "Fixed_rate2"
        Me.Fixed_rate2.Size = New System.Drawing.Size(58, 29)
        Me.Fixed_rate2.TabIndex = 99
        Me.Fixed_rate2.Text = " "
        Me.Fixed_rate2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(385, 96)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(34, 19)
        Me.Label1.TabIndex = 140
        Me.Label1.Text = "mS"
        '
        'mslabel2
        '
        Me.mslabel2.Location = New System.Drawing.Point(170, 51)
        Me.mslabel2.Name = "mslabel2"
        Me.mslabel2.Size = New System.Drawing.Size(55, 19)
        Me.mslabel2.TabIndex = 139
        Me.mslabel2.Text = "mS"
        '
        'Last_button2
        '
        Me.Last_button2.Location = New System.Drawing.Point(26, 408)
        Me.Last_button2.Name = "Last_button2"
        Me.Last_button2.Size = New System.Drawing.Size(91, 31)
        Me.Last_button2.TabIndex = 138
        Me.Last_button2.Text = "<  Last Ch"
        Me.ToolTip1.SetToolTip(Me.Last_button2, "Moves settings panel display back to previous channel ")
        Me.Last_button2.UseVisualStyleBackColor = True
        '
        'Next_Button2
        '
        Me.Next_Button2.Location = New System.Drawing.Point(130, 408)
        Me.Next_Button2.Name = "Next_Button2"
        Me.Next_Button2.Size = New System.Drawing.Size(91, 31)
        Me.Next_Button2.TabIndex = 137
        Me.Next_Button2.Text = "Next Ch >"
        Me.ToolTip1.SetToolTip(Me.Next_Button2, "Moves settings panel to next channel ")
        Me.Next_Button2.UseVisualStyleBackColor = True
        '
        'Send_button2
        '
        Me.Send_button2.Font = New System.Drawing.Font("Arial Black", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Send_button2.ForeColor = System.Drawing.Color.Red
        Me.Send_button2.Location = New System.Drawing.Point(247, 408)
        Me.Send_button2.Name = "Send_button2"
        Me.Send_button2.Size = New System.Drawing.Size(75, 31)
        Me.Send_button2.TabIndex = 117
        Me.Send_button2.Text = "Send"
        Me.ToolTip1.SetToolTip(Me.Send_button2, "Sends this channels curent setting to the interface unit")
        Me.Send_button2.UseVisualStyleBackColor = True
        Me.Send_button2.Visible = False
        '
        'Close_button2
        '
        Me.Close_button2.Location = New System.Drawing.Point(344, 408)
        Me.Close_button2.Name = "Close_button2"
        Me.Close_button2.Size = New System.Drawing.Size(75, 31)
        Me.Close_button2.TabIndex = 135
        Me.Close_button2.Text = "Close"
        Me.ToolTip1.SetToolTip(Me.Close_button2, "Closes the form with a warning if settings have changed")
        Me.Close_button2.UseVisualStyleBackColor = True
        '
        'Every_LabelB2
        '
        Me.Every_LabelB2.Location = New System.Drawing.Point(74, 368)
        Me.Every_LabelB2.Name = "Every_LabelB2"
        Me.Every_LabelB2.Size = New System.Drawing.Size(57, 19)
        Me.Every_LabelB2.TabIndex = 133
        Me.Every_LabelB2.Text = "Triggers"
        Me.Every_LabelB2.Visible = False
        '
        'Every_Count2
        '
        Me.Every_Count2.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Bold)
        Me.Every_Count2.ForeColor = System.Drawing.Color.Black
        Me.Every_Count2.Location = New System.Drawing.Point(77, 341)
        Me.Every_Count2.Name = "Every_Count2"
        Me.Every_Count2.Size = New System.Drawing.Size(44, 29)
        Me.Every_Count2.TabIndex = 132
        Me.Every_Count2.Text = "1"
        Me.Every_Count2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.Every_Count2, "Sets the external trigger count for this channel  default is 1 Every trigger ")
        '
        'Every_labelA2
        '
        Me.Every_labelA2.Location = New System.Drawing.Point(28, 344)
        Me.Every_labelA2.Name = "Every_labelA2"
        Me.Every_labelA2.Size = New System.Drawing.Size(43, 19)
        Me.Every_labelA2.TabIndex = 131
        Me.Every_labelA2.Text = "Every"
        Me.Every_labelA2.Visible = False
        '
        'Ch_Run_On2
        '
        Me.Ch_Run_On2.AutoSize = True
        Me.Ch_Run_On2.ForeColor = System.Drawing.Color.Black
        Me.Ch_Run_On2.Location = New System.Drawing.Point(290, 341)
        Me.Ch_Run_On2.Name = "Ch_Run_On2"
        Me.Ch_Run_On2.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Ch_Run_On2.Size = New System.Drawing.Size(131, 20)
        Me.Ch_Run_On2.TabIndex = 116
        Me.Ch_Run_On2.Text = "Channel Run On"
        Me.Ch_Run_On2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.Ch_Run_On2, "Sets Channel to run mode default is on ")
        Me.Ch_Run_On2.UseVisualStyleBackColor = True
        '
        'Stdby_On2
        '
        Me.Stdby_On2.AutoSize = True
        Me.Stdby_On2.ForeColor = System.Drawing.Color.Black
        Me.Stdby_On2.Location = New System.Drawing.Point(320, 315)
        Me.Stdby_On2.Name = "Stdby_On2"
        Me.Stdby_On2.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Stdby_On2.Size = New System.Drawing.Size(101, 20)
        Me.Stdby_On2.TabIndex = 114
        Me.Stdby_On2.Text = "Standby On"
        Me.Stdby_On2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.Stdby_On2, "Sets Standby mode on for this channel  ( plus 1000 mSec to normal rate) ")
        Me.Stdby_On2.UseVisualStyleBackColor = True
        '
        'HV_On2
        '
        Me.HV_On2.AutoSize = True
        Me.HV_On2.ForeColor = System.Drawing.Color.Black
        Me.HV_On2.Location = New System.Drawing.Point(315, 289)
        Me.HV_On2.Name = "HV_On2"
        Me.HV_On2.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.HV_On2.Size = New System.Drawing.Size(106, 20)
        Me.HV_On2.TabIndex = 112
        Me.HV_On2.Text = "High Volt On"
        Me.HV_On2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.HV_On2, "Turns on the HV relay to allow pulse outputs to be driven from the supply voltag" & _
        "e rather than the normal 5V level  (resets to  normal 5v at power up )")
        Me.HV_On2.UseVisualStyleBackColor = True
        '
        'Drop_shot_On2
        '
        Me.Drop_shot_On2.AutoSize = True
        Me.Drop_shot_On2.ForeColor = System.Drawing.Color.Black
        Me.Drop_shot_On2.Location = New System.Drawing.Point(152, 341)
        Me.Drop_shot_On2.Name = "Drop_shot_On2"
        Me.Drop_shot_On2.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Drop_shot_On2.Size = New System.Drawing.Size(119, 20)
        Me.Drop_shot_On2.TabIndex = 115
        Me.Drop_shot_On2.Text = "Test Drop Shot"
        Me.Drop_shot_On2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Drop_shot_On2.UseVisualStyleBackColor = True
        '
        'Inhibit_On2
        '
        Me.Inhibit_On2.AutoSize = True
        Me.Inhibit_On2.ForeColor = System.Drawing.Color.Black
        Me.Inhibit_On2.Location = New System.Drawing.Point(182, 289)
        Me.Inhibit_On2.Name = "Inhibit_On2"
        Me.Inhibit_On2.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Inhibit_On2.Size = New System.Drawing.Size(89, 20)
        Me.Inhibit_On2.TabIndex = 111
        Me.Inhibit_On2.Text = "Inhibit On"
        Me.Inhibit_On2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.Inhibit_On2, "Sets Inhibit on for this Channel ")
        Me.Inhibit_On2.UseVisualStyleBackColor = True
        '
        'External_On2
        '
        Me.External_On2.AutoSize = True
        Me.External_On2.ForeColor = System.Drawing.Color.Black
        Me.External_On2.Location = New System.Drawing.Point(34, 315)
        Me.External_On2.Name = "External_On2"
        Me.External_On2.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.External_On2.Size = New System.Drawing.Size(102, 20)
        Me.External_On2.TabIndex = 113
        Me.External_On2.Text = "External On"
        Me.External_On2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.External_On2, "Sets External mode for this Channel")
        Me.External_On2.UseVisualStyleBackColor = True
        '
        'Print_delayOn2
        '
        Me.Print_delayOn2.AutoSize = True
        Me.Print_delayOn2.ForeColor = System.Drawing.Color.Black
        Me.Print_delayOn2.Location = New System.Drawing.Point(17, 289)
        Me.Print_delayOn2.Name = "Print_delayOn2"
        Me.Print_delayOn2.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Print_delayOn2.Size = New System.Drawing.Size(119, 20)
        Me.Print_delayOn2.TabIndex = 110
        Me.Print_delayOn2.Text = "Print Delay On"
        Me.Print_delayOn2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.Print_delayOn2, "Sets Print delay on for this Channel ")
        Me.Print_delayOn2.UseVisualStyleBackColor = True
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(165, 239)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(34, 19)
        Me.Label9.TabIndex = 119
        Me.Label9.Text = "mS"
        '
        'Pull_rate2
        '
        Me.Pull_rate2.BackColor = System.Drawing.SystemColors.InfoText
        Me.Pull_rate2.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Pull_rate2.ForeColor = System.Drawing.Color.Lime
        Me.Pull_rate2.Location = New System.Drawing.Point(108, 234)
        Me.Pull_rate2.Name = "Pull_rate2"
        Me.Pull_rate2.Size = New System.Drawing.Size(56, 29)
        Me.Pull_rate2.TabIndex = 108
        Me.Pull_rate2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.Pull_rate2, "With Late Finish selected , the Time in mSec after start of INHIBIT that a fire c" & _
        "an occue inside the blocking period")
        '
        'Label10
        '
        Me.Label10.ForeColor = System.Drawing.Color.Red
        Me.Label10.Location = New System.Drawing.Point(14, 242)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(98, 19)
        Me.Label10.TabIndex = 117
        Me.Label10.Text = "Late Pull mS"
        '
        'Label11
        '
        Me.Label11.Location = New System.Drawing.Point(358, 203)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(34, 19)
        Me.Label11.TabIndex = 116
        Me.Label11.Text = "mS"
        '
        'EarlyStart2
        '
        Me.EarlyStart2.BackColor = System.Drawing.SystemColors.InfoText
        Me.EarlyStart2.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EarlyStart2.ForeColor = System.Drawing.Color.Lime
        Me.EarlyStart2.Location = New System.Drawing.Point(299, 200)
        Me.EarlyStart2.Name = "EarlyStart2"
        Me.EarlyStart2.Size = New System.Drawing.Size(56, 29)
        Me.EarlyStart2.TabIndex = 107
        Me.EarlyStart2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.EarlyStart2, "The Time of the first fire for this channel afte the start of Inhbit period")
        '
        'Label12
        '
        Me.Label12.ForeColor = System.Drawing.Color.Red
        Me.Label12.Location = New System.Drawing.Point(216, 203)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(77, 19)
        Me.Label12.TabIndex = 114
        Me.Label12.Text = "Early Start"
        '
        'Label13
        '
        Me.Label13.Location = New System.Drawing.Point(165, 208)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(34, 19)
        Me.Label13.TabIndex = 113
        Me.Label13.Text = "mS"
        '
        'Inhibit_period2
        '
        Me.Inhibit_period2.BackColor = System.Drawing.SystemColors.InfoText
        Me.Inhibit_period2.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Inhibit_period2.ForeColor = System.Drawing.Color.Lime
        Me.Inhibit_period2.Location = New System.Drawing.Point(108, 200)
        Me.Inhibit_period2.Name = "Inhibit_period2"
        Me.Inhibit_period2.Size = New System.Drawing.Size(56, 29)
        Me.Inhibit_period2.TabIndex = 199
        Me.Inhibit_period2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.Inhibit_period2, "Inhibit Period set on Master channel  can not be changed here ")
        '
        'Label14
        '
        Me.Label14.ForeColor = System.Drawing.Color.Red
        Me.Label14.Location = New System.Drawing.Point(10, 203)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(98, 19)
        Me.Label14.TabIndex = 111
        Me.Label14.Text = "Inhibit Period"
        '
        'Early_Start_on2
        '
        Me.Early_Start_on2.AutoSize = True
        Me.Early_Start_on2.ForeColor = System.Drawing.Color.Red
        Me.Early_Start_on2.Location = New System.Drawing.Point(299, 149)
        Me.Early_Start_on2.Name = "Early_Start_on2"
        Me.Early_Start_on2.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Early_Start_on2.Size = New System.Drawing.Size(115, 20)
        Me.Early_Start_on2.TabIndex = 105
        Me.Early_Start_on2.Text = "Early Start On"
        Me.Early_Start_on2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Early_Start_on2.UseVisualStyleBackColor = True
        '
        'Late_Finish2
        '
        Me.Late_Finish2.AutoSize = True
        Me.Late_Finish2.ForeColor = System.Drawing.Color.Red
        Me.Late_Finish2.Location = New System.Drawing.Point(152, 149)
        Me.Late_Finish2.Name = "Late_Finish2"
        Me.Late_Finish2.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Late_Finish2.Size = New System.Drawing.Size(119, 20)
        Me.Late_Finish2.TabIndex = 104
        Me.Late_Finish2.Text = "Late Finish On"
        Me.Late_Finish2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Late_Finish2.UseVisualStyleBackColor = True
        '
        'Strict_IHbt2
        '
        Me.Strict_IHbt2.AutoSize = True
        Me.Strict_IHbt2.ForeColor = System.Drawing.Color.Red
        Me.Strict_IHbt2.Location = New System.Drawing.Point(17, 149)
        Me.Strict_IHbt2.Name = "Strict_IHbt2"
        Me.Strict_IHbt2.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Strict_IHbt2.Size = New System.Drawing.Size(126, 20)
        Me.Strict_IHbt2.TabIndex = 103
        Me.Strict_IHbt2.Text = "Strict Inhibit On"
        Me.Strict_IHbt2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Strict_IHbt2.UseVisualStyleBackColor = True
        '
        'Label15
        '
        Me.Label15.Location = New System.Drawing.Point(244, 96)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(86, 19)
        Me.Label15.TabIndex = 107
        Me.Label15.Text = "Pulse Width"
        '
        'Label35
        '
        Me.Label35.Location = New System.Drawing.Point(245, 54)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(78, 19)
        Me.Label35.TabIndex = 105
        Me.Label35.Text = "Print Delay"
        '
        'range2
        '
        Me.range2.Location = New System.Drawing.Point(14, 50)
        Me.range2.Name = "range2"
        Me.range2.Size = New System.Drawing.Size(74, 19)
        Me.range2.TabIndex = 104
        Me.range2.Text = "Fire Rate"
        '
        'Label37
        '
        Me.Label37.Location = New System.Drawing.Point(390, 51)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(34, 19)
        Me.Label37.TabIndex = 103
        Me.Label37.Text = "mS"
        '
        'Pulse_wdith2
        '
        Me.Pulse_wdith2.BackColor = System.Drawing.SystemColors.InfoText
        Me.Pulse_wdith2.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Bold)
        Me.Pulse_wdith2.ForeColor = System.Drawing.Color.Lime
        Me.Pulse_wdith2.Location = New System.Drawing.Point(344, 96)
        Me.Pulse_wdith2.Name = "Pulse_wdith2"
        Me.Pulse_wdith2.Size = New System.Drawing.Size(36, 29)
        Me.Pulse_wdith2.TabIndex = 101
        Me.Pulse_wdith2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'standby2
        '
        Me.standby2.BackColor = System.Drawing.SystemColors.InfoText
        Me.standby2.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Bold)
        Me.standby2.ForeColor = System.Drawing.Color.Lime
        Me.standby2.Location = New System.Drawing.Point(116, 92)
        Me.standby2.Name = "standby2"
        Me.standby2.Size = New System.Drawing.Size(27, 29)
        Me.standby2.TabIndex = 100
        Me.standby2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Print_delay2
        '
        Me.Print_delay2.BackColor = System.Drawing.SystemColors.InfoText
        Me.Print_delay2.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Bold)
        Me.Print_delay2.ForeColor = System.Drawing.Color.Lime
        Me.Print_delay2.Location = New System.Drawing.Point(344, 51)
        Me.Print_delay2.Name = "Print_delay2"
        Me.Print_delay2.Size = New System.Drawing.Size(45, 29)
        Me.Print_delay2.TabIndex = 98
        Me.Print_delay2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'time_base2
        '
        Me.time_base2.BackColor = System.Drawing.SystemColors.InfoText
        Me.time_base2.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Bold)
        Me.time_base2.ForeColor = System.Drawing.Color.Lime
        Me.time_base2.Location = New System.Drawing.Point(100, 46)
        Me.time_base2.Name = "time_base2"
        Me.time_base2.Size = New System.Drawing.Size(58, 29)
        Me.time_base2.TabIndex = 97
        Me.time_base2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label38
        '
        Me.Label38.Location = New System.Drawing.Point(170, 96)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(50, 19)
        Me.Label38.TabIndex = 101
        Me.Label38.Text = "+ Secs"
        '
        'Unit_Ident2
        '
        Me.Unit_Ident2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Unit_Ident2.Location = New System.Drawing.Point(6, 6)
        Me.Unit_Ident2.Name = "Unit_Ident2"
        Me.Unit_Ident2.Size = New System.Drawing.Size(164, 26)
        Me.Unit_Ident2.TabIndex = 99
        Me.Unit_Ident2.Text = "Unit Ident"
        Me.Unit_Ident2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ShapeContainer2
        '
        Me.ShapeContainer2.Location = New System.Drawing.Point(3, 3)
        Me.ShapeContainer2.Margin = New System.Windows.Forms.Padding(0)
        Me.ShapeContainer2.Name = "ShapeContainer2"
        Me.ShapeContainer2.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me.LineShape12, Me.LineShape11, Me.LineShape10, Me.LineShape9})
        Me.ShapeContainer2.Size = New System.Drawing.Size(598, 436)
        Me.ShapeContainer2.TabIndex = 141
        Me.ShapeContainer2.TabStop = False
        '
        'LineShape12
        '
        Me.LineShape12.Name = "LineShape12"
        Me.LineShape12.X1 = 22
        Me.LineShape12.X2 = 402
        Me.LineShape12.Y1 = 387
        Me.LineShape12.Y2 = 387
        '
        'LineShape11
        '
        Me.LineShape11.Name = "LineShape11"
        Me.LineShape11.X1 = 22
        Me.LineShape11.X2 = 403
        Me.LineShape11.Y1 = 267
        Me.LineShape11.Y2 = 267
        '
        'LineShape10
        '
        Me.LineShape10.Name = "LineShape10"
        Me.LineShape10.X1 = 22
        Me.LineShape10.X2 = 402
        Me.LineShape10.Y1 = 179
        Me.LineShape10.Y2 = 179
        '
        'LineShape9
        '
        Me.LineShape9.Name = "LineShape9"
        Me.LineShape9.X1 = 22
        Me.LineShape9.X2 = 402
        Me.LineShape9.Y1 = 125
        Me.LineShape9.Y2 = 125
        '
        'TabPage4
        '
        Me.TabPage4.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.TabPage4.Controls.Add(Me.title_label3)
        Me.TabPage4.Controls.Add(Me.fixed_label3)
        Me.TabPage4.Controls.Add(Me.sonar_label3)
        Me.TabPage4.Controls.Add(Me.PictureBox3)
        Me.TabPage4.Controls.Add(Me.drop_shot3)
        Me.TabPage4.Controls.Add(Me.Fixed_fireOn3)
        Me.TabPage4.Controls.Add(Me.ms_fixed3)
        Me.TabPage4.Controls.Add(Me.Toggle_On3)
        Me.TabPage4.Controls.Add(Me.count_label3)
        Me.TabPage4.Controls.Add(Me.Fixed_Count3)
        Me.TabPage4.Controls.Add(Me.Fixed_rate3)
        Me.TabPage4.Controls.Add(Me.Label40)
        Me.TabPage4.Controls.Add(Me.mslabel3)
        Me.TabPage4.Controls.Add(Me.Last_button3)
        Me.TabPage4.Controls.Add(Me.Next_Button3)
        Me.TabPage4.Controls.Add(Me.Send_button3)
        Me.TabPage4.Controls.Add(Me.Close_button3)
        Me.TabPage4.Controls.Add(Me.Every_labelB3)
        Me.TabPage4.Controls.Add(Me.Every_Count3)
        Me.TabPage4.Controls.Add(Me.Every_labelA3)
        Me.TabPage4.Controls.Add(Me.Ch_Run_On3)
        Me.TabPage4.Controls.Add(Me.Stdby_On3)
        Me.TabPage4.Controls.Add(Me.HV_On3)
        Me.TabPage4.Controls.Add(Me.Drop_shot_On3)
        Me.TabPage4.Controls.Add(Me.Inhibit_On3)
        Me.TabPage4.Controls.Add(Me.External_On3)
        Me.TabPage4.Controls.Add(Me.Print_delayOn3)
        Me.TabPage4.Controls.Add(Me.Label46)
        Me.TabPage4.Controls.Add(Me.Pull_rate3)
        Me.TabPage4.Controls.Add(Me.Label47)
        Me.TabPage4.Controls.Add(Me.Label48)
        Me.TabPage4.Controls.Add(Me.EarlyStart3)
        Me.TabPage4.Controls.Add(Me.Label49)
        Me.TabPage4.Controls.Add(Me.Label50)
        Me.TabPage4.Controls.Add(Me.Inhibit_period3)
        Me.TabPage4.Controls.Add(Me.Label51)
        Me.TabPage4.Controls.Add(Me.Early_Start_on3)
        Me.TabPage4.Controls.Add(Me.Late_Finish3)
        Me.TabPage4.Controls.Add(Me.Strict_IHbt3)
        Me.TabPage4.Controls.Add(Me.Label52)
        Me.TabPage4.Controls.Add(Me.Label53)
        Me.TabPage4.Controls.Add(Me.Label54)
        Me.TabPage4.Controls.Add(Me.range3)
        Me.TabPage4.Controls.Add(Me.Label56)
        Me.TabPage4.Controls.Add(Me.Pulse_wdith3)
        Me.TabPage4.Controls.Add(Me.standby3)
        Me.TabPage4.Controls.Add(Me.Print_delay3)
        Me.TabPage4.Controls.Add(Me.time_base3)
        Me.TabPage4.Controls.Add(Me.Label57)
        Me.TabPage4.Controls.Add(Me.Unit_ident3)
        Me.TabPage4.Controls.Add(Me.ShapeContainer3)
        Me.TabPage4.Location = New System.Drawing.Point(4, 25)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage4.Size = New System.Drawing.Size(604, 442)
        Me.TabPage4.TabIndex = 3
        Me.TabPage4.Text = "CH 3"
        '
        'title_label3
        '
        Me.title_label3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.title_label3.Font = New System.Drawing.Font("Arial", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.title_label3.Location = New System.Drawing.Point(195, 6)
        Me.title_label3.Name = "title_label3"
        Me.title_label3.Size = New System.Drawing.Size(333, 40)
        Me.title_label3.TabIndex = 174
        Me.title_label3.Text = "Slave Channel Settings"
        Me.title_label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'fixed_label3
        '
        Me.fixed_label3.Location = New System.Drawing.Point(437, 50)
        Me.fixed_label3.Name = "fixed_label3"
        Me.fixed_label3.Size = New System.Drawing.Size(55, 42)
        Me.fixed_label3.TabIndex = 170
        Me.fixed_label3.Text = "Fixed Rate"
        Me.fixed_label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'sonar_label3
        '
        Me.sonar_label3.BackColor = System.Drawing.Color.LightGray
        Me.sonar_label3.Font = New System.Drawing.Font("Arial", 9.75!)
        Me.sonar_label3.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.sonar_label3.Image = CType(resources.GetObject("sonar_label3.Image"), System.Drawing.Image)
        Me.sonar_label3.Location = New System.Drawing.Point(6, 128)
        Me.sonar_label3.Name = "sonar_label3"
        Me.sonar_label3.Size = New System.Drawing.Size(576, 139)
        Me.sonar_label3.TabIndex = 169
        Me.sonar_label3.Text = "SONAR CHANNEL"
        Me.sonar_label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.sonar_label3, "Inhbit features are not available when channel is used as sonar trigger channel ")
        Me.sonar_label3.Visible = False
        '
        'PictureBox3
        '
        Me.PictureBox3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.PictureBox3.Image = CType(resources.GetObject("PictureBox3.Image"), System.Drawing.Image)
        Me.PictureBox3.Location = New System.Drawing.Point(440, 289)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(134, 134)
        Me.PictureBox3.TabIndex = 168
        Me.PictureBox3.TabStop = False
        '
        'drop_shot3
        '
        Me.drop_shot3.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.drop_shot3.ForeColor = System.Drawing.Color.Black
        Me.drop_shot3.Location = New System.Drawing.Point(152, 308)
        Me.drop_shot3.Name = "drop_shot3"
        Me.drop_shot3.Size = New System.Drawing.Size(44, 29)
        Me.drop_shot3.TabIndex = 164
        Me.drop_shot3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.drop_shot3, "Sets the external trigger count for this channel  default is 1 Every trigger ")
        Me.drop_shot3.Visible = False
        '
        'Fixed_fireOn3
        '
        Me.Fixed_fireOn3.AutoSize = True
        Me.Fixed_fireOn3.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Fixed_fireOn3.ForeColor = System.Drawing.Color.Black
        Me.Fixed_fireOn3.Location = New System.Drawing.Point(466, 149)
        Me.Fixed_fireOn3.Name = "Fixed_fireOn3"
        Me.Fixed_fireOn3.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Fixed_fireOn3.Size = New System.Drawing.Size(92, 20)
        Me.Fixed_fireOn3.TabIndex = 106
        Me.Fixed_fireOn3.Text = "Fixed Fire"
        Me.Fixed_fireOn3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.Fixed_fireOn3, "Selects fixed fire at a rate and count as set above , normally used with channels " & _
        "that have Inhibit on ")
        Me.Fixed_fireOn3.UseVisualStyleBackColor = True
        '
        'ms_fixed3
        '
        Me.ms_fixed3.Location = New System.Drawing.Point(562, 54)
        Me.ms_fixed3.Name = "ms_fixed3"
        Me.ms_fixed3.Size = New System.Drawing.Size(34, 19)
        Me.ms_fixed3.TabIndex = 157
        Me.ms_fixed3.Text = "mS"
        '
        'Toggle_On3
        '
        Me.Toggle_On3.AutoSize = True
        Me.Toggle_On3.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Toggle_On3.ForeColor = System.Drawing.Color.Black
        Me.Toggle_On3.Location = New System.Drawing.Point(466, 220)
        Me.Toggle_On3.Name = "Toggle_On3"
        Me.Toggle_On3.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Toggle_On3.Size = New System.Drawing.Size(99, 20)
        Me.Toggle_On3.TabIndex = 109
        Me.Toggle_On3.Text = "Toggle Fire"
        Me.Toggle_On3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.Toggle_On3, "Selects Toggle fire between fire output and print delay pulse output channels , u" & _
        "sed for dual mini gun")
        Me.Toggle_On3.UseVisualStyleBackColor = True
        '
        'count_label3
        '
        Me.count_label3.Location = New System.Drawing.Point(508, 100)
        Me.count_label3.Name = "count_label3"
        Me.count_label3.Size = New System.Drawing.Size(88, 19)
        Me.count_label3.TabIndex = 154
        Me.count_label3.Text = "Fixed Count"
        '
        'Fixed_Count3
        '
        Me.Fixed_Count3.BackColor = System.Drawing.SystemColors.InfoText
        Me.Fixed_Count3.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Bold)
        Me.Fixed_Count3.ForeColor = System.Drawing.Color.Lime
        Me.Fixed_Count3.Location = New System.Drawing.Point(466, 96)
        Me.Fixed_Count3.Name = "Fixed_Count3"
        Me.Fixed_Count3.Size = New System.Drawing.Size(36, 29)
        Me.Fixed_Count3.TabIndex = 102
        Me.Fixed_Count3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Fixed_rate3
        '
        Me.Fixed_rate3.BackColor = System.Drawing.SystemColors.InfoText
        Me.Fixed_rate3.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Bold)
        Me.Fixed_rate3.ForeColor = System.Drawing.Color.Lime
        Me.Fixed_rate3.Location = New System.Drawing.Point(498, 50)
        Me.Fixed_rate3.Name = "Fixed_rate3"
        Me.Fixed_rate3.Size = New System.Drawing.Size(58, 29)
        Me.Fixed_rate3.TabIndex = 99
        Me.Fixed_rate3.Text = " "
        Me.Fixed_rate3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label40
        '
        Me.Label40.Location = New System.Drawing.Point(385, 96)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(34, 19)
        Me.Label40.TabIndex = 140
        Me.Label40.Text = "mS"
        '
        'mslabel3
        '
        Me.mslabel3.Location = New System.Drawing.Point(170, 51)
        Me.mslabel3.Name = "mslabel3"
        Me.mslabel3.Size = New System.Drawing.Size(55, 19)
        Me.mslabel3.TabIndex = 139
        Me.mslabel3.Text = "mS"
        '
        'Last_button3
        '
        Me.Last_button3.Location = New System.Drawing.Point(26, 408)
        Me.Last_button3.Name = "Last_button3"
        Me.Last_button3.Size = New System.Drawing.Size(91, 31)
        Me.Last_button3.TabIndex = 138
        Me.Last_button3.Text = "<  Last Ch"
        Me.ToolTip1.SetToolTip(Me.Last_button3, "Moves settings panel display back to previous channel ")
        Me.Last_button3.UseVisualStyleBackColor = True
        '
        'Next_Button3
        '
        Me.Next_Button3.Location = New System.Drawing.Point(130, 408)
        Me.Next_Button3.Name = "Next_Button3"
        Me.Next_Button3.Size = New System.Drawing.Size(91, 31)
        Me.Next_Button3.TabIndex = 137
        Me.Next_Button3.Text = "Next Ch >"
        Me.ToolTip1.SetToolTip(Me.Next_Button3, "Moves settings panel to next channel ")
        Me.Next_Button3.UseVisualStyleBackColor = True
        '
        'Send_button3
        '
        Me.Send_button3.Font = New System.Drawing.Font("Arial Black", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Send_button3.ForeColor = System.Drawing.Color.Red
        Me.Send_button3.Location = New System.Drawing.Point(247, 408)
        Me.Send_button3.Name = "Send_button3"
        Me.Send_button3.Size = New System.Drawing.Size(75, 31)
        Me.Send_button3.TabIndex = 117
        Me.Send_button3.Text = "Send"
        Me.ToolTip1.SetToolTip(Me.Send_button3, "Sends this channels curent setting to the interface unit")
        Me.Send_button3.UseVisualStyleBackColor = True
        Me.Send_button3.Visible = False
        '
        'Close_button3
        '
        Me.Close_button3.Location = New System.Drawing.Point(344, 408)
        Me.Close_button3.Name = "Close_button3"
        Me.Close_button3.Size = New System.Drawing.Size(75, 31)
        Me.Close_button3.TabIndex = 135
        Me.Close_button3.Text = "Close"
        Me.ToolTip1.SetToolTip(Me.Close_button3, "Closes the form with a warning if settings have changed")
        Me.Close_button3.UseVisualStyleBackColor = True
        '
        'Every_labelB3
        '
        Me.Every_labelB3.Location = New System.Drawing.Point(74, 368)
        Me.Every_labelB3.Name = "Every_labelB3"
        Me.Every_labelB3.Size = New System.Drawing.Size(57, 19)
        Me.Every_labelB3.TabIndex = 133
        Me.Every_labelB3.Text = "Triggers"
        Me.Every_labelB3.Visible = False
        '
        'Every_Count3
        '
        Me.Every_Count3.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Bold)
        Me.Every_Count3.ForeColor = System.Drawing.Color.Black
        Me.Every_Count3.Location = New System.Drawing.Point(77, 341)
        Me.Every_Count3.Name = "Every_Count3"
        Me.Every_Count3.Size = New System.Drawing.Size(44, 29)
        Me.Every_Count3.TabIndex = 132
        Me.Every_Count3.Text = "1"
        Me.Every_Count3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.Every_Count3, "Sets the external trigger count for this channel  default is 1 Every trigger ")
        '
        'Every_labelA3
        '
        Me.Every_labelA3.Location = New System.Drawing.Point(28, 344)
        Me.Every_labelA3.Name = "Every_labelA3"
        Me.Every_labelA3.Size = New System.Drawing.Size(43, 19)
        Me.Every_labelA3.TabIndex = 131
        Me.Every_labelA3.Text = "Every"
        Me.Every_labelA3.Visible = False
        '
        'Ch_Run_On3
        '
        Me.Ch_Run_On3.AutoSize = True
        Me.Ch_Run_On3.ForeColor = System.Drawing.Color.Black
        Me.Ch_Run_On3.Location = New System.Drawing.Point(290, 341)
        Me.Ch_Run_On3.Name = "Ch_Run_On3"
        Me.Ch_Run_On3.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Ch_Run_On3.Size = New System.Drawing.Size(131, 20)
        Me.Ch_Run_On3.TabIndex = 116
        Me.Ch_Run_On3.Text = "Channel Run On"
        Me.Ch_Run_On3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.Ch_Run_On3, "Sets Channel to run mode default is on ")
        Me.Ch_Run_On3.UseVisualStyleBackColor = True
        '
        'Stdby_On3
        '
        Me.Stdby_On3.AutoSize = True
        Me.Stdby_On3.ForeColor = System.Drawing.Color.Black
        Me.Stdby_On3.Location = New System.Drawing.Point(320, 315)
        Me.Stdby_On3.Name = "Stdby_On3"
        Me.Stdby_On3.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Stdby_On3.Size = New System.Drawing.Size(101, 20)
        Me.Stdby_On3.TabIndex = 114
        Me.Stdby_On3.Text = "Standby On"
        Me.Stdby_On3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.Stdby_On3, "Sets Standby mode on for this channel  ( plus 1000 mSec to normal rate) ")
        Me.Stdby_On3.UseVisualStyleBackColor = True
        '
        'HV_On3
        '
        Me.HV_On3.AutoSize = True
        Me.HV_On3.ForeColor = System.Drawing.Color.Black
        Me.HV_On3.Location = New System.Drawing.Point(315, 289)
        Me.HV_On3.Name = "HV_On3"
        Me.HV_On3.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.HV_On3.Size = New System.Drawing.Size(106, 20)
        Me.HV_On3.TabIndex = 112
        Me.HV_On3.Text = "High Volt On"
        Me.HV_On3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.HV_On3, "Turns on the HV relay to allow pulse outputs to be driven from the supply voltag" & _
        "e rather than the normal 5V level  (resets to  normal 5v at power up )")
        Me.HV_On3.UseVisualStyleBackColor = True
        '
        'Drop_shot_On3
        '
        Me.Drop_shot_On3.AutoSize = True
        Me.Drop_shot_On3.ForeColor = System.Drawing.Color.Black
        Me.Drop_shot_On3.Location = New System.Drawing.Point(152, 341)
        Me.Drop_shot_On3.Name = "Drop_shot_On3"
        Me.Drop_shot_On3.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Drop_shot_On3.Size = New System.Drawing.Size(119, 20)
        Me.Drop_shot_On3.TabIndex = 115
        Me.Drop_shot_On3.Text = "Test Drop Shot"
        Me.Drop_shot_On3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Drop_shot_On3.UseVisualStyleBackColor = True
        '
        'Inhibit_On3
        '
        Me.Inhibit_On3.AutoSize = True
        Me.Inhibit_On3.ForeColor = System.Drawing.Color.Black
        Me.Inhibit_On3.Location = New System.Drawing.Point(182, 289)
        Me.Inhibit_On3.Name = "Inhibit_On3"
        Me.Inhibit_On3.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Inhibit_On3.Size = New System.Drawing.Size(89, 20)
        Me.Inhibit_On3.TabIndex = 111
        Me.Inhibit_On3.Text = "Inhibit On"
        Me.Inhibit_On3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.Inhibit_On3, "Sets Inhibit on for this Channel ")
        Me.Inhibit_On3.UseVisualStyleBackColor = True
        '
        'External_On3
        '
        Me.External_On3.AutoSize = True
        Me.External_On3.ForeColor = System.Drawing.Color.Black
        Me.External_On3.Location = New System.Drawing.Point(34, 315)
        Me.External_On3.Name = "External_On3"
        Me.External_On3.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.External_On3.Size = New System.Drawing.Size(102, 20)
        Me.External_On3.TabIndex = 113
        Me.External_On3.Text = "External On"
        Me.External_On3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.External_On3, "Sets External mode for this Channel")
        Me.External_On3.UseVisualStyleBackColor = True
        '
        'Print_delayOn3
        '
        Me.Print_delayOn3.AutoSize = True
        Me.Print_delayOn3.ForeColor = System.Drawing.Color.Black
        Me.Print_delayOn3.Location = New System.Drawing.Point(17, 289)
        Me.Print_delayOn3.Name = "Print_delayOn3"
        Me.Print_delayOn3.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Print_delayOn3.Size = New System.Drawing.Size(119, 20)
        Me.Print_delayOn3.TabIndex = 110
        Me.Print_delayOn3.Text = "Print Delay On"
        Me.Print_delayOn3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.Print_delayOn3, "Sets Print delay on for this Channel ")
        Me.Print_delayOn3.UseVisualStyleBackColor = True
        '
        'Label46
        '
        Me.Label46.Location = New System.Drawing.Point(165, 239)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(34, 19)
        Me.Label46.TabIndex = 119
        Me.Label46.Text = "mS"
        '
        'Pull_rate3
        '
        Me.Pull_rate3.BackColor = System.Drawing.SystemColors.InfoText
        Me.Pull_rate3.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Pull_rate3.ForeColor = System.Drawing.Color.Lime
        Me.Pull_rate3.Location = New System.Drawing.Point(108, 234)
        Me.Pull_rate3.Name = "Pull_rate3"
        Me.Pull_rate3.Size = New System.Drawing.Size(56, 29)
        Me.Pull_rate3.TabIndex = 108
        Me.Pull_rate3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.Pull_rate3, "With Late Finish selected , the Time in mSec after start of INHIBIT that a fire c" & _
        "an occue inside the blocking perio")
        '
        'Label47
        '
        Me.Label47.ForeColor = System.Drawing.Color.Red
        Me.Label47.Location = New System.Drawing.Point(14, 242)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(98, 19)
        Me.Label47.TabIndex = 117
        Me.Label47.Text = "Late Pull mS"
        '
        'Label48
        '
        Me.Label48.Location = New System.Drawing.Point(358, 203)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(34, 19)
        Me.Label48.TabIndex = 116
        Me.Label48.Text = "mS"
        '
        'EarlyStart3
        '
        Me.EarlyStart3.BackColor = System.Drawing.SystemColors.InfoText
        Me.EarlyStart3.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EarlyStart3.ForeColor = System.Drawing.Color.Lime
        Me.EarlyStart3.Location = New System.Drawing.Point(299, 200)
        Me.EarlyStart3.Name = "EarlyStart3"
        Me.EarlyStart3.Size = New System.Drawing.Size(56, 29)
        Me.EarlyStart3.TabIndex = 107
        Me.EarlyStart3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.EarlyStart3, "The Time of the first fire for this channel afte the start of Inhbit period")
        '
        'Label49
        '
        Me.Label49.ForeColor = System.Drawing.Color.Red
        Me.Label49.Location = New System.Drawing.Point(216, 203)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(77, 19)
        Me.Label49.TabIndex = 114
        Me.Label49.Text = "Early Start"
        '
        'Label50
        '
        Me.Label50.Location = New System.Drawing.Point(165, 208)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(34, 19)
        Me.Label50.TabIndex = 113
        Me.Label50.Text = "mS"
        '
        'Inhibit_period3
        '
        Me.Inhibit_period3.BackColor = System.Drawing.SystemColors.InfoText
        Me.Inhibit_period3.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Inhibit_period3.ForeColor = System.Drawing.Color.Lime
        Me.Inhibit_period3.Location = New System.Drawing.Point(108, 200)
        Me.Inhibit_period3.Name = "Inhibit_period3"
        Me.Inhibit_period3.Size = New System.Drawing.Size(56, 29)
        Me.Inhibit_period3.TabIndex = 199
        Me.Inhibit_period3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.Inhibit_period3, "Inhibit Period set on Master channel  can not be changed here ")
        '
        'Label51
        '
        Me.Label51.ForeColor = System.Drawing.Color.Red
        Me.Label51.Location = New System.Drawing.Point(10, 203)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(98, 19)
        Me.Label51.TabIndex = 111
        Me.Label51.Text = "Inhibit Period"
        '
        'Early_Start_on3
        '
        Me.Early_Start_on3.AutoSize = True
        Me.Early_Start_on3.ForeColor = System.Drawing.Color.Red
        Me.Early_Start_on3.Location = New System.Drawing.Point(299, 149)
        Me.Early_Start_on3.Name = "Early_Start_on3"
        Me.Early_Start_on3.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Early_Start_on3.Size = New System.Drawing.Size(115, 20)
        Me.Early_Start_on3.TabIndex = 105
        Me.Early_Start_on3.Text = "Early Start On"
        Me.Early_Start_on3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Early_Start_on3.UseVisualStyleBackColor = True
        '
        'Late_Finish3
        '
        Me.Late_Finish3.AutoSize = True
        Me.Late_Finish3.ForeColor = System.Drawing.Color.Red
        Me.Late_Finish3.Location = New System.Drawing.Point(152, 149)
        Me.Late_Finish3.Name = "Late_Finish3"
        Me.Late_Finish3.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Late_Finish3.Size = New System.Drawing.Size(119, 20)
        Me.Late_Finish3.TabIndex = 104
        Me.Late_Finish3.Text = "Late Finish On"
        Me.Late_Finish3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Late_Finish3.UseVisualStyleBackColor = True
        '
        'Strict_IHbt3
        '
        Me.Strict_IHbt3.AutoSize = True
        Me.Strict_IHbt3.ForeColor = System.Drawing.Color.Red
        Me.Strict_IHbt3.Location = New System.Drawing.Point(17, 149)
        Me.Strict_IHbt3.Name = "Strict_IHbt3"
        Me.Strict_IHbt3.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Strict_IHbt3.Size = New System.Drawing.Size(126, 20)
        Me.Strict_IHbt3.TabIndex = 103
        Me.Strict_IHbt3.Text = "Strict Inhibit On"
        Me.Strict_IHbt3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Strict_IHbt3.UseVisualStyleBackColor = True
        '
        'Label52
        '
        Me.Label52.Location = New System.Drawing.Point(244, 96)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(86, 19)
        Me.Label52.TabIndex = 107
        Me.Label52.Text = "Pulse Width"
        '
        'Label53
        '
        Me.Label53.Location = New System.Drawing.Point(14, 96)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(78, 19)
        Me.Label53.TabIndex = 106
        Me.Label53.Text = "Standby  "
        '
        'Label54
        '
        Me.Label54.Location = New System.Drawing.Point(245, 54)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(78, 19)
        Me.Label54.TabIndex = 105
        Me.Label54.Text = "Print Delay"
        '
        'range3
        '
        Me.range3.Location = New System.Drawing.Point(14, 50)
        Me.range3.Name = "range3"
        Me.range3.Size = New System.Drawing.Size(84, 19)
        Me.range3.TabIndex = 104
        Me.range3.Text = "Fire Rate"
        '
        'Label56
        '
        Me.Label56.Location = New System.Drawing.Point(390, 51)
        Me.Label56.Name = "Label56"
        Me.Label56.Size = New System.Drawing.Size(34, 19)
        Me.Label56.TabIndex = 103
        Me.Label56.Text = "mS"
        '
        'Pulse_wdith3
        '
        Me.Pulse_wdith3.BackColor = System.Drawing.SystemColors.InfoText
        Me.Pulse_wdith3.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Bold)
        Me.Pulse_wdith3.ForeColor = System.Drawing.Color.Lime
        Me.Pulse_wdith3.Location = New System.Drawing.Point(344, 96)
        Me.Pulse_wdith3.Name = "Pulse_wdith3"
        Me.Pulse_wdith3.Size = New System.Drawing.Size(36, 29)
        Me.Pulse_wdith3.TabIndex = 101
        Me.Pulse_wdith3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'standby3
        '
        Me.standby3.BackColor = System.Drawing.SystemColors.InfoText
        Me.standby3.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Bold)
        Me.standby3.ForeColor = System.Drawing.Color.Lime
        Me.standby3.Location = New System.Drawing.Point(116, 92)
        Me.standby3.Name = "standby3"
        Me.standby3.Size = New System.Drawing.Size(27, 29)
        Me.standby3.TabIndex = 100
        Me.standby3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Print_delay3
        '
        Me.Print_delay3.BackColor = System.Drawing.SystemColors.InfoText
        Me.Print_delay3.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Bold)
        Me.Print_delay3.ForeColor = System.Drawing.Color.Lime
        Me.Print_delay3.Location = New System.Drawing.Point(344, 51)
        Me.Print_delay3.Name = "Print_delay3"
        Me.Print_delay3.Size = New System.Drawing.Size(45, 29)
        Me.Print_delay3.TabIndex = 98
        Me.Print_delay3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'time_base3
        '
        Me.time_base3.BackColor = System.Drawing.SystemColors.InfoText
        Me.time_base3.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.time_base3.ForeColor = System.Drawing.Color.Lime
        Me.time_base3.Location = New System.Drawing.Point(100, 46)
        Me.time_base3.Name = "time_base3"
        Me.time_base3.Size = New System.Drawing.Size(58, 29)
        Me.time_base3.TabIndex = 97
        Me.time_base3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label57
        '
        Me.Label57.Location = New System.Drawing.Point(170, 96)
        Me.Label57.Name = "Label57"
        Me.Label57.Size = New System.Drawing.Size(50, 19)
        Me.Label57.TabIndex = 101
        Me.Label57.Text = "+ Secs"
        '
        'Unit_ident3
        '
        Me.Unit_ident3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Unit_ident3.Location = New System.Drawing.Point(6, 6)
        Me.Unit_ident3.Name = "Unit_ident3"
        Me.Unit_ident3.Size = New System.Drawing.Size(164, 26)
        Me.Unit_ident3.TabIndex = 99
        Me.Unit_ident3.Text = "Unit Ident"
        Me.Unit_ident3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ShapeContainer3
        '
        Me.ShapeContainer3.Location = New System.Drawing.Point(3, 3)
        Me.ShapeContainer3.Margin = New System.Windows.Forms.Padding(0)
        Me.ShapeContainer3.Name = "ShapeContainer3"
        Me.ShapeContainer3.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me.LineShape16, Me.LineShape15, Me.LineShape14, Me.LineShape13})
        Me.ShapeContainer3.Size = New System.Drawing.Size(598, 436)
        Me.ShapeContainer3.TabIndex = 141
        Me.ShapeContainer3.TabStop = False
        '
        'LineShape16
        '
        Me.LineShape16.Name = "LineShape16"
        Me.LineShape16.X1 = 22
        Me.LineShape16.X2 = 402
        Me.LineShape16.Y1 = 387
        Me.LineShape16.Y2 = 387
        '
        'LineShape15
        '
        Me.LineShape15.Name = "LineShape15"
        Me.LineShape15.X1 = 22
        Me.LineShape15.X2 = 403
        Me.LineShape15.Y1 = 267
        Me.LineShape15.Y2 = 267
        '
        'LineShape14
        '
        Me.LineShape14.Name = "LineShape14"
        Me.LineShape14.X1 = 22
        Me.LineShape14.X2 = 402
        Me.LineShape14.Y1 = 179
        Me.LineShape14.Y2 = 179
        '
        'LineShape13
        '
        Me.LineShape13.Name = "LineShape13"
        Me.LineShape13.X1 = 22
        Me.LineShape13.X2 = 402
        Me.LineShape13.Y1 = 125
        Me.LineShape13.Y2 = 125
        '
        'TabPage5
        '
        Me.TabPage5.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.TabPage5.Controls.Add(Me.title_label4)
        Me.TabPage5.Controls.Add(Me.sonar_label4)
        Me.TabPage5.Controls.Add(Me.PictureBox4)
        Me.TabPage5.Controls.Add(Me.drop_shot4)
        Me.TabPage5.Controls.Add(Me.Fixed_fireOn4)
        Me.TabPage5.Controls.Add(Me.ms_fixed4)
        Me.TabPage5.Controls.Add(Me.Toggle_On4)
        Me.TabPage5.Controls.Add(Me.count_label4)
        Me.TabPage5.Controls.Add(Me.Fixed_Count4)
        Me.TabPage5.Controls.Add(Me.Fixed_rate4)
        Me.TabPage5.Controls.Add(Me.fixed_label4)
        Me.TabPage5.Controls.Add(Me.Label59)
        Me.TabPage5.Controls.Add(Me.mslabel4)
        Me.TabPage5.Controls.Add(Me.Last_button4)
        Me.TabPage5.Controls.Add(Me.Next_Button4)
        Me.TabPage5.Controls.Add(Me.Send_button4)
        Me.TabPage5.Controls.Add(Me.Close_button4)
        Me.TabPage5.Controls.Add(Me.Every_labelB4)
        Me.TabPage5.Controls.Add(Me.Every_Count4)
        Me.TabPage5.Controls.Add(Me.Every_labelA4)
        Me.TabPage5.Controls.Add(Me.Ch_Run_On4)
        Me.TabPage5.Controls.Add(Me.Stdby_On4)
        Me.TabPage5.Controls.Add(Me.HV_On4)
        Me.TabPage5.Controls.Add(Me.Drop_shot_On4)
        Me.TabPage5.Controls.Add(Me.Inhibit_On4)
        Me.TabPage5.Controls.Add(Me.External_On4)
        Me.TabPage5.Controls.Add(Me.Print_delayOn4)
        Me.TabPage5.Controls.Add(Me.Label65)
        Me.TabPage5.Controls.Add(Me.Pull_rate4)
        Me.TabPage5.Controls.Add(Me.Label66)
        Me.TabPage5.Controls.Add(Me.Label67)
        Me.TabPage5.Controls.Add(Me.EarlyStart4)
        Me.TabPage5.Controls.Add(Me.Label68)
        Me.TabPage5.Controls.Add(Me.Label69)
        Me.TabPage5.Controls.Add(Me.Inhibit_period4)
        Me.TabPage5.Controls.Add(Me.Label70)
        Me.TabPage5.Controls.Add(Me.Early_Start_on4)
        Me.TabPage5.Controls.Add(Me.Late_Finish4)
        Me.TabPage5.Controls.Add(Me.Strict_IHbt4)
        Me.TabPage5.Controls.Add(Me.Label71)
        Me.TabPage5.Controls.Add(Me.Label72)
        Me.TabPage5.Controls.Add(Me.Label73)
        Me.TabPage5.Controls.Add(Me.range4)
        Me.TabPage5.Controls.Add(Me.Label75)
        Me.TabPage5.Controls.Add(Me.Pulse_wdith4)
        Me.TabPage5.Controls.Add(Me.standby4)
        Me.TabPage5.Controls.Add(Me.Print_delay4)
        Me.TabPage5.Controls.Add(Me.time_base4)
        Me.TabPage5.Controls.Add(Me.Label76)
        Me.TabPage5.Controls.Add(Me.Unit_ident4)
        Me.TabPage5.Controls.Add(Me.ShapeContainer4)
        Me.TabPage5.Location = New System.Drawing.Point(4, 25)
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage5.Size = New System.Drawing.Size(604, 442)
        Me.TabPage5.TabIndex = 4
        Me.TabPage5.Text = "CH 4"
        '
        'title_label4
        '
        Me.title_label4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.title_label4.Font = New System.Drawing.Font("Arial", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.title_label4.Location = New System.Drawing.Point(195, 6)
        Me.title_label4.Name = "title_label4"
        Me.title_label4.Size = New System.Drawing.Size(333, 40)
        Me.title_label4.TabIndex = 174
        Me.title_label4.Text = "Slave Channel Settings"
        Me.title_label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'sonar_label4
        '
        Me.sonar_label4.BackColor = System.Drawing.Color.LightGray
        Me.sonar_label4.Font = New System.Drawing.Font("Arial", 9.75!)
        Me.sonar_label4.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.sonar_label4.Image = CType(resources.GetObject("sonar_label4.Image"), System.Drawing.Image)
        Me.sonar_label4.Location = New System.Drawing.Point(6, 128)
        Me.sonar_label4.Name = "sonar_label4"
        Me.sonar_label4.Size = New System.Drawing.Size(576, 139)
        Me.sonar_label4.TabIndex = 169
        Me.sonar_label4.Text = "SONAR CHANNEL"
        Me.sonar_label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.sonar_label4, "Inhbit features are not available when channel is used as sonar trigger channel ")
        Me.sonar_label4.Visible = False
        '
        'PictureBox4
        '
        Me.PictureBox4.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.PictureBox4.Image = CType(resources.GetObject("PictureBox4.Image"), System.Drawing.Image)
        Me.PictureBox4.Location = New System.Drawing.Point(440, 289)
        Me.PictureBox4.Name = "PictureBox4"
        Me.PictureBox4.Size = New System.Drawing.Size(134, 134)
        Me.PictureBox4.TabIndex = 168
        Me.PictureBox4.TabStop = False
        '
        'drop_shot4
        '
        Me.drop_shot4.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.drop_shot4.ForeColor = System.Drawing.Color.Black
        Me.drop_shot4.Location = New System.Drawing.Point(152, 308)
        Me.drop_shot4.Name = "drop_shot4"
        Me.drop_shot4.Size = New System.Drawing.Size(44, 29)
        Me.drop_shot4.TabIndex = 163
        Me.drop_shot4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.drop_shot4, "Sets the external trigger count for this channel  default is 1 Every trigger ")
        Me.drop_shot4.Visible = False
        '
        'Fixed_fireOn4
        '
        Me.Fixed_fireOn4.AutoSize = True
        Me.Fixed_fireOn4.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Fixed_fireOn4.ForeColor = System.Drawing.Color.Black
        Me.Fixed_fireOn4.Location = New System.Drawing.Point(466, 149)
        Me.Fixed_fireOn4.Name = "Fixed_fireOn4"
        Me.Fixed_fireOn4.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Fixed_fireOn4.Size = New System.Drawing.Size(92, 20)
        Me.Fixed_fireOn4.TabIndex = 106
        Me.Fixed_fireOn4.Text = "Fixed Fire"
        Me.Fixed_fireOn4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.Fixed_fireOn4, "Selects fixed fire at a rate and count as set above , normally used with channels " & _
        "that have Inhibit on ")
        Me.Fixed_fireOn4.UseVisualStyleBackColor = True
        '
        'ms_fixed4
        '
        Me.ms_fixed4.Location = New System.Drawing.Point(562, 54)
        Me.ms_fixed4.Name = "ms_fixed4"
        Me.ms_fixed4.Size = New System.Drawing.Size(34, 19)
        Me.ms_fixed4.TabIndex = 158
        Me.ms_fixed4.Text = "mS"
        '
        'Toggle_On4
        '
        Me.Toggle_On4.AutoSize = True
        Me.Toggle_On4.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Toggle_On4.ForeColor = System.Drawing.Color.Black
        Me.Toggle_On4.Location = New System.Drawing.Point(466, 220)
        Me.Toggle_On4.Name = "Toggle_On4"
        Me.Toggle_On4.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Toggle_On4.Size = New System.Drawing.Size(99, 20)
        Me.Toggle_On4.TabIndex = 109
        Me.Toggle_On4.Text = "Toggle Fire"
        Me.Toggle_On4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.Toggle_On4, "Selects toggle fire where print delay and fire o/p channels are toggle fired ")
        Me.Toggle_On4.UseVisualStyleBackColor = True
        '
        'count_label4
        '
        Me.count_label4.Location = New System.Drawing.Point(508, 100)
        Me.count_label4.Name = "count_label4"
        Me.count_label4.Size = New System.Drawing.Size(88, 19)
        Me.count_label4.TabIndex = 153
        Me.count_label4.Text = "Fixed Count"
        '
        'Fixed_Count4
        '
        Me.Fixed_Count4.BackColor = System.Drawing.SystemColors.InfoText
        Me.Fixed_Count4.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Fixed_Count4.ForeColor = System.Drawing.Color.Lime
        Me.Fixed_Count4.Location = New System.Drawing.Point(466, 96)
        Me.Fixed_Count4.Name = "Fixed_Count4"
        Me.Fixed_Count4.Size = New System.Drawing.Size(36, 29)
        Me.Fixed_Count4.TabIndex = 102
        Me.Fixed_Count4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Fixed_rate4
        '
        Me.Fixed_rate4.BackColor = System.Drawing.SystemColors.InfoText
        Me.Fixed_rate4.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Fixed_rate4.ForeColor = System.Drawing.Color.Lime
        Me.Fixed_rate4.Location = New System.Drawing.Point(498, 50)
        Me.Fixed_rate4.Name = "Fixed_rate4"
        Me.Fixed_rate4.Size = New System.Drawing.Size(58, 29)
        Me.Fixed_rate4.TabIndex = 99
        Me.Fixed_rate4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'fixed_label4
        '
        Me.fixed_label4.Location = New System.Drawing.Point(437, 50)
        Me.fixed_label4.Name = "fixed_label4"
        Me.fixed_label4.Size = New System.Drawing.Size(55, 42)
        Me.fixed_label4.TabIndex = 150
        Me.fixed_label4.Text = "Fixed Rate"
        Me.fixed_label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label59
        '
        Me.Label59.Location = New System.Drawing.Point(385, 96)
        Me.Label59.Name = "Label59"
        Me.Label59.Size = New System.Drawing.Size(34, 19)
        Me.Label59.TabIndex = 140
        Me.Label59.Text = "mS"
        '
        'mslabel4
        '
        Me.mslabel4.Location = New System.Drawing.Point(170, 51)
        Me.mslabel4.Name = "mslabel4"
        Me.mslabel4.Size = New System.Drawing.Size(56, 19)
        Me.mslabel4.TabIndex = 139
        Me.mslabel4.Text = "mS"
        '
        'Last_button4
        '
        Me.Last_button4.Location = New System.Drawing.Point(26, 408)
        Me.Last_button4.Name = "Last_button4"
        Me.Last_button4.Size = New System.Drawing.Size(91, 31)
        Me.Last_button4.TabIndex = 138
        Me.Last_button4.Text = "<  Last Ch"
        Me.ToolTip1.SetToolTip(Me.Last_button4, "Moves settings panel display back to previous channel ")
        Me.Last_button4.UseVisualStyleBackColor = True
        '
        'Next_Button4
        '
        Me.Next_Button4.Location = New System.Drawing.Point(130, 408)
        Me.Next_Button4.Name = "Next_Button4"
        Me.Next_Button4.Size = New System.Drawing.Size(91, 31)
        Me.Next_Button4.TabIndex = 137
        Me.Next_Button4.Text = "Next Ch >"
        Me.ToolTip1.SetToolTip(Me.Next_Button4, "Moves settings panel to next channel ")
        Me.Next_Button4.UseVisualStyleBackColor = True
        '
        'Send_button4
        '
        Me.Send_button4.Font = New System.Drawing.Font("Arial Black", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Send_button4.ForeColor = System.Drawing.Color.Red
        Me.Send_button4.Location = New System.Drawing.Point(247, 408)
        Me.Send_button4.Name = "Send_button4"
        Me.Send_button4.Size = New System.Drawing.Size(75, 31)
        Me.Send_button4.TabIndex = 117
        Me.Send_button4.Text = "Send"
        Me.ToolTip1.SetToolTip(Me.Send_button4, "Sends this channels curent setting to the interface unit")
        Me.Send_button4.UseVisualStyleBackColor = True
        Me.Send_button4.Visible = False
        '
        'Close_button4
        '
        Me.Close_button4.Location = New System.Drawing.Point(344, 408)
        Me.Close_button4.Name = "Close_button4"
        Me.Close_button4.Size = New System.Drawing.Size(75, 31)
        Me.Close_button4.TabIndex = 135
        Me.Close_button4.Text = "Close"
        Me.ToolTip1.SetToolTip(Me.Close_button4, "Closes the form with a warning if settings have changed")
        Me.Close_button4.UseVisualStyleBackColor = True
        '
        'Every_labelB4
        '
        Me.Every_labelB4.Location = New System.Drawing.Point(74, 368)
        Me.Every_labelB4.Name = "Every_labelB4"
        Me.Every_labelB4.Size = New System.Drawing.Size(57, 19)
        Me.Every_labelB4.TabIndex = 133
        Me.Every_labelB4.Text = "Triggers"
        Me.Every_labelB4.Visible = False
        '
        'Every_Count4
        '
        Me.Every_Count4.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Every_Count4.ForeColor = System.Drawing.Color.Black
        Me.Every_Count4.Location = New System.Drawing.Point(77, 341)
        Me.Every_Count4.Name = "Every_Count4"
        Me.Every_Count4.Size = New System.Drawing.Size(44, 29)
        Me.Every_Count4.TabIndex = 132
        Me.Every_Count4.Text = "1"
        Me.Every_Count4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.Every_Count4, "Sets the external trigger count for this channel  default is 1 Every trigger ")
        '
        'Every_labelA4
        '
        Me.Every_labelA4.Location = New System.Drawing.Point(28, 344)
        Me.Every_labelA4.Name = "Every_labelA4"
        Me.Every_labelA4.Size = New System.Drawing.Size(43, 19)
        Me.Every_labelA4.TabIndex = 131
        Me.Every_labelA4.Text = "Every"
        Me.Every_labelA4.Visible = False
        '
        'Ch_Run_On4
        '
        Me.Ch_Run_On4.AutoSize = True
        Me.Ch_Run_On4.ForeColor = System.Drawing.Color.Black
        Me.Ch_Run_On4.Location = New System.Drawing.Point(290, 341)
        Me.Ch_Run_On4.Name = "Ch_Run_On4"
        Me.Ch_Run_On4.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Ch_Run_On4.Size = New System.Drawing.Size(131, 20)
        Me.Ch_Run_On4.TabIndex = 116
        Me.Ch_Run_On4.Text = "Channel Run On"
        Me.Ch_Run_On4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.Ch_Run_On4, "Sets Channel to run mode default is on ")
        Me.Ch_Run_On4.UseVisualStyleBackColor = True
        '
        'Stdby_On4
        '
        Me.Stdby_On4.AutoSize = True
        Me.Stdby_On4.ForeColor = System.Drawing.Color.Black
        Me.Stdby_On4.Location = New System.Drawing.Point(320, 315)
        Me.Stdby_On4.Name = "Stdby_On4"
        Me.Stdby_On4.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Stdby_On4.Size = New System.Drawing.Size(101, 20)
        Me.Stdby_On4.TabIndex = 114
        Me.Stdby_On4.Text = "Standby On"
        Me.Stdby_On4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.Stdby_On4, "Sets Standby mode on for this channel  ( plus 1000 mSec to normal rate) ")
        Me.Stdby_On4.UseVisualStyleBackColor = True
        '
        'HV_On4
        '
        Me.HV_On4.AutoSize = True
        Me.HV_On4.ForeColor = System.Drawing.Color.Black
        Me.HV_On4.Location = New System.Drawing.Point(315, 289)
        Me.HV_On4.Name = "HV_On4"
        Me.HV_On4.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.HV_On4.Size = New System.Drawing.Size(106, 20)
        Me.HV_On4.TabIndex = 112
        Me.HV_On4.Text = "High Volt On"
        Me.HV_On4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.HV_On4, "Turns on the HV relay to allow pulse outputs to be driven from the supply voltag" & _
        "e rather than the normal 5V level  (resets to  normal 5v at power up )")
        Me.HV_On4.UseVisualStyleBackColor = True
        '
        'Drop_shot_On4
        '
        Me.Drop_shot_On4.AutoSize = True
        Me.Drop_shot_On4.ForeColor = System.Drawing.Color.Black
        Me.Drop_shot_On4.Location = New System.Drawing.Point(152, 341)
        Me.Drop_shot_On4.Name = "Drop_shot_On4"
        Me.Drop_shot_On4.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Drop_shot_On4.Size = New System.Drawing.Size(119, 20)
        Me.Drop_shot_On4.TabIndex = 115
        Me.Drop_shot_On4.Text = "Test Drop Shot"
        Me.Drop_shot_On4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Drop_shot_On4.UseVisualStyleBackColor = True
        '
        'Inhibit_On4
        '
        Me.Inhibit_On4.AutoSize = True
        Me.Inhibit_On4.ForeColor = System.Drawing.Color.Black
        Me.Inhibit_On4.Location = New System.Drawing.Point(182, 289)
        Me.Inhibit_On4.Name = "Inhibit_On4"
        Me.Inhibit_On4.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Inhibit_On4.Size = New System.Drawing.Size(89, 20)
        Me.Inhibit_On4.TabIndex = 111
        Me.Inhibit_On4.Text = "Inhibit On"
        Me.Inhibit_On4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.Inhibit_On4, "Sets Inhibit on for this Channel ")
        Me.Inhibit_On4.UseVisualStyleBackColor = True
        '
        'External_On4
        '
        Me.External_On4.AutoSize = True
        Me.External_On4.ForeColor = System.Drawing.Color.Black
        Me.External_On4.Location = New System.Drawing.Point(34, 315)
        Me.External_On4.Name = "External_On4"
        Me.External_On4.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.External_On4.Size = New System.Drawing.Size(102, 20)
        Me.External_On4.TabIndex = 113
        Me.External_On4.Text = "External On"
        Me.External_On4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.External_On4, "Sets External mode for this Channel")
        Me.External_On4.UseVisualStyleBackColor = True
        '
        'Print_delayOn4
        '
        Me.Print_delayOn4.AutoSize = True
        Me.Print_delayOn4.ForeColor = System.Drawing.Color.Black
        Me.Print_delayOn4.Location = New System.Drawing.Point(17, 289)
        Me.Print_delayOn4.Name = "Print_delayOn4"
        Me.Print_delayOn4.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Print_delayOn4.Size = New System.Drawing.Size(119, 20)
        Me.Print_delayOn4.TabIndex = 110
        Me.Print_delayOn4.Text = "Print Delay On"
        Me.Print_delayOn4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.Print_delayOn4, "Sets Print delay on for this Channel ")
        Me.Print_delayOn4.UseVisualStyleBackColor = True
        '
        'Label65
        '
        Me.Label65.Location = New System.Drawing.Point(165, 239)
        Me.Label65.Name = "Label65"
        Me.Label65.Size = New System.Drawing.Size(34, 19)
        Me.Label65.TabIndex = 119
        Me.Label65.Text = "mS"
        '
        'Pull_rate4
        '
        Me.Pull_rate4.BackColor = System.Drawing.SystemColors.InfoText
        Me.Pull_rate4.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Pull_rate4.ForeColor = System.Drawing.Color.Lime
        Me.Pull_rate4.Location = New System.Drawing.Point(108, 234)
        Me.Pull_rate4.Name = "Pull_rate4"
        Me.Pull_rate4.Size = New System.Drawing.Size(56, 29)
        Me.Pull_rate4.TabIndex = 108
        Me.Pull_rate4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.Pull_rate4, "With Late Finish selected , the Time in mSec after start of INHIBIT that a fire c" & _
        "an occue inside the blocking perio")
        '
        'Label66
        '
        Me.Label66.ForeColor = System.Drawing.Color.Red
        Me.Label66.Location = New System.Drawing.Point(14, 242)
        Me.Label66.Name = "Label66"
        Me.Label66.Size = New System.Drawing.Size(98, 19)
        Me.Label66.TabIndex = 117
        Me.Label66.Text = "Late Pull mS"
        '
        'Label67
        '
        Me.Label67.Location = New System.Drawing.Point(358, 203)
        Me.Label67.Name = "Label67"
        Me.Label67.Size = New System.Drawing.Size(34, 19)
        Me.Label67.TabIndex = 116
        Me.Label67.Text = "mS"
        '
        'EarlyStart4
        '
        Me.EarlyStart4.BackColor = System.Drawing.SystemColors.InfoText
        Me.EarlyStart4.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EarlyStart4.ForeColor = System.Drawing.Color.Lime
        Me.EarlyStart4.Location = New System.Drawing.Point(299, 200)
        Me.EarlyStart4.Name = "EarlyStart4"
        Me.EarlyStart4.Size = New System.Drawing.Size(56, 29)
        Me.EarlyStart4.TabIndex = 107
        Me.EarlyStart4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.EarlyStart4, "The Time of the first fire for this channel afte the start of Inhbit period")
        '
        'Label68
        '
        Me.Label68.ForeColor = System.Drawing.Color.Red
        Me.Label68.Location = New System.Drawing.Point(216, 203)
        Me.Label68.Name = "Label68"
        Me.Label68.Size = New System.Drawing.Size(77, 19)
        Me.Label68.TabIndex = 114
        Me.Label68.Text = "Early Start"
        '
        'Label69
        '
        Me.Label69.Location = New System.Drawing.Point(165, 208)
        Me.Label69.Name = "Label69"
        Me.Label69.Size = New System.Drawing.Size(34, 19)
        Me.Label69.TabIndex = 113
        Me.Label69.Text = "mS"
        '
        'Inhibit_period4
        '
        Me.Inhibit_period4.BackColor = System.Drawing.SystemColors.InfoText
        Me.Inhibit_period4.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Inhibit_period4.ForeColor = System.Drawing.Color.Lime
        Me.Inhibit_period4.Location = New System.Drawing.Point(108, 200)
        Me.Inhibit_period4.Name = "Inhibit_period4"
        Me.Inhibit_period4.Size = New System.Drawing.Size(56, 29)
        Me.Inhibit_period4.TabIndex = 199
        Me.Inhibit_period4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.Inhibit_period4, "Inhibit Period set on Master channel  can not be changed here ")
        '
        'Label70
        '
        Me.Label70.ForeColor = System.Drawing.Color.Red
        Me.Label70.Location = New System.Drawing.Point(10, 203)
        Me.Label70.Name = "Label70"
        Me.Label70.Size = New System.Drawing.Size(98, 19)
        Me.Label70.TabIndex = 111
        Me.Label70.Text = "Inhibit Period"
        '
        'Early_Start_on4
        '
        Me.Early_Start_on4.AutoSize = True
        Me.Early_Start_on4.ForeColor = System.Drawing.Color.Red
        Me.Early_Start_on4.Location = New System.Drawing.Point(299, 149)
        Me.Early_Start_on4.Name = "Early_Start_on4"
        Me.Early_Start_on4.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Early_Start_on4.Size = New System.Drawing.Size(115, 20)
        Me.Early_Start_on4.TabIndex = 105
        Me.Early_Start_on4.Text = "Early Start On"
        Me.Early_Start_on4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Early_Start_on4.UseVisualStyleBackColor = True
        '
        'Late_Finish4
        '
        Me.Late_Finish4.AutoSize = True
        Me.Late_Finish4.ForeColor = System.Drawing.Color.Red
        Me.Late_Finish4.Location = New System.Drawing.Point(152, 149)
        Me.Late_Finish4.Name = "Late_Finish4"
        Me.Late_Finish4.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Late_Finish4.Size = New System.Drawing.Size(119, 20)
        Me.Late_Finish4.TabIndex = 104
        Me.Late_Finish4.Text = "Late Finish On"
        Me.Late_Finish4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Late_Finish4.UseVisualStyleBackColor = True
        '
        'Strict_IHbt4
        '
        Me.Strict_IHbt4.AutoSize = True
        Me.Strict_IHbt4.ForeColor = System.Drawing.Color.Red
        Me.Strict_IHbt4.Location = New System.Drawing.Point(17, 149)
        Me.Strict_IHbt4.Name = "Strict_IHbt4"
        Me.Strict_IHbt4.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Strict_IHbt4.Size = New System.Drawing.Size(126, 20)
        Me.Strict_IHbt4.TabIndex = 103
        Me.Strict_IHbt4.Text = "Strict Inhibit On"
        Me.Strict_IHbt4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Strict_IHbt4.UseVisualStyleBackColor = True
        '
        'Label71
        '
        Me.Label71.Location = New System.Drawing.Point(244, 96)
        Me.Label71.Name = "Label71"
        Me.Label71.Size = New System.Drawing.Size(86, 19)
        Me.Label71.TabIndex = 107
        Me.Label71.Text = "Pulse Width"
        '
        'Label72
        '
        Me.Label72.Location = New System.Drawing.Point(14, 96)
        Me.Label72.Name = "Label72"
        Me.Label72.Size = New System.Drawing.Size(78, 19)
        Me.Label72.TabIndex = 106
        Me.Label72.Text = "Standby  "
        '
        'Label73
        '
        Me.Label73.Location = New System.Drawing.Point(245, 54)
        Me.Label73.Name = "Label73"
        Me.Label73.Size = New System.Drawing.Size(78, 19)
        Me.Label73.TabIndex = 105
        Me.Label73.Text = "Print Delay"
        '
        'range4
        '
        Me.range4.Location = New System.Drawing.Point(14, 50)
        Me.range4.Name = "range4"
        Me.range4.Size = New System.Drawing.Size(84, 19)
        Me.range4.TabIndex = 104
        Me.range4.Text = "Fire Rate"
        '
        'Label75
        '
        Me.Label75.Location = New System.Drawing.Point(390, 51)
        Me.Label75.Name = "Label75"
        Me.Label75.Size = New System.Drawing.Size(34, 19)
        Me.Label75.TabIndex = 103
        Me.Label75.Text = "mS"
        '
        'Pulse_wdith4
        '
        Me.Pulse_wdith4.BackColor = System.Drawing.SystemColors.InfoText
        Me.Pulse_wdith4.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Pulse_wdith4.ForeColor = System.Drawing.Color.Lime
        Me.Pulse_wdith4.Location = New System.Drawing.Point(344, 96)
        Me.Pulse_wdith4.Name = "Pulse_wdith4"
        Me.Pulse_wdith4.Size = New System.Drawing.Size(36, 29)
        Me.Pulse_wdith4.TabIndex = 101
        Me.Pulse_wdith4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'standby4
        '
        Me.standby4.BackColor = System.Drawing.SystemColors.InfoText
        Me.standby4.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.standby4.ForeColor = System.Drawing.Color.Lime
        Me.standby4.Location = New System.Drawing.Point(116, 92)
        Me.standby4.Name = "standby4"
        Me.standby4.Size = New System.Drawing.Size(27, 29)
        Me.standby4.TabIndex = 100
        Me.standby4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Print_delay4
        '
        Me.Print_delay4.BackColor = System.Drawing.SystemColors.InfoText
        Me.Print_delay4.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Print_delay4.ForeColor = System.Drawing.Color.Lime
        Me.Print_delay4.Location = New System.Drawing.Point(344, 51)
        Me.Print_delay4.Name = "Print_delay4"
        Me.Print_delay4.Size = New System.Drawing.Size(45, 29)
        Me.Print_delay4.TabIndex = 98
        Me.Print_delay4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'time_base4
        '
        Me.time_base4.BackColor = System.Drawing.SystemColors.InfoText
        Me.time_base4.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.time_base4.ForeColor = System.Drawing.Color.Lime
        Me.time_base4.Location = New System.Drawing.Point(100, 46)
        Me.time_base4.Name = "time_base4"
        Me.time_base4.Size = New System.Drawing.Size(58, 29)
        Me.time_base4.TabIndex = 97
        Me.time_base4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label76
        '
        Me.Label76.Location = New System.Drawing.Point(170, 96)
        Me.Label76.Name = "Label76"
        Me.Label76.Size = New System.Drawing.Size(50, 19)
        Me.Label76.TabIndex = 101
        Me.Label76.Text = "+ Secs"
        '
        'Unit_ident4
        '
        Me.Unit_ident4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Unit_ident4.Location = New System.Drawing.Point(6, 6)
        Me.Unit_ident4.Name = "Unit_ident4"
        Me.Unit_ident4.Size = New System.Drawing.Size(164, 26)
        Me.Unit_ident4.TabIndex = 99
        Me.Unit_ident4.Text = "Unit Ident"
        Me.Unit_ident4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ShapeContainer4
        '
        Me.ShapeContainer4.Location = New System.Drawing.Point(3, 3)
        Me.ShapeContainer4.Margin = New System.Windows.Forms.Padding(0)
        Me.ShapeContainer4.Name = "ShapeContainer4"
        Me.ShapeContainer4.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me.LineShape20, Me.LineShape19, Me.LineShape18, Me.LineShape17})
        Me.ShapeContainer4.Size = New System.Drawing.Size(598, 436)
        Me.ShapeContainer4.TabIndex = 141
        Me.ShapeContainer4.TabStop = False
        '
        'LineShape20
        '
        Me.LineShape20.Name = "LineShape20"
        Me.LineShape20.X1 = 22
        Me.LineShape20.X2 = 402
        Me.LineShape20.Y1 = 387
        Me.LineShape20.Y2 = 387
        '
        'LineShape19
        '
        Me.LineShape19.Name = "LineShape19"
        Me.LineShape19.X1 = 22
        Me.LineShape19.X2 = 403
        Me.LineShape19.Y1 = 267
        Me.LineShape19.Y2 = 267
        '
        'LineShape18
        '
        Me.LineShape18.Name = "LineShape18"
        Me.LineShape18.X1 = 22
        Me.LineShape18.X2 = 402
        Me.LineShape18.Y1 = 179
        Me.LineShape18.Y2 = 179
        '
        'LineShape17
        '
        Me.LineShape17.Name = "LineShape17"
        Me.LineShape17.X1 = 22
        Me.LineShape17.X2 = 402
        Me.LineShape17.Y1 = 125
        Me.LineShape17.Y2 = 125
        '
        'LineShape5
        '
        Me.LineShape5.BorderStyle = System.Drawing.Drawing2D.DashStyle.Custom
        Me.LineShape5.Name = "LineShape4"
        Me.LineShape5.X1 = 2
        Me.LineShape5.X2 = 414
        Me.LineShape5.Y1 = 384
        Me.LineShape5.Y2 = 384
        '
        'LineShape6
        '
        Me.LineShape6.BorderStyle = System.Drawing.Drawing2D.DashStyle.Custom
        Me.LineShape6.Name = "LineShape3"
        Me.LineShape6.X1 = 3
        Me.LineShape6.X2 = 415
        Me.LineShape6.Y1 = 256
        Me.LineShape6.Y2 = 256
        '
        'LineShape7
        '
        Me.LineShape7.BorderStyle = System.Drawing.Drawing2D.DashStyle.Custom
        Me.LineShape7.Name = "LineShape2"
        Me.LineShape7.X1 = 4
        Me.LineShape7.X2 = 416
        Me.LineShape7.Y1 = 169
        Me.LineShape7.Y2 = 169
        '
        'LineShape8
        '
        Me.LineShape8.BorderStyle = System.Drawing.Drawing2D.DashStyle.Custom
        Me.LineShape8.Name = "LineShape1"
        Me.LineShape8.X1 = 1
        Me.LineShape8.X2 = 413
        Me.LineShape8.Y1 = 124
        Me.LineShape8.Y2 = 124
        '
        'form_status
        '
        Me.form_status.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.form_status.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.form_status.Location = New System.Drawing.Point(10, 477)
        Me.form_status.Name = "form_status"
        Me.form_status.Size = New System.Drawing.Size(591, 24)
        Me.form_status.TabIndex = 99
        Me.form_status.Text = " "
        Me.form_status.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Setup_Form
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(606, 502)
        Me.Controls.Add(Me.form_status)
        Me.Controls.Add(Me.range56)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Name = "Setup_Form"
        Me.Text = "Channel SetUp "
        Me.range56.ResumeLayout(False)
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage3.PerformLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage4.ResumeLayout(False)
        Me.TabPage4.PerformLayout()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage5.ResumeLayout(False)
        Me.TabPage5.PerformLayout()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
