<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Master_form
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Master_form))
        Me.send_master = New System.Windows.Forms.Button()
        Me.cancel_button = New System.Windows.Forms.Button()
        Me.filterpanel = New System.Windows.Forms.Panel()
        Me.ext_count_master = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Edge_Falling1 = New System.Windows.Forms.CheckBox()
        Me.Edge_Falling0 = New System.Windows.Forms.CheckBox()
        Me.vessel_speed_text = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Time_interval_expected = New System.Windows.Forms.TextBox()
        Me.spare_time_text = New System.Windows.Forms.TextBox()
        Me.spi_combo = New System.Windows.Forms.ComboBox()
        Me.Filter_Combo = New System.Windows.Forms.ComboBox()
        Me.master_value = New System.Windows.Forms.TextBox()
        Me.inhibit_value_text = New System.Windows.Forms.TextBox()
        Me.Block_time_text = New System.Windows.Forms.TextBox()
        Me.Edge_Falling2 = New System.Windows.Forms.CheckBox()
        Me.Edge_Falling3 = New System.Windows.Forms.CheckBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.ms_Label3 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.page_title_label = New System.Windows.Forms.Label()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.filterpanel.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel4.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'send_master
        '
        Me.send_master.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.send_master.Location = New System.Drawing.Point(255, 296)
        Me.send_master.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.send_master.Name = "send_master"
        Me.send_master.Size = New System.Drawing.Size(124, 45)
        Me.send_master.TabIndex = 69
        Me.send_master.Text = "Send Settings"
        Me.ToolTip1.SetToolTip(Me.send_master, "Only visible when changes have been made sends all new settings to the Master Cha" & _
        "nnel ")
        Me.send_master.UseVisualStyleBackColor = True
        Me.send_master.Visible = False
        '
        'cancel_button
        '
        Me.cancel_button.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cancel_button.Location = New System.Drawing.Point(255, 357)
        Me.cancel_button.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.cancel_button.Name = "cancel_button"
        Me.cancel_button.Size = New System.Drawing.Size(124, 39)
        Me.cancel_button.TabIndex = 70
        Me.cancel_button.Text = "Cancel"
        Me.ToolTip1.SetToolTip(Me.cancel_button, "Cancel changes close MASTER form")
        Me.cancel_button.UseVisualStyleBackColor = True
        '
        'filterpanel
        '
        Me.filterpanel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.filterpanel.Controls.Add(Me.ext_count_master)
        Me.filterpanel.Controls.Add(Me.Label5)
        Me.filterpanel.Controls.Add(Me.Label4)
        Me.filterpanel.Controls.Add(Me.Label2)
        Me.filterpanel.Controls.Add(Me.Edge_Falling1)
        Me.filterpanel.Controls.Add(Me.Edge_Falling0)
        Me.filterpanel.Location = New System.Drawing.Point(401, 2)
        Me.filterpanel.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.filterpanel.Name = "filterpanel"
        Me.filterpanel.Size = New System.Drawing.Size(224, 218)
        Me.filterpanel.TabIndex = 51
        '
        'ext_count_master
        '
        Me.ext_count_master.BackColor = System.Drawing.Color.Black
        Me.ext_count_master.Font = New System.Drawing.Font("Arial", 18.0!)
        Me.ext_count_master.ForeColor = System.Drawing.Color.LimeGreen
        Me.ext_count_master.Location = New System.Drawing.Point(122, 141)
        Me.ext_count_master.Name = "ext_count_master"
        Me.ext_count_master.Size = New System.Drawing.Size(43, 35)
        Me.ext_count_master.TabIndex = 64
        Me.ext_count_master.Text = "1"
        Me.ext_count_master.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.ext_count_master, "Numer of external triggers to accept  1=every trigger , 2 selects every second and" & _
        " so on ")
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(58, 181)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(93, 20)
        Me.Label5.TabIndex = 54
        Me.Label5.Text = "Ext Trigger's"
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(58, 156)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(53, 20)
        Me.Label4.TabIndex = 53
        Me.Label4.Text = "Every"
        '
        'Label2
        '
        Me.Label2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label2.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(14, 11)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(190, 35)
        Me.Label2.TabIndex = 52
        Me.Label2.Text = "Ext Trigger Settings"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Edge_Falling1
        '
        Me.Edge_Falling1.AutoSize = True
        Me.Edge_Falling1.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Edge_Falling1.Location = New System.Drawing.Point(28, 100)
        Me.Edge_Falling1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Edge_Falling1.Name = "Edge_Falling1"
        Me.Edge_Falling1.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Edge_Falling1.Size = New System.Drawing.Size(137, 22)
        Me.Edge_Falling1.TabIndex = 63
        Me.Edge_Falling1.Text = "On Rising Edge"
        Me.ToolTip1.SetToolTip(Me.Edge_Falling1, "Select falling or rising edge detection for external tirgger")
        Me.Edge_Falling1.UseVisualStyleBackColor = True
        '
        'Edge_Falling0
        '
        Me.Edge_Falling0.AutoSize = True
        Me.Edge_Falling0.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Edge_Falling0.Location = New System.Drawing.Point(28, 63)
        Me.Edge_Falling0.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Edge_Falling0.Name = "Edge_Falling0"
        Me.Edge_Falling0.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Edge_Falling0.Size = New System.Drawing.Size(139, 22)
        Me.Edge_Falling0.TabIndex = 62
        Me.Edge_Falling0.Text = "On Falling Edge"
        Me.ToolTip1.SetToolTip(Me.Edge_Falling0, "Select falling or rising edge detection for external tirgger")
        Me.Edge_Falling0.UseVisualStyleBackColor = True
        '
        'vessel_speed_text
        '
        Me.vessel_speed_text.BackColor = System.Drawing.SystemColors.InfoText
        Me.vessel_speed_text.Font = New System.Drawing.Font("Arial", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.vessel_speed_text.ForeColor = System.Drawing.Color.LimeGreen
        Me.vessel_speed_text.Location = New System.Drawing.Point(279, 228)
        Me.vessel_speed_text.Name = "vessel_speed_text"
        Me.vessel_speed_text.Size = New System.Drawing.Size(74, 35)
        Me.vessel_speed_text.TabIndex = 65
        Me.vessel_speed_text.Text = "0.00"
        Me.vessel_speed_text.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.vessel_speed_text, "When Shooting shows Calucalted Speed from external event timing or when not shoot" & _
        "ing , can be USER set here prior to start of next line . ")
        '
        'Label7
        '
        Me.Label7.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(237, 200)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(158, 20)
        Me.Label7.TabIndex = 99
        Me.Label7.Text = "Vessel Speed (knots)"
        '
        'Time_interval_expected
        '
        Me.Time_interval_expected.BackColor = System.Drawing.Color.Black
        Me.Time_interval_expected.Font = New System.Drawing.Font("Arial", 18.0!)
        Me.Time_interval_expected.ForeColor = System.Drawing.Color.Yellow
        Me.Time_interval_expected.Location = New System.Drawing.Point(48, 91)
        Me.Time_interval_expected.Name = "Time_interval_expected"
        Me.Time_interval_expected.Size = New System.Drawing.Size(104, 35)
        Me.Time_interval_expected.TabIndex = 102
        Me.Time_interval_expected.Text = "0000"
        Me.Time_interval_expected.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.Time_interval_expected, "Calculated estimated time between external events ")
        '
        'spare_time_text
        '
        Me.spare_time_text.BackColor = System.Drawing.Color.Black
        Me.spare_time_text.Font = New System.Drawing.Font("Arial", 18.0!)
        Me.spare_time_text.ForeColor = System.Drawing.Color.Yellow
        Me.spare_time_text.Location = New System.Drawing.Point(48, 166)
        Me.spare_time_text.Name = "spare_time_text"
        Me.spare_time_text.Size = New System.Drawing.Size(104, 35)
        Me.spare_time_text.TabIndex = 112
        Me.spare_time_text.Text = "0000"
        Me.spare_time_text.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.spare_time_text, "Calcualted total spare time between external shots with both block time and Inhib" & _
        "it time taken into account , speed and SPI dependant ")
        '
        'spi_combo
        '
        Me.spi_combo.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.spi_combo.FormattingEnabled = True
        Me.spi_combo.Location = New System.Drawing.Point(29, 81)
        Me.spi_combo.Name = "spi_combo"
        Me.spi_combo.Size = New System.Drawing.Size(132, 26)
        Me.spi_combo.TabIndex = 67
        Me.ToolTip1.SetToolTip(Me.spi_combo, "The Shot Point Interval of the digital survey ")
        '
        'Filter_Combo
        '
        Me.Filter_Combo.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Filter_Combo.FormattingEnabled = True
        Me.Filter_Combo.Location = New System.Drawing.Point(29, 145)
        Me.Filter_Combo.Name = "Filter_Combo"
        Me.Filter_Combo.Size = New System.Drawing.Size(132, 26)
        Me.Filter_Combo.TabIndex = 68
        Me.ToolTip1.SetToolTip(Me.Filter_Combo, "Number of external triggers over which the extrnal timing and spare time is calcu" & _
        "lated , a means of filtering the timing calculations for rapid speed changes ")
        '
        'master_value
        '
        Me.master_value.BackColor = System.Drawing.Color.Black
        Me.master_value.Font = New System.Drawing.Font("Arial", 18.0!)
        Me.master_value.ForeColor = System.Drawing.Color.LimeGreen
        Me.master_value.Location = New System.Drawing.Point(105, 100)
        Me.master_value.Name = "master_value"
        Me.master_value.Size = New System.Drawing.Size(74, 35)
        Me.master_value.TabIndex = 58
        Me.master_value.Text = "0000"
        Me.master_value.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.master_value, "The time to Start of Data from Gun fire")
        '
        'inhibit_value_text
        '
        Me.inhibit_value_text.BackColor = System.Drawing.Color.Black
        Me.inhibit_value_text.Font = New System.Drawing.Font("Arial", 18.0!)
        Me.inhibit_value_text.ForeColor = System.Drawing.Color.LimeGreen
        Me.inhibit_value_text.Location = New System.Drawing.Point(105, 53)
        Me.inhibit_value_text.Name = "inhibit_value_text"
        Me.inhibit_value_text.Size = New System.Drawing.Size(74, 35)
        Me.inhibit_value_text.TabIndex = 57
        Me.inhibit_value_text.Text = "0000"
        Me.inhibit_value_text.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.inhibit_value_text, "The total time of inhibiting of all slave channels that have inhibit switched on ")
        '
        'Block_time_text
        '
        Me.Block_time_text.BackColor = System.Drawing.SystemColors.InfoText
        Me.Block_time_text.Font = New System.Drawing.Font("Arial", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Block_time_text.ForeColor = System.Drawing.Color.LimeGreen
        Me.Block_time_text.Location = New System.Drawing.Point(105, 146)
        Me.Block_time_text.Name = "Block_time_text"
        Me.Block_time_text.Size = New System.Drawing.Size(74, 35)
        Me.Block_time_text.TabIndex = 59
        Me.Block_time_text.Text = "150"
        Me.Block_time_text.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.Block_time_text, "The block time is the period before the next expected trigger during which time no" & _
        " fires will be issued")
        '
        'Edge_Falling2
        '
        Me.Edge_Falling2.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Edge_Falling2.Location = New System.Drawing.Point(226, 110)
        Me.Edge_Falling2.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Edge_Falling2.Name = "Edge_Falling2"
        Me.Edge_Falling2.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Edge_Falling2.Size = New System.Drawing.Size(146, 25)
        Me.Edge_Falling2.TabIndex = 61
        Me.Edge_Falling2.Text = "Use SOD Time"
        Me.ToolTip1.SetToolTip(Me.Edge_Falling2, "Use the SOD time or not depends on source of External trigger if from gun control" & _
        "ler or not ")
        Me.Edge_Falling2.UseVisualStyleBackColor = True
        '
        'Edge_Falling3
        '
        Me.Edge_Falling3.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Edge_Falling3.Location = New System.Drawing.Point(226, 56)
        Me.Edge_Falling3.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Edge_Falling3.Name = "Edge_Falling3"
        Me.Edge_Falling3.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Edge_Falling3.Size = New System.Drawing.Size(140, 36)
        Me.Edge_Falling3.TabIndex = 60
        Me.Edge_Falling3.Text = "Sync On Ihibit"
        Me.ToolTip1.SetToolTip(Me.Edge_Falling3, "Select to Synchronise each channel that is Inhibited to the external event of INH" & _
        "IBIT START or not")
        Me.Edge_Falling3.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.spare_time_text)
        Me.Panel1.Controls.Add(Me.Label11)
        Me.Panel1.Controls.Add(Me.Time_interval_expected)
        Me.Panel1.Controls.Add(Me.Label8)
        Me.Panel1.Controls.Add(Me.Label13)
        Me.Panel1.Location = New System.Drawing.Point(416, 240)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(209, 206)
        Me.Panel1.TabIndex = 118
        '
        'Label11
        '
        Me.Label11.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(3, 139)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(201, 20)
        Me.Label11.TabIndex = 109
        Me.Label11.Text = "Calculated Spare Time  (mS)"
        '
        'Label8
        '
        Me.Label8.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(3, 58)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(201, 20)
        Me.Label8.TabIndex = 101
        Me.Label8.Text = "Estimated Trigger Time (mS)"
        '
        'Label13
        '
        Me.Label13.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label13.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(14, 11)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(158, 35)
        Me.Label13.TabIndex = 52
        Me.Label13.Text = "Calculated times "
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel2
        '
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Controls.Add(Me.Filter_Combo)
        Me.Panel2.Controls.Add(Me.Label9)
        Me.Panel2.Controls.Add(Me.spi_combo)
        Me.Panel2.Controls.Add(Me.Label3)
        Me.Panel2.Controls.Add(Me.Label14)
        Me.Panel2.Location = New System.Drawing.Point(16, 240)
        Me.Panel2.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(197, 183)
        Me.Panel2.TabIndex = 119
        '
        'Label9
        '
        Me.Label9.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(45, 122)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(91, 20)
        Me.Label9.TabIndex = 110
        Me.Label9.Text = "Trigger Filter"
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(11, 58)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(172, 20)
        Me.Label3.TabIndex = 102
        Me.Label3.Text = "Shot Time Interval (mts)"
        '
        'Label14
        '
        Me.Label14.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label14.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(14, 11)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(169, 46)
        Me.Label14.TabIndex = 52
        Me.Label14.Text = "Time Calculation settings"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel3
        '
        Me.Panel3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel3.Controls.Add(Me.Edge_Falling3)
        Me.Panel3.Controls.Add(Me.Edge_Falling2)
        Me.Panel3.Controls.Add(Me.Label19)
        Me.Panel3.Controls.Add(Me.Label18)
        Me.Panel3.Controls.Add(Me.Label17)
        Me.Panel3.Controls.Add(Me.Label12)
        Me.Panel3.Controls.Add(Me.Label6)
        Me.Panel3.Controls.Add(Me.Block_time_text)
        Me.Panel3.Controls.Add(Me.inhibit_value_text)
        Me.Panel3.Controls.Add(Me.master_value)
        Me.Panel3.Controls.Add(Me.ms_Label3)
        Me.Panel3.Controls.Add(Me.Label16)
        Me.Panel3.Location = New System.Drawing.Point(12, 2)
        Me.Panel3.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(383, 188)
        Me.Panel3.TabIndex = 120
        '
        'Label19
        '
        Me.Label19.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.Location = New System.Drawing.Point(185, 156)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(44, 20)
        Me.Label19.TabIndex = 121
        Me.Label19.Text = "mS"
        '
        'Label18
        '
        Me.Label18.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.Location = New System.Drawing.Point(9, 156)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(98, 20)
        Me.Label18.TabIndex = 117
        Me.Label18.Text = "BLOCK Time"
        '
        'Label17
        '
        Me.Label17.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.Location = New System.Drawing.Point(185, 110)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(44, 20)
        Me.Label17.TabIndex = 116
        Me.Label17.Text = "mS"
        '
        'Label12
        '
        Me.Label12.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(9, 102)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(90, 20)
        Me.Label12.TabIndex = 115
        Me.Label12.Text = "SOD Time"
        '
        'Label6
        '
        Me.Label6.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(9, 64)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(90, 20)
        Me.Label6.TabIndex = 114
        Me.Label6.Text = "Inhibit Time"
        '
        'ms_Label3
        '
        Me.ms_Label3.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ms_Label3.Location = New System.Drawing.Point(185, 64)
        Me.ms_Label3.Name = "ms_Label3"
        Me.ms_Label3.Size = New System.Drawing.Size(44, 20)
        Me.ms_Label3.TabIndex = 55
        Me.ms_Label3.Text = "mS"
        '
        'Label16
        '
        Me.Label16.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label16.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.Location = New System.Drawing.Point(12, 15)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(300, 35)
        Me.Label16.TabIndex = 52
        Me.Label16.Text = "Time and Synchronisation settings"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.SystemColors.Control
        Me.Label10.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label10.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(219, 266)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(195, 20)
        Me.Label10.TabIndex = 125
        Me.Label10.Text = "Enter Speed and press Enter Key "
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel4
        '
        Me.Panel4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel4.Controls.Add(Me.page_title_label)
        Me.Panel4.Controls.Add(Me.PictureBox1)
        Me.Panel4.Location = New System.Drawing.Point(16, 449)
        Me.Panel4.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(605, 109)
        Me.Panel4.TabIndex = 130
        '
        'page_title_label
        '
        Me.page_title_label.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.page_title_label.Font = New System.Drawing.Font("Arial", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.page_title_label.Location = New System.Drawing.Point(9, 11)
        Me.page_title_label.Name = "page_title_label"
        Me.page_title_label.Size = New System.Drawing.Size(333, 78)
        Me.page_title_label.TabIndex = 130
        Me.page_title_label.Text = "Master Channel Settings"
        Me.page_title_label.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'PictureBox1
        '
        Me.PictureBox1.BackgroundImage = CType(resources.GetObject("PictureBox1.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox1.Location = New System.Drawing.Point(415, 11)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(126, 86)
        Me.PictureBox1.TabIndex = 129
        Me.PictureBox1.TabStop = False
        '
        'Master_form
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.ClientSize = New System.Drawing.Size(627, 563)
        Me.Controls.Add(Me.Panel4)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.vessel_speed_text)
        Me.Controls.Add(Me.filterpanel)
        Me.Controls.Add(Me.cancel_button)
        Me.Controls.Add(Me.send_master)
        Me.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Name = "Master_form"
        Me.Text = "The Master and Inhibit Control Channel  Setup "
        Me.filterpanel.ResumeLayout(False)
        Me.filterpanel.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.Panel4.ResumeLayout(False)
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents send_master As System.Windows.Forms.Button
    Friend WithEvents cancel_button As System.Windows.Forms.Button
    Friend WithEvents filterpanel As System.Windows.Forms.Panel
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Edge_Falling1 As System.Windows.Forms.CheckBox
    Friend WithEvents Edge_Falling0 As System.Windows.Forms.CheckBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents ext_count_master As System.Windows.Forms.TextBox
    Friend WithEvents vessel_speed_text As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents spare_time_text As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Time_interval_expected As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Filter_Combo As System.Windows.Forms.ComboBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents spi_combo As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Block_time_text As System.Windows.Forms.TextBox
    Friend WithEvents inhibit_value_text As System.Windows.Forms.TextBox
    Friend WithEvents master_value As System.Windows.Forms.TextBox
    Friend WithEvents ms_Label3 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Edge_Falling3 As System.Windows.Forms.CheckBox
    Friend WithEvents Edge_Falling2 As System.Windows.Forms.CheckBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents page_title_label As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox

End Class
