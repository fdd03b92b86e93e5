Imports System.Runtime.InteropServices
Imports System.IO
Imports System.IO.Ports
Imports System.Threading
Imports Microsoft.Win32
Imports System.Drawing.Printing
Imports System.Diagnostics.PerformanceCounter


Partial Public Class Trig4_form
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Trig4_form))
        Me.Unit_label1 = New System.Windows.Forms.Label()
        Me.go_stopGo1 = New System.Windows.Forms.Button()
        Me.go_stopGo2 = New System.Windows.Forms.Button()
        Me.go_stopGo3 = New System.Windows.Forms.Button()
        Me.go_stopGo4 = New System.Windows.Forms.Button()
        Me.time_value1 = New System.Windows.Forms.Label()
        Me.focus_unit1 = New System.Windows.Forms.Label()
        Me.focus_unit2 = New System.Windows.Forms.Label()
        Me.focus_unit3 = New System.Windows.Forms.Label()
        Me.focus_unit4 = New System.Windows.Forms.Label()
        Me.time_value2 = New System.Windows.Forms.Label()
        Me.time_value3 = New System.Windows.Forms.Label()
        Me.time_value4 = New System.Windows.Forms.Label()
        Me.Unit_label2 = New System.Windows.Forms.Label()
        Me.Unit_label3 = New System.Windows.Forms.Label()
        Me.Unit_label4 = New System.Windows.Forms.Label()
        Me.IntExt_OnOff1 = New System.Windows.Forms.Button()
        Me.IntExt_OnOff2 = New System.Windows.Forms.Button()
        Me.IntExt_OnOff3 = New System.Windows.Forms.Button()
        Me.IntExt_OnOff4 = New System.Windows.Forms.Button()
        Me.ShapeContainer1 = New Microsoft.VisualBasic.PowerPacks.ShapeContainer()
        Me.LineShape1 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.Delay_Value1 = New System.Windows.Forms.Label()
        Me.Delay_Value2 = New System.Windows.Forms.Label()
        Me.Delay_Value3 = New System.Windows.Forms.Label()
        Me.Delay_Value4 = New System.Windows.Forms.Label()
        Me.Delay4_UP = New System.Windows.Forms.Button()
        Me.Delay3_UP = New System.Windows.Forms.Button()
        Me.Delay2_UP = New System.Windows.Forms.Button()
        Me.Delay1_UP = New System.Windows.Forms.Button()
        Me.Delay1_DWN = New System.Windows.Forms.Button()
        Me.Delay2_DWN = New System.Windows.Forms.Button()
        Me.Delay3_DWN = New System.Windows.Forms.Button()
        Me.Delay4_DWN = New System.Windows.Forms.Button()
        Me.Slave_Panel = New System.Windows.Forms.Panel()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Change_channel = New System.Windows.Forms.Button()
        Me.topic_label = New System.Windows.Forms.Label()
        Me.Button12 = New System.Windows.Forms.Button()
        Me.Button11 = New System.Windows.Forms.Button()
        Me.Button10 = New System.Windows.Forms.Button()
        Me.Button9 = New System.Windows.Forms.Button()
        Me.logo_Panel = New System.Windows.Forms.Panel()
        Me.Version_label = New System.Windows.Forms.Label()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.ms_Label1 = New System.Windows.Forms.Label()
        Me.ms_Label2 = New System.Windows.Forms.Label()
        Me.ms_Label3 = New System.Windows.Forms.Label()
        Me.ms_Label4 = New System.Windows.Forms.Label()
        Me.ihbt_label1 = New System.Windows.Forms.Label()
        Me.ihbt_label2 = New System.Windows.Forms.Label()
        Me.ihbt_label3 = New System.Windows.Forms.Label()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel2 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel3 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.LoadSetupToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SaveSetuoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExitClearRegistryToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RunStopToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RunAllChsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.StopAllChsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.StdbyAllChsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HardWareToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SetUpSlaveChToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SetUpMasterChToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SonarunitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.KillSonarUnitStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SerialCOMPortF10ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.RunStopNavLinkToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HardWareToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.TestSlaveChsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TestMasterChToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ReLoadParmaetersToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.StopBuzzerToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TestDTRToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PrintToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PrintSetupToPrinterToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Big_Reset = New System.Windows.Forms.Button()
        Me.Set_Time = New System.Windows.Forms.Timer(Me.components)
        Me.Serial_Panel1 = New System.Windows.Forms.Panel()
        Me.Refresh_ports = New System.Windows.Forms.Button()
        Me.COMPortsBox1 = New System.Windows.Forms.ComboBox()
        Me.num_portsLabel = New System.Windows.Forms.Label()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.hware_timer = New System.Windows.Forms.Timer(Me.components)
        Me.serial_port_text = New System.Windows.Forms.TextBox()
        Me.trig4_event = New System.Windows.Forms.TextBox()
        Me.shooting_panel = New System.Windows.Forms.Panel()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.shouldbe = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.gerslabel = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.blocking_time = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.extra_time_label = New System.Windows.Forms.Label()
        Me.event_label = New System.Windows.Forms.Label()
        Me.Toggle1_label = New System.Windows.Forms.Label()
        Me.Toggle2_label = New System.Windows.Forms.Label()
        Me.Toggle3_label = New System.Windows.Forms.Label()
        Me.Toggle4_label = New System.Windows.Forms.Label()
        Me.Master_Panel = New System.Windows.Forms.Panel()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.topic_label2 = New System.Windows.Forms.Label()
        Me.Button14 = New System.Windows.Forms.Button()
        Me.Button15 = New System.Windows.Forms.Button()
        Me.Button16 = New System.Windows.Forms.Button()
        Me.serial_port_text2 = New System.Windows.Forms.TextBox()
        Me.Nav_Ships_Speed = New System.Windows.Forms.TextBox()
        Me.speed_label = New System.Windows.Forms.Label()
        Me.nav_interval_expected = New System.Windows.Forms.TextBox()
        Me.Comm2 = New Comm64.Comm()
        Me.Comm12 = New Comm64.Comm()
        Me.ihbt_label4 = New System.Windows.Forms.Label()
        Me.Slave_Panel.SuspendLayout()
        Me.logo_Panel.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.StatusStrip1.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        Me.Serial_Panel1.SuspendLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.shooting_panel.SuspendLayout()
        Me.Master_Panel.SuspendLayout()
        Me.SuspendLayout()
        '
        'Unit_label1
        '
        Me.Unit_label1.Font = New System.Drawing.Font("Arial Narrow", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Unit_label1.Location = New System.Drawing.Point(40, 53)
        Me.Unit_label1.Name = "Unit_label1"
        Me.Unit_label1.Size = New System.Drawing.Size(75, 14)
        Me.Unit_label1.TabIndex = 0
        Me.Unit_label1.Text = "System Name"
        Me.Unit_label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'go_stopGo1
        '
        Me.go_stopGo1.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.go_stopGo1.ForeColor = System.Drawing.Color.Black
        Me.go_stopGo1.Location = New System.Drawing.Point(40, 150)
        Me.go_stopGo1.Name = "go_stopGo1"
        Me.go_stopGo1.Size = New System.Drawing.Size(69, 36)
        Me.go_stopGo1.TabIndex = 4
        Me.go_stopGo1.Text = "Run"
        Me.go_stopGo1.UseVisualStyleBackColor = True
        '
        'go_stopGo2
        '
        Me.go_stopGo2.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.go_stopGo2.Location = New System.Drawing.Point(157, 150)
        Me.go_stopGo2.Name = "go_stopGo2"
        Me.go_stopGo2.Size = New System.Drawing.Size(69, 36)
        Me.go_stopGo2.TabIndex = 5
        Me.go_stopGo2.Text = "Run"
        Me.go_stopGo2.UseVisualStyleBackColor = True
        '
        'go_stopGo3
        '
        Me.go_stopGo3.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.go_stopGo3.Location = New System.Drawing.Point(307, 150)
        Me.go_stopGo3.Name = "go_stopGo3"
        Me.go_stopGo3.Size = New System.Drawing.Size(69, 36)
        Me.go_stopGo3.TabIndex = 6
        Me.go_stopGo3.Text = "Run"
        Me.go_stopGo3.UseVisualStyleBackColor = True
        '
        'go_stopGo4
        '
        Me.go_stopGo4.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.go_stopGo4.Location = New System.Drawing.Point(430, 150)
        Me.go_stopGo4.Name = "go_stopGo4"
        Me.go_stopGo4.Size = New System.Drawing.Size(71, 36)
        Me.go_stopGo4.TabIndex = 7
        Me.go_stopGo4.Text = "Run"
        Me.go_stopGo4.UseVisualStyleBackColor = True
        '
        'time_value1
        '
        Me.time_value1.BackColor = System.Drawing.Color.Black
        Me.time_value1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.time_value1.Font = New System.Drawing.Font("Arial", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.time_value1.ForeColor = System.Drawing.Color.Yellow
        Me.time_value1.Location = New System.Drawing.Point(43, 101)
        Me.time_value1.Name = "time_value1"
        Me.time_value1.Size = New System.Drawing.Size(69, 33)
        Me.time_value1.TabIndex = 8
        Me.time_value1.Text = "0000"
        Me.time_value1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'focus_unit1
        '
        Me.focus_unit1.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.focus_unit1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.focus_unit1.ForeColor = System.Drawing.Color.Red
        Me.focus_unit1.Location = New System.Drawing.Point(43, 137)
        Me.focus_unit1.Name = "focus_unit1"
        Me.focus_unit1.Size = New System.Drawing.Size(69, 10)
        Me.focus_unit1.TabIndex = 12
        '
        'focus_unit2
        '
        Me.focus_unit2.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.focus_unit2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.focus_unit2.ForeColor = System.Drawing.Color.Red
        Me.focus_unit2.Location = New System.Drawing.Point(157, 137)
        Me.focus_unit2.Name = "focus_unit2"
        Me.focus_unit2.Size = New System.Drawing.Size(69, 10)
        Me.focus_unit2.TabIndex = 13
        Me.focus_unit2.Visible = False
        '
        'focus_unit3
        '
        Me.focus_unit3.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.focus_unit3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.focus_unit3.ForeColor = System.Drawing.Color.Red
        Me.focus_unit3.Location = New System.Drawing.Point(307, 137)
        Me.focus_unit3.Name = "focus_unit3"
        Me.focus_unit3.Size = New System.Drawing.Size(69, 10)
        Me.focus_unit3.TabIndex = 14
        Me.focus_unit3.Visible = False
        '
        'focus_unit4
        '
        Me.focus_unit4.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.focus_unit4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.focus_unit4.ForeColor = System.Drawing.Color.Red
        Me.focus_unit4.Location = New System.Drawing.Point(430, 137)
        Me.focus_unit4.Name = "focus_unit4"
        Me.focus_unit4.Size = New System.Drawing.Size(69, 10)
        Me.focus_unit4.TabIndex = 15
        Me.focus_unit4.Visible = False
        '
        'time_value2
        '
        Me.time_value2.BackColor = System.Drawing.Color.Black
        Me.time_value2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.time_value2.Font = New System.Drawing.Font("Arial", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.time_value2.ForeColor = System.Drawing.Color.Yellow
        Me.time_value2.Location = New System.Drawing.Point(157, 101)
        Me.time_value2.Name = "time_value2"
        Me.time_value2.Size = New System.Drawing.Size(69, 33)
        Me.time_value2.TabIndex = 16
        Me.time_value2.Text = "0000"
        Me.time_value2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'time_value3
        '
        Me.time_value3.BackColor = System.Drawing.Color.Black
        Me.time_value3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.time_value3.Font = New System.Drawing.Font("Arial", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.time_value3.ForeColor = System.Drawing.Color.Yellow
        Me.time_value3.Location = New System.Drawing.Point(307, 101)
        Me.time_value3.Name = "time_value3"
        Me.time_value3.Size = New System.Drawing.Size(69, 33)
        Me.time_value3.TabIndex = 17
        Me.time_value3.Text = "0000"
        Me.time_value3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'time_value4
        '
        Me.time_value4.BackColor = System.Drawing.Color.Black
        Me.time_value4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.time_value4.Font = New System.Drawing.Font("Arial", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.time_value4.ForeColor = System.Drawing.Color.Yellow
        Me.time_value4.Location = New System.Drawing.Point(432, 100)
        Me.time_value4.Name = "time_value4"
        Me.time_value4.Size = New System.Drawing.Size(69, 33)
        Me.time_value4.TabIndex = 18
        Me.time_value4.Text = "0000"
        Me.time_value4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Unit_label2
        '
        Me.Unit_label2.Font = New System.Drawing.Font("Arial Narrow", 9.75!)
        Me.Unit_label2.Location = New System.Drawing.Point(148, 53)
        Me.Unit_label2.Name = "Unit_label2"
        Me.Unit_label2.Size = New System.Drawing.Size(81, 14)
        Me.Unit_label2.TabIndex = 19
        Me.Unit_label2.Text = "System Name"
        Me.Unit_label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Unit_label3
        '
        Me.Unit_label3.Font = New System.Drawing.Font("Arial Narrow", 9.75!)
        Me.Unit_label3.Location = New System.Drawing.Point(298, 53)
        Me.Unit_label3.Name = "Unit_label3"
        Me.Unit_label3.Size = New System.Drawing.Size(79, 14)
        Me.Unit_label3.TabIndex = 20
        Me.Unit_label3.Text = "System Name"
        Me.Unit_label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Unit_label4
        '
        Me.Unit_label4.Font = New System.Drawing.Font("Arial Narrow", 9.75!)
        Me.Unit_label4.Location = New System.Drawing.Point(423, 53)
        Me.Unit_label4.Name = "Unit_label4"
        Me.Unit_label4.Size = New System.Drawing.Size(78, 14)
        Me.Unit_label4.TabIndex = 21
        Me.Unit_label4.Text = "System Name"
        Me.Unit_label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'IntExt_OnOff1
        '
        Me.IntExt_OnOff1.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.IntExt_OnOff1.Location = New System.Drawing.Point(40, 192)
        Me.IntExt_OnOff1.Name = "IntExt_OnOff1"
        Me.IntExt_OnOff1.Size = New System.Drawing.Size(69, 36)
        Me.IntExt_OnOff1.TabIndex = 22
        Me.IntExt_OnOff1.Text = "Int"
        Me.IntExt_OnOff1.UseVisualStyleBackColor = True
        '
        'IntExt_OnOff2
        '
        Me.IntExt_OnOff2.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.IntExt_OnOff2.Location = New System.Drawing.Point(157, 192)
        Me.IntExt_OnOff2.Name = "IntExt_OnOff2"
        Me.IntExt_OnOff2.Size = New System.Drawing.Size(69, 36)
        Me.IntExt_OnOff2.TabIndex = 23
        Me.IntExt_OnOff2.Text = "Int"
        Me.IntExt_OnOff2.UseVisualStyleBackColor = True
        '
        'IntExt_OnOff3
        '
        Me.IntExt_OnOff3.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.IntExt_OnOff3.Location = New System.Drawing.Point(307, 192)
        Me.IntExt_OnOff3.Name = "IntExt_OnOff3"
        Me.IntExt_OnOff3.Size = New System.Drawing.Size(69, 36)
        Me.IntExt_OnOff3.TabIndex = 24
        Me.IntExt_OnOff3.Text = "Int"
        Me.IntExt_OnOff3.UseVisualStyleBackColor = True
        '
        'IntExt_OnOff4
        '
        Me.IntExt_OnOff4.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.IntExt_OnOff4.Location = New System.Drawing.Point(430, 192)
        Me.IntExt_OnOff4.Name = "IntExt_OnOff4"
        Me.IntExt_OnOff4.Size = New System.Drawing.Size(69, 36)
        Me.IntExt_OnOff4.TabIndex = 25
        Me.IntExt_OnOff4.Text = "Int"
        Me.IntExt_OnOff4.UseVisualStyleBackColor = True
        '
        'ShapeContainer1
        '
        Me.ShapeContainer1.Location = New System.Drawing.Point(0, 0)
        Me.ShapeContainer1.Margin = New System.Windows.Forms.Padding(0)
        Me.ShapeContainer1.Name = "ShapeContainer1"
        Me.ShapeContainer1.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me.LineShape1})
        Me.ShapeContainer1.Size = New System.Drawing.Size(553, 504)
        Me.ShapeContainer1.TabIndex = 26
        Me.ShapeContainer1.TabStop = False
        '
        'LineShape1
        '
        Me.LineShape1.Name = "LineShape1"
        Me.LineShape1.X1 = 6
        Me.LineShape1.X2 = 376
        Me.LineShape1.Y1 = 276
        Me.LineShape1.Y2 = 276
        '
        'Delay_Value1
        '
        Me.Delay_Value1.BackColor = System.Drawing.Color.Black
        Me.Delay_Value1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Delay_Value1.Font = New System.Drawing.Font("Arial", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Delay_Value1.ForeColor = System.Drawing.Color.Yellow
        Me.Delay_Value1.Location = New System.Drawing.Point(43, 341)
        Me.Delay_Value1.Name = "Delay_Value1"
        Me.Delay_Value1.Size = New System.Drawing.Size(69, 33)
        Me.Delay_Value1.TabIndex = 27
        Me.Delay_Value1.Text = "0000"
        Me.Delay_Value1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Delay_Value2
        '
        Me.Delay_Value2.BackColor = System.Drawing.Color.Black
        Me.Delay_Value2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Delay_Value2.Font = New System.Drawing.Font("Arial", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Delay_Value2.ForeColor = System.Drawing.Color.Yellow
        Me.Delay_Value2.Location = New System.Drawing.Point(160, 341)
        Me.Delay_Value2.Name = "Delay_Value2"
        Me.Delay_Value2.Size = New System.Drawing.Size(69, 33)
        Me.Delay_Value2.TabIndex = 28
        Me.Delay_Value2.Text = "0000"
        Me.Delay_Value2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Delay_Value3
        '
        Me.Delay_Value3.BackColor = System.Drawing.Color.Black
        Me.Delay_Value3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Delay_Value3.Font = New System.Drawing.Font("Arial", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Delay_Value3.ForeColor = System.Drawing.Color.Yellow
        Me.Delay_Value3.Location = New System.Drawing.Point(307, 341)
        Me.Delay_Value3.Name = "Delay_Value3"
        Me.Delay_Value3.Size = New System.Drawing.Size(69, 33)
        Me.Delay_Value3.TabIndex = 29
        Me.Delay_Value3.Text = "0000"
        Me.Delay_Value3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Delay_Value4
        '
        Me.Delay_Value4.BackColor = System.Drawing.Color.Black
        Me.Delay_Value4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Delay_Value4.Font = New System.Drawing.Font("Arial", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Delay_Value4.ForeColor = System.Drawing.Color.Yellow
        Me.Delay_Value4.Location = New System.Drawing.Point(430, 341)
        Me.Delay_Value4.Name = "Delay_Value4"
        Me.Delay_Value4.Size = New System.Drawing.Size(69, 33)
        Me.Delay_Value4.TabIndex = 30
        Me.Delay_Value4.Text = "0000"
        Me.Delay_Value4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Delay4_UP
        '
        Me.Delay4_UP.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Delay4_UP.Location = New System.Drawing.Point(466, 306)
        Me.Delay4_UP.Name = "Delay4_UP"
        Me.Delay4_UP.Size = New System.Drawing.Size(33, 32)
        Me.Delay4_UP.TabIndex = 31
        Me.Delay4_UP.Text = ">>"
        Me.Delay4_UP.UseVisualStyleBackColor = True
        '
        'Delay3_UP
        '
        Me.Delay3_UP.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Delay3_UP.Location = New System.Drawing.Point(344, 306)
        Me.Delay3_UP.Name = "Delay3_UP"
        Me.Delay3_UP.Size = New System.Drawing.Size(33, 32)
        Me.Delay3_UP.TabIndex = 32
        Me.Delay3_UP.Text = ">>"
        Me.Delay3_UP.UseVisualStyleBackColor = True
        '
        'Delay2_UP
        '
        Me.Delay2_UP.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Delay2_UP.Location = New System.Drawing.Point(196, 306)
        Me.Delay2_UP.Name = "Delay2_UP"
        Me.Delay2_UP.Size = New System.Drawing.Size(33, 32)
        Me.Delay2_UP.TabIndex = 33
        Me.Delay2_UP.Text = ">>"
        Me.Delay2_UP.UseVisualStyleBackColor = True
        '
        'Delay1_UP
        '
        Me.Delay1_UP.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Delay1_UP.Location = New System.Drawing.Point(79, 306)
        Me.Delay1_UP.Name = "Delay1_UP"
        Me.Delay1_UP.Size = New System.Drawing.Size(33, 32)
        Me.Delay1_UP.TabIndex = 34
        Me.Delay1_UP.Text = ">>"
        Me.Delay1_UP.UseVisualStyleBackColor = True
        '
        'Delay1_DWN
        '
        Me.Delay1_DWN.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Delay1_DWN.Location = New System.Drawing.Point(43, 306)
        Me.Delay1_DWN.Name = "Delay1_DWN"
        Me.Delay1_DWN.Size = New System.Drawing.Size(33, 32)
        Me.Delay1_DWN.TabIndex = 35
        Me.Delay1_DWN.Text = "<<"
        Me.Delay1_DWN.UseVisualStyleBackColor = True
        '
        'Delay2_DWN
        '
        Me.Delay2_DWN.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Delay2_DWN.Location = New System.Drawing.Point(160, 305)
        Me.Delay2_DWN.Name = "Delay2_DWN"
        Me.Delay2_DWN.Size = New System.Drawing.Size(33, 32)
        Me.Delay2_DWN.TabIndex = 36
        Me.Delay2_DWN.Text = "<<"
        Me.Delay2_DWN.UseVisualStyleBackColor = True
        '
        'Delay3_DWN
        '
        Me.Delay3_DWN.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Delay3_DWN.Location = New System.Drawing.Point(307, 306)
        Me.Delay3_DWN.Name = "Delay3_DWN"
        Me.Delay3_DWN.Size = New System.Drawing.Size(30, 32)
        Me.Delay3_DWN.TabIndex = 37
        Me.Delay3_DWN.Text = "<<"
        Me.Delay3_DWN.UseVisualStyleBackColor = True
        '
        'Delay4_DWN
        '
        Me.Delay4_DWN.Font = New System.Drawing.Font("Arial Narrow", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Delay4_DWN.Location = New System.Drawing.Point(430, 306)
        Me.Delay4_DWN.Name = "Delay4_DWN"
        Me.Delay4_DWN.Size = New System.Drawing.Size(33, 32)
        Me.Delay4_DWN.TabIndex = 38
        Me.Delay4_DWN.Text = "<<"
        Me.Delay4_DWN.UseVisualStyleBackColor = True
        '
        'Slave_Panel
        '
        Me.Slave_Panel.BackgroundImage = CType(resources.GetObject("Slave_Panel.BackgroundImage"), System.Drawing.Image)
        Me.Slave_Panel.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Slave_Panel.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Slave_Panel.Controls.Add(Me.Label7)
        Me.Slave_Panel.Controls.Add(Me.Change_channel)
        Me.Slave_Panel.Controls.Add(Me.topic_label)
        Me.Slave_Panel.Controls.Add(Me.Button12)
        Me.Slave_Panel.Controls.Add(Me.Button11)
        Me.Slave_Panel.Controls.Add(Me.Button10)
        Me.Slave_Panel.Controls.Add(Me.Button9)
        Me.Slave_Panel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Slave_Panel.Location = New System.Drawing.Point(567, 53)
        Me.Slave_Panel.Name = "Slave_Panel"
        Me.Slave_Panel.Size = New System.Drawing.Size(529, 210)
        Me.Slave_Panel.TabIndex = 39
        Me.Slave_Panel.Visible = False
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.Silver
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(7, 175)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(243, 34)
        Me.Label7.TabIndex = 55
        Me.Label7.Text = "Test Slave Channels"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Change_channel
        '
        Me.Change_channel.Location = New System.Drawing.Point(397, 113)
        Me.Change_channel.Name = "Change_channel"
        Me.Change_channel.Size = New System.Drawing.Size(99, 23)
        Me.Change_channel.TabIndex = 54
        Me.Change_channel.Text = "Next Ch"
        Me.Change_channel.UseVisualStyleBackColor = True
        '
        'topic_label
        '
        Me.topic_label.BackColor = System.Drawing.Color.Silver
        Me.topic_label.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.topic_label.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.topic_label.Location = New System.Drawing.Point(295, 156)
        Me.topic_label.Name = "topic_label"
        Me.topic_label.Size = New System.Drawing.Size(227, 36)
        Me.topic_label.TabIndex = 21
        Me.topic_label.Text = "The Buttons above exercise the hardware for the selected channel "
        Me.topic_label.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Button12
        '
        Me.Button12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.Button12.Location = New System.Drawing.Point(316, 72)
        Me.Button12.Name = "Button12"
        Me.Button12.Size = New System.Drawing.Size(46, 35)
        Me.Button12.TabIndex = 3
        Me.Button12.Text = "Leds On"
        Me.Button12.UseVisualStyleBackColor = True
        '
        'Button11
        '
        Me.Button11.Location = New System.Drawing.Point(368, 72)
        Me.Button11.Name = "Button11"
        Me.Button11.Size = New System.Drawing.Size(46, 35)
        Me.Button11.TabIndex = 2
        Me.Button11.Text = "Leds Off"
        Me.Button11.UseVisualStyleBackColor = True
        '
        'Button10
        '
        Me.Button10.Location = New System.Drawing.Point(424, 72)
        Me.Button10.Name = "Button10"
        Me.Button10.Size = New System.Drawing.Size(46, 35)
        Me.Button10.TabIndex = 1
        Me.Button10.Text = "Pulse On"
        Me.Button10.UseVisualStyleBackColor = True
        '
        'Button9
        '
        Me.Button9.Location = New System.Drawing.Point(476, 72)
        Me.Button9.Name = "Button9"
        Me.Button9.Size = New System.Drawing.Size(46, 35)
        Me.Button9.TabIndex = 0
        Me.Button9.Text = "Pulse Off"
        Me.Button9.UseVisualStyleBackColor = True
        '
        'logo_Panel
        '
        Me.logo_Panel.BackColor = System.Drawing.SystemColors.ActiveBorder
        Me.logo_Panel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.logo_Panel.Controls.Add(Me.Version_label)
        Me.logo_Panel.Controls.Add(Me.PictureBox1)
        Me.logo_Panel.Location = New System.Drawing.Point(420, 384)
        Me.logo_Panel.Name = "logo_Panel"
        Me.logo_Panel.Size = New System.Drawing.Size(131, 87)
        Me.logo_Panel.TabIndex = 41
        '
        'Version_label
        '
        Me.Version_label.Location = New System.Drawing.Point(8, 56)
        Me.Version_label.Name = "Version_label"
        Me.Version_label.Size = New System.Drawing.Size(115, 26)
        Me.Version_label.TabIndex = 21
        Me.Version_label.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.SystemColors.ActiveBorder
        Me.PictureBox1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(22, 13)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(92, 40)
        Me.PictureBox1.TabIndex = 0
        Me.PictureBox1.TabStop = False
        '
        'Label15
        '
        Me.Label15.Font = New System.Drawing.Font("Arial Narrow", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(27, 243)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(484, 20)
        Me.Label15.TabIndex = 42
        Me.Label15.Text = "F5  Stop All     F6  Run All    F7 Standby All    F10  Reset      F11 Moves " & _
            "Focus"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label16
        '
        Me.Label16.Font = New System.Drawing.Font("Arial Narrow", 9.75!)
        Me.Label16.Location = New System.Drawing.Point(63, 282)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(412, 20)
        Me.Label16.TabIndex = 43
        Me.Label16.Text = "<<  Decrease Delay           >>  Increase Delay"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ms_Label1
        '
        Me.ms_Label1.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.ms_Label1.Location = New System.Drawing.Point(115, 113)
        Me.ms_Label1.Name = "ms_Label1"
        Me.ms_Label1.Size = New System.Drawing.Size(39, 14)
        Me.ms_Label1.TabIndex = 44
        Me.ms_Label1.Text = "mS"
        '
        'ms_Label2
        '
        Me.ms_Label2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ms_Label2.Location = New System.Drawing.Point(232, 113)
        Me.ms_Label2.Name = "ms_Label2"
        Me.ms_Label2.Size = New System.Drawing.Size(39, 14)
        Me.ms_Label2.TabIndex = 45
        Me.ms_Label2.Text = "mS"
        '
        'ms_Label3
        '
        Me.ms_Label3.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.ms_Label3.Location = New System.Drawing.Point(382, 113)
        Me.ms_Label3.Name = "ms_Label3"
        Me.ms_Label3.Size = New System.Drawing.Size(44, 14)
        Me.ms_Label3.TabIndex = 46
        Me.ms_Label3.Text = "mS"
        '
        'ms_Label4
        '
        Me.ms_Label4.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.ms_Label4.Location = New System.Drawing.Point(507, 113)
        Me.ms_Label4.Name = "ms_Label4"
        Me.ms_Label4.Size = New System.Drawing.Size(47, 14)
        Me.ms_Label4.TabIndex = 47
        Me.ms_Label4.Text = "mS"
        '
        'ihbt_label1
        '
        Me.ihbt_label1.BackColor = System.Drawing.SystemColors.ActiveBorder
        Me.ihbt_label1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ihbt_label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ihbt_label1.ForeColor = System.Drawing.Color.Red
        Me.ihbt_label1.Location = New System.Drawing.Point(43, 79)
        Me.ihbt_label1.Name = "ihbt_label1"
        Me.ihbt_label1.Size = New System.Drawing.Size(69, 22)
        Me.ihbt_label1.TabIndex = 48
        Me.ihbt_label1.Text = "Inhibit On"
        Me.ihbt_label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ihbt_label2
        '
        Me.ihbt_label2.BackColor = System.Drawing.SystemColors.ActiveBorder
        Me.ihbt_label2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ihbt_label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ihbt_label2.ForeColor = System.Drawing.Color.Red
        Me.ihbt_label2.Location = New System.Drawing.Point(157, 79)
        Me.ihbt_label2.Name = "ihbt_label2"
        Me.ihbt_label2.Size = New System.Drawing.Size(69, 22)
        Me.ihbt_label2.TabIndex = 49
        Me.ihbt_label2.Text = "Inhibit On"
        Me.ihbt_label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ihbt_label3
        '
        Me.ihbt_label3.BackColor = System.Drawing.SystemColors.ActiveBorder
        Me.ihbt_label3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ihbt_label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ihbt_label3.ForeColor = System.Drawing.Color.Red
        Me.ihbt_label3.Location = New System.Drawing.Point(308, 78)
        Me.ihbt_label3.Name = "ihbt_label3"
        Me.ihbt_label3.Size = New System.Drawing.Size(69, 22)
        Me.ihbt_label3.TabIndex = 50
        Me.ihbt_label3.Text = "Inhibit On"
        Me.ihbt_label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel1, Me.ToolStripStatusLabel2, Me.ToolStripStatusLabel3})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 482)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(553, 22)
        Me.StatusStrip1.TabIndex = 54
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(538, 17)
        Me.ToolStripStatusLabel1.Spring = True
        Me.ToolStripStatusLabel1.Text = "ToolStripStatusLabel1"
        '
        'ToolStripStatusLabel2
        '
        Me.ToolStripStatusLabel2.Name = "ToolStripStatusLabel2"
        Me.ToolStripStatusLabel2.Size = New System.Drawing.Size(0, 17)
        '
        'ToolStripStatusLabel3
        '
        Me.ToolStripStatusLabel3.Name = "ToolStripStatusLabel3"
        Me.ToolStripStatusLabel3.Size = New System.Drawing.Size(0, 17)
        Me.ToolStripStatusLabel3.ToolTipText = "Status for system performance"
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem1, Me.RunStopToolStripMenuItem, Me.HardWareToolStripMenuItem, Me.HardWareToolStripMenuItem1, Me.PrintToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(553, 24)
        Me.MenuStrip1.TabIndex = 55
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.LoadSetupToolStripMenuItem, Me.SaveSetuoToolStripMenuItem, Me.ExitToolStripMenuItem, Me.ExitClearRegistryToolStripMenuItem})
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(37, 20)
        Me.ToolStripMenuItem1.Text = "File"
        '
        'LoadSetupToolStripMenuItem
        '
        Me.LoadSetupToolStripMenuItem.Name = "LoadSetupToolStripMenuItem"
        Me.LoadSetupToolStripMenuItem.Size = New System.Drawing.Size(165, 22)
        Me.LoadSetupToolStripMenuItem.Text = "Load Setup"
        '
        'SaveSetuoToolStripMenuItem
        '
        Me.SaveSetuoToolStripMenuItem.Name = "SaveSetuoToolStripMenuItem"
        Me.SaveSetuoToolStripMenuItem.Size = New System.Drawing.Size(165, 22)
        Me.SaveSetuoToolStripMenuItem.Text = "Save Setuo"
        '
        'ExitToolStripMenuItem
        '
        Me.ExitToolStripMenuItem.Name = "ExitToolStripMenuItem"
        Me.ExitToolStripMenuItem.Size = New System.Drawing.Size(165, 22)
        Me.ExitToolStripMenuItem.Text = "Exit               F12 "
        '
        'ExitClearRegistryToolStripMenuItem
        '
        Me.ExitClearRegistryToolStripMenuItem.Name = "ExitClearRegistryToolStripMenuItem"
        Me.ExitClearRegistryToolStripMenuItem.Size = New System.Drawing.Size(165, 22)
        Me.ExitClearRegistryToolStripMenuItem.Text = "Exit clear Registry"
        '
        'RunStopToolStripMenuItem
        '
        Me.RunStopToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.RunAllChsToolStripMenuItem, Me.StopAllChsToolStripMenuItem, Me.StdbyAllChsToolStripMenuItem})
        Me.RunStopToolStripMenuItem.Enabled = False
        Me.RunStopToolStripMenuItem.Name = "RunStopToolStripMenuItem"
        Me.RunStopToolStripMenuItem.Size = New System.Drawing.Size(67, 20)
        Me.RunStopToolStripMenuItem.Text = "Run Stop"
        '
        'RunAllChsToolStripMenuItem
        '
        Me.RunAllChsToolStripMenuItem.Name = "RunAllChsToolStripMenuItem"
        Me.RunAllChsToolStripMenuItem.Size = New System.Drawing.Size(168, 22)
        Me.RunAllChsToolStripMenuItem.Text = "STOP All Chs    F5"
        '
        'StopAllChsToolStripMenuItem
        '
        Me.StopAllChsToolStripMenuItem.Name = "StopAllChsToolStripMenuItem"
        Me.StopAllChsToolStripMenuItem.Size = New System.Drawing.Size(168, 22)
        Me.StopAllChsToolStripMenuItem.Text = "RUN All Chs      F6"
        '
        'StdbyAllChsToolStripMenuItem
        '
        Me.StdbyAllChsToolStripMenuItem.Name = "StdbyAllChsToolStripMenuItem"
        Me.StdbyAllChsToolStripMenuItem.Size = New System.Drawing.Size(168, 22)
        Me.StdbyAllChsToolStripMenuItem.Text = "STBY All Chs     F7"
        '
        'HardWareToolStripMenuItem
        '
        Me.HardWareToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SetUpSlaveChToolStripMenuItem, Me.SetUpMasterChToolStripMenuItem, Me.SonarunitToolStripMenuItem, Me.KillSonarUnitStripMenuItem, Me.SerialCOMPortF10ToolStripMenuItem, Me.ToolStripMenuItem3, Me.RunStopNavLinkToolStripMenuItem})
        Me.HardWareToolStripMenuItem.Name = "HardWareToolStripMenuItem"
        Me.HardWareToolStripMenuItem.Size = New System.Drawing.Size(49, 20)
        Me.HardWareToolStripMenuItem.Text = "Setup"
        '
        'SetUpSlaveChToolStripMenuItem
        '
        Me.SetUpSlaveChToolStripMenuItem.Name = "SetUpSlaveChToolStripMenuItem"
        Me.SetUpSlaveChToolStripMenuItem.Size = New System.Drawing.Size(171, 22)
        Me.SetUpSlaveChToolStripMenuItem.Text = "Setup Chs      F8"
        '
        'SetUpMasterChToolStripMenuItem
        '
        Me.SetUpMasterChToolStripMenuItem.Name = "SetUpMasterChToolStripMenuItem"
        Me.SetUpMasterChToolStripMenuItem.Size = New System.Drawing.Size(171, 22)
        Me.SetUpMasterChToolStripMenuItem.Text = "Master Ch      F9"
        '
        'SonarunitToolStripMenuItem
        '
        Me.SonarunitToolStripMenuItem.Name = "SonarunitToolStripMenuItem"
        Me.SonarunitToolStripMenuItem.Size = New System.Drawing.Size(171, 22)
        Me.SonarunitToolStripMenuItem.Text = "Sonar Unit"
        '
        'KillSonarUnitStripMenuItem
        '
        Me.KillSonarUnitStripMenuItem.Enabled = False
        Me.KillSonarUnitStripMenuItem.Name = "KillSonarUnitStripMenuItem"
        Me.KillSonarUnitStripMenuItem.Size = New System.Drawing.Size(171, 22)
        Me.KillSonarUnitStripMenuItem.Text = "Kill Sonar Unit"
        '
        'SerialCOMPortF10ToolStripMenuItem
        '
        Me.SerialCOMPortF10ToolStripMenuItem.Name = "SerialCOMPortF10ToolStripMenuItem"
        Me.SerialCOMPortF10ToolStripMenuItem.Size = New System.Drawing.Size(171, 22)
        Me.SerialCOMPortF10ToolStripMenuItem.Text = "Serial COM port  "
        '
        'ToolStripMenuItem3
        '
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        Me.ToolStripMenuItem3.Size = New System.Drawing.Size(171, 22)
        Me.ToolStripMenuItem3.Text = "Nav Link..."
        '
        'RunStopNavLinkToolStripMenuItem
        '
        Me.RunStopNavLinkToolStripMenuItem.Enabled = False
        Me.RunStopNavLinkToolStripMenuItem.Name = "RunStopNavLinkToolStripMenuItem"
        Me.RunStopNavLinkToolStripMenuItem.Size = New System.Drawing.Size(171, 22)
        Me.RunStopNavLinkToolStripMenuItem.Text = "Run Stop Nav Link"
        '
        'HardWareToolStripMenuItem1
        '
        Me.HardWareToolStripMenuItem1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TestSlaveChsToolStripMenuItem, Me.TestMasterChToolStripMenuItem1, Me.ReLoadParmaetersToolStripMenuItem, Me.StopBuzzerToolStripMenuItem, Me.TestDTRToolStripMenuItem})
        Me.HardWareToolStripMenuItem1.Name = "HardWareToolStripMenuItem1"
        Me.HardWareToolStripMenuItem1.Size = New System.Drawing.Size(72, 20)
        Me.HardWareToolStripMenuItem1.Text = "HardWare"
        '
        'TestSlaveChsToolStripMenuItem
        '
        Me.TestSlaveChsToolStripMenuItem.Name = "TestSlaveChsToolStripMenuItem"
        Me.TestSlaveChsToolStripMenuItem.Size = New System.Drawing.Size(178, 22)
        Me.TestSlaveChsToolStripMenuItem.Text = "Test Slave Chs"
        '
        'TestMasterChToolStripMenuItem1
        '
        Me.TestMasterChToolStripMenuItem1.Name = "TestMasterChToolStripMenuItem1"
        Me.TestMasterChToolStripMenuItem1.Size = New System.Drawing.Size(178, 22)
        Me.TestMasterChToolStripMenuItem1.Text = "Test Master Ch"
        '
        'ReLoadParmaetersToolStripMenuItem
        '
        Me.ReLoadParmaetersToolStripMenuItem.Name = "ReLoadParmaetersToolStripMenuItem"
        Me.ReLoadParmaetersToolStripMenuItem.Size = New System.Drawing.Size(178, 22)
        Me.ReLoadParmaetersToolStripMenuItem.Text = "Re Load Parameters"
        '
        'StopBuzzerToolStripMenuItem
        '
        Me.StopBuzzerToolStripMenuItem.Name = "StopBuzzerToolStripMenuItem"
        Me.StopBuzzerToolStripMenuItem.Size = New System.Drawing.Size(178, 22)
        Me.StopBuzzerToolStripMenuItem.Text = "Stop Beep"
        '
        'TestDTRToolStripMenuItem
        '
        Me.TestDTRToolStripMenuItem.Name = "TestDTRToolStripMenuItem"
        Me.TestDTRToolStripMenuItem.Size = New System.Drawing.Size(178, 22)
        Me.TestDTRToolStripMenuItem.Text = "Test DTR"
        '
        'PrintToolStripMenuItem
        '
        Me.PrintToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.PrintSetupToPrinterToolStripMenuItem})
        Me.PrintToolStripMenuItem.Name = "PrintToolStripMenuItem"
        Me.PrintToolStripMenuItem.Size = New System.Drawing.Size(48, 20)
        Me.PrintToolStripMenuItem.Text = "Show"
        '
        'PrintSetupToPrinterToolStripMenuItem
        '
        Me.PrintSetupToPrinterToolStripMenuItem.Name = "PrintSetupToPrinterToolStripMenuItem"
        Me.PrintSetupToPrinterToolStripMenuItem.Size = New System.Drawing.Size(187, 22)
        Me.PrintSetupToPrinterToolStripMenuItem.Text = "Show  Setup for Ch ..."
        '
        'Big_Reset
        '
        Me.Big_Reset.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Big_Reset.Location = New System.Drawing.Point(235, 150)
        Me.Big_Reset.Name = "Big_Reset"
        Me.Big_Reset.Size = New System.Drawing.Size(66, 36)
        Me.Big_Reset.TabIndex = 56
        Me.Big_Reset.Text = "Reset"
        Me.Big_Reset.UseVisualStyleBackColor = True
        '
        'Serial_Panel1
        '
        Me.Serial_Panel1.BackColor = System.Drawing.Color.LightGray
        Me.Serial_Panel1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Serial_Panel1.Controls.Add(Me.Refresh_ports)
        Me.Serial_Panel1.Controls.Add(Me.COMPortsBox1)
        Me.Serial_Panel1.Controls.Add(Me.num_portsLabel)
        Me.Serial_Panel1.Controls.Add(Me.PictureBox2)
        Me.Serial_Panel1.Location = New System.Drawing.Point(567, 352)
        Me.Serial_Panel1.Name = "Serial_Panel1"
        Me.Serial_Panel1.Size = New System.Drawing.Size(355, 149)
        Me.Serial_Panel1.TabIndex = 58
        Me.Serial_Panel1.Visible = False
        '
        'Refresh_ports
        '
        Me.Refresh_ports.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Refresh_ports.Location = New System.Drawing.Point(33, 22)
        Me.Refresh_ports.Name = "Refresh_ports"
        Me.Refresh_ports.Size = New System.Drawing.Size(98, 20)
        Me.Refresh_ports.TabIndex = 23
        Me.Refresh_ports.Text = "Refresh Ports"
        Me.Refresh_ports.UseVisualStyleBackColor = True
        '
        'COMPortsBox1
        '
        Me.COMPortsBox1.FormattingEnabled = True
        Me.COMPortsBox1.Location = New System.Drawing.Point(25, 57)
        Me.COMPortsBox1.Name = "COMPortsBox1"
        Me.COMPortsBox1.Size = New System.Drawing.Size(120, 21)
        Me.COMPortsBox1.TabIndex = 22
        '
        'num_portsLabel
        '
        Me.num_portsLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.num_portsLabel.Location = New System.Drawing.Point(33, 57)
        Me.num_portsLabel.Name = "num_portsLabel"
        Me.num_portsLabel.Size = New System.Drawing.Size(115, 16)
        Me.num_portsLabel.TabIndex = 21
        Me.num_portsLabel.Text = " "
        Me.num_portsLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PictureBox2
        '
        Me.PictureBox2.Image = CType(resources.GetObject("PictureBox2.Image"), System.Drawing.Image)
        Me.PictureBox2.Location = New System.Drawing.Point(173, 8)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(160, 127)
        Me.PictureBox2.TabIndex = 0
        Me.PictureBox2.TabStop = False
        '
        'hware_timer
        '
        Me.hware_timer.Interval = 400
        '
        'serial_port_text
        '
        Me.serial_port_text.Location = New System.Drawing.Point(505, 270)
        Me.serial_port_text.Name = "serial_port_text"
        Me.serial_port_text.Size = New System.Drawing.Size(38, 20)
        Me.serial_port_text.TabIndex = 74
        Me.serial_port_text.Visible = False
        '
        'trig4_event
        '
        Me.trig4_event.Location = New System.Drawing.Point(480, 244)
        Me.trig4_event.Name = "trig4_event"
        Me.trig4_event.Size = New System.Drawing.Size(50, 20)
        Me.trig4_event.TabIndex = 75
        Me.trig4_event.Visible = False
        '
        'shooting_panel
        '
        Me.shooting_panel.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.shooting_panel.Controls.Add(Me.Label9)
        Me.shooting_panel.Controls.Add(Me.shouldbe)
        Me.shooting_panel.Controls.Add(Me.Label5)
        Me.shooting_panel.Controls.Add(Me.Label6)
        Me.shooting_panel.Controls.Add(Me.gerslabel)
        Me.shooting_panel.Controls.Add(Me.Label4)
        Me.shooting_panel.Controls.Add(Me.Label3)
        Me.shooting_panel.Controls.Add(Me.blocking_time)
        Me.shooting_panel.Controls.Add(Me.Label2)
        Me.shooting_panel.Controls.Add(Me.Label1)
        Me.shooting_panel.Controls.Add(Me.extra_time_label)
        Me.shooting_panel.Controls.Add(Me.event_label)
        Me.shooting_panel.Location = New System.Drawing.Point(6, 384)
        Me.shooting_panel.Name = "shooting_panel"
        Me.shooting_panel.Size = New System.Drawing.Size(411, 95)
        Me.shooting_panel.TabIndex = 76
        Me.shooting_panel.Visible = False
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.SystemColors.AppWorkspace
        Me.Label9.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(191, 25)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(65, 20)
        Me.Label9.TabIndex = 86
        Me.Label9.Text = "Should be.."
        '
        'shouldbe
        '
        Me.shouldbe.BackColor = System.Drawing.SystemColors.ButtonShadow
        Me.shouldbe.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.shouldbe.Font = New System.Drawing.Font("Arial Narrow", 9.75!)
        Me.shouldbe.Location = New System.Drawing.Point(191, 42)
        Me.shouldbe.Name = "shouldbe"
        Me.shouldbe.Size = New System.Drawing.Size(64, 20)
        Me.shouldbe.TabIndex = 85
        Me.shouldbe.Text = "000"
        Me.shouldbe.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.Label5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label5.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Yellow
        Me.Label5.Location = New System.Drawing.Point(18, 71)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(374, 20)
        Me.Label5.TabIndex = 82
        Me.Label5.Text = "Inhibit Comes on 'Block Period' before next External Trigger"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label6
        '
        Me.Label6.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.Label6.Location = New System.Drawing.Point(262, 45)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(77, 20)
        Me.Label6.TabIndex = 81
        Me.Label6.Text = "Block Period "
        '
        'gerslabel
        '
        Me.gerslabel.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.gerslabel.Location = New System.Drawing.Point(354, 10)
        Me.gerslabel.Name = "gerslabel"
        Me.gerslabel.Size = New System.Drawing.Size(55, 20)
        Me.gerslabel.TabIndex = 80
        Me.gerslabel.Text = "Trigger"
        '
        'Label4
        '
        Me.Label4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label4.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.Label4.Location = New System.Drawing.Point(316, 8)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(32, 20)
        Me.Label4.TabIndex = 79
        Me.Label4.Text = "1"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.Label3.Location = New System.Drawing.Point(229, 8)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(81, 20)
        Me.Label3.TabIndex = 78
        Me.Label3.Text = "Filter every .."
        '
        'blocking_time
        '
        Me.blocking_time.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.blocking_time.Font = New System.Drawing.Font("Arial Narrow", 9.75!)
        Me.blocking_time.Location = New System.Drawing.Point(339, 45)
        Me.blocking_time.Name = "blocking_time"
        Me.blocking_time.Size = New System.Drawing.Size(64, 20)
        Me.blocking_time.TabIndex = 77
        Me.blocking_time.Text = "100"
        Me.blocking_time.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.Label2.Location = New System.Drawing.Point(88, 45)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(100, 20)
        Me.Label2.TabIndex = 76
        Me.Label2.Text = "Spare Time mS"
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.Label1.Location = New System.Drawing.Point(88, 3)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(120, 20)
        Me.Label1.TabIndex = 75
        Me.Label1.Text = "External Trigger mS"
        '
        'extra_time_label
        '
        Me.extra_time_label.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.extra_time_label.Font = New System.Drawing.Font("Arial Narrow", 9.75!)
        Me.extra_time_label.Location = New System.Drawing.Point(18, 42)
        Me.extra_time_label.Name = "extra_time_label"
        Me.extra_time_label.Size = New System.Drawing.Size(64, 20)
        Me.extra_time_label.TabIndex = 74
        Me.extra_time_label.Text = "3456"
        Me.extra_time_label.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'event_label
        '
        Me.event_label.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.event_label.Font = New System.Drawing.Font("Arial Narrow", 9.75!)
        Me.event_label.Location = New System.Drawing.Point(18, 8)
        Me.event_label.Name = "event_label"
        Me.event_label.Size = New System.Drawing.Size(64, 20)
        Me.event_label.TabIndex = 73
        Me.event_label.Text = "4567"
        Me.event_label.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Toggle1_label
        '
        Me.Toggle1_label.BackColor = System.Drawing.SystemColors.ActiveBorder
        Me.Toggle1_label.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Toggle1_label.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Toggle1_label.ForeColor = System.Drawing.Color.Red
        Me.Toggle1_label.Location = New System.Drawing.Point(36, 305)
        Me.Toggle1_label.Name = "Toggle1_label"
        Me.Toggle1_label.Size = New System.Drawing.Size(76, 22)
        Me.Toggle1_label.TabIndex = 81
        Me.Toggle1_label.Text = "Toggle Fire"
        Me.Toggle1_label.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Toggle1_label.Visible = False
        '
        'Toggle2_label
        '
        Me.Toggle2_label.BackColor = System.Drawing.SystemColors.ActiveBorder
        Me.Toggle2_label.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Toggle2_label.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Toggle2_label.ForeColor = System.Drawing.Color.Red
        Me.Toggle2_label.Location = New System.Drawing.Point(151, 306)
        Me.Toggle2_label.Name = "Toggle2_label"
        Me.Toggle2_label.Size = New System.Drawing.Size(76, 22)
        Me.Toggle2_label.TabIndex = 82
        Me.Toggle2_label.Text = "Toggle Fire"
        Me.Toggle2_label.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Toggle2_label.Visible = False
        '
        'Toggle3_label
        '
        Me.Toggle3_label.BackColor = System.Drawing.SystemColors.ActiveBorder
        Me.Toggle3_label.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Toggle3_label.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Toggle3_label.ForeColor = System.Drawing.Color.Red
        Me.Toggle3_label.Location = New System.Drawing.Point(300, 306)
        Me.Toggle3_label.Name = "Toggle3_label"
        Me.Toggle3_label.Size = New System.Drawing.Size(76, 22)
        Me.Toggle3_label.TabIndex = 83
        Me.Toggle3_label.Text = "Toggle Fire"
        Me.Toggle3_label.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Toggle3_label.Visible = False
        '
        'Toggle4_label
        '
        Me.Toggle4_label.BackColor = System.Drawing.SystemColors.ActiveBorder
        Me.Toggle4_label.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Toggle4_label.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Toggle4_label.ForeColor = System.Drawing.Color.Red
        Me.Toggle4_label.Location = New System.Drawing.Point(426, 306)
        Me.Toggle4_label.Name = "Toggle4_label"
        Me.Toggle4_label.Size = New System.Drawing.Size(76, 22)
        Me.Toggle4_label.TabIndex = 84
        Me.Toggle4_label.Text = "Toggle Fire"
        Me.Toggle4_label.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Toggle4_label.Visible = False
        '
        'Master_Panel
        '
        Me.Master_Panel.BackgroundImage = CType(resources.GetObject("Master_Panel.BackgroundImage"), System.Drawing.Image)
        Me.Master_Panel.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Master_Panel.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Master_Panel.Controls.Add(Me.Label8)
        Me.Master_Panel.Controls.Add(Me.topic_label2)
        Me.Master_Panel.Controls.Add(Me.Button14)
        Me.Master_Panel.Controls.Add(Me.Button15)
        Me.Master_Panel.Controls.Add(Me.Button16)
        Me.Master_Panel.Location = New System.Drawing.Point(567, 287)
        Me.Master_Panel.Name = "Master_Panel"
        Me.Master_Panel.Size = New System.Drawing.Size(529, 214)
        Me.Master_Panel.TabIndex = 85
        Me.Master_Panel.Visible = False
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.Silver
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(33, 172)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(222, 34)
        Me.Label8.TabIndex = 56
        Me.Label8.Text = "Test Master  Channel"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'topic_label2
        '
        Me.topic_label2.BackColor = System.Drawing.Color.Silver
        Me.topic_label2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.topic_label2.Location = New System.Drawing.Point(306, 81)
        Me.topic_label2.Name = "topic_label2"
        Me.topic_label2.Size = New System.Drawing.Size(197, 35)
        Me.topic_label2.TabIndex = 22
        Me.topic_label2.Text = "The Buttons above test  the serial link to the Interface unit "
        Me.topic_label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Button14
        '
        Me.Button14.Location = New System.Drawing.Point(307, 13)
        Me.Button14.Name = "Button14"
        Me.Button14.Size = New System.Drawing.Size(46, 35)
        Me.Button14.TabIndex = 2
        Me.Button14.Text = "Bad Char"
        Me.Button14.UseVisualStyleBackColor = True
        '
        'Button15
        '
        Me.Button15.Location = New System.Drawing.Point(359, 13)
        Me.Button15.Name = "Button15"
        Me.Button15.Size = New System.Drawing.Size(55, 35)
        Me.Button15.TabIndex = 1
        Me.Button15.Text = "Comms Test"
        Me.Button15.UseVisualStyleBackColor = True
        '
        'Button16
        '
        Me.Button16.Location = New System.Drawing.Point(420, 13)
        Me.Button16.Name = "Button16"
        Me.Button16.Size = New System.Drawing.Size(76, 35)
        Me.Button16.TabIndex = 0
        Me.Button16.Text = "Hardware Lines"
        Me.Button16.UseVisualStyleBackColor = True
        '
        'serial_port_text2
        '
        Me.serial_port_text2.Location = New System.Drawing.Point(510, 296)
        Me.serial_port_text2.Name = "serial_port_text2"
        Me.serial_port_text2.Size = New System.Drawing.Size(38, 20)
        Me.serial_port_text2.TabIndex = 86
        Me.serial_port_text2.Visible = False
        '
        'Nav_Ships_Speed
        '
        Me.Nav_Ships_Speed.Location = New System.Drawing.Point(237, 354)
        Me.Nav_Ships_Speed.Name = "Nav_Ships_Speed"
        Me.Nav_Ships_Speed.Size = New System.Drawing.Size(57, 20)
        Me.Nav_Ships_Speed.TabIndex = 87
        Me.Nav_Ships_Speed.Text = "0.000"
        Me.Nav_Ships_Speed.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.Nav_Ships_Speed.Visible = False
        '
        'speed_label
        '
        Me.speed_label.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.speed_label.Font = New System.Drawing.Font("Arial Narrow", 9.75!)
        Me.speed_label.Location = New System.Drawing.Point(237, 306)
        Me.speed_label.Name = "speed_label"
        Me.speed_label.Size = New System.Drawing.Size(57, 45)
        Me.speed_label.TabIndex = 88
        Me.speed_label.Text = "Speed m/s"
        Me.speed_label.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.speed_label.Visible = False
        '
        'nav_interval_expected
        '
        Me.nav_interval_expected.Location = New System.Drawing.Point(244, 220)
        Me.nav_interval_expected.Name = "nav_interval_expected"
        Me.nav_interval_expected.Size = New System.Drawing.Size(50, 20)
        Me.nav_interval_expected.TabIndex = 89
        Me.nav_interval_expected.Visible = False
        '
        'Comm2
        '
        Me.Comm2.CommPort = 1
        Me.Comm2.DTREnable = True
        Me.Comm2.EOFChar = CType(26, Byte)
        Me.Comm2.EOFEnable = False
        Me.Comm2.Handshaking = CType(0, Comm64.FLOWTYPES)
        Me.Comm2.InBufferSize = 4096
        Me.Comm2.InputLen = 0
        Me.Comm2.NullDisgard = False
        Me.Comm2.OutBufferSize = 4096
        Me.Comm2.ParentForm = Me
        Me.Comm2.ParityReplace = Global.Microsoft.VisualBasic.ChrW(63)
        Me.Comm2.rThreshold = 1
        Me.Comm2.RTSEnable = True
        Me.Comm2.RxTimeout = 0
        Me.Comm2.Settings = "9600,n,8,1"
        Me.Comm2.sThreshold = 1
        Me.Comm2.TxTimeout = 0
        '
        'Comm12
        '
        Me.Comm12.CommPort = 3
        Me.Comm12.DTREnable = False
        Me.Comm12.EOFChar = CType(127, Byte)
        Me.Comm12.EOFEnable = True
        Me.Comm12.Handshaking = CType(0, Comm64.FLOWTYPES)
        Me.Comm12.InBufferSize = 4096
        Me.Comm12.InputLen = 0
        Me.Comm12.NullDisgard = False
        Me.Comm12.OutBufferSize = 4096
        Me.Comm12.ParentForm = Me
        Me.Comm12.ParityReplace = Global.Microsoft.VisualBasic.ChrW(63)
        Me.Comm12.rThreshold = 1
        Me.Comm12.RTSEnable = True
        Me.Comm12.RxTimeout = 0
        Me.Comm12.Settings = "19200,n,8,1"
        Me.Comm12.sThreshold = 1
        Me.Comm12.TxTimeout = 0
        '
        'ihbt_label4
        '
        Me.ihbt_label4.BackColor = System.Drawing.SystemColors.ActiveBorder
        Me.ihbt_label4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ihbt_label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ihbt_label4.ForeColor = System.Drawing.Color.Red
        Me.ihbt_label4.Location = New System.Drawing.Point(430, 78)
        Me.ihbt_label4.Name = "ihbt_label4"
        Me.ihbt_label4.Size = New System.Drawing.Size(69, 22)
        Me.ihbt_label4.TabIndex = 90
        Me.ihbt_label4.Text = "Inhibit On"
        Me.ihbt_label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Trig4_form
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(553, 504)
        Me.Controls.Add(Me.ihbt_label4)
        Me.Controls.Add(Me.nav_interval_expected)
        Me.Controls.Add(Me.speed_label)
        Me.Controls.Add(Me.Nav_Ships_Speed)
        Me.Controls.Add(Me.serial_port_text2)
        Me.Controls.Add(Me.Master_Panel)
        Me.Controls.Add(Me.Toggle4_label)
        Me.Controls.Add(Me.Toggle3_label)
        Me.Controls.Add(Me.Toggle2_label)
        Me.Controls.Add(Me.Toggle1_label)
        Me.Controls.Add(Me.Label16)
        Me.Controls.Add(Me.shooting_panel)
        Me.Controls.Add(Me.trig4_event)
        Me.Controls.Add(Me.serial_port_text)
        Me.Controls.Add(Me.Serial_Panel1)
        Me.Controls.Add(Me.Slave_Panel)
        Me.Controls.Add(Me.Big_Reset)
        Me.Controls.Add(Me.Unit_label4)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Controls.Add(Me.ihbt_label3)
        Me.Controls.Add(Me.ihbt_label2)
        Me.Controls.Add(Me.ihbt_label1)
        Me.Controls.Add(Me.ms_Label4)
        Me.Controls.Add(Me.ms_Label3)
        Me.Controls.Add(Me.ms_Label2)
        Me.Controls.Add(Me.ms_Label1)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.logo_Panel)
        Me.Controls.Add(Me.Delay4_DWN)
        Me.Controls.Add(Me.Delay3_DWN)
        Me.Controls.Add(Me.Delay2_DWN)
        Me.Controls.Add(Me.Delay1_DWN)
        Me.Controls.Add(Me.Delay1_UP)
        Me.Controls.Add(Me.Delay2_UP)
        Me.Controls.Add(Me.Delay3_UP)
        Me.Controls.Add(Me.Delay4_UP)
        Me.Controls.Add(Me.Delay_Value4)
        Me.Controls.Add(Me.Delay_Value3)
        Me.Controls.Add(Me.Delay_Value2)
        Me.Controls.Add(Me.Delay_Value1)
        Me.Controls.Add(Me.IntExt_OnOff4)
        Me.Controls.Add(Me.IntExt_OnOff3)
        Me.Controls.Add(Me.IntExt_OnOff2)
        Me.Controls.Add(Me.IntExt_OnOff1)
        Me.Controls.Add(Me.Unit_label3)
        Me.Controls.Add(Me.Unit_label2)
        Me.Controls.Add(Me.time_value4)
        Me.Controls.Add(Me.time_value3)
        Me.Controls.Add(Me.time_value2)
        Me.Controls.Add(Me.focus_unit4)
        Me.Controls.Add(Me.focus_unit3)
        Me.Controls.Add(Me.focus_unit2)
        Me.Controls.Add(Me.focus_unit1)
        Me.Controls.Add(Me.time_value1)
        Me.Controls.Add(Me.go_stopGo4)
        Me.Controls.Add(Me.go_stopGo3)
        Me.Controls.Add(Me.go_stopGo2)
        Me.Controls.Add(Me.go_stopGo1)
        Me.Controls.Add(Me.Unit_label1)
        Me.Controls.Add(Me.ShapeContainer1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "Trig4_form"
        Me.Text = "Smart Trigger 4  Win 7 (PC Ver4:104)"
        Me.Slave_Panel.ResumeLayout(False)
        Me.logo_Panel.ResumeLayout(False)
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.Serial_Panel1.ResumeLayout(False)
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.shooting_panel.ResumeLayout(False)
        Me.Master_Panel.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

#End Region


End Class
