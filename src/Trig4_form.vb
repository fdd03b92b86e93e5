<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Trig4_form
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Try/Finally makes the base Form's cleanup run even if disposing the contained
        ' components throws, so the window handle and other base resources are still released.
        Try
            ' disposing is True only on an explicit Dispose call. When it is False, on the
            ' finalizer path, other managed objects may already be finalized, so the container is
            ' left alone. The Nothing check covers a form that has no container-owned components.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Passing the same disposing flag lets the base class choose between full cleanup and
            ' unmanaged-only cleanup in the same way.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets methods of this class attach to these controls' events through Handles
    ''' clauses, and Friend scope makes them reachable from other code in the same assembly.
    ''' Assigning a new object to one of these fields moves its Handles bindings to that object.
    ''' </summary>
    Friend WithEvents Unit_label1 As System.Windows.Forms.Label
    ''' <summary>
    ''' The go_stopGo, time_value, focus_unit, Unit_label, IntExt_OnOff, Delay_Value, Delay_UP,
    ''' Delay_DWN and ms_Label fields each come as a set numbered 1 to 4. In this list, the shared
    ''' numeric suffix is the only thing that ties a member of one set to its counterpart in
    ''' another.
    ''' </summary>
    Friend WithEvents go_stopGo1 As System.Windows.Forms.Button
    Friend WithEvents go_stopGo2 As System.Windows.Forms.Button
    Friend WithEvents go_stopGo3 As System.Windows.Forms.Button
    Friend WithEvents go_stopGo4 As System.Windows.Forms.Button
    Friend WithEvents time_value1 As System.Windows.Forms.Label
    Friend WithEvents focus_unit1 As System.Windows.Forms.Label
    Friend WithEvents focus_unit2 As System.Windows.Forms.Label
    Friend WithEvents focus_unit3 As System.Windows.Forms.Label
    Friend WithEvents focus_unit4 As System.Windows.Forms.Label
    Friend WithEvents time_value2 As System.Windows.Forms.Label
    Friend WithEvents time_value3 As System.Windows.Forms.Label
    Friend WithEvents time_value4 As System.Windows.Forms.Label
    Friend WithEvents Unit_label2 As System.Windows.Forms.Label
    Friend WithEvents Unit_label3 As System.Windows.Forms.Label
    Friend WithEvents Unit_label4 As System.Windows.Forms.Label
    Friend WithEvents IntExt_OnOff1 As System.Windows.Forms.Button
    Friend WithEvents IntExt_OnOff2 As System.Windows.Forms.Button
    Friend WithEvents IntExt_OnOff3 As System.Windows.Forms.Button
    Friend WithEvents IntExt_OnOff4 As System.Windows.Forms.Button
    ''' <summary>
    ''' In the Visual Basic Power Packs library a LineShape is drawn only when it sits inside a
    ''' ShapeContainer, so LineShape1 appears only if ShapeContainer1 holds it and is itself on the
    ''' form.
    ''' </summary>
    Friend WithEvents ShapeContainer1 As Microsoft.VisualBasic.PowerPacks.ShapeContainer
    Friend WithEvents LineShape1 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents Delay_Value1 As System.Windows.Forms.Label
    Friend WithEvents Delay_Value2 As System.Windows.Forms.Label
    Friend WithEvents Delay_Value3 As System.Windows.Forms.Label
    Friend WithEvents Delay_Value4 As System.Windows.Forms.Label
    Friend WithEvents Delay4_UP As System.Windows.Forms.Button
    Friend WithEvents Delay3_UP As System.Windows.Forms.Button
    Friend WithEvents Delay2_UP As System.Windows.Forms.Button
    Friend WithEvents Delay1_UP As System.Windows.Forms.Button
    Friend WithEvents Delay1_DWN As System.Windows.Forms.Button
    Friend WithEvents Delay2_DWN As System.Windows.Forms.Button
    Friend WithEvents Delay3_DWN As System.Windows.Forms.Button
    Friend WithEvents Delay4_DWN As System.Windows.Forms.Button
    ''' <summary>
    ''' Slave_Panel, logo_Panel, Serial_Panel1, shooting_panel and Master_Panel are container
    ''' panels, so any controls placed inside one are shown, hidden, enabled and moved together with
    ''' it.
    ''' </summary>
    Friend WithEvents Slave_Panel As System.Windows.Forms.Panel
    Friend WithEvents Button12 As System.Windows.Forms.Button
    Friend WithEvents Button11 As System.Windows.Forms.Button
    Friend WithEvents Button10 As System.Windows.Forms.Button
    Friend WithEvents Button9 As System.Windows.Forms.Button
    Friend WithEvents logo_Panel As System.Windows.Forms.Panel
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents Version_label As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents ms_Label1 As System.Windows.Forms.Label
    Friend WithEvents ms_Label2 As System.Windows.Forms.Label
    Friend WithEvents ms_Label3 As System.Windows.Forms.Label
    Friend WithEvents ms_Label4 As System.Windows.Forms.Label

    ''' <summary>
    ''' The ihbt labels are numbered 1 to 3 here, and ihbt_label4 is declared near the end of the
    ''' list. The order of declaration has no effect on layout or behavior.
    ''' </summary>
    Friend WithEvents ihbt_label1 As System.Windows.Forms.Label
    Friend WithEvents ihbt_label2 As System.Windows.Forms.Label
    Friend WithEvents ihbt_label3 As System.Windows.Forms.Label
    ''' <summary>
    ''' A ToolStripStatusLabel appears only once it is added to a strip's Items collection. Its Text
    ''' can be changed at run time without touching the rest of the strip.
    ''' </summary>
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel2 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel3 As System.Windows.Forms.ToolStripStatusLabel
    ''' <summary>
    ''' Each ToolStripMenuItem raises Click when chosen. It becomes visible only after being added
    ''' to MenuStrip1's Items or to another item's DropDownItems, which makes nested menus possible.
    ''' </summary>
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LoadSetupToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SaveSetuoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExitToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RunStopToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RunAllChsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents StopAllChsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents StdbyAllChsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HardWareToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SetUpSlaveChToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SetUpMasterChToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SonarunitToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents KillSonarUnitStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SerialCOMPortF10ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HardWareToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TestSlaveChsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TestMasterChToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ReLoadParmaetersToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PrintToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PrintSetupToPrinterToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Big_Reset As System.Windows.Forms.Button
    ''' <summary>
    ''' Set_Time and hware_timer are Windows Forms timers. Their Tick events run on the UI thread,
    ''' so handlers can update controls directly. They fire only while Enabled is True and the
    ''' message loop is running, and a slow handler delays later ticks instead of overlapping them.
    ''' </summary>
    Friend WithEvents Set_Time As System.Windows.Forms.Timer
    Friend WithEvents Serial_Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Refresh_ports As System.Windows.Forms.Button
    Friend WithEvents COMPortsBox1 As System.Windows.Forms.ComboBox
    Friend WithEvents num_portsLabel As System.Windows.Forms.Label
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents topic_label As System.Windows.Forms.Label
    Friend WithEvents hware_timer As System.Windows.Forms.Timer
    ''' <summary>
    ''' Comm1, Comm2 and Comm12 are instances of Comm64.Comm declared WithEvents, so any events that
    ''' type exposes can be handled in this class through Handles clauses.
    ''' </summary>
    Friend WithEvents Comm1 As Comm64.Comm
    Friend WithEvents serial_port_text As System.Windows.Forms.TextBox
    Friend WithEvents trig4_event As System.Windows.Forms.TextBox
    Friend WithEvents shooting_panel As System.Windows.Forms.Panel
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents gerslabel As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents blocking_time As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents extra_time_label As System.Windows.Forms.Label
    Friend WithEvents event_label As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents StopBuzzerToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents shouldbe As System.Windows.Forms.Label
    Friend WithEvents Toggle4_label As System.Windows.Forms.Label
    Friend WithEvents Toggle3_label As System.Windows.Forms.Label
    Friend WithEvents Toggle2_label As System.Windows.Forms.Label
    Friend WithEvents Toggle1_label As System.Windows.Forms.Label
    Friend WithEvents ExitClearRegistryToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Change_channel As System.Windows.Forms.Button
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Master_Panel As System.Windows.Forms.Panel
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents topic_label2 As System.Windows.Forms.Label
    Friend WithEvents Button14 As System.Windows.Forms.Button
    Friend WithEvents Button15 As System.Windows.Forms.Button
    Friend WithEvents Button16 As System.Windows.Forms.Button
    Friend WithEvents ToolStripMenuItem3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents serial_port_text2 As System.Windows.Forms.TextBox
    Friend WithEvents speed_label As System.Windows.Forms.Label
    Friend WithEvents Nav_Ships_Speed As System.Windows.Forms.TextBox
    Friend WithEvents RunStopNavLinkToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents nav_interval_expected As System.Windows.Forms.TextBox
    Friend WithEvents TestDTRToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Comm2 As Comm64.Comm
    Friend WithEvents Comm12 As Comm64.Comm
    Friend WithEvents ihbt_label4 As System.Windows.Forms.Label

    ''' <summary>
    ''' The fields from here on are not designer controls. Visual Basic initializes class fields to
    ''' False, 0 or Nothing, so they hold those values until first assigned.
    ''' </summary>
    Private errox As Boolean
    Public mystring As String
    Private timcount As Integer
    Private xval As Integer
    Private baddo As Boolean
    Private changing As Integer
    Private master_set As Integer
    Private busy_count As Integer
    Private timex As Integer
    Private ups As Integer
    Private testerx As Integer
    Private hwarect As Integer
    Private topic_4 As String
    Private key_4 As String
    Public mystr_new As String
    ''' <summary>
    ''' build_string and the other Byte() fields are Nothing until an array is assigned. Reading
    ''' Length or indexing them before then throws NullReferenceException.
    ''' </summary>
    Public build_string As Byte()
    Private mystr_4 As String

    ''' <summary>
    ''' Public fields from here on can be read and written by any code that holds a reference to the
    ''' form, so their values are shared state and not private to one method.
    ''' </summary>
    Public indxt As Integer
    Public opt As Integer
    Public opter As Integer
    Public myval As Integer
    Public mystr As String
    Public mybyte As Byte
    Public myval2 As Integer
    ''' <summary>
    ''' input_text, output_text, inners and comBuffer are arrays, so assigning one field to another
    ''' shares a single array instead of copying its contents.
    ''' </summary>
    Public input_text As Byte()
    Public input_text2 As String
    Public output_text As Byte()
    Public inners As Byte()
    ''' <summary>
    ''' With the default project setting, Visual Basic checks Integer arithmetic, so a count that
    ''' grows past 2147483647 throws OverflowException instead of wrapping.
    ''' </summary>
    Public bytesin As Integer
    Public comBuffer As Byte()
    Public outstr As String
    Public output_string As String
    ''' <summary>
    ''' rxidx, rxidx2, rxidy and old_index start at 0. If any of them is used to index an array, it
    ''' must stay between 0 and that array's upper bound.
    ''' </summary>
    Public rxidx As Integer
    Public rxidx2 As Integer
    Public rxidy As Integer
    Public old_index As Integer
    Public bytes_in_port As Integer
    Public value_ret As Byte
    Public xcounter As Integer
    Public xcounter2 As Integer
    Public total_bytes As Integer
    Public total_bytes2 As Integer
    ''' <summary>
    ''' These counters and the Buffer1 to Buffer42 arrays are paired by name. Any counter that is
    ''' reset or advanced must stay within the length of its own array.
    ''' </summary>
    Public buf1_count As Integer
    Public buf2_count As Integer 'used to tel lwhere to put next char
    Public buf3_count As Integer
    Public buf4_count As Integer
    ''' <summary>
    ''' The buf*_count2 fields are a second set of four counters, separate from buf1_count to
    ''' buf4_count, and each field keeps its own value.
    ''' </summary>
    Public buf1_count2 As Integer
    Public buf2_count2 As Integer
    Public buf3_count2 As Integer
    Public buf4_count2 As Integer
    Public mycount As Integer
    ''' <summary>
    ''' mycount and mycount2 are Public Integers starting at 0, so any code holding the form can
    ''' reset or change them.
    ''' </summary>
    Public mycount2 As Integer
    ''' <summary>
    ''' busy_sorting and busy_sorting2 start False. They are plain Boolean fields with no locking,
    ''' so a single read or write is atomic, but nothing orders their use across threads.
    ''' </summary>
    Public busy_sorting As Boolean
    Public busy_sorting2 As Boolean
    ''' <summary>
    ''' conteryq starts at 0 like the other Integer fields and, being Public, can be changed from
    ''' any code that reaches the form.
    ''' </summary>
    Public conteryq As Integer

End Class
