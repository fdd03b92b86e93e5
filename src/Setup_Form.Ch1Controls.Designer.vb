Partial Class Setup_Form
    Inherits System.Windows.Forms.Form

    Friend WithEvents range56 As System.Windows.Forms.TabControl
    Friend WithEvents LineShape5 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents LineShape6 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents LineShape7 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents LineShape8 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents Label78 As System.Windows.Forms.Label
    Friend WithEvents mslabel1 As System.Windows.Forms.Label
    Friend WithEvents Send_button1 As System.Windows.Forms.Button
    Friend WithEvents Close_button1 As System.Windows.Forms.Button
    Friend WithEvents Ch_Run_On1 As System.Windows.Forms.CheckBox
    Friend WithEvents Stdby_On1 As System.Windows.Forms.CheckBox
    Friend WithEvents HV_On1 As System.Windows.Forms.CheckBox
    Friend WithEvents Drop_shot_On1 As System.Windows.Forms.CheckBox
    Friend WithEvents Inhibit_On1 As System.Windows.Forms.CheckBox
    Friend WithEvents Label84 As System.Windows.Forms.Label
    Friend WithEvents Pull_rate1 As System.Windows.Forms.TextBox
    Friend WithEvents Label85 As System.Windows.Forms.Label
    Friend WithEvents Label86 As System.Windows.Forms.Label
    Friend WithEvents EarlyStart1 As System.Windows.Forms.TextBox
    Friend WithEvents Label87 As System.Windows.Forms.Label
    Friend WithEvents Label88 As System.Windows.Forms.Label
    Friend WithEvents Inhibit_period1 As System.Windows.Forms.TextBox
    Friend WithEvents Label89 As System.Windows.Forms.Label
    Friend WithEvents Early_Start_on1 As System.Windows.Forms.CheckBox
    Friend WithEvents Late_Finish1 As System.Windows.Forms.CheckBox
    Friend WithEvents Strict_IHbt1 As System.Windows.Forms.CheckBox
    Friend WithEvents Label90 As System.Windows.Forms.Label
    Friend WithEvents Label91 As System.Windows.Forms.Label
    Friend WithEvents Label92 As System.Windows.Forms.Label
    Friend WithEvents range1 As System.Windows.Forms.Label
    Friend WithEvents Label94 As System.Windows.Forms.Label
    Friend WithEvents Pulse_wdith1 As System.Windows.Forms.TextBox
    Friend WithEvents standby1 As System.Windows.Forms.TextBox
    Friend WithEvents Print_delay1 As System.Windows.Forms.TextBox
    Friend WithEvents time_base1 As System.Windows.Forms.TextBox

    Friend WithEvents Label95 As System.Windows.Forms.Label
    Friend WithEvents Unit_Ident1 As System.Windows.Forms.Label
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents mslabel2 As System.Windows.Forms.Label
    Friend WithEvents Last_button2 As System.Windows.Forms.Button
    Friend WithEvents Next_Button2 As System.Windows.Forms.Button
    Friend WithEvents Send_button2 As System.Windows.Forms.Button
    Friend WithEvents Close_button2 As System.Windows.Forms.Button
    Friend WithEvents Every_LabelB2 As System.Windows.Forms.Label
    Friend WithEvents Every_Count2 As System.Windows.Forms.TextBox
    Friend WithEvents Every_labelA2 As System.Windows.Forms.Label
    Friend WithEvents Ch_Run_On2 As System.Windows.Forms.CheckBox
    Friend WithEvents Stdby_On2 As System.Windows.Forms.CheckBox
    Friend WithEvents HV_On2 As System.Windows.Forms.CheckBox
    Friend WithEvents Drop_shot_On2 As System.Windows.Forms.CheckBox
    Friend WithEvents Inhibit_On2 As System.Windows.Forms.CheckBox
End Class
