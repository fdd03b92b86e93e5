' Keeps the PC's copy of a four-channel trigger interface's settings in step with the unit over a
' serial link, using the registry as the store. make_ini writes default settings;
' Get_trigger_Setup and sort_smartUnits load them; save_trigger, save_this_unit and save_master
' write them back. Loaded values are clamped, then encoded into the byte arrays such as
' TimePeriodH/L and PrtDelayH/L by SortLowHigh, SortInteger, Sort_PdelaysHL and sort_extCount.
' Every sender ReDims the shared outers buffer into a frame and writes it through
' Trig4_form.Comm12 only when that port is open. Replies arrive either as one status byte for
' sort_single or as a filled Cmdx buffer for ReaD_setup, which decodes the bytes and redraws the
' channel controls; several routines act on the channel in this_trig, so it must be set first.
Imports System.IO.Ports
Imports System.Threading
Imports System.Math

Module Trigger4_module
    'Maybe some of these colours are not in use now ?????????
    Public Const BLACK As Long = 0
    Public Const GREEN As Long = &HFF00
    ''' <summary>
    ''' Besides being a colour, YELLOW (65535) is the 16-bit ceiling that SortLowHigh subtracts
    ''' from, so changing its value would change every count-down value sent to the unit.
    ''' </summary>
    Public Const YELLOW As Long = &HFFFF
    Public Const BLUE As Integer = &HFF0000
    Public Const MAGENTA As Integer = &HFF00FF
    Public Const CYAN As Integer = &HFFFF00
    Public Const WHITE As Integer = &HFFFFFF
    Public Const GREY As Integer = &HC0C0C0

    'end of useless colors maybe!! =============================

    Public Const DARKBLUE As Integer = &H800000
    Public Const DARKGREY As Integer = &H808080

    Public RXCnt As Integer
    Public myLittleVer As String = "Ver 4:104"
    Public RXArray(2000) As Byte     '2000
    ''' <summary>
    ''' ReaD_setup reads a reply from indices 2 to 22 and then zeroes indices 0 to 27, so this
    ''' buffer must keep at least 28 entries.
    ''' </summary>
    Public Cmdx(80) As Byte          'Note not more than 50 !
    ''' <summary>
    ''' Scale from a sonar range to a timer value, used by change_timers and Do_SonarRange. The
    ''' product is stored in an Integer, so a range of 100 becomes 133 and a range of 500 (666.65)
    ''' becomes 667.
    ''' </summary>
    Public Mili_Meter As Double = 1.3333
    Public output_string As String
    Public input_string As String
    Public key_busy As Integer
    Public trig_data_in As String
    Public old_value(5) As Integer
    Public Messag(4) As String
    ''' <summary>
    ''' Frame buffer shared by every sender in this module. Each sender ReDims it without Preserve,
    ''' which allocates a new array, so a reference already kept in sort_one, last_cmd1 or
    ''' sort_master1 still holds the frame it was given after the next frame is built.
    ''' </summary>
    Public outers() As Byte
    Public modex As String
    Public startup As Boolean
    ''' <summary>
    ''' sort_one to sort_four hold the last full 26-byte set-up frame that sort_the_Downloads built
    ''' for channels 1 to 4.
    ''' </summary>
    Public sort_one() As Byte
    Public sort_two() As Byte
    Public sort_three() As Byte
    Public sort_four() As Byte
    ''' <summary>
    ''' Holds the last master frame that SetUpMaster wrote while the port was open.
    ''' </summary>
    Public sort_master1() As Byte
    Public sort_master2() As Byte
    ''' <summary>
    ''' last_cmd1 to last_cmd4 hold each channel's most recent short frame, either the timer frame
    ''' from change_timers or the mode frame from change_mode. modex records which kind was sent
    ''' last and for which channel.
    ''' </summary>
    Public last_cmd1() As Byte
    Public last_cmd2() As Byte
    Public last_cmd3() As Byte
    Public last_cmd4() As Byte
    Public NavPort As Integer
    Public NavLnk As Boolean ' Navigation system link status, active is true
    Public Navlink_Available As Boolean
    Public Nav_link_form As Boolean
    Public search_string As String
    Public Nav_SpeedScale As Integer
    Public Nav_Updatetrigger As Integer
    Public Navbaud As String
    Public Navterminate As Char
    Public NavPosn As Integer
    Public NaVSpacer As Char
    Public comm2_string As String
    Public aryTextFile() As String
    Public speed_update_count As Integer
    Public speed_update_trigger As Integer
    Public trigger_count As Long
    Public SETUPFORM As Boolean
    Public MASTERFORM As Boolean
    Public App_Title As String
    Public sending_master As Boolean = False
    Public remainder_time As Integer
    Public new_load As Boolean
    Public WAITPERIOD As Long
    Public topic As String
    Public key As String
    Public mystr As String
    Public V_ersion As String
    Public box_version As Byte
    ''' <summary>
    ''' Set by sort_single when a status code arrives while box_version is still 0, just before
    ''' get_version requests the version.
    ''' </summary>
    Public need_version As Boolean
    Public test_version As Boolean
    Public shooting As Boolean
    Public force_reboot As Boolean
    Public firstload As Boolean
    Public booting_up As Boolean
    ''' <summary>
    ''' Channel currently addressed, 1 to 4. change_timers, change_mode, sort_keycodes and the
    ''' channel byte of sort_the_Downloads act on it. change_focus and sort_badRepsonse advance it,
    ''' with 4 wrapping to 1.
    ''' </summary>
    Public this_trig As Integer
    Public save_type As Integer
    ''' <summary>
    ''' Counts &amp;H3F no-reply codes in sort_single. The third one resets it to 0 and hands over
    ''' to sort_badRepsonse.
    ''' </summary>
    Public bad_reply As Integer
    ''' <summary>
    ''' Set to -1 by sort_single on code &amp;H5A and back to 0 on code &amp;H58.
    ''' </summary>
    Public Master_Busy As Integer
    Public msgwin As Integer
    Public setwin As Integer
    Public master_win As Integer
    Public prtwin As Integer
    Public meshwin As Integer
    ''' <summary>
    ''' sort_single zeroes this for many of the status codes it recognises.
    ''' </summary>
    Public not_found As Integer
    Public got_clock As Boolean
    Public Buzzeron As Boolean
    ''' <summary>
    ''' Holds the last dialog answer. MsgBoxResult and DialogResult both use 6 for Yes and 7 for No,
    ''' so a MsgBox result stored here matches the DialogResult cases that sort_single and
    ''' sort_badRepsonse test.
    ''' </summary>
    Public resultmbox As DialogResult
    ''' <summary>
    ''' Channel that follows the sonar range, read from General/Sonar_Unit. A value above 4, such as
    ''' the 5 that make_ini writes, leaves no channel in sonar use.
    ''' </summary>
    Public sonar_unit As Integer
    ''' <summary>
    ''' Range in metres. Get_trigger_Setup limits it to 50..500 and falls back to 100, including
    ''' when the key is missing.
    ''' </summary>
    Public sonar_range As Integer
    Public sonar_string As String
    ''' <summary>
    ''' Entries are either 0 or -1 (&amp;HFFFFFFFF), because sort_keycodes tests them with bitwise
    ''' Not.
    ''' </summary>
    Public sonar_use(4) As Integer
    ''' <summary>
    ''' MHbtH/MHbtL and SodTimeH/SodTimeL hold Master_Ihbt and Master_Sod in SortLowHigh count-down
    ''' form for the &amp;HA0 master frame. ReaD_setup case 5 turns them back into numbers with
    ''' readLowHigh.
    ''' </summary>
    Public MHbtH As Byte
    Public MHbtL As Byte
    Public SodTimeH As Byte
    Public SodTimeL As Byte
    ''' <summary>
    ''' Copy of Master_ExtSetUp for the master frame. It carries the USE_SOD, EXT_CLOCK and
    ''' IHBT_SYNC bits.
    ''' </summary>
    Public ExtSetup As Byte
    ''' <summary>
    ''' Master external count in sort_extCount form, 256 minus the count; a count of 1 is sent as
    ''' 255.
    ''' </summary>
    Public MExtCount As Byte
    Public total_time As Integer
    ''' <summary>
    ''' Low_Num and High_Num receive the result of SortLowHigh and SortInteger. Every caller copies
    ''' them straight away, because the next encode call overwrites both.
    ''' </summary>
    Public Low_Num As Byte
    Public High_Num As Byte
    Public stripping As Boolean
    Public total_ports As Integer
    Public vessel As String
    ''' <summary>
    ''' Return value of the most recent Comm12.writeBytes call.
    ''' </summary>
    Public n As Integer
    ''' <summary>
    ''' 0..5 when it comes from the registry or from refresh_master. It is sent as the last data
    ''' byte of the master frame.
    ''' </summary>
    Public trigger_filter As Byte
    Public Spare1(5) As Byte
    Public message(4) As String
    ''' <summary>
    ''' 0, 1 or 2; it selects 3.125, 6.25 or 12.5 metres between shots in calculate_ext_int and
    ''' Get_trigger_Setup.
    ''' </summary>
    Public Shot_point_interval As Integer
    Public system_vessel_speed As Double
    Public system_text_interval As Double
    Public system_text_extra As Double
    Public trigger_int_time As Long
    Public speedy As Double
    Public intervalx As Double
    Public outx() As Byte
    Public changing As Integer
    Public company As String
    Public lookers As Integer
    Public look_string As String
    ''' <summary>
    ''' One bit per channel, &amp;H1 to &amp;H8. change_timers and sort_the_Downloads Or in the bit
    ''' of the channel whose frame they build.
    ''' </summary>
    Public Confirmed As Byte
    Public Trig_port As Integer
    Public port_error As Integer
    Public trig4_rcvstr As String
    ''' <summary>
    ''' Counts clock-failure codes (&amp;H3D and &amp;H3E) in sort_single. The warning box appears
    ''' when it passes 1, and the count then restarts.
    ''' </summary>
    Public no_clock As Integer
    ''' <summary>
    ''' When True, ReaD_setup only logs the received bytes and keeps the PC's values. ReaD_setup
    ''' sets it back to False at the end of every call, so a request covers exactly one reply.
    ''' </summary>
    Public dont_set As Boolean
    Public myct As Integer
    Public opter As Integer
    Public copy_string, copyx_string As String
    Public using_string As String
    Public hold_over As Boolean
    Public hold_over_string As String
    Public unit_pdcount As Integer
    Public unit_pdremain As Integer
    ''' <summary>
    ''' unit_inistring holds each channel's raw slash-separated registry string for sort_smartUnits.
    ''' unit_ident holds the name from that string's first field.
    ''' </summary>
    Public unit_inistring(24), unit_ident(5) As String
    ''' <summary>
    ''' Per-channel settings in user units, indexed by channel 1 to 4. unit_stat is the mode bit
    ''' field (ALL_SPLIT to STDBY); unit_Stdby and unit_PulseW are small counts that share one byte
    ''' when packed.
    ''' </summary>
    Public unit_Timer1(5), unit_pdelay(5), unit_EarlySt(5), unit_PulseW(5), unit_PullRate(5), unit_Mesh(5), unit_Extcount(5), unit_stat(5), unit_Stdby(5), unit_ihbStat(5), DropShot(5), StdbyPwidth(5) As Integer
    ''' <summary>
    ''' Fixed-fire rate bytes in SortLowHigh form and the fixed-fire count for each channel.
    ''' </summary>
    Public FixedRateL(5), FixedRateH(5), Unit_FixedCount(5) As Byte
    Public Unit_Fixed_Rate(5) As Integer
    Public Unit_Opmode1(5) As Byte
    ''' <summary>
    ''' Per-channel bytes in the form they travel in the set-up frame. sort_the_Downloads fills them
    ''' from the unit_* arrays, and ReaD_setup fills them from Cmdx.
    ''' </summary>
    Public TimePeriodH(5), TimePeriodL(5), PrtDelayH(5), PrtDelayL(5), EStartH(5), EStartL(5), OppMode(5), MeshDelay(5), INHIBIT_Status(5), ExtCount(5) As Byte
    ''' <summary>
    ''' Sized 0..4, unlike the 0..5 arrays beside it; only indices 1 to 4 are used in this module.
    ''' </summary>
    Public PullRate(4) As Byte
    Public slave1 As Boolean
    Public slave2 As Boolean
    Public slave3 As Boolean
    Public slave4 As Boolean
    Public master1 As Boolean
    Public master2 As Boolean
    Public setx1 As Boolean
    Public setx2 As Boolean
    Public setx3 As Boolean
    Public setx4 As Boolean
    Public EE_Version As Byte
    Public autosetup As Boolean
    Public this_setup As Integer

    ''' <summary>
    ''' TOGGLE and FIXED_FIRE are bits of Unit_Opmode1, tested by sort_fixed_fire.
    ''' </summary>
    Public Const TOGGLE As Integer = 1
    Public Const FIXED_FIRE As Integer = 2
    ''' <summary>
    ''' ALL_SPLIT down to STDBY are bits of unit_stat, which change_mode and sort_the_Downloads copy
    ''' into OppMode as the mode byte. Code here clears a bit by subtracting it only after testing
    ''' that it is set, so no borrow reaches the neighbouring bits.
    ''' </summary>
    Public Const ALL_SPLIT As Integer = &H80
    Public Const EXT_INT As Integer = &H40
    Public Const EVENT_ONOFF As Integer = &H20
    Public Const RUN_STOP As Integer = &H10
    Public Const IHBT_ONOFF As Integer = &H8
    Public Const MESH_ONOFFS As Integer = &H4
    Public Const HV_ONOFFS As Integer = &H2
    Public Const STDBY As Integer = &H1
    Public Const STRICT As Integer = &H80
    Public Const LATE As Integer = &H40
    Public Const EARLY As Integer = &H20
    Public Const DROP As Integer = &H10

    ''' <summary>
    ''' Encoded sum of Master_Ihbt and BlockTime. One pair is shared by all channels; it goes into
    ''' every channel's set-up frame, and every channel reply read by ReaD_setup overwrites it.
    ''' </summary>
    Public FulInhTimeH As Byte
    Public FulInhTimeL As Byte
    Public Master_Ihbt As Integer
    Public Master_Sod As Integer
    Public Master_ExtSetUp As Integer
    Public Master_ExtCount As Integer
    ''' <summary>
    ''' Blocking time. SortInteger turns it into BlockHi/BlockLo, so those bytes hold the value plus
    ''' 1. It is also added to Master_Ihbt to form the full inhibit.
    ''' </summary>
    Public BlockTime As Integer
    Public full_inhibit As Integer
    Public BlockHi As Byte
    Public BlockLo As Byte

    ''' <summary>
    ''' Bits of Master_ExtSetUp, set from three check boxes on Master_form by sortExtset.
    ''' </summary>
    Public Const USE_SOD As Integer = &H80
    Public Const EXT_CLOCK As Integer = &H40
    Public Const IHBT_SYNC As Integer = &H20

    Public xvalueXY As Integer
    ''' <summary>
    ''' ExtraHi/ExtraLo hold total_time, the expected external interval, in SortInteger form for the
    ''' master frame.
    ''' </summary>
    Public ExtraHi As Byte
    Public ExtraLo As Byte
    ''' <summary>
    ''' RateHi/RateLo and the Fixed_Fire fields are filled only from a master reply in ReaD_setup
    ''' case 5.
    ''' </summary>
    Public RateLo As Byte
    Public RateHi As Byte
    Public Fixed_Fire_Channel As Byte
    Public Fixed_Fire_Count As Byte
    Public Fixed_Fire_Rate As Integer

    ''' <summary>
    ''' Writes a complete default set of registry keys for a first run and sets the matching
    ''' globals. It asks for the trigger port until it gets a number from 1 to 99. It then stores
    ''' four set-ups, Remote_Units1 to Remote_Units4, whose four units differ only in timer, print
    ''' delay and early start. Each unit string uses the field order that sort_smartUnits parses and
    ''' save_this_unit writes.
    ''' </summary>
    Public Sub make_ini()
        Dim yy As Integer
        Dim Apss, keys, setting As String
        Apss = "General"
        keys = "Vessel_Name"
        setting = "The Ship"
        Put_Settings(Apss, keys, setting)
        keys = "Company"
        setting = "The Company"
        Put_Settings(Apss, keys, setting)
        keys = "Sonar_Unit"
        setting = "5"
        Put_Settings(Apss, keys, setting)
again:
        Apss = "Serial"
        keys = "TrigPort"
        setting = InputBox("What Serial Com Port Number For SmarT-Trigger?", "Set The Trigger Com Port", "1", )

        Beep()
        Beep()
        If setting = "" Then
            GoTo again
        End If
        If Val(setting) > 99 Then GoTo again
        If Val(setting) < 1 Then GoTo again
        Put_Settings(Apss, keys, setting)
        keys = "SmarTBaud"
        setting = "19200"
        Put_Settings(Apss, keys, setting)

        yy = 1
        Apss = "Remote_Units" & Format(yy, "")

        keys = "Unit1"
        ' Full field order: name, timer, print delay, early start, pulse width, pull rate, mesh,
        ' standby, unit_stat, inhibit status, ext count, fixed rate, fixed count, Unit_Opmode1,
        ' Spare1. The stat value 16 is RUN_STOP alone, so each unit loads as running.
        setting = "MiniG/500/60/1855/1/63/129/1/16/0/1/250/4/0/45" 'length,period,pdelay, early st,pw,puls rt,mesh
        Put_Settings(Apss, keys, setting)
        keys = "Unit2"
        setting = "Boomer/500/60/1855/1/63/129/1/16/0/1/250/4/0/45"   'length,period,pdelay, early st,pw,pulrt,mesh
        Put_Settings(Apss, keys, setting)
        keys = "Unit3"
        setting = "Sub Bottom/500/60/1855/1/63/129/1/16/0/1/250/4/0/45"   'length,period,pdelay, early st,pw,pulrt,mesh
        Put_Settings(Apss, keys, setting)
        keys = "Unit4"
        setting = "Sparker/500/60/1855/1/63/129/1/16/0/1/250/4/0/45"   'length,period,pdelay, early st,pw,pulrt,mesh
        Put_Settings(Apss, keys, setting)

        yy = 2
        Apss = "Remote_Units" & Format(yy, "")

        keys = "Unit1"
        setting = "MiniG/900/90/1955/1/63/129/1/16/0/1/250/4/0/45" 'length,period,pdelay, early st,pw,pulrt,mesh
        Put_Settings(Apss, keys, setting)
        keys = "Unit2"
        setting = "Boomer/900/90/1955/1/63/129/1/16/0/1/250/4/0/45"   'length,period,pdelay, early st,pw,pulrt,mesh
        Put_Settings(Apss, keys, setting)
        keys = "Unit3"
        setting = "Sub Bottom/900/90/1955/1/63/129/1/16/0/1/250/4/0/45"   'length,period,pdelay, early st,pw,pulrt,mesh
        Put_Settings(Apss, keys, setting)
        keys = "Unit4"
        setting = "Sparker/900/90/1955/1/63/129/1/16/0/1/250/4/0/45"   'length,period,pdelay, early st,pw,pulrt,mesh
        Put_Settings(Apss, keys, setting)

        yy = 3
        Apss = "Remote_Units" & Format(yy, "")

        keys = "Unit1"
        setting = "MiniG/750/75/1955/1/63/129/1/16/0/1/250/4/0/45" 'length,period,pdelay, early st,pw,pulrt,mesh
        Put_Settings(Apss, keys, setting)
        keys = "Unit2"
        setting = "Boomer/750/75/1955/1/63/129/1/16/0/1/250/4/0/45"   'length,period,pdelay, early st,pw,pulrt,mesh
        Put_Settings(Apss, keys, setting)
        keys = "Unit3"
        setting = "Sub Bottom/750/75/1955/1/63/129/1/16/0/1/250/4/0/45"   'length,period,pdelay, early st,pw,pulrt,mesh
        Put_Settings(Apss, keys, setting)
        keys = "Unit4"
        setting = "Sparker/750/75/1955/1/63/129/1/16/0/1/250/4/0/45"   'length,period,pdelay, early st,pw,pulrt,mesh
        Put_Settings(Apss, keys, setting)

        yy = 4
        Apss = "Remote_Units" & Format(yy, "")

        keys = "Unit1"
        setting = "MiniG/650/65/1955/1/63/129/1/16/0/1/250/4/0/45" 'length,period,pdelay, early st,pw,pulsr conunt,mesh
        Put_Settings(Apss, keys, setting)
        keys = "Unit2"
        setting = "Boomer/650/65/1955/1/63/129/1/16/0/1/250/4/0/45"   'length,period,pdelay, early st,pw,pulsrconunt,mesh
        Put_Settings(Apss, keys, setting)
        keys = "Unit3"
        setting = "Sub Bottom/650/65/1955/1/63/129/1/16/0/1/250/4/0/45"   'length,period,pdelay, early st,pw,pulsrconunt,mesh
        Put_Settings(Apss, keys, setting)
        keys = "Unit4"
        setting = "Sparker/650/65/1955/1/63/129/1/16/0/1/250/4/0/45"   'length,period,pdelay, early st,pw,pulsrconunt,mesh
        Put_Settings(Apss, keys, setting)

        Apss = "NavLink"
        keys = "LinkPort"
        setting = "1"
        Put_Settings(Apss, keys, setting)
        ' The NavLink values are also copied into the globals, so the current run has them without
        ' reading the registry back.
        NavPort = Val(setting)
        keys = "PortSet"
        setting = "9600"
        Put_Settings(Apss, keys, setting)
        keys = "Spacer"
        setting = "0"
        Put_Settings(Apss, keys, setting)
        NaVSpacer = ","
        keys = "StrPosn"
        setting = "4"
        Put_Settings(Apss, keys, setting)
        NavPosn = Val(setting)
        keys = "SpeedScale"
        setting = "0" 'setting = knots
        Put_Settings(Apss, keys, setting)
        Nav_SpeedScale = Val(setting)
        keys = "UpdateTrg"
        setting = "10"
        Put_Settings(Apss, keys, setting)
        Nav_Updatetrigger = Val(setting)


        Apss = "Master"
        keys = "Inhibit"
        setting = "2000" 'minimum inhibit time
        Put_Settings(Apss, keys, setting)
        keys = "SodTime"
        setting = "47"
        Put_Settings(Apss, keys, setting)
        keys = "ExtSetup"
        setting = "128"
        Put_Settings(Apss, keys, setting)
        keys = "MExtCt"
        setting = "1"
        Put_Settings(Apss, keys, setting)
        keys = "NewLoad"
        setting = "0"
        Put_Settings(Apss, keys, setting)
        keys = "Ext_Interval"
        setting = "5399"
        Put_Settings(Apss, keys, setting)
        ' 5399 agrees with what Get_trigger_Setup computes for 4.5 knots at SPI 2: 12.5 m divided
        ' by about 2.315 m/s is about 5.3996 s.
        trigger_int_time = 5399
        keys = "SPI"
        setting = "2"
        Put_Settings(Apss, keys, setting)
        Shot_point_interval = 2
        keys = "Block"
        setting = "100"
        Put_Settings(Apss, keys, setting)
        BlockTime = 100
        Dim ttt As Integer
        ' SortInteger(100) gives BlockHi 0 and BlockLo 101, because SortInteger adds 1 to the low
        ' byte.
        ttt = Val(BlockTime)
        SortInteger(ttt)
        BlockLo = Low_Num
        BlockHi = High_Num
        keys = "Filter"
        setting = "0"
        Put_Settings(Apss, keys, setting)
        trigger_filter = 0
        keys = "Speed"
        setting = "4.5"
        Put_Settings(Apss, keys, setting)
        system_vessel_speed = 4.5

        ' Files chooses which Remote_Units set Get_trigger_Setup loads. The matching SetUpName
        ' becomes part of the window title.
        Apss = "SetUp"
        keys = "Files"
        setting = "1"
        Put_Settings(Apss, keys, setting)
        this_setup = Val(setting)
        keys = "SetUpName1"
        setting = "Default Set-up 1"
        Put_Settings(Apss, keys, setting)
        keys = "SetUpName2"
        setting = "Spare Set-up 2"
        Put_Settings(Apss, keys, setting)
        keys = "SetUpName3"
        setting = "Spare Set-up 3"
        Put_Settings(Apss, keys, setting)
        keys = "SetUpName4"
        setting = "Spare Set-up 4"
        Put_Settings(Apss, keys, setting)
        setting = "0" 'DROPSHOT SETTING turned OFF
        Apss = "DropShots"
        For yy = 1 To 4
            keys = "Unit" & Format(yy, "")
            Put_Settings(Apss, keys, setting)
        Next

    End Sub

    ''' <summary>
    ''' Reverses SortLowHigh. It rebuilds the 16-bit word, subtracts it from 65535 and divides by 4.
    ''' Example: bytes 248 and 48 make 63536; 65535 - 63536 = 1999; 1999 / 4 = 499.75, which rounds
    ''' to 500, the value SortLowHigh(500) encoded.
    ''' </summary>
    Public Function readLowHigh(locHi As Byte, loclo As Byte) As Integer
        Dim xyz, myint As Integer
        xyz = locHi * 256
        xyz = xyz + loclo
        myint = &HFFFF - xyz
        ' The division gives a Double, and assigning it to an Integer rounds to the nearest whole
        ' number. 65535 - (65536 - 4 × v) is 4 × v - 1, so the quotient is v - 0.25 and rounds
        ' back to v.
        xyz = myint / 4
        readLowHigh = xyz
    End Function


    ''' <summary>
    ''' Encodes a positive count as 65536 - 4 × yval in High_Num and Low_Num, the count-down form
    ''' that readLowHigh reverses. It takes 65535 - 4 × yval, keeps bits 0 to 15, copies them bit by
    ''' bit into two bytes, then adds 1 with a manual carry. Example: 500 gives 65535 - 2000 = 63535
    ''' (&amp;HF82F), so high 248 and low 47 + 1 = 48.
    ''' </summary>
    Public Sub SortLowHigh(yval As Integer)
        Dim ylow, xhigh As Integer
        Dim ylerg, ziplerg, xyz As Long
        ' A zero shows a message box and returns without touching High_Num or Low_Num, so a caller
        ' that then copies them gets whatever the previous encode left.
        If yval = 0 Then
            MsgBox("value of zero sent for processing ")
            Exit Sub
        End If
        ylerg = yval
        ' &H4& is a Long literal, so the multiplication is done in Long.
        ziplerg = ylerg * &H4&
        xyz = YELLOW - ziplerg
        ' As an Integer hex literal, &HFFFF0000 is -65536, so this line adds 65536. That leaves
        ' bits 0 to 15 unchanged, and those are the only bits read below.
        xyz = xyz - &HFFFF0000
        xhigh = 0
        ' Bits 15 to 8 are copied one at a time, so xhigh ends up as the high byte of the 16-bit
        ' result.
        If (xyz And &H8000) Then
            xhigh = xhigh Or &H80
        End If
        If (xyz And &H4000) Then
            xhigh = xhigh Or &H40
        End If
        If (xyz And &H2000) Then
            xhigh = xhigh Or &H20
        End If
        If (xyz And &H1000) Then
            xhigh = xhigh Or &H10
        End If
        If (xyz And &H800) Then
            xhigh = xhigh Or &H8
        End If
        If (xyz And &H400) Then
            xhigh = xhigh Or &H4
        End If
        If (xyz And &H200) Then
            xhigh = xhigh Or &H2
        End If
        If (xyz And &H100) Then
            xhigh = xhigh Or &H1
        End If

        ylow = 0
        If (xyz And &H80) Then
            ylow = ylow Or &H80
        End If
        If (xyz And &H40) Then
            ylow = ylow Or &H40
        End If
        If (xyz And &H20) Then
            ylow = ylow Or &H20
        End If
        If (xyz And &H10) Then
            ylow = ylow Or &H10
        End If
        If (xyz And &H8) Then
            ylow = ylow Or &H8
        End If
        If (xyz And &H4) Then
            ylow = ylow Or &H4
        End If
        If (xyz And &H2) Then
            ylow = ylow Or &H2
        End If
        If (xyz And &H1) Then
            ylow = ylow Or &H1
        End If
        ' This adds the final 1 that turns 65535 into 65536 - 4 × yval. A low byte of 255 becomes
        ' 0 and carries 1 into the high byte.
        If ylow <= 254 Then
            ylow = ylow + 1
        Else
            xhigh = xhigh + 1
            ylow = 0
        End If
        Low_Num = ylow
        High_Num = xhigh
    End Sub


    ''' <summary>
    ''' Splits the low 16 bits of yval into High_Num and Low_Num and adds 1 to the low byte with
    ''' carry, so the pair holds yval + 1; bits above 15 are ignored. Example: 100 gives high 0 and
    ''' low 101; 2100 (&amp;H834) gives high 8 and low 53. readinteger reads a pair as hi × 256 + lo
    ''' with nothing subtracted.
    ''' </summary>
    Public Sub SortInteger(yval As Integer)
        Dim ylow, xhigh As Integer
        Dim xyz As Long

        ' Zero is refused the same way as in SortLowHigh: a message box, and High_Num and Low_Num
        ' are left unchanged.
        If yval = 0 Then
            MsgBox("value of zero sent for processing ")
            Exit Sub
        End If

        xyz = yval
        xhigh = 0
        If (xyz And &H8000) Then
            xhigh = xhigh Or &H80
        End If
        If (xyz And &H4000) Then
            xhigh = xhigh Or &H40
        End If
        If (xyz And &H2000) Then
            xhigh = xhigh Or &H20
        End If
        If (xyz And &H1000) Then
            xhigh = xhigh Or &H10
        End If
        If (xyz And &H800) Then
            xhigh = xhigh Or &H8
        End If
        If (xyz And &H400) Then
            xhigh = xhigh Or &H4
        End If
        If (xyz And &H200) Then
            xhigh = xhigh Or &H2
        End If
        If (xyz And &H100) Then
            xhigh = xhigh Or &H1
        End If

        ylow = 0
        If (xyz And &H80) Then
            ylow = ylow Or &H80
        End If
        If (xyz And &H40) Then
            ylow = ylow Or &H40
        End If
        If (xyz And &H20) Then
            ylow = ylow Or &H20
        End If
        If (xyz And &H10) Then
            ylow = ylow Or &H10
        End If
        If (xyz And &H8) Then
            ylow = ylow Or &H8
        End If
        If (xyz And &H4) Then
            ylow = ylow Or &H4
        End If
        If (xyz And &H2) Then
            ylow = ylow Or &H2
        End If
        If (xyz And &H1) Then
            ylow = ylow Or &H1
        End If
        ' Same carry rule as SortLowHigh: a low byte of 255 becomes 0 and the high byte goes up by
        ' 1.
        If ylow <= 254 Then
            ylow = ylow + 1
        Else
            xhigh = xhigh + 1
            ylow = 0
        End If
        Low_Num = ylow
        High_Num = xhigh
    End Sub

    ''' <summary>
    ''' Sends only the timer and print-delay bytes for this_trig, as command &amp;H94 + n in an
    ''' 8-byte frame. A sonar channel takes its timer from sonar_range times Mili_Meter; for
    ''' example, 100 gives 133. The other channels keep the unit_Timer1 that their callers set.
    ''' </summary>
    Public Sub change_timers()
        ' The time labels are not read back: they can show the standby figure, the fixed rate or
        ' "Ext" instead of the channel's timer.
        If sonar_use(1) Then
            ' Every sonar channel is recomputed from the current sonar_range, not only this_trig,
            ' so all sonar timers match the range before the single frame is built.
            unit_Timer1(1) = sonar_range * Mili_Meter
        End If

        If sonar_use(2) Then
            unit_Timer1(2) = sonar_range * Mili_Meter
        End If

        If sonar_use(3) Then
            unit_Timer1(3) = sonar_range * Mili_Meter
        End If

        If sonar_use(4) Then
            unit_Timer1(4) = sonar_range * Mili_Meter
        End If

        ' All four delays are refreshed from the form, although only this_trig's delay is sent.
        ' This keeps the arrays equal to what the user sees; a blank box gives Val 0.
        unit_pdelay(1) = Val(Trig4_form.Delay_Value1.Text)
        unit_pdelay(2) = Val(Trig4_form.Delay_Value2.Text)
        unit_pdelay(3) = Val(Trig4_form.Delay_Value3.Text)
        unit_pdelay(4) = Val(Trig4_form.Delay_Value4.Text)


        ' A timer of 0 or less cannot be encoded, because SortLowHigh refuses zero, so the user is
        ' asked for one. If the answer is not positive, the earlier TimePeriod bytes stay in place
        ' and are still sent.
        If unit_Timer1(this_trig) > 0 Then
            SortLowHigh(unit_Timer1(this_trig))
            TimePeriodH(this_trig) = High_Num
            TimePeriodL(this_trig) = Low_Num
        Else
            resultmbox = Val(InputBox("Please Enter value for unit timer  " & unit_ident(this_trig)))
            If (Val(resultmbox)) > 0 Then
                unit_Timer1(this_trig) = Val(resultmbox)
                SortLowHigh(unit_Timer1(this_trig))
                TimePeriodH(this_trig) = High_Num
                TimePeriodL(this_trig) = Low_Num


            End If
        End If
        ' The pulse width is subtracted inside Sort_PdelaysHL, so the two delay bytes carry only
        ' the time after the pulse.
        Sort_PdelaysHL(unit_pdelay(this_trig), unit_PulseW(this_trig))
        PrtDelayH(this_trig) = unit_pdcount
        PrtDelayL(this_trig) = unit_pdremain
        ' Frame layout shared by every sender: &HF0, then a count of the bytes after it up to and
        ' including the trailing &HA (6 here), then the command &H94 plus the channel, four data
        ' bytes and &HA. Channel 2, for example, sends command &H96.
        ReDim outers(7)
        outers(0) = &HF0
        outers(1) = &H6
        outers(2) = &H94 + this_trig

        outers(3) = TimePeriodH(this_trig)
        outers(4) = TimePeriodL(this_trig)
        outers(5) = PrtDelayH(this_trig)
        outers(6) = PrtDelayL(this_trig)
        outers(7) = &HA
        ' The Or marks this channel's frame as built. The frame itself is kept in last_cmdN, and
        ' modex is set to timers1 to timers4.
        Select Case this_trig
            Case 1
                Confirmed = Confirmed Or &H1
                last_cmd1 = outers
                modex = "timers1"
            Case 2
                Confirmed = Confirmed Or &H2
                last_cmd2 = outers
                modex = "timers2"
            Case 3
                Confirmed = Confirmed Or &H4
                last_cmd3 = outers
                modex = "timers3"
            Case 4
                Confirmed = Confirmed Or &H8
                last_cmd4 = outers
                modex = "timers4"


        End Select

        ' With the port closed nothing goes out, but the encoded bytes, Confirmed and last_cmdN
        ' have already been updated.
        If Trig4_form.Comm12.PortOpen Then
            n = Trig4_form.Comm12.writeBytes(outers)
        End If

    End Sub

    ''' <summary>
    ''' Reverses Sort_PdelaysHL: the count of tens times 10, plus the high nibble of the remainder
    ''' byte, plus the pulse width. Example: count 5, remainder 144 (&amp;H90) and width 1 give 50 +
    ''' 9 + 1 = 60.
    ''' </summary>
    Public Function read_PdelaysHL(pdc As Byte, pdr As Byte, pdw As Byte) As Integer
        Dim prt As Boolean 'true means more than 160 mS
        Dim prtdr, pdies, pdiesr As Integer
        System.Console.WriteLine("PDCount = " & Hex(pdc) & " PDRem = " & Hex(pdr) & " PulseW = " & Hex(pdw))
        ' Sort_PdelaysHL sets a nonzero count only when the delay was 16 or more, so a zero count
        ' means the nibble alone carries the time after the pulse.
        If pdc > 0 Then
            prt = True
        Else
            prt = False
        End If
        If Not (prt) Then
            ' pdr / &H10 is a Double. A remainder byte built by Sort_PdelaysHL is a multiple of
            ' 16, so the division is exact.
            prtdr = pdr / &H10
            read_PdelaysHL = prtdr + pdw
        Else
            pdies = pdc * 10
            pdiesr = pdr / &H10
            read_PdelaysHL = pdies + pdiesr + pdw
        End If
        System.Console.WriteLine("Print Delay  = " & Hex(read_PdelaysHL))
    End Function

    ''' <summary>
    ''' Encodes a print delay for the unit. The time after the pulse (delay minus width) is split
    ''' into a count of tens in unit_pdcount and the leftover units, shifted into the high nibble,
    ''' in unit_pdremain. Example: delay 60 and width 1 give 59, so count 5 and remainder (59 - 50)
    ''' × 16 = 144. Example below 16: delay 10 and width 1 give count 0 and remainder 9 × 16 = 144.
    ''' </summary>
    Public Sub Sort_PdelaysHL(xvals As Integer, yvals As Integer) 'XVALS = pulse delay
        Dim morenrs
        Dim zippy, pdremainers
        zippy = xvals
        pdremainers = xvals - yvals 'these are the counters
        ' Callers copy these results into Byte arrays, so a delay below the pulse width (a blank
        ' or zero delay box) counts as no time past the pulse rather than a negative one.
        If pdremainers < 0 Then pdremainers = 0

        ' The test is on the delay itself, not on the difference. Below a delay of 16 the whole
        ' difference goes into the nibble and the count is 0.
        If zippy >= 16 Then 'this deals with the whole number
            morenrs = True
            ' Fix truncates, so the leftover below is always 0 to 9 and its nibble is at most 144.
            unit_pdcount = Fix(pdremainers / 10)
        Else
            morenrs = False
            unit_pdremain = pdremainers * &H10
            unit_pdcount = 0
        End If
        If morenrs Then
            zippy = unit_pdcount * 10
            unit_pdremain = (pdremainers - zippy) * &H10 'this deals with remaining whole nrs after increments of 10
        End If
        System.Console.WriteLine("PD Count = " & unit_pdcount)
        System.Console.WriteLine("PD Rems = " & unit_pdremain)
    End Sub

    ''' <summary>
    ''' Writes one value with SaveSetting under App_Title, section Apnam and key keyx. An empty
    ''' value, section or key is refused: nothing is written and the reason goes to the status bar,
    ''' so a caller that passes an empty string keeps the old setting.
    ''' </summary>
    Public Sub Put_Settings(Apnam As String, keyx As String, out_str As String)
        If out_str = "" Then
            Trig4_form.ToolStripStatusLabel1.Text = " Attempted empty SETTING string on save settings in registry"
            Exit Sub
        End If
        If Apnam = "" Then
            Trig4_form.ToolStripStatusLabel1.Text = "Attempted empty SECTION string on save settings in registry"
            Exit Sub
        End If
        If keyx = "" Then
            Trig4_form.ToolStripStatusLabel1.Text = " Attempted empty KEY string on save settings in registry"
            Exit Sub
        End If
        SaveSetting(App_Title, Apnam, keyx, out_str)
    End Sub

    ''' <summary>
    ''' Applies a reply that is already in Cmdx. For xtr 1 to 4 it logs each stored byte beside the
    ''' received one; unless dont_set is True, it then copies Cmdx(2) to Cmdx(22) into that
    ''' channel's bytes and decodes them into the unit_* values. For xtr 5 it loads the master bytes
    ''' and redraws every channel's controls from the unit_* values. Afterwards it always clears
    ''' dont_set and zeroes Cmdx(0) to Cmdx(27).
    ''' </summary>
    Public Sub ReaD_setup(xtr As Integer)
        Dim totpuls, morepuls As Integer
        Dim zxz As Integer
        Select Case xtr
            Case 1
                System.Console.WriteLine("TimePeriodH " & Hex(TimePeriodH(1)) & " " & Hex(Cmdx(2)))
                System.Console.WriteLine("TimePeriodL " & Hex(TimePeriodL(1)) & " " & Hex(Cmdx(3)))
                System.Console.WriteLine("PrtDelayH " & Hex(PrtDelayH(1)) & " " & Hex(Cmdx(4)))
                System.Console.WriteLine("PrtDelayL " & Hex(PrtDelayL(1)) & " " & Hex(Cmdx(5)))
                System.Console.WriteLine("FulInhTimeH " & Hex(FulInhTimeH) & " " & Hex(Cmdx(6)))
                System.Console.WriteLine("FulInhTimeL " & Hex(FulInhTimeL) & " " & Hex(Cmdx(7)))
                System.Console.WriteLine("EStartH " & Hex(EStartH(1)) & " " & Hex(Cmdx(8)))
                System.Console.WriteLine("EStartL " & Hex(EStartL(1)) & " " & Hex(Cmdx(9)))
                System.Console.WriteLine("OppMode " & Hex(OppMode(1)) & " " & Hex(Cmdx(10)))
                System.Console.WriteLine("MeshDelay " & Hex(MeshDelay(1)) & " " & Hex(Cmdx(11)))
                System.Console.WriteLine("StdbyPwidth " & Hex(StdbyPwidth(1)) & " " & Hex(Cmdx(12)))
                System.Console.WriteLine("INHIBIT_Status " & Hex(INHIBIT_Status(1)) & " " & Hex(Cmdx(13)))
                System.Console.WriteLine("ExtCount " & Hex(ExtCount(1)) & " " & Hex(Cmdx(14)))
                System.Console.WriteLine("PullRate " & Hex(PullRate(1)) & " " & Hex(Cmdx(15)))
                System.Console.WriteLine("BlockHi " & Hex(BlockHi) & " " & Hex(Cmdx(16)))
                System.Console.WriteLine("BlockLo " & Hex(BlockLo) & " " & Hex(Cmdx(17)))
                System.Console.WriteLine("FixedRateH " & Hex(FixedRateH(1)) & " " & Hex(Cmdx(18)))
                System.Console.WriteLine("FixedRateL " & Hex(FixedRateL(1)) & " " & Hex(Cmdx(19)))
                System.Console.WriteLine("Fixedcount " & Hex(Unit_FixedCount(1)) & " " & Hex(Cmdx(20)))
                System.Console.WriteLine("Unit_Opmode11 " & Hex(Unit_Opmode1(1)) & " " & Hex(Cmdx(21)))
                System.Console.WriteLine("Spare1(1) " & Hex(Spare1(1)) & " " & Hex(Cmdx(22)))

                If Not (dont_set) Then

                    ' The received order, Cmdx(2) to Cmdx(22), is the same as outers(4) to
                    ' outers(24) in sort_the_Downloads. The full-inhibit and block bytes are
                    ' shared, so the last channel read sets them for all channels.
                    TimePeriodH(1) = Cmdx(2)
                    TimePeriodL(1) = Cmdx(3)
                    PrtDelayH(1) = Cmdx(4)
                    PrtDelayL(1) = Cmdx(5)
                    FulInhTimeH = Cmdx(6)
                    FulInhTimeL = Cmdx(7)
                    EStartH(1) = Cmdx(8)
                    EStartL(1) = Cmdx(9)
                    OppMode(1) = Cmdx(10)
                    MeshDelay(1) = Cmdx(11)
                    StdbyPwidth(1) = Cmdx(12)
                    INHIBIT_Status(1) = Cmdx(13)
                    ExtCount(1) = Cmdx(14)
                    PullRate(1) = Cmdx(15)
                    BlockHi = Cmdx(16)
                    BlockLo = Cmdx(17)
                    FixedRateH(1) = Cmdx(18)
                    FixedRateL(1) = Cmdx(19)
                    Unit_FixedCount(1) = Cmdx(20)
                    Unit_Opmode1(1) = Cmdx(21)
                    Spare1(1) = Cmdx(22)

                    ' Decoding order matters here: sort_pulse_width_stdby must set unit_PulseW
                    ' before read_PdelaysHL adds the width back into the print delay.
                    sort_pulse_width_stdby(StdbyPwidth(1), 1)
                    unit_stat(1) = OppMode(1)
                    ' The timer is decoded from the count-down form with readLowHigh; early start
                    ' is decoded as a plain pair with readinteger.
                    unit_Timer1(1) = readLowHigh(TimePeriodH(1), TimePeriodL(1)) 'reading high/low times
                    unit_pdelay(1) = read_PdelaysHL(PrtDelayH(1), PrtDelayL(1), unit_PulseW(1))
                    unit_EarlySt(1) = readinteger(EStartH(1), EStartL(1))

                End If
                System.Console.WriteLine("read in one")
                Trig4_form.ToolStripStatusLabel1.Text = "Read in Setup Chan 1 from Interface unit"

            ' Channels 2 to 4 repeat the channel 1 steps with their own index.
            Case 2
                System.Console.WriteLine("TimePeriodH " & Hex(TimePeriodH(2)) & " " & Hex(Cmdx(2)))
                System.Console.WriteLine("TimePeriodL " & Hex(TimePeriodL(2)) & " " & Hex(Cmdx(3)))
                System.Console.WriteLine("PrtDelayH " & Hex(PrtDelayH(2)) & " " & Hex(Cmdx(4)))
                System.Console.WriteLine("PrtDelayL " & Hex(PrtDelayL(2)) & " " & Hex(Cmdx(5)))
                System.Console.WriteLine("FulInhTimeH " & Hex(FulInhTimeH) & " " & Hex(Cmdx(6)))
                System.Console.WriteLine("FulInhTimeL " & Hex(FulInhTimeL) & " " & Hex(Cmdx(7)))
                System.Console.WriteLine("EStartH " & Hex(EStartH(2)) & " " & Hex(Cmdx(8)))
                System.Console.WriteLine("EStartL " & Hex(EStartL(2)) & " " & Hex(Cmdx(9)))
                System.Console.WriteLine("OppMode " & Hex(OppMode(2)) & " " & Hex(Cmdx(10)))
                System.Console.WriteLine("MeshDelay " & Hex(MeshDelay(2)) & " " & Hex(Cmdx(11)))
                System.Console.WriteLine("StdbyPwidth " & Hex(StdbyPwidth(2)) & " " & Hex(Cmdx(12)))
                System.Console.WriteLine("INHIBIT_Status " & Hex(INHIBIT_Status(2)) & " " & Hex(Cmdx(13)))
                System.Console.WriteLine("ExtCount " & Hex(ExtCount(2)) & " " & Hex(Cmdx(14)))
                System.Console.WriteLine("PullRate " & Hex(PullRate(2)) & " " & Hex(Cmdx(15)))
                System.Console.WriteLine("BlockHi " & Hex(BlockHi) & " " & Hex(Cmdx(16)))
                System.Console.WriteLine("BlockLo " & Hex(BlockLo) & " " & Hex(Cmdx(17)))
                System.Console.WriteLine("FixedRateH " & Hex(FixedRateH(2)) & " " & Hex(Cmdx(18)))
                System.Console.WriteLine("FixedRateL " & Hex(FixedRateL(2)) & " " & Hex(Cmdx(19)))
                System.Console.WriteLine("Fixedcount " & Hex(Unit_FixedCount(2)) & " " & Hex(Cmdx(20)))
                System.Console.WriteLine("Unit_Opmode12 " & Hex(Unit_Opmode1(2)) & " " & Hex(Cmdx(21)))
                System.Console.WriteLine("Spare1(2) " & Hex(Spare1(2)) & " " & Hex(Cmdx(22)))

                If Not (dont_set) Then
                    TimePeriodH(2) = Cmdx(2)
                    TimePeriodL(2) = Cmdx(3)
                    PrtDelayH(2) = Cmdx(4)
                    PrtDelayL(2) = Cmdx(5)
                    FulInhTimeH = Cmdx(6)
                    FulInhTimeL = Cmdx(7)
                    EStartH(2) = Cmdx(8)
                    EStartL(2) = Cmdx(9)
                    OppMode(2) = Cmdx(10)
                    MeshDelay(2) = Cmdx(11)
                    StdbyPwidth(2) = Cmdx(12)
                    INHIBIT_Status(2) = Cmdx(13)
                    ExtCount(2) = Cmdx(14)
                    PullRate(2) = Cmdx(15)
                    BlockHi = Cmdx(16)
                    BlockLo = Cmdx(17)
                    FixedRateH(2) = Cmdx(18)
                    FixedRateL(2) = Cmdx(19)
                    Unit_FixedCount(2) = Cmdx(20)
                    Unit_Opmode1(2) = Cmdx(21)
                    Spare1(2) = Cmdx(22)

                    System.Console.WriteLine("read in two")

                    sort_pulse_width_stdby(StdbyPwidth(2), 2)
                    unit_stat(2) = OppMode(2)

                    unit_Timer1(2) = readLowHigh(TimePeriodH(2), TimePeriodL(2)) 'reading high/low times
                    unit_pdelay(2) = read_PdelaysHL(PrtDelayH(2), PrtDelayL(2), unit_PulseW(2))
                    unit_EarlySt(2) = readinteger(EStartH(2), EStartL(2))
                End If
                Trig4_form.ToolStripStatusLabel1.Text = "Read in Setup Chan 2 from Interface unit"

            Case 3
                System.Console.WriteLine("TimePeriodH " & Hex(TimePeriodH(3)) & " " & Hex(Cmdx(2)))
                System.Console.WriteLine("TimePeriodL " & Hex(TimePeriodL(3)) & " " & Hex(Cmdx(3)))
                System.Console.WriteLine("PrtDelayH " & Hex(PrtDelayH(3)) & " " & Hex(Cmdx(4)))
                System.Console.WriteLine("PrtDelayL " & Hex(PrtDelayL(3)) & " " & Hex(Cmdx(5)))
                System.Console.WriteLine("FulInhTimeH " & Hex(FulInhTimeH) & " " & Hex(Cmdx(6)))
                System.Console.WriteLine("FulInhTimeL " & Hex(FulInhTimeL) & " " & Hex(Cmdx(7)))
                System.Console.WriteLine("EStartH " & Hex(EStartH(3)) & " " & Hex(Cmdx(8)))
                System.Console.WriteLine("EStartL " & Hex(EStartL(3)) & " " & Hex(Cmdx(9)))
                System.Console.WriteLine("OppMode " & Hex(OppMode(3)) & " " & Hex(Cmdx(10)))
                System.Console.WriteLine("MeshDelay " & Hex(MeshDelay(3)) & " " & Hex(Cmdx(11)))
                System.Console.WriteLine("StdbyPwidth " & Hex(StdbyPwidth(3)) & " " & Hex(Cmdx(12)))
                System.Console.WriteLine("INHIBIT_Status " & Hex(INHIBIT_Status(3)) & " " & Hex(Cmdx(13)))
                System.Console.WriteLine("ExtCount " & Hex(ExtCount(3)) & " " & Hex(Cmdx(14)))
                System.Console.WriteLine("PullRate " & Hex(PullRate(3)) & " " & Hex(Cmdx(15)))
                System.Console.WriteLine("BlockHi " & Hex(BlockHi) & " " & Hex(Cmdx(16)))
                System.Console.WriteLine("BlockLo " & Hex(BlockLo) & " " & Hex(Cmdx(17)))
                System.Console.WriteLine("FixedRateH " & Hex(FixedRateH(3)) & " " & Hex(Cmdx(18)))
                System.Console.WriteLine("FixedRateL " & Hex(FixedRateL(3)) & " " & Hex(Cmdx(19)))
                System.Console.WriteLine("Fixedcount " & Hex(Unit_FixedCount(3)) & " " & Hex(Cmdx(20)))
                System.Console.WriteLine("Unit_Opmode13 " & Hex(Unit_Opmode1(3)) & " " & Hex(Cmdx(21)))
                System.Console.WriteLine("Spare1(3) " & Hex(Spare1(3)) & " " & Hex(Cmdx(22)))

                If Not (dont_set) Then
                    TimePeriodH(3) = Cmdx(2)
                    TimePeriodL(3) = Cmdx(3)
                    PrtDelayH(3) = Cmdx(4)
                    PrtDelayL(3) = Cmdx(5)
                    FulInhTimeH = Cmdx(6)
                    FulInhTimeL = Cmdx(7)
                    EStartH(3) = Cmdx(8)
                    EStartL(3) = Cmdx(9)
                    OppMode(3) = Cmdx(10)
                    MeshDelay(3) = Cmdx(11)
                    StdbyPwidth(3) = Cmdx(12)
                    INHIBIT_Status(3) = Cmdx(13)
                    ExtCount(3) = Cmdx(14)
                    PullRate(3) = Cmdx(15)
                    BlockHi = Cmdx(16)
                    BlockLo = Cmdx(17)
                    FixedRateH(3) = Cmdx(18)
                    FixedRateL(3) = Cmdx(19)
                    Unit_FixedCount(3) = Cmdx(20)
                    Unit_Opmode1(3) = Cmdx(21)
                    Spare1(3) = Cmdx(22)

                    sort_pulse_width_stdby(StdbyPwidth(3), 3)
                    unit_stat(3) = OppMode(3)
                    unit_Timer1(3) = readLowHigh(TimePeriodH(3), TimePeriodL(3)) 'reading high/low times
                    unit_pdelay(3) = read_PdelaysHL(PrtDelayH(3), PrtDelayL(3), unit_PulseW(3))
                    unit_EarlySt(3) = readinteger(EStartH(3), EStartL(3))
                End If
                System.Console.WriteLine("read in three ")
                Trig4_form.ToolStripStatusLabel1.Text = "Read in Setup Chan 3 from Interface unit"

            Case 4
                System.Console.WriteLine("TimePeriodH " & Hex(TimePeriodH(4)) & " " & Hex(Cmdx(2)))
                System.Console.WriteLine("TimePeriodL " & Hex(TimePeriodL(4)) & " " & Hex(Cmdx(3)))
                System.Console.WriteLine("PrtDelayH " & Hex(PrtDelayH(4)) & " " & Hex(Cmdx(4)))
                System.Console.WriteLine("PrtDelayL " & Hex(PrtDelayL(4)) & " " & Hex(Cmdx(5)))
                System.Console.WriteLine("FulInhTimeH " & Hex(FulInhTimeH) & " " & Hex(Cmdx(6)))
                System.Console.WriteLine("FulInhTimeL " & Hex(FulInhTimeL) & " " & Hex(Cmdx(7)))
                System.Console.WriteLine("EStartH " & Hex(EStartH(4)) & " " & Hex(Cmdx(8)))
                System.Console.WriteLine("EStartL " & Hex(EStartL(4)) & " " & Hex(Cmdx(9)))
                System.Console.WriteLine("OppMode " & Hex(OppMode(4)) & " " & Hex(Cmdx(10)))
                System.Console.WriteLine("MeshDelay " & Hex(MeshDelay(4)) & " " & Hex(Cmdx(11)))
                System.Console.WriteLine("StdbyPwidth " & Hex(StdbyPwidth(4)) & " " & Hex(Cmdx(12)))
                System.Console.WriteLine("INHIBIT_Status " & Hex(INHIBIT_Status(4)) & " " & Hex(Cmdx(13)))
                System.Console.WriteLine("ExtCount " & Hex(ExtCount(4)) & " " & Hex(Cmdx(14)))
                System.Console.WriteLine("PullRate " & Hex(PullRate(4)) & " " & Hex(Cmdx(15)))
                System.Console.WriteLine("BlockHi " & Hex(BlockHi) & " " & Hex(Cmdx(16)))
                System.Console.WriteLine("BlockLo " & Hex(BlockLo) & " " & Hex(Cmdx(17)))
                System.Console.WriteLine("FixedRateH " & Hex(FixedRateH(4)) & " " & Hex(Cmdx(18)))
                System.Console.WriteLine("FixedRateL " & Hex(FixedRateL(4)) & " " & Hex(Cmdx(19)))
                System.Console.WriteLine("Fixedcount " & Hex(Unit_FixedCount(4)) & " " & Hex(Cmdx(20)))
                System.Console.WriteLine("Unit_Opmode14 " & Hex(Unit_Opmode1(4)) & " " & Hex(Cmdx(21)))
                System.Console.WriteLine("Spare1(4) " & Hex(Spare1(4)) & " " & Hex(Cmdx(22)))

                If Not (dont_set) Then
                    TimePeriodH(4) = Cmdx(2)
                    TimePeriodL(4) = Cmdx(3)
                    PrtDelayH(4) = Cmdx(4)
                    PrtDelayL(4) = Cmdx(5)
                    FulInhTimeH = Cmdx(6)
                    FulInhTimeL = Cmdx(7)
                    EStartH(4) = Cmdx(8)
                    EStartL(4) = Cmdx(9)
                    OppMode(4) = Cmdx(10)
                    MeshDelay(4) = Cmdx(11)
                    StdbyPwidth(4) = Cmdx(12)
                    INHIBIT_Status(4) = Cmdx(13)
                    ExtCount(4) = Cmdx(14)
                    PullRate(4) = Cmdx(15)
                    BlockHi = Cmdx(16)
                    BlockLo = Cmdx(17)
                    FixedRateH(4) = Cmdx(18)
                    FixedRateL(4) = Cmdx(19)
                    Unit_FixedCount(4) = Cmdx(20)
                    Unit_Opmode1(4) = Cmdx(21)
                    Spare1(4) = Cmdx(22)

                    sort_pulse_width_stdby(StdbyPwidth(4), 4)
                    unit_stat(4) = OppMode(4)
                    unit_Timer1(4) = readLowHigh(TimePeriodH(4), TimePeriodL(4)) 'reading high/low times
                    unit_pdelay(4) = read_PdelaysHL(PrtDelayH(4), PrtDelayL(4), unit_PulseW(4))
                    unit_EarlySt(4) = readinteger(EStartH(4), EStartL(4))
                End If
                System.Console.WriteLine("read in four ")

            ' Master reply: bytes 2 to 12 come in the same order as the data bytes of the frame
            ' SetUpMaster builds. Bytes 13 to 16 carry fixed-fire fields that the PC's master
            ' frame does not send.
            Case 5
                MHbtH = Cmdx(2)
                MHbtL = Cmdx(3)
                SodTimeH = Cmdx(4)
                SodTimeL = Cmdx(5)
                ExtSetup = Cmdx(6)
                MExtCount = Cmdx(7)
                BlockHi = Cmdx(8)
                BlockLo = Cmdx(9)
                ExtraHi = Cmdx(10)
                ExtraLo = Cmdx(11)
                trigger_filter = Cmdx(12)
                Fixed_Fire_Channel = Cmdx(13)
                Fixed_Fire_Count = Cmdx(14)
                RateHi = Cmdx(15)
                RateLo = Cmdx(16)

                System.Console.WriteLine("MHbtH " & Hex(MHbtH) & " " & Hex(Cmdx(2)))
                System.Console.WriteLine("MHbtL " & Hex(MHbtL) & " " & Hex(Cmdx(3)))
                System.Console.WriteLine("SodTimeH " & Hex(SodTimeH) & " " & Hex(Cmdx(4)))
                System.Console.WriteLine("SodTimeL " & Hex(SodTimeL) & " " & Hex(Cmdx(5)))
                System.Console.WriteLine("ExtSetup " & Hex(ExtSetup) & " " & Hex(Cmdx(6)))
                System.Console.WriteLine("MExtCount " & Hex(MExtCount) & " " & Hex(Cmdx(7)))
                System.Console.WriteLine("BlockHi " & Hex(BlockHi) & " " & Hex(Cmdx(8)))
                System.Console.WriteLine("BlockLo " & Hex(BlockLo) & " " & Hex(Cmdx(9)))
                System.Console.WriteLine("ExtraHi " & Hex(ExtraHi) & " " & Hex(Cmdx(10)))
                System.Console.WriteLine("ExtraLo " & Hex(ExtraLo) & " " & Hex(Cmdx(11)))
                System.Console.WriteLine("trigger_filter " & Hex(trigger_filter) & " " & Hex(Cmdx(12)))

                ' Master_Ihbt and Master_Sod are in count-down form. The rate and block pairs are
                ' plain hi × 256 + lo.
                Master_Ihbt = readLowHigh(MHbtH, MHbtL)
                Master_Sod = readLowHigh(SodTimeH, SodTimeL)
                totpuls = RateHi * 256
                morepuls = totpuls + RateLo
                Fixed_Fire_Rate = morepuls
                totpuls = BlockHi * 256
                morepuls = totpuls + BlockLo
                ' BlockTime is an Integer, so the text from Str is converted back to a number on
                ' assignment.
                BlockTime = Str(morepuls)
                Trig4_form.blocking_time.Text = Format(BlockTime, "") 'blocking time
                System.Console.WriteLine("read in master ")
                Trig4_form.ToolStripStatusLabel1.Text = "Read in Complete setup from Interface unit"

                Trig4_form.time_value4.Text = Str(unit_Timer1(4))
                Trig4_form.Delay_Value4.Text = Str(unit_pdelay(4))

                Trig4_form.ToolStripStatusLabel1.Text = "Read in Setup Chan 4 from Interface unit"

                ' The values shown here were decoded by earlier xtr 1 to 4 replies. The later
                ' blocks replace each time text with EXT, the run or stop value, or the standby
                ' figure, so their order decides what is finally displayed.
                Trig4_form.time_value1.Text = Format(unit_Timer1(1), "")
                Trig4_form.time_value2.Text = Format(unit_Timer1(2), "")
                Trig4_form.time_value3.Text = Format(unit_Timer1(3), "")
                Trig4_form.time_value4.Text = Format(unit_Timer1(4), "")

                Trig4_form.Delay_Value1.Text = Format(unit_pdelay(1), "")
                Trig4_form.Delay_Value2.Text = Format(unit_pdelay(2), "")
                Trig4_form.Delay_Value3.Text = Format(unit_pdelay(3), "")
                Trig4_form.Delay_Value4.Text = Format(unit_pdelay(4), "")

                ' With EXT_INT set the channel shows as externally triggered: the ms label is
                ' hidden and the toggle reads Ext.
                If (unit_stat(1) And EXT_INT) Then
                    Trig4_form.time_value1.Text = "EXT"
                    Trig4_form.IntExt_OnOff1.Text = "Ext"
                    Trig4_form.ms_Label1.Visible = False
                Else
                    Trig4_form.time_value1.Text = Format(unit_Timer1(1), "")
                    Trig4_form.IntExt_OnOff1.Text = "Int"
                    Trig4_form.ms_Label1.Visible = True

                End If

                If (unit_stat(2) And EXT_INT) Then
                    Trig4_form.time_value2.Text = "EXT"
                    Trig4_form.IntExt_OnOff2.Text = "Ext"
                    Trig4_form.ms_Label2.Visible = False

                Else
                    Trig4_form.time_value2.Text = Format(unit_Timer1(2), "")
                    Trig4_form.IntExt_OnOff2.Text = "Int"
                    Trig4_form.ms_Label2.Visible = True

                End If

                If (unit_stat(3) And EXT_INT) Then
                    Trig4_form.time_value3.Text = "EXT"
                    Trig4_form.IntExt_OnOff3.Text = "Ext"
                    Trig4_form.ms_Label3.Visible = False

                Else
                    Trig4_form.time_value3.Text = Format(unit_Timer1(3), "")
                    Trig4_form.IntExt_OnOff3.Text = "Int"
                    Trig4_form.ms_Label3.Visible = True

                End If

                If (unit_stat(4) And EXT_INT) Then
                    Trig4_form.time_value4.Text = "EXT"
                    Trig4_form.IntExt_OnOff4.Text = "Ext"
                    Trig4_form.ms_Label4.Visible = False

                Else
                    Trig4_form.time_value4.Text = Format(unit_Timer1(4), "")
                    Trig4_form.IntExt_OnOff4.Text = "Int"
                    Trig4_form.ms_Label4.Visible = True

                End If

                ' This block sets only the Run or Stop label and its colour; the standby block
                ' below can still override both.
                If (unit_stat(1) And RUN_STOP) Then
                    Trig4_form.go_stopGo1.Text = "Run"
                    Trig4_form.time_value1.Text = Format(unit_Timer1(1), "")
                    Trig4_form.time_value1.ForeColor = Color.LimeGreen
                Else
                    Trig4_form.go_stopGo1.Text = "Stop"
                    Trig4_form.time_value1.Text = Format(unit_Timer1(1), "")
                    Trig4_form.time_value1.ForeColor = Color.Red
                End If

                If (unit_stat(2) And RUN_STOP) Then
                    Trig4_form.go_stopGo2.Text = "Run"
                    Trig4_form.time_value2.Text = Format(unit_Timer1(2), "")
                    Trig4_form.time_value2.ForeColor = Color.LimeGreen
                Else
                    Trig4_form.go_stopGo2.Text = "Stop"
                    Trig4_form.time_value2.Text = Format(unit_Timer1(2), "")
                    Trig4_form.time_value2.ForeColor = Color.Red
                End If

                If (unit_stat(3) And RUN_STOP) Then
                    Trig4_form.go_stopGo3.Text = "Run"
                    Trig4_form.time_value3.Text = Format(unit_Timer1(3), "")
                    Trig4_form.time_value3.ForeColor = Color.LimeGreen
                Else
                    Trig4_form.go_stopGo3.Text = "Stop"
                    Trig4_form.time_value3.Text = Format(unit_Timer1(3), "")
                    Trig4_form.time_value3.ForeColor = Color.Red
                End If

                If (unit_stat(4) And RUN_STOP) Then
                    Trig4_form.go_stopGo4.Text = "Run"
                    Trig4_form.time_value4.Text = Format(unit_Timer1(4), "")
                    Trig4_form.time_value4.ForeColor = Color.LimeGreen
                Else
                    Trig4_form.go_stopGo4.Text = "Stop"
                    Trig4_form.time_value4.Text = Format(unit_Timer1(4), "")
                    Trig4_form.time_value4.ForeColor = Color.Red
                End If

                ' Standby has both RUN_STOP and STDBY set, so this test comes after Run/Stop and
                ' overrides it. The shown value is unit_Stdby*1000 + unit_Timer1; for example,
                ' standby 1 and timer 500 show 1500.
                If (unit_stat(1) And STDBY) Then
                    Trig4_form.go_stopGo1.Text = "StdBy"
                    Trig4_form.time_value1.Text = Format(unit_Stdby(1) * 1000 + unit_Timer1(1), "")
                    Trig4_form.time_value1.ForeColor = Color.Yellow
                End If
                'this is a bit unruly !!!!!=========================================================================================
                Trig4_form.Delay_Value1.Text = Format(unit_pdelay(1), "")
                ' The delay box takes the time box's final colour, so both show the same state.
                Trig4_form.Delay_Value1.ForeColor = Trig4_form.time_value1.ForeColor

                If (unit_stat(2) And STDBY) Then
                    Trig4_form.go_stopGo2.Text = "StdBy"
                    Trig4_form.time_value2.Text = Format(unit_Stdby(2) * 1000 + unit_Timer1(2), "")
                    Trig4_form.time_value2.ForeColor = Color.Yellow
                End If
                Trig4_form.Delay_Value2.Text = Format(unit_pdelay(2), "")
                Trig4_form.Delay_Value2.ForeColor = Trig4_form.time_value2.ForeColor


                If (unit_stat(3) And STDBY) Then
                    Trig4_form.go_stopGo3.Text = "StdBy"
                    Trig4_form.time_value3.Text = Format(unit_Stdby(3) * 1000 + unit_Timer1(3), "")
                    Trig4_form.time_value3.ForeColor = Color.Yellow

                End If
                Trig4_form.Delay_Value3.Text = Format(unit_pdelay(3), "")
                Trig4_form.Delay_Value3.ForeColor = Trig4_form.time_value3.ForeColor


                If (unit_stat(4) And STDBY) Then
                    Trig4_form.go_stopGo4.Text = "StdBy"
                    Trig4_form.time_value4.Text = Format(unit_Stdby(4) * 1000 + unit_Timer1(4), "")
                    Trig4_form.time_value4.ForeColor = Color.Yellow

                End If
                Trig4_form.Delay_Value4.Text = Format(unit_pdelay(4), "")
                Trig4_form.Delay_Value4.ForeColor = Trig4_form.time_value4.ForeColor

                ' ALL_SPLIT hides the delay controls, just as toggle mode does
                ' in sort_fixed_fire.
                If (unit_stat(1) And ALL_SPLIT) Then
                    Trig4_form.Delay_Value1.Visible = False
                    Trig4_form.Delay1_UP.Visible = False
                    Trig4_form.Delay1_DWN.Visible = False
                Else
                    Trig4_form.Delay_Value1.Visible = True
                    Trig4_form.Delay1_UP.Visible = True
                    Trig4_form.Delay1_DWN.Visible = True
                End If

                If (unit_stat(2) And ALL_SPLIT) Then
                    Trig4_form.Delay_Value2.Visible = False
                    Trig4_form.Delay2_UP.Visible = False
                    Trig4_form.Delay2_DWN.Visible = False
                Else
                    Trig4_form.Delay_Value2.Visible = True
                    Trig4_form.Delay2_UP.Visible = True
                    Trig4_form.Delay2_DWN.Visible = True
                End If

                If (unit_stat(3) And ALL_SPLIT) Then
                    Trig4_form.Delay_Value3.Visible = False
                    Trig4_form.Delay3_UP.Visible = False
                    Trig4_form.Delay3_DWN.Visible = False
                Else
                    Trig4_form.Delay_Value3.Visible = True
                    Trig4_form.Delay3_UP.Visible = True
                    Trig4_form.Delay3_DWN.Visible = True
                End If

                If (unit_stat(4) And ALL_SPLIT) Then
                    Trig4_form.Delay_Value4.Visible = False
                    Trig4_form.Delay4_UP.Visible = False
                    Trig4_form.Delay4_DWN.Visible = False
                Else
                    Trig4_form.Delay_Value4.Visible = True
                    Trig4_form.Delay4_UP.Visible = True
                    Trig4_form.Delay4_DWN.Visible = True
                End If

                ' IHBT_ONOFF only shows or hides the inhibit label; no control is enabled or
                ' disabled here.
                If (unit_stat(1) And IHBT_ONOFF) Then
                    Trig4_form.ihbt_label1.Visible = True
                Else
                    Trig4_form.ihbt_label1.Visible = False
                End If

                If (unit_stat(2) And IHBT_ONOFF) Then
                    Trig4_form.ihbt_label2.Visible = True
                Else
                    Trig4_form.ihbt_label2.Visible = False
                End If

                If (unit_stat(3) And IHBT_ONOFF) Then
                    Trig4_form.ihbt_label3.Visible = True
                Else
                    Trig4_form.ihbt_label3.Visible = False
                End If

                If (unit_stat(4) And IHBT_ONOFF) Then
                    Trig4_form.ihbt_label4.Visible = True
                Else
                    Trig4_form.ihbt_label4.Visible = False
                End If


                Trig4_form.ToolStripStatusLabel1.Text = "Display updated from Interface unit"

        End Select
        ' Done on every path, whatever xtr was. The zeroed Cmdx means a later call does not see
        ' these bytes again.
        dont_set = False
        '========and clear the boss array
        For zxz = 0 To 27
            Cmdx(zxz) = 0
        Next
    End Sub

    ''' <summary>
    ''' Parses one channel's slash-separated registry string, unit_inistring(ids), into the unit_*
    ''' values, applies defaults and limits, and encodes the bytes to be sent. A missing key comes
    ''' back from Get_Settings as "?", whose fields all give Val 0, so the zero checks below supply
    ''' the defaults. On Error Resume Next makes a failing statement be skipped rather than stop the
    ''' load.
    ''' </summary>
    Public Sub sort_smartUnits(ids As Integer)
        Static xxan(16) As String
        Dim chartyx As String
        Dim gol As Integer
        Dim nrp As Object
        Dim grapha As Object
        Dim pws, pdls As String
        Dim ayoff As Object
        Dim xi
        Dim xixi As Integer

        On Error Resume Next

        ' xxan is Static and keeps its text between calls, so these fields are emptied first;
        ' otherwise the previous channel's text would be appended to.
        For xi = 0 To 14
            xxan(xi) = ""
        Next

        gol = 1
        xixi = 0
        nrp = unit_inistring(ids)
        ' Walks the string one character at a time, appending to the current field and moving on
        ' at each slash, for at most 16 fields. Mid past the end returns an empty string, so going
        ' two characters past the length adds nothing. Example: "MiniG/500/60/..." puts MiniG in
        ' xxan(0), 500 in xxan(1) and 60 in xxan(2).
        While (xixi < 16 And gol <= Len(nrp) + 2)
            chartyx = Mid(nrp, gol, 1)
            gol = gol + 1
            If chartyx <> "/" Then
                xxan(xixi) = xxan(xixi) & chartyx
            Else
                xixi = xixi + 1
            End If

        End While

        unit_ident(ids) = xxan(0)
        unit_Timer1(ids) = Val(xxan(1))

        ' A timer of 500 encodes to high 248 and low 48, as worked in SortLowHigh.
        SortLowHigh(unit_Timer1(ids)) 'sort for transmit
        TimePeriodH(ids) = High_Num
        TimePeriodL(ids) = Low_Num
        unit_pdelay(ids) = Val(xxan(2))
        unit_EarlySt(ids) = Val(xxan(3))
        ' Early start is encoded in count-down form here: 1855 gives 65536 - 7420 = 58116, so high
        ' 227 and low 4.
        SortLowHigh(unit_EarlySt(ids)) 'sort for transmit
        EStartH(ids) = High_Num
        EStartL(ids) = Low_Num
        unit_PulseW(ids) = Val(xxan(4))

        ' This uses unit_PulseW as it was read, before the width limits applied further down.
        ' Delay 60 and width 1 give count 5 and remainder 144.
        Sort_PdelaysHL(unit_pdelay(ids), unit_PulseW(ids)) 'sort for transmit
        PrtDelayH(ids) = unit_pdcount
        PrtDelayL(ids) = unit_pdremain

        unit_PullRate(ids) = Val(xxan(5))
        ' The PullRate byte is copied before unit_PullRate is limited to 50..64 below.
        PullRate(ids) = unit_PullRate(ids)

        unit_Mesh(ids) = Val(xxan(6))

        unit_Stdby(ids) = Val(xxan(7))
        ' A standby count below 1, including a missing one, becomes 1.
        If unit_Stdby(ids) < 1 Then unit_Stdby(ids) = 1

        ' unit_stat and OppMode start equal. make_ini's 16 is RUN_STOP alone, so the log reads
        ' RUN.
        unit_stat(ids) = Val(xxan(8))
        OppMode(ids) = unit_stat(ids)
        System.Console.WriteLine("Opmode " & Str(ids) & " =" & Hex(unit_stat(ids)))
        If OppMode(ids) And RUN_STOP Then
            System.Console.WriteLine("Unit " & Str(ids) & " RUN")
        Else
            System.Console.WriteLine("Unit " & Str(ids) & " STOP")
        End If

        unit_ihbStat(ids) = Val(xxan(9))
        INHIBIT_Status(ids) = unit_ihbStat(ids)

        unit_Extcount(ids) = Val(xxan(10))
        If unit_Extcount(ids) = 0 Then
            unit_Extcount(ids) = 1
        End If
        Unit_Fixed_Rate(ids) = Val(xxan(11))
        ' A missing fixed rate becomes 400 before it is encoded: 65536 - 1600 = 63936, so high 249
        ' and low 192.
        If Unit_Fixed_Rate(ids) = 0 Then Unit_Fixed_Rate(ids) = 400

        SortLowHigh(Unit_Fixed_Rate(ids))
        FixedRateH(ids) = High_Num
        FixedRateL(ids) = Low_Num

        Unit_FixedCount(ids) = Val(xxan(12))
        If Unit_FixedCount(ids) = 0 Then Unit_FixedCount(ids) = 4
        Unit_Opmode1(ids) = Val(xxan(13))
        Spare1(ids) = Val(xxan(14))

        System.Console.WriteLine("unit fixed rate " & Format(ids, "") & " = " & Str(Unit_Fixed_Rate(ids)))


        If unit_Extcount(ids) = 0 Then unit_Extcount(ids) = 1
        ' The external count is kept to 1..254, so sort_extCount returns 2..255; a count of 1 is
        ' sent as 255.
        If unit_Extcount(ids) >= 255 Then unit_Extcount(ids) = 254
        ExtCount(ids) = sort_extCount(unit_Extcount(ids))

        ' A width of 0 becomes 2 and anything above 16 becomes 16. This happens before
        ' Sort_Stdby_Pwidth packs the width with the standby count.
        If unit_PulseW(ids) = 0 Then unit_PulseW(ids) = 2
        If unit_PulseW(ids) > 16 Then unit_PulseW(ids) = 16
        Sort_Stdby_Pwidth(ids)

        If unit_PullRate(ids) = 0 Then unit_PullRate(ids) = 50
        If unit_PullRate(ids) > 64 Then unit_PullRate(ids) = 64

        ' Mesh is held to 10..250, and the limited value becomes the MeshDelay byte.
        If unit_Mesh(ids) = 0 Then unit_Mesh(ids) = 10
        If unit_Mesh(ids) > 250 Then unit_Mesh(ids) = 250
        MeshDelay(ids) = unit_Mesh(ids)
        If Unit_FixedCount(ids) = 0 Then Unit_FixedCount(ids) = 3
        If Unit_Fixed_Rate(ids) = 0 Then Unit_Fixed_Rate(ids) = 500
    End Sub

    ''' <summary>
    ''' sort_single shows this when a second clock-failure code arrives since the last warning.
    ''' </summary>
    Public Sub warn_noclk()
        Dim prtchk As String

        prtchk = "SmarT-Trigger 4 Interface unit has Reported that"
        prtchk = prtchk & vbLf & "The Internal Clock has Failed"
        prtchk = prtchk & vbLf & vbLf & "Try Re Booting the Interface Unit"
        prtchk = prtchk & vbLf
        prtchk = prtchk & vbLf

        prtchk = prtchk & "Re Boot the Smart-Trigger PC Program"
        prtchk = prtchk & vbLf & vbLf
        prtchk = prtchk & "If this fails to correct the situation " & vbLf
        prtchk = prtchk & "The Master internal Clock Generator should be"
        prtchk = prtchk & vbLf & "Replaced from system spares kit"
        prtchk = prtchk & vbLf
        prtchk = prtchk & "PROBLEM WITH QUARTER Msec SYSTEM CLOCK !"
        prtchk = prtchk & vbLf
        prtchk = prtchk & "TRY RE BOOTING INTERFACE UNIT"
        prtchk = prtchk & vbLf
        prtchk = prtchk & vbLf
        prtchk = prtchk & "However if you have just powered up the unit"
        prtchk = prtchk & vbLf
        prtchk = prtchk & "With the serial cable connected this can be a false eronious warning!"
        MsgBox((prtchk), vbCritical, "SmarT-Trigger 4")
    End Sub

    ''' <summary>
    ''' Turns a count into the byte 256 - count; 0 and values of 256 or more are treated as 1.
    ''' Example: 1 gives 255 and 4 gives 252.
    ''' </summary>
    Public Function sort_extCount(counters As Integer) As Byte
        Dim zxz As Byte
        If counters = 0 Then counters = 1
        If counters >= 256 Then counters = 1
        zxz = 256 - counters
        sort_extCount = zxz
    End Function

    ''' <summary>
    ''' Plain big-endian pair, hi × 256 + lo. Example: 8 and 53 give 2101, the pair
    ''' SortInteger(2100) produces.
    ''' </summary>
    Public Function readinteger(hiv As Byte, lowv As Byte) As Integer
        'read some typical byte pair value like that used for blocking or delay times (not nec polled by parallel port in the box)
        Dim bigv, litlv As Integer
        bigv = hiv * 256
        litlv = bigv + lowv
        readinteger = litlv

    End Function

    ''' <summary>
    ''' Reverses SortStdbyLH. It undoes the count-down form as readLowHigh does, then divides by
    ''' 1000 with rounding. Example: 224 and 192 make 57536; 65535 - 57536 = 7999; 7999 / 4 rounds
    ''' to 2000; 2000 / 1000 = 2.
    ''' </summary>
    Public Function readStbyLH(his As Byte, lows As Byte) As Integer
        Dim stby, zipz As Integer

        stby = his * 256
        stby = stby + lows
        zipz = &HFFFF - stby
        stby = zipz / 4
        stby = stby / 1000

        readStbyLH = stby
    End Function

    ''' <summary>
    ''' Limits a standby count to 1..16, multiplies it by 1000 and encodes it with SortLowHigh,
    ''' leaving the bytes in High_Num and Low_Num. Example: 2 becomes 2000, giving 65536 - 8000 =
    ''' 57536, so high 224 and low 192.
    ''' </summary>
    Public Sub SortStdbyLH(xvals As Integer)
        Dim bigstby As Long

        bigstby = xvals
        If bigstby < 1 Then bigstby = 1
        If bigstby > 16 Then bigstby = 16
        bigstby = bigstby * 1000
        SortLowHigh(bigstby)
    End Sub

    ''' <summary>
    ''' Builds and sends the full 26-byte set-up frame for one channel. It re-encodes timer, print
    ''' delay, full inhibit, fixed rate, early start and block time from the current values, packs
    ''' standby with pulse width, and lays the bytes out in the order ReaD_setup reads from Cmdx.
    ''' The channel byte uses this_trig while the data comes from xtgr; every caller in this module
    ''' passes this_trig. The frame is kept in sort_one to sort_four.
    ''' </summary>
    Public Sub sort_the_Downloads(xtgr As Integer)

        SortLowHigh(unit_Timer1(xtgr))
        TimePeriodH(xtgr) = High_Num
        TimePeriodL(xtgr) = Low_Num
        Sort_PdelaysHL(unit_pdelay(xtgr), unit_PulseW(xtgr))
        PrtDelayH(xtgr) = unit_pdcount
        PrtDelayL(xtgr) = unit_pdremain
        ' Full inhibit is the master inhibit plus the blocking time. With the defaults, 2000 + 100
        ' = 2100 gives 65536 - 8400 = 57136, so high 223 and low 48.
        full_inhibit = BlockTime + Master_Ihbt
        SortLowHigh(full_inhibit)
        FulInhTimeH = High_Num
        FulInhTimeL = Low_Num
        SortLowHigh(Unit_Fixed_Rate(xtgr))
        FixedRateH(xtgr) = High_Num
        FixedRateL(xtgr) = Low_Num
        ' Early start goes out in SortInteger form, value plus 1. For example, 1855 (&H73F) gives
        ' high 7 and low 64.
        SortInteger(unit_EarlySt(xtgr))
        EStartH(xtgr) = High_Num
        EStartL(xtgr) = Low_Num
        '========================================================================
        If unit_Mesh(xtgr) < 10 Then unit_Mesh(xtgr) = 10
        If unit_Mesh(xtgr) > 250 Then unit_Mesh(xtgr) = 250
        OppMode(xtgr) = unit_stat(xtgr)
        System.Console.WriteLine("Opmode " & Str(xtgr) & " =" & Hex(unit_stat(xtgr)))

        If OppMode(xtgr) And RUN_STOP Then
            System.Console.WriteLine("Unit " & Str(xtgr) & " RUN")
        Else
            System.Console.WriteLine("Unit " & Str(xtgr) & " STOP")
        End If

        ' Standby and pulse width are repacked in case either changed after loading.
        Sort_Stdby_Pwidth(xtgr)

        INHIBIT_Status(xtgr) = unit_ihbStat(xtgr)
        ExtCount(xtgr) = sort_extCount(unit_Extcount(xtgr)) ' 'external counter
        '=================================
        If unit_PullRate(xtgr) >= 255 Then
            PullRate(xtgr) = 255
        End If

        ' Block time is re-encoded for every channel frame, because a channel or master read-back
        ' in ReaD_setup overwrites the shared BlockHi and BlockLo.
        SortInteger(BlockTime)
        BlockHi = High_Num
        BlockLo = Low_Num
        SortLowHigh(Unit_Fixed_Rate(xtgr))
        FixedRateH(xtgr) = High_Num
        FixedRateL(xtgr) = Low_Num
        ' 26 bytes: &HF0, the count &H18 (24 bytes after it), sub-command &H81, the channel byte
        ' &H80 plus the channel, 21 data bytes and &HA.
        ReDim outers(25)
        outers(0) = &HF0
        outers(1) = &H18
        outers(2) = &H81
        outers(3) = &H80 + this_trig
        outers(4) = TimePeriodH(xtgr)
        outers(5) = TimePeriodL(xtgr)
        outers(6) = PrtDelayH(xtgr)
        outers(7) = PrtDelayL(xtgr)
        outers(8) = FulInhTimeH
        outers(9) = FulInhTimeL
        outers(10) = EStartH(xtgr)
        outers(11) = EStartL(xtgr)
        outers(12) = OppMode(xtgr)
        outers(13) = MeshDelay(xtgr)
        outers(14) = StdbyPwidth(xtgr)
        outers(15) = INHIBIT_Status(xtgr)
        outers(16) = ExtCount(xtgr)
        outers(17) = PullRate(xtgr)
        outers(18) = BlockHi
        outers(19) = BlockLo
        outers(20) = FixedRateH(xtgr)
        outers(21) = FixedRateL(xtgr)
        outers(22) = Unit_FixedCount(xtgr)

        outers(23) = Unit_Opmode1(xtgr)
        outers(24) = Spare1(xtgr)

        outers(25) = &HA
        Dim zyx As Integer
        zyx = outers.Length
        System.Console.WriteLine("sent Out this trig= " & Str(this_trig) & " pwidth stby = " & Hex(StdbyPwidth(xtgr)) & "fixed count = " & Hex(Unit_FixedCount(xtgr)) & "Len outers= " & Format(zyx, ""))
        ' The status text changes only when the port is open; Confirmed and sort_N are updated
        ' either way.
        If Trig4_form.Comm12.PortOpen Then
            n = Trig4_form.Comm12.writeBytes(outers)
            Trig4_form.ToolStripStatusLabel1.Text = "Settings for slave " & Str(this_trig) & " Sent"
        End If

        Select Case this_trig
            Case 1
                Confirmed = Confirmed Or &H1
                sort_one = outers

            Case 2
                Confirmed = Confirmed Or &H2

                sort_two = outers
                System.Console.WriteLine("sent Out 2")

            Case 3
                Confirmed = Confirmed Or &H4

                sort_three = outers

            Case 4
                Confirmed = Confirmed Or &H8

                sort_four = outers

        End Select
    End Sub

    ''' <summary>
    ''' Packs unit_Stdby into the high nibble and unit_PulseW into the low nibble of StdbyPwidth,
    ''' using the low four bits of each count. Example: standby 1 and width 2 give &amp;H12.
    ''' sort_pulse_width_stdby reverses this.
    ''' </summary>
    Public Sub Sort_Stdby_Pwidth(xts As Integer)

        Dim pwxx As Byte
        pwxx = 0
        If (unit_Stdby(xts) And 1) Then pwxx = pwxx Or &H10
        If (unit_Stdby(xts) And 2) Then pwxx = pwxx Or &H20
        If (unit_Stdby(xts) And 4) Then pwxx = pwxx Or &H40
        If (unit_Stdby(xts) And 8) Then pwxx = pwxx Or &H80
        If (unit_PulseW(xts) And 1) Then pwxx = pwxx Or &H1
        If (unit_PulseW(xts) And 2) Then pwxx = pwxx Or &H2
        If (unit_PulseW(xts) And 4) Then pwxx = pwxx Or &H4
        If (unit_PulseW(xts) And 8) Then pwxx = pwxx Or &H8

        StdbyPwidth(xts) = pwxx

        If (unit_PulseW(xts) And 1) Then pwxx = pwxx Or &H1
        If (unit_PulseW(xts) And 2) Then pwxx = pwxx Or &H2
        If (unit_PulseW(xts) And 4) Then pwxx = pwxx Or &H4
        If (unit_PulseW(xts) And 8) Then pwxx = pwxx Or &H8

    End Sub


    ''' <summary>
    ''' Splits a received StdbyPwidth byte: the low nibble goes to unit_PulseW and the high nibble
    ''' to unit_Stdby. Both are reset first, so no bits from an earlier value survive. Example:
    ''' &amp;H12 gives width 2 and standby 1.
    ''' </summary>
    Public Sub sort_pulse_width_stdby(xsetup As Byte, unitnum As Integer)
        Dim zxx As Byte
        zxx = xsetup
        unit_Stdby(unitnum) = 0
        unit_PulseW(unitnum) = 0
        If (zxx And 1) Then
            unit_PulseW(unitnum) = unit_PulseW(unitnum) + 1
        End If
        If (zxx And 2) Then
            unit_PulseW(unitnum) = unit_PulseW(unitnum) + 2
        End If
        If (zxx And 4) Then
            unit_PulseW(unitnum) = unit_PulseW(unitnum) + 4
        End If
        If (zxx And 8) Then
            unit_PulseW(unitnum) = unit_PulseW(unitnum) + 8
        End If
        If (zxx And &H10) Then
            unit_Stdby(unitnum) = unit_Stdby(unitnum) + 1
        End If
        If (zxx And &H20) Then
            unit_Stdby(unitnum) = unit_Stdby(unitnum) + 2
        End If
        If (zxx And &H40) Then
            unit_Stdby(unitnum) = unit_Stdby(unitnum) + 4
        End If
        If (zxx And &H80) Then
            unit_Stdby(unitnum) = unit_Stdby(unitnum) + 8
        End If
    End Sub

    ''' <summary>
    ''' Reloads the master values. Inhibit, SOD time, external set-up and external count come from
    ''' the registry, but the block time comes from the Master_form text box and the filter from
    ''' mystr, capped at 5. Only the inhibit is encoded here, into MHbtH and MHbtL; SetUpMaster
    ''' encodes the rest before sending.
    ''' </summary>
    Public Sub refresh_master()
        Dim master_apl, master_key, get_values As String
        master_apl = "Master"
        master_key = "Inhibit"
        get_values = Get_Settings(master_apl, master_key)
        ' A missing key gives Val("?") = 0, which SortLowHigh refuses; MHbtH and MHbtL then take
        ' whatever the previous encode left.
        Master_Ihbt = Val(get_values)
        SortLowHigh(Master_Ihbt)
        MHbtH = High_Num
        MHbtL = Low_Num
        master_key = "SodTime"
        get_values = Get_Settings(master_apl, master_key)
        Master_Sod = Val(get_values)
        master_key = "ExtSetup"
        get_values = Get_Settings(master_apl, master_key)
        Master_ExtSetUp = Val(get_values)
        master_key = "MExtCt"
        get_values = Get_Settings(master_apl, master_key)
        Master_ExtCount = Val(get_values)
        master_key = "Block"
        BlockTime = Val(Master_form.Block_time_text.Text) 'now a seconds value
        master_key = "Filter"
        trigger_filter = Val(mystr)
        If trigger_filter > 5 Then trigger_filter = 5
        master_key = "Speed"
    End Sub

    ''' <summary>
    ''' Copies the Master_form fields into the master globals and writes each to the Master registry
    ''' section. An external count other than 1 only raises a warning, and the value is still saved.
    ''' SPI and Filter are stored as the selected index of their combo boxes. Nothing is sent to the
    ''' unit here.
    ''' </summary>
    Public Sub save_master()
        Dim master_apl, master_key As String
        Dim valuex As String
        Dim varx As Object

        Dim jja As Integer
        jja = Val(Master_form.ext_count_master.Text)
        If jja <> 1 Then
            varx = "Are You Sure you want to use this value" & vbLf & "For The Master External Trigger Count ? " & vbLf & "A Value of 1 would be normal for this setting"

            MsgBox(varx, vbExclamation, "Unusual Value entered for Master EXT Trig Count")

        End If
        Master_form.Label10.Text = "*** New Settings Sent ***"
        master_apl = "Master"
        master_key = "Inhibit"
        Master_Ihbt = Val(Master_form.inhibit_value_text.Text)
        valuex = Format(Master_Ihbt, "")
        Put_Settings(master_apl, master_key, valuex)
        master_key = "SodTime"
        Master_Sod = Val(Master_form.master_value.Text)
        valuex = Format(Master_Sod, "")
        Put_Settings(master_apl, master_key, valuex)
        master_key = "ExtSetup"
        ' sortExtset rebuilds Master_ExtSetUp from the check boxes before it is saved.
        sortExtset()
        valuex = Format(Master_ExtSetUp, "")
        Put_Settings(master_apl, master_key, valuex)
        master_key = "MExtCt"
        Master_ExtCount = Val(Master_form.ext_count_master.Text)
        valuex = Format(Master_ExtCount, "")
        Put_Settings(master_apl, master_key, valuex)
        '=========================================================================================
        master_key = "Ext_Interval"
        total_time = Val(Master_form.Time_interval_expected.Text)
        valuex = Format(total_time, "")
        Put_Settings(master_apl, master_key, valuex)
        master_key = "SPI"
        Shot_point_interval = Master_form.spi_combo.SelectedIndex
        valuex = Format(Shot_point_interval, "")
        Put_Settings(master_apl, master_key, valuex)
        master_key = "Speed"
        system_vessel_speed = Val(Master_form.vessel_speed_text.Text)
        valuex = Format(system_vessel_speed, "")
        Put_Settings(master_apl, master_key, valuex)
        '========================================================================================
        master_key = "Block"
        BlockTime = Val(Master_form.Block_time_text.Text) 'now a seconds value
        valuex = Format(BlockTime, "")
        Put_Settings(master_apl, master_key, valuex)

        master_key = "Filter"
        trigger_filter = Master_form.Filter_Combo.SelectedIndex
        valuex = Format(trigger_filter, "")
        Put_Settings(master_apl, master_key, valuex)

    End Sub

    ''' <summary>
    ''' Rebuilds Master_ExtSetUp from zero using USE_SOD, EXT_CLOCK and IHBT_SYNC.
    ''' </summary>
    Public Sub sortExtset()
        Master_ExtSetUp = 0
        If Master_form.Edge_Falling2.Checked = True Then Master_ExtSetUp = Master_ExtSetUp Or USE_SOD
        If Master_form.Edge_Falling0.Checked = True Then Master_ExtSetUp = Master_ExtSetUp Or EXT_CLOCK
        If Master_form.Edge_Falling3.Checked = True Then Master_ExtSetUp = Master_ExtSetUp Or IHBT_SYNC

    End Sub

    ''' <summary>
    ''' Applies sonar_range to the sonar channel. It makes that channel this_trig, shows the range
    ''' in green with the focus marker, converts the range to a timer with Mili_Meter, and sends the
    ''' same &amp;H94 + channel timer frame as change_timers. Unlike change_timers, it leaves
    ''' Confirmed, last_cmdN and modex unchanged.
    ''' </summary>
    Public Sub Do_SonarRange()

        this_trig = sonar_unit

        Trig4_form.focus_unit1.Visible = False
        Trig4_form.focus_unit2.Visible = False
        Trig4_form.focus_unit3.Visible = False
        Trig4_form.focus_unit4.Visible = False

        Select Case sonar_unit
            Case 1
                Trig4_form.time_value1.Text = Format(sonar_range, "")
                Trig4_form.time_value1.ForeColor = Color.Lime
                ' A range of 100 becomes 133.33, stored as 133.
                unit_Timer1(1) = sonar_range * Mili_Meter 'can convert to distance here
                Trig4_form.focus_unit1.Visible = True
            Case 2
                Trig4_form.time_value2.Text = Format(sonar_range, "")
                Trig4_form.time_value2.ForeColor = Color.Lime
                unit_Timer1(2) = sonar_range * Mili_Meter 'can convert to distance here
                Trig4_form.focus_unit2.Visible = True
            Case 3
                Trig4_form.time_value3.Text = Format(sonar_range, "")
                Trig4_form.time_value3.ForeColor = Color.Lime
                unit_Timer1(3) = sonar_range * Mili_Meter 'can convert to distance here
                Trig4_form.focus_unit3.Visible = True
            Case 4
                Trig4_form.time_value4.Text = Format(sonar_range, "")
                Trig4_form.time_value4.ForeColor = Color.Lime
                unit_Timer1(4) = sonar_range * Mili_Meter 'can convert to distance here
                Trig4_form.focus_unit4.Visible = True

        End Select

        SortLowHigh(unit_Timer1(this_trig)) 'for sonars,loads Mtrs to timer equiv & conv to SortLH
        TimePeriodH(this_trig) = High_Num
        TimePeriodL(this_trig) = Low_Num
        Sort_PdelaysHL(unit_pdelay(this_trig), unit_PulseW(this_trig))
        PrtDelayH(this_trig) = unit_pdcount
        PrtDelayL(this_trig) = unit_pdremain
        ReDim outers(7)
        outers(0) = &HF0
        outers(1) = &H6
        outers(2) = &H94 + this_trig
        outers(3) = TimePeriodH(this_trig)
        outers(4) = TimePeriodL(this_trig)
        outers(5) = PrtDelayH(this_trig)
        outers(6) = PrtDelayL(this_trig)
        outers(7) = &HA
        Trig4_form.ToolStripStatusLabel1.Text = "Sonar Channel " & Format(this_trig, "") & " Set to " & Format(sonar_range, "") & " Mtrs Range"
        If Trig4_form.Comm12.PortOpen Then
            n = Trig4_form.Comm12.writeBytes(outers)
        End If

    End Sub


    ''' <summary>
    ''' Handles a key press for channel this_trig. It steps the channel's state from the text on its
    ''' button, updates unit_stat and the display, then sends the new mode with change_mode. A sonar
    ''' channel toggles only between Run and Stop. key_busy is -1 while this runs and returns to 0
    ''' after the frame is written and 1000 DoEvents passes.
    ''' </summary>
    Public Sub sort_keycodes()
        Dim zxz As Integer
        key_busy = -1

        Trig4_form.focus_unit1.Visible = False
        Trig4_form.focus_unit2.Visible = False
        Trig4_form.focus_unit3.Visible = False
        Trig4_form.focus_unit4.Visible = False

        If Not (sonar_use(this_trig)) Then

            Select Case this_trig
                Case 1

                    'pressing key for unit 1 ..so we need to change status of unit 1 etc =====================================

                    If Trig4_form.go_stopGo1.Text = "StdBy" Then
                        Trig4_form.go_stopGo1.Text = "Stop"
                        ' Leaving standby clears both bits, because standby is RUN_STOP and STDBY
                        ' set together.
                        If (unit_stat(1) And STDBY) Then unit_stat(1) = unit_stat(1) - STDBY 'turins off std bit
                        If (unit_stat(1) And RUN_STOP) Then unit_stat(1) = unit_stat(1) - RUN_STOP 'turns off Run bit

                        Trig4_form.time_value1.Text = Format(unit_Timer1(1), "")
                        Trig4_form.time_value1.ForeColor = Color.Red
                        Trig4_form.Delay_Value1.ForeColor = Color.Red


                    ElseIf Trig4_form.go_stopGo1.Text = "Run" Then
                        Trig4_form.go_stopGo1.Text = "StdBy"
                        ' The channel is already running and has RUN_STOP, so adding STDBY is
                        ' enough to make standby. The channel gets the focus marker.
                        unit_stat(1) = unit_stat(1) Or STDBY
                        Trig4_form.focus_unit1.Visible = True
                        ' Standby shows unit_Stdby × 1000 + timer; for example, standby 2 with
                        ' timer 500 shows 2500.
                        Trig4_form.time_value1.Text = Format(unit_Stdby(1) * 1000 + unit_Timer1(1), "")
                        Trig4_form.time_value1.ForeColor = Color.Yellow
                        Trig4_form.Delay_Value1.ForeColor = Color.Yellow
                        If Trig4_form.Delay_Value1.Visible() Then Trig4_form.Delay_Value1.ForeColor = Trig4_form.time_value1.ForeColor
                    ElseIf Trig4_form.go_stopGo1.Text = "Stop" Then
                        Trig4_form.go_stopGo1.Text = "Run"
                        ' Going from Stop to Run sets RUN_STOP and clears any STDBY left over, so
                        ' Run never carries the standby bit.
                        unit_stat(1) = unit_stat(1) Or RUN_STOP
                        If (unit_stat(1) And STDBY) Then unit_stat(1) = unit_stat(1) - STDBY 'turising off std bit
                        Trig4_form.time_value1.Text = Format(unit_Timer1(1), "")
                        Trig4_form.time_value1.ForeColor = Color.LimeGreen
                        If Trig4_form.Delay_Value1.Visible Then Trig4_form.Delay_Value1.ForeColor = Trig4_form.time_value1.ForeColor
                    ElseIf Trig4_form.go_stopGo1.Text = "Stop" Then
                        Trig4_form.go_stopGo1.Text = "StdBy"
                        unit_stat(1) = unit_stat(1) Or STDBY
                        unit_stat(1) = unit_stat(1) Or RUN_STOP
                        Trig4_form.focus_unit1.Visible = True
                        Trig4_form.time_value1.Text = Format(unit_Stdby(1) * 1000 + unit_Timer1(1), "")
                        Trig4_form.time_value1.ForeColor = Color.Yellow

                        If Trig4_form.Delay_Value1.Visible Then Trig4_form.Delay_Value1.ForeColor = Trig4_form.time_value1.ForeColor

                    End If
                Case 2

                    ' Non-sonar channels cycle Run, then StdBy, then Stop, then Run again, driven
                    ' by the button text.
                    If Trig4_form.go_stopGo2.Text = "StdBy" Then
                        Trig4_form.go_stopGo2.Text = "Stop"
                        If (unit_stat(2) And STDBY) Then unit_stat(2) = unit_stat(2) - STDBY 'turins off std bit
                        If (unit_stat(2) And RUN_STOP) Then unit_stat(2) = unit_stat(2) - RUN_STOP 'turns off Run bit
                        Trig4_form.time_value2.Text = Format(unit_Timer1(2), "")
                        Trig4_form.time_value2.ForeColor = Color.Red
                        Trig4_form.Delay_Value2.ForeColor = Color.Red
                    ElseIf Trig4_form.go_stopGo2.Text = "Stop" Then
                        Trig4_form.go_stopGo2.Text = "Run"
                        unit_stat(2) = unit_stat(2) Or RUN_STOP
                        If (unit_stat(2) And STDBY) Then unit_stat(2) = unit_stat(2) - STDBY 'turising off std bit
                        Trig4_form.time_value2.Text = Format(unit_Timer1(2), "")
                        Trig4_form.time_value2.ForeColor = Color.LimeGreen
                        If Trig4_form.Delay_Value2.Visible Then Trig4_form.Delay_Value2.ForeColor = Trig4_form.time_value2.ForeColor
                    ElseIf Trig4_form.go_stopGo2.Text = "Run" Then
                        Trig4_form.go_stopGo2.Text = "StdBy"
                        unit_stat(2) = unit_stat(2) Or STDBY
                        Trig4_form.focus_unit2.Visible = True
                        Trig4_form.time_value2.Text = Format(unit_Stdby(2) * 1000 + unit_Timer1(2), "")
                        Trig4_form.time_value2.ForeColor = Color.Yellow
                        If Trig4_form.Delay_Value2.Visible Then Trig4_form.Delay_Value2.ForeColor = Trig4_form.time_value2.ForeColor
                    End If

                Case 3
                    If Trig4_form.go_stopGo3.Text = "StdBy" Then
                        Trig4_form.go_stopGo3.Text = "Stop"
                        If (unit_stat(3) And STDBY) Then unit_stat(3) = unit_stat(3) - STDBY 'turins off std bit
                        If (unit_stat(3) And RUN_STOP) Then unit_stat(3) = unit_stat(3) - RUN_STOP 'turns off Run bit
                        Trig4_form.time_value3.Text = Format(unit_Timer1(3), "")
                        Trig4_form.time_value3.ForeColor = Color.Red
                        Trig4_form.Delay_Value3.ForeColor = Color.Red
                    ElseIf Trig4_form.go_stopGo3.Text = "Stop" Then
                        Trig4_form.go_stopGo3.Text = "Run"
                        unit_stat(3) = unit_stat(3) Or RUN_STOP
                        If (unit_stat(3) And STDBY) Then unit_stat(3) = unit_stat(3) - STDBY 'turising off std bit
                        Trig4_form.time_value3.Text = Format(unit_Timer1(3), "")
                        Trig4_form.time_value3.ForeColor = Color.LimeGreen
                        If Trig4_form.Delay_Value3.Visible Then Trig4_form.Delay_Value3.ForeColor = Trig4_form.time_value3.ForeColor
                    ElseIf Trig4_form.go_stopGo3.Text = "Run" Then
                        Trig4_form.go_stopGo3.Text = "StdBy"
                        unit_stat(3) = unit_stat(3) Or STDBY
                        Trig4_form.focus_unit3.Visible = True
                        Trig4_form.time_value3.Text = Format(unit_Stdby(3) * 1000 + unit_Timer1(3), "")
                        Trig4_form.time_value3.ForeColor = Color.Yellow
                        If Trig4_form.Delay_Value3.Visible Then Trig4_form.Delay_Value3.ForeColor = Trig4_form.time_value3.ForeColor
                    End If

                Case 4

                    If Trig4_form.go_stopGo4.Text = "StdBy" Then
                        Trig4_form.go_stopGo4.Text = "Stop"
                        If (unit_stat(4) And STDBY) Then unit_stat(4) = unit_stat(4) - STDBY 'turins off std bit
                        If (unit_stat(4) And RUN_STOP) Then unit_stat(4) = unit_stat(4) - RUN_STOP 'turns off Run bit
                        Trig4_form.time_value4.Text = Format(unit_Timer1(4), "")
                        Trig4_form.time_value4.ForeColor = Color.Red
                        Trig4_form.Delay_Value4.ForeColor = Color.Red
                    ElseIf Trig4_form.go_stopGo4.Text = "Stop" Then
                        Trig4_form.go_stopGo4.Text = "Run"
                        unit_stat(4) = unit_stat(4) Or RUN_STOP
                        If (unit_stat(4) And STDBY) Then unit_stat(4) = unit_stat(4) - STDBY 'turising off std bit
                        Trig4_form.time_value4.Text = Format(unit_Timer1(4), "")
                        Trig4_form.time_value4.ForeColor = Color.LimeGreen
                        If Trig4_form.Delay_Value4.Visible Then Trig4_form.Delay_Value4.ForeColor = Trig4_form.time_value4.ForeColor
                    ElseIf Trig4_form.go_stopGo4.Text = "Run" Then
                        Trig4_form.go_stopGo4.Text = "StdBy"
                        unit_stat(4) = unit_stat(4) Or STDBY
                        Trig4_form.focus_unit4.Visible = True
                        Trig4_form.time_value4.Text = Format(unit_Stdby(4) * 1000 + unit_Timer1(4), "")
                        Trig4_form.time_value4.ForeColor = Color.Yellow
                        If Trig4_form.Delay_Value4.Visible Then Trig4_form.Delay_Value4.ForeColor = Trig4_form.time_value4.ForeColor
                    End If
            End Select
            ' change_mode sends this_trig's new unit_stat. The DoEvents loop lets the form process
            ' pending messages before key_busy is released.
            change_mode()
            For zxz = 1 To 1000
                Application.DoEvents()
            Next
            key_busy = 0
        Else
            Select Case this_trig ''''IF NOT AUDIONLY then THIS
                Case 1

                    If Trig4_form.go_stopGo1.Text = "Run" Then
                        Trig4_form.go_stopGo1.Text = "Stop"
                        If (unit_stat(1) And RUN_STOP) Then unit_stat(1) = unit_stat(1) - RUN_STOP 'turns off Run bit
                        ' A stopped sonar channel shows the range in metres, not the timer value.
                        Trig4_form.time_value1.Text = Format(sonar_range, "")
                        Trig4_form.time_value1.ForeColor = Color.Red
                        If Trig4_form.Delay_Value1.Visible() Then Trig4_form.Delay_Value1.ForeColor = Trig4_form.time_value1.ForeColor
                    Else
                        ' Any label other than Run, including StdBy, switches the sonar channel to
                        ' Run; its STDBY bit is not touched.
                        unit_stat(1) = unit_stat(1) Or RUN_STOP 'turns on Run bit

                        Trig4_form.time_value1.ForeColor = Color.LimeGreen
                        Trig4_form.go_stopGo1.Text = "Run"
                        If Trig4_form.Delay_Value1.Visible Then Trig4_form.Delay_Value1.ForeColor = Trig4_form.time_value1.ForeColor
                    End If
                Case 2

                    If Trig4_form.go_stopGo2.Text = "Run" Then
                        Trig4_form.go_stopGo2.Text = "Stop"
                        If (unit_stat(2) And RUN_STOP) Then unit_stat(2) = unit_stat(2) - RUN_STOP 'turns off Run bit
                        Trig4_form.time_value2.Text = Format(sonar_range, "")
                        Trig4_form.time_value2.ForeColor = Color.Red
                        If Trig4_form.Delay_Value2.Visible() Then Trig4_form.Delay_Value2.ForeColor = Trig4_form.time_value2.ForeColor
                    Else
                        unit_stat(2) = unit_stat(2) Or RUN_STOP 'turns on Run bit
                        Trig4_form.time_value2.ForeColor = Color.LimeGreen
                        Trig4_form.go_stopGo2.Text = "Run"
                        If Trig4_form.Delay_Value2.Visible Then Trig4_form.Delay_Value2.ForeColor = Trig4_form.time_value2.ForeColor
                    End If
                Case 3
                    If Trig4_form.go_stopGo3.Text = "Run" Then
                        Trig4_form.go_stopGo3.Text = "Stop"
                        If (unit_stat(3) And RUN_STOP) Then unit_stat(3) = unit_stat(3) - RUN_STOP 'turns off Run bit
                        Trig4_form.time_value3.Text = Format(sonar_range, "")
                        Trig4_form.time_value3.ForeColor = Color.Red
                        If Trig4_form.Delay_Value3.Visible() Then Trig4_form.Delay_Value3.ForeColor = Trig4_form.time_value3.ForeColor
                    Else
                        unit_stat(3) = unit_stat(3) Or RUN_STOP 'turns on Run bit
                        Trig4_form.time_value3.ForeColor = Color.LimeGreen
                        Trig4_form.go_stopGo3.Text = "Run"
                        If Trig4_form.Delay_Value3.Visible Then Trig4_form.Delay_Value3.ForeColor = Trig4_form.time_value3.ForeColor
                    End If

                Case 4
                    If Trig4_form.go_stopGo4.Text = "Run" Then
                        Trig4_form.go_stopGo4.Text = "Stop"
                        If (unit_stat(4) And RUN_STOP) Then unit_stat(4) = unit_stat(4) - RUN_STOP 'turns off Run bit
                        Trig4_form.time_value4.Text = Format(sonar_range, "")
                        Trig4_form.time_value4.ForeColor = Color.Red
                        If Trig4_form.Delay_Value4.Visible() Then Trig4_form.Delay_Value4.ForeColor = Trig4_form.time_value4.ForeColor
                    Else
                        unit_stat(4) = unit_stat(4) Or RUN_STOP 'turns on Run bit
                        Trig4_form.time_value4.ForeColor = Color.LimeGreen
                        Trig4_form.go_stopGo4.Text = "Run"
                        If Trig4_form.Delay_Value4.Visible Then Trig4_form.Delay_Value4.ForeColor = Trig4_form.time_value4.ForeColor
                    End If

            End Select
            change_mode() 'reg 144 if not audio only
            For zxz = 1 To 1000
                Application.DoEvents()
            Next
            key_busy = 0
        End If

    End Sub

    Public Sub warn_newload()
        Dim prtchk As String

        prtchk = "SmarT-Trigger 4 Interface unit has Reported that"
        prtchk = prtchk & vbLf & "It is Initialised and Running Ok"
        prtchk = prtchk & vbLf & vbLf & "However The Current PC System Se-Up"
        prtchk = prtchk & vbLf & "May Be different "
        prtchk = prtchk & vbLf
        prtchk = prtchk & "From the Current Interface Unit Set Up"
        prtchk = prtchk & vbLf & vbLf
        prtchk = prtchk & "To Ensure The Correct Set Up Is Established" & vbLf
        prtchk = prtchk & "Parameters Should Be Re-Loaded to the Interface Unit"
        prtchk = prtchk & vbLf
        prtchk = prtchk & vbLf
        prtchk = prtchk & "Use The Menu 'HARDWARE' -Re Load Parameters- !"
        prtchk = prtchk & vbLf
        prtchk = prtchk & "To Force the New PC Set to the Interface unit"
        MsgBox((prtchk), vbInformation, "SmarT-Trigger 4")
    End Sub

    ''' <summary>
    ''' Encodes the master values and sends the 15-byte &amp;HA0 master frame. Inhibit and SOD time
    ''' use the count-down form, block time and total_time the plain pair plus 1, the external count
    ''' 256 - count, while the set-up bits and filter go as they are. When the port is open it also
    ''' clears the NewLoad flag through kill_newload and keeps the frame in sort_master1.
    ''' </summary>
    Public Sub SetUpMaster()
        SortLowHigh(Master_Ihbt)
        MHbtH = High_Num
        MHbtL = Low_Num
        SortLowHigh(Master_Sod)

        SodTimeH = High_Num
        SodTimeL = Low_Num
        SortInteger(BlockTime)
        BlockLo = Low_Num
        BlockHi = High_Num
        SortInteger(total_time)
        ExtraHi = High_Num
        ExtraLo = Low_Num
        ExtSetup = Master_ExtSetUp
        MExtCount = sort_extCount(Master_ExtCount)
        ' Full inhibit is recomputed here, although this frame does not carry it; the channel
        ' set-up frames do.
        full_inhibit = Master_Ihbt + BlockTime
        SortLowHigh(full_inhibit)
        FulInhTimeH = High_Num
        FulInhTimeL = Low_Num

        ' Count &HD means 13 bytes follow it: the command, 11 data bytes and &HA.
        ReDim outers(14)
        System.Console.WriteLine("Trig Filter=" & Hex(trigger_filter))
        outers(0) = &HF0
        outers(1) = &HD
        outers(2) = &HA0
        outers(3) = MHbtH
        outers(4) = MHbtL
        outers(5) = SodTimeH
        outers(6) = SodTimeL
        outers(7) = ExtSetup
        outers(8) = MExtCount
        outers(9) = BlockHi
        outers(10) = BlockLo
        outers(11) = ExtraHi
        outers(12) = ExtraLo
        outers(13) = trigger_filter
        outers(14) = &HA
        ' sending_master is set whether or not the port is open.
        sending_master = True
        If Trig4_form.Comm12.PortOpen Then
            n = Trig4_form.Comm12.writeBytes(outers)
            kill_newload()
            Confirmed = Confirmed And &H10
            sort_master1 = outers 'first master set up after reboot (with all after) for resend if necessary
        Else
            Trig4_form.ToolStripStatusLabel1.Text = "No Serial Port Open"
        End If
    End Sub

    ''' <summary>
    ''' Sends the same four-byte &amp;HBE request as get_version; the one difference is that
    ''' test_version is set first.
    ''' </summary>
    Public Sub test_new_version_firmware()

        'Starts measuring length version string and reports in status of HARDWARE menu 
        'if length does not = 50 bytes

        System.Console.WriteLine("Version testing")

        test_version = True

        ReDim outers(3)
        outers(0) = &HF0
        outers(1) = &H2
        outers(2) = &HBE
        outers(3) = &HA
        If Trig4_form.Comm12.PortOpen Then
            n = Trig4_form.Comm12.writeBytes(outers)
        End If
    End Sub

    ''' <summary>
    ''' Clears the NewLoad flag both in the registry and in new_load. SetUpMaster calls this after a
    ''' master frame is written.
    ''' </summary>
    Public Sub kill_newload()
        Dim new_apl, new_key, put_values As String
        new_apl = "Master"
        new_key = "NewLoad"
        put_values = "0"
        Put_Settings(new_apl, new_key, put_values)
        new_load = False
    End Sub

    ''' <summary>
    ''' Runs after three no-reply codes in a row. Yes moves to the next channel (4 wraps to 1)
    ''' without resending. No sends the full set-up frame to the same channel again.
    ''' </summary>
    Public Sub sort_badRepsonse()
        ' defaults to yes !
        resultmbox = MsgBox("The Trigger Box is Reporting that Channel " & Str(this_trig) & unit_ident(this_trig) & vbLf & "Is Not responding after several attempts to set it up " & vbLf & "Do you want to Ignore (YES)  or try agin (NO) ? ", vbYesNo, "One Slave Channel not responding")
        Select Case resultmbox
            Case DialogResult.Yes
                this_trig = this_trig + 1
                If this_trig > 4 Then
                    this_trig = 1
                End If
                Exit Sub
            Case DialogResult.No

                sort_the_Downloads(this_trig)
                Exit Sub
        End Select
    End Sub

    ''' <summary>
    ''' Sets the flags for a full reload starting from channel 4, then shows and at once closes
    ''' Msg_form.
    ''' </summary>
    Public Sub make_reload()
        this_trig = 4
        firstload = True
        startup = True
        force_reboot = True
        Msg_form.Show()
        Msg_form.Close()

    End Sub


    ''' <summary>
    ''' Sends the four-byte &amp;HBE request. sort_single calls this whenever a set-up status code
    ''' arrives while box_version is still 0.
    ''' </summary>
    Public Sub get_version()
        ReDim outers(3)
        outers(0) = &HF0
        outers(1) = &H2
        outers(2) = &HBE
        outers(3) = &HA
        If Trig4_form.Comm12.PortOpen Then
            n = Trig4_form.Comm12.writeBytes(outers)
        End If
    End Sub

    ''' <summary>
    ''' Works out the expected time between external triggers. Knots × 0.5144444 gives metres per
    ''' second, and SPI 0, 1 or 2 selects 3.125, 6.25 or 12.5 m. Example: 4.5 knots is about 2.315
    ''' m/s; at SPI 2, 12.5 / 2.315 × 1000 is about 5399.6 ms, shown as 5400. Only when cntx is 1
    ''' does it update Master_form.
    ''' </summary>
    Public Sub calculate_ext_int(cntx As Integer)
        speedy = system_vessel_speed * 0.5144444 'for m/sec
        Select Case (Shot_point_interval)
            Case 0
                intervalx = 3.125 / speedy
            Case 1

                intervalx = 6.25 / speedy
            Case 2
                intervalx = 12.5 / speedy
        End Select
        intervalx = intervalx * 1000 ' to get msecs
        If cntx = 1 Then
            Master_form.Time_interval_expected.Text = Format(intervalx, "####")
            total_time = Val(Master_form.Time_interval_expected.Text)
            BlockTime = Val(Master_form.Block_time_text.Text)
            ' Spare time is what remains of the interval after inhibit and block; with the
            ' defaults, 5400 - 2000 - 100 = 3300.
            remainder_time = total_time - Master_Ihbt - BlockTime
            Master_form.spare_time_text.Text = Str(remainder_time)
        End If
    End Sub

    ''' <summary>
    ''' Moves keyboard focus to the next channel, with 4 wrapping to 1, and shows only that
    ''' channel's focus marker.
    ''' </summary>
    Public Sub change_focus()
        this_trig = this_trig + 1
        If this_trig > 4 Then this_trig = 1
        Trig4_form.focus_unit1.Visible = False
        Trig4_form.focus_unit2.Visible = False
        Trig4_form.focus_unit3.Visible = False
        Trig4_form.focus_unit4.Visible = False

        Select Case this_trig
            Case 1
                Trig4_form.focus_unit1.Visible = True
            Case 2
                Trig4_form.focus_unit2.Visible = True
            Case 3
                Trig4_form.focus_unit3.Visible = True
            Case 4
                Trig4_form.focus_unit4.Visible = True
        End Select
        Trig4_form.ToolStripStatusLabel1.Text = "Channel " & Format(this_trig, "") & "  has the focus for keyboard control "
    End Sub

    ''' <summary>
    ''' Sends the &amp;H83 group command with sub-code &amp;H96. Unlike the all-channel Stop,
    ''' Standby and Run commands, it changes no unit_stat bits.
    ''' </summary>
    Public Sub Do_BigReset()
        ReDim outers(4)
        outers(0) = &HF0
        outers(1) = &H3

        outers(2) = &H83
        outers(3) = &H96
        outers(4) = &HA
        If Trig4_form.Comm12.PortOpen Then
            n = Trig4_form.Comm12.writeBytes(outers)
            Trig4_form.ToolStripStatusLabel1.Text = " Big Reset issued to interface unit"
        Else
            Trig4_form.ToolStripStatusLabel1.Text = " No serial port open "
        End If
    End Sub

    ''' <summary>
    ''' Re-enables the same six controls that Start_Recording_Session disables.
    ''' </summary>
    Public Sub Stop_Recording_Session()
        'Big reset might reasonably be used mid session if TX jams but not available unless logging not recording
        Trig4_form.Big_Reset.Enabled = True
        Trig4_form.HardWareToolStripMenuItem.Enabled = True
        Trig4_form.RunStopToolStripMenuItem.Enabled = True
        Trig4_form.TestSlaveChsToolStripMenuItem.Enabled = True
        Trig4_form.TestMasterChToolStripMenuItem1.Enabled = True
        Trig4_form.ReLoadParmaetersToolStripMenuItem.Enabled = True
        If (Navlink_Available = True) Then
            Turn_on_navlink()

        End If
    End Sub


    ''' <summary>
    ''' Locks the hardware menus for a recording and drops the nav link if it is active.
    ''' Stop_Recording_Session undoes both, reopening the link only when Navlink_Available is set.
    ''' </summary>
    Public Sub Start_Recording_Session()
        'Big reset might reasonably be used mid session if TX jams but not available unless logging not recording
        Trig4_form.Big_Reset.Enabled = False
        Trig4_form.HardWareToolStripMenuItem.Enabled = False
        Trig4_form.RunStopToolStripMenuItem.Enabled = False
        Trig4_form.TestSlaveChsToolStripMenuItem.Enabled = False
        Trig4_form.TestMasterChToolStripMenuItem1.Enabled = False
        Trig4_form.ReLoadParmaetersToolStripMenuItem.Enabled = False
        If (NavLnk = True) Then
            Turn_off_navlink()
        End If
    End Sub

    ''' <summary>
    ''' Stops all four channels: clears RUN_STOP and STDBY in each unit_stat so the PC copy matches,
    ''' then sends &amp;H83 with sub-code &amp;H90. unit_stat is updated even when no port is open.
    ''' </summary>
    Public Sub Do_singleStop()

        If (unit_stat(1) And RUN_STOP) Then unit_stat(1) = unit_stat(1) - RUN_STOP 'turns off Run bit
        If (unit_stat(2) And RUN_STOP) Then unit_stat(2) = unit_stat(2) - RUN_STOP 'turns off Run bit
        If (unit_stat(3) And RUN_STOP) Then unit_stat(3) = unit_stat(3) - RUN_STOP 'turns off Run bit
        If (unit_stat(4) And RUN_STOP) Then unit_stat(4) = unit_stat(4) - RUN_STOP 'turns off Run bit

        If (unit_stat(1) And STDBY) Then unit_stat(1) = unit_stat(1) - STDBY 'turising off std bit
        If (unit_stat(2) And STDBY) Then unit_stat(2) = unit_stat(2) - STDBY 'turising off std bit
        If (unit_stat(3) And STDBY) Then unit_stat(3) = unit_stat(3) - STDBY 'turising off std bit
        If (unit_stat(4) And STDBY) Then unit_stat(4) = unit_stat(4) - STDBY 'turising off std bit

        ReDim outers(4)
        outers(0) = &HF0
        outers(1) = &H3

        outers(2) = &H83
        outers(3) = &H90
        outers(4) = &HA
        If Trig4_form.Comm12.PortOpen Then
            n = Trig4_form.Comm12.writeBytes(outers)
            Trig4_form.ToolStripStatusLabel1.Text = "All inerface channels set to STOP"
        Else
            Trig4_form.ToolStripStatusLabel1.Text = "No Serial Port Open"
        End If
        System.Console.WriteLine("mode now = " & Hex(unit_stat(this_trig)))
    End Sub

    ''' <summary>
    ''' Puts all four channels into standby by setting both STDBY and RUN_STOP, the pair the display
    ''' treats as standby, then sends sub-code &amp;H91.
    ''' </summary>
    Public Sub Do_singleStby()

        unit_stat(1) = unit_stat(1) Or STDBY
        unit_stat(2) = unit_stat(2) Or STDBY
        unit_stat(3) = unit_stat(3) Or STDBY
        unit_stat(4) = unit_stat(4) Or STDBY

        unit_stat(1) = unit_stat(1) Or RUN_STOP
        unit_stat(2) = unit_stat(2) Or RUN_STOP
        unit_stat(3) = unit_stat(3) Or RUN_STOP
        unit_stat(4) = unit_stat(4) Or RUN_STOP

        ReDim outers(4)
        outers(0) = &HF0
        outers(1) = &H3

        outers(2) = &H83
        outers(3) = &H91
        outers(4) = &HA
        If Trig4_form.Comm12.PortOpen Then
            n = Trig4_form.Comm12.writeBytes(outers)
            Trig4_form.ToolStripStatusLabel1.Text = "All inerface channels set to STANDBY"
        Else
            Trig4_form.ToolStripStatusLabel1.Text = "No Serial Port Open"
        End If
        System.Console.WriteLine("mode now = " & Hex(unit_stat(this_trig)))
    End Sub

    ''' <summary>
    ''' Runs all four channels: clears STDBY, sets RUN_STOP, then sends sub-code &amp;H92.
    ''' </summary>
    Public Sub Do_singleRun()
        If (unit_stat(1) And STDBY) Then unit_stat(1) = unit_stat(1) - STDBY 'turning off std bit
        If (unit_stat(2) And STDBY) Then unit_stat(2) = unit_stat(2) - STDBY 'turning off std bit
        If (unit_stat(3) And STDBY) Then unit_stat(3) = unit_stat(3) - STDBY 'turning off std bit
        If (unit_stat(4) And STDBY) Then unit_stat(4) = unit_stat(4) - STDBY 'turning off std bit
        unit_stat(1) = unit_stat(1) Or RUN_STOP
        unit_stat(2) = unit_stat(2) Or RUN_STOP
        unit_stat(3) = unit_stat(3) Or RUN_STOP
        unit_stat(4) = unit_stat(4) Or RUN_STOP
        ReDim outers(4)
        outers(0) = &HF0
        outers(1) = &H3

        outers(2) = &H83
        outers(3) = &H92
        outers(4) = &HA
        If Trig4_form.Comm12.PortOpen Then
            n = Trig4_form.Comm12.writeBytes(outers)
            Trig4_form.ToolStripStatusLabel1.Text = "All inerface channels set to RUN"
        Else
            Trig4_form.ToolStripStatusLabel1.Text = "No Serial Port Open"
        End If
        System.Console.WriteLine("mode now = " & Hex(unit_stat(this_trig)))
    End Sub

    ''' <summary>
    ''' Hides the speed display, closes Comm2 if it is open and clears NavLnk. Turn_on_navlink does
    ''' the reverse.
    ''' </summary>
    Public Sub Turn_off_navlink()

        Trig4_form.speed_label.Visible = False
        Trig4_form.Nav_Ships_Speed.Visible = False

        If Trig4_form.Comm2.PortOpen() Then Trig4_form.Comm2.PortOpen = False ' turns off

        NavLnk = False
    End Sub

    Public Sub Turn_on_navlink()

        Trig4_form.speed_label.Visible = True
        Trig4_form.Nav_Ships_Speed.Visible = True

        If Not (Trig4_form.Comm2.PortOpen()) Then Trig4_form.Comm2.PortOpen = True ' turns on

        NavLnk = True
    End Sub

    ''' <summary>
    ''' Waits delayx milliseconds on the calling thread, then sends the four-byte &amp;H80 enquiry.
    ''' The status text is set even when no port is open.
    ''' </summary>
    Public Sub are_you_there(delayx As Integer)
        Thread.Sleep(delayx)
        ReDim outers(3)
        outers(0) = &HF0
        outers(1) = &H2

        outers(2) = &H80
        outers(3) = &HA
        If Trig4_form.Comm12.PortOpen Then
            n = Trig4_form.Comm12.writeBytes(outers)
        End If
        Trig4_form.ToolStripStatusLabel1.Text = "Looking for interface unit"
    End Sub

    ''' <summary>
    ''' Acts on a one-byte status code from the interface. It updates the status bar and counters
    ''' and raises warnings. For reset and already-set-up codes it chooses between sending a full
    ''' channel set-up, requesting the version, or asking the unit to send its settings back with
    ''' &amp;HAE. Codes not listed are ignored.
    ''' </summary>
    Public Sub sort_single(ByVal strigs As Byte)
        Select Case strigs
            Case &H79 ' "y"
                System.Console.WriteLine("timer1 not loaded missed ext trig")
                Trig4_form.ToolStripStatusLabel1.Text = "timer1 not loaded missed ext trig"

            Case &HBA 'Timer update message from master
                not_found = 0
                Trig4_form.ToolStripStatusLabel1.Text = "Timer 1 updated in master ok"
            Case &H58 'master free to update
                not_found = 0
                Master_Busy = 0
                Trig4_form.ToolStripStatusLabel1.Text = "Master Channel is Now Free"
            Case &H5A 'master busy
                not_found = 0
                Master_Busy = -1
                Trig4_form.ToolStripStatusLabel1.Text = "Master Channel is Now Busy Inhibiting"

            ' Three no-replies in a row hand over to sort_badRepsonse, and the counter restarts at
            ' 0.
            Case &H3F 'gave no reply
                bad_reply = bad_reply + 1
                If bad_reply < 3 Then
                    Trig4_form.ToolStripStatusLabel1.Text = "Slave " & Str(this_trig) & " Did Not Respond"
                Else
                    bad_reply = 0
                    sort_badRepsonse()
                End If
            ' After the two alarm boxes, End terminates the whole application at once.
            Case &H3C
                warn_safety()
                Trig4_form.ToolStripStatusLabel1.Text = "TRIGGER BOX SAFETY CUT OUT CIRCUIT IS ACTIVE"
                End

            ' After a power-on reset this waits 3 s on the current thread, then resends the set-up
            ' starting with channel 4.
            Case &H81
                System.Console.WriteLine("Interface box POWER ON RESET ")
                Trig4_form.ToolStripStatusLabel1.Text = "Interface box POWER ON RESET"
                Thread.Sleep(3000)
                this_trig = 4
                startup = True
                sort_the_Downloads(this_trig)
            Case &H82
                ' If the version is still unknown, it is requested instead of sending the set-up.
                If box_version = 0 Then
                    need_version = True
                    get_version()
                Else
                    System.Console.WriteLine("Got clock not intialised ")
                    this_trig = 4
                    startup = True
                    sort_the_Downloads(this_trig)
                    Trig4_form.ToolStripStatusLabel1.Text = "Interface box is NOT SETUP"
                End If

            ' A single clock failure only updates the status text. The warning box appears on the
            ' second report, and then the count restarts.
            Case &H3D
                not_found = 0
                no_clock = no_clock + 1
                If no_clock > 1 Then
                    warn_noclk()
                    no_clock = 0
                End If
                System.Console.WriteLine("no clock not intialised")
                Trig4_form.ToolStripStatusLabel1.Text = "Interface reports internal master CLOCK FAILURE"
            Case &H3E
                not_found = 0
                no_clock = no_clock + 1

                If no_clock > 1 Then
                    warn_noclk()
                    no_clock = 0
                End If
                Trig4_form.ToolStripStatusLabel1.Text = "Interface reports internal master CLOCK FAILURE"
            Case &H84
                If box_version = 0 Then

                    need_version = True
                    get_version()
                Else
                    ' force_reboot sends the PC settings without asking and is cleared, so it acts
                    ' once.
                    If force_reboot Then
                        this_trig = 4
                        force_reboot = False
                        sort_the_Downloads(this_trig)
                    Else
                        not_found = 0
                        System.Console.WriteLine(" got clock and intialised ")
                        Trig4_form.ToolStripStatusLabel1.Text = "Interface is allready setup "
                        ' Yes keeps the unit's settings; No asks the unit to send them back with
                        ' &HAE.
                        resultmbox = MsgBox("Trigger Box Reports it is already Set up " & vbLf & "Most likely by the PC previously " & vbLf & vbLf & "Use Exisiting box settings Select YES or Read Back settings into PC select NO" & vbLf & vbLf & "Warning if Box currently receiving external triggers press Yes", vbYesNo, "Keep Exisiting Box Settings")
                        Select Case resultmbox
                            Case DialogResult.Yes
                                Exit Sub
                            Case DialogResult.No
                                ReDim outers(3)
                                outers(0) = &HF0
                                outers(1) = &H2
                                outers(2) = &HAE
                                outers(3) = &HA
                                If Trig4_form.Comm12.PortOpen Then
                                    n = Trig4_form.Comm12.writeBytes(outers)
                                End If
                                Exit Sub
                        End Select
                    End If
                End If


            ' Codes &H85 to &H88 report that the unit set itself up from stored set-up 1 to 4. If
            ' the PC uses the same set-up, No reads the unit's settings back. Otherwise No sets
            ' firstload and activates Trig4_form.
            Case &H85
                If box_version = 0 Then
                    need_version = True
                    get_version()
                Else
                    If force_reboot Then
                        this_trig = 4
                        force_reboot = False
                        sort_the_Downloads(this_trig)
                    Else
                        If this_setup = 1 Then
                            resultmbox = MsgBox("Trigger Box Reports it is already Set up " & vbLf & "Most likely by Auto Box Setting No1 " & vbLf & vbLf & "The PC is also set to use Setting no1 " & vbLf & "Use Exisiting box settings Select YES or Read Back settings into PC select NO" & vbLf & vbLf & "Warning if Box currently receiving external triggers press Yes", vbYesNo, "Keep Exisiting Box Settings")
                            System.Console.WriteLine(" got clock and intialised ")
                            Trig4_form.ToolStripStatusLabel1.Text = "Interface is allready setup Box Auto Setup 1 PC set to Setup 1 also"

                            Select Case resultmbox
                                Case DialogResult.Yes
                                    Exit Sub
                                Case DialogResult.No
                                    ReDim outers(3)
                                    outers(0) = &HF0
                                    outers(1) = &H2

                                    outers(2) = &HAE
                                    outers(3) = &HA
                                    If Trig4_form.Comm12.PortOpen Then
                                        n = Trig4_form.Comm12.writeBytes(outers)
                                    End If

                            End Select
                        Else
                            resultmbox = MsgBox("Trigger Box Reports it is already Set up " & vbLf & "Most likely by Auto Box Setting No1 " & vbLf & vbLf & "But The PC is set to use Setting no" & Str(this_setup) & vbLf & "Use Exisiting box settings Select YES or force PC settings into the box" & vbLf & vbLf & "Warning if Box currently receiving external triggers press Yes", vbYesNo, "Keep Exisiting Box Settings")

                            Trig4_form.ToolStripStatusLabel1.Text = "Interface is allready setup Box Auto Setup 1 but PC is set to a different set up"

                            Select Case resultmbox
                                Case DialogResult.Yes
                                    Exit Sub
                                Case DialogResult.No
                                    firstload = True
                                    Trig4_form.Activate()
                            End Select
                        End If
                    End If
                End If

            Case &H86
                If box_version = 0 Then
                    need_version = True
                    get_version()
                Else
                    If force_reboot Then
                        this_trig = 4
                        force_reboot = False
                        sort_the_Downloads(this_trig)
                    Else
                        If this_setup = 2 Then
                            resultmbox = MsgBox("Trigger Box Reports it is already Set up " & vbLf & "Most likely by Auto Box Setting No2 " & vbLf & vbLf & "The PC is also set to use Setting no2 " & vbLf & "Use Exisiting box settings Select YES or Read Back settings into PC select NO" & vbLf & vbLf & "Warning if Box currently receiving external triggers press Yes", vbYesNo, "Keep Exisiting Box Settings")
                            System.Console.WriteLine(" got clock and intialised ")
                            Trig4_form.ToolStripStatusLabel1.Text = "Interface is allready setup Box Auto Setup 2 PC set to Setup 2 also"

                            Select Case resultmbox
                                Case DialogResult.Yes
                                    Exit Sub
                                Case DialogResult.No
                                    ReDim outers(3)
                                    outers(0) = &HF0
                                    outers(1) = &H2

                                    outers(2) = &HAE
                                    outers(3) = &HA
                                    If Trig4_form.Comm12.PortOpen Then
                                        n = Trig4_form.Comm12.writeBytes(outers)
                                    End If

                            End Select
                        Else
                            resultmbox = MsgBox("Trigger Box Reports it is already Set up " & vbLf & "Most likely by Auto Box Setting No2 " & vbLf & vbLf & "But The PC is set to use Setting no" & Str(this_setup) & vbLf & "Use Exisiting box settings Select YES or force PC settings into the box" & vbLf & vbLf & "Warning if Box currently receiving external triggers press Yes", vbYesNo, "Keep Exisiting Box Settings")

                            Trig4_form.ToolStripStatusLabel1.Text = "Interface is allready setup Box Auto Setup 2 but PC is set to a different set up"

                            Select Case resultmbox
                                Case DialogResult.Yes
                                    Exit Sub
                                Case DialogResult.No
                                    firstload = True
                                    Trig4_form.Activate()
                            End Select
                        End If
                    End If
                End If

            Case &H87
                If box_version = 0 Then
                    need_version = True
                    get_version()
                Else
                    If force_reboot Then
                        this_trig = 4
                        force_reboot = False
                        sort_the_Downloads(this_trig)
                    Else
                        If this_setup = 3 Then
                            resultmbox = MsgBox("Trigger Box Reports it is already Set up " & vbLf & "Most likely by Auto Box Setting No3 " & vbLf & vbLf & "The PC is also set to use Setting no3 " & vbLf & "Use Exisiting box settings Select YES or Read Back settings into PC select NO" & vbLf & vbLf & "Warning if Box currently receiving external triggers press Yes", vbYesNo, "Keep Exisiting Box Settings")
                            System.Console.WriteLine(" got clock and intialised ")
                            Trig4_form.ToolStripStatusLabel1.Text = "Interface is allready setup Box Auto Setup 3 PC set to Setup 3 also"

                            Select Case resultmbox
                                Case DialogResult.Yes
                                    Exit Sub
                                Case DialogResult.No
                                    ReDim outers(3)
                                    outers(0) = &HF0
                                    outers(1) = &H2

                                    outers(2) = &HAE
                                    outers(3) = &HA
                                    If Trig4_form.Comm12.PortOpen Then
                                        n = Trig4_form.Comm12.writeBytes(outers)
                                    End If

                            End Select
                        Else
                            resultmbox = MsgBox("Trigger Box Reports it is already Set up " & vbLf & "Most likely by Auto Box Setting No3 " & vbLf & vbLf & "But The PC is set to use Setting no" & Str(this_setup) & vbLf & "Use Exisiting box settings Select YES or force PC settings into the box" & vbLf & vbLf & "Warning if Box currently receiving external triggers press Yes", vbYesNo, "Keep Exisiting Box Settings")

                            Trig4_form.ToolStripStatusLabel1.Text = "Interface is allready setup Box Auto Setup 3 but PC is set to a different set up"

                            Select Case resultmbox
                                Case DialogResult.Yes
                                    Exit Sub
                                Case DialogResult.No
                                    firstload = True
                                    Trig4_form.Activate()
                            End Select
                        End If
                    End If
                End If

            Case &H88
                If box_version = 0 Then
                    need_version = True
                    get_version()
                Else
                    If force_reboot Then
                        this_trig = 4
                        force_reboot = False
                        sort_the_Downloads(this_trig)
                    Else
                        If this_setup = 4 Then
                            resultmbox = MsgBox("Trigger Box Reports it is already Set up " & vbLf & "Most likely by Auto Box Setting No4 " & vbLf & vbLf & "The PC is also set to use Setting no4 " & vbLf & "Use Exisiting box settings Select YES or Read Back settings into PC select NO" & vbLf & vbLf & "Warning if Box currently receiving external triggers press Yes", vbYesNo, "Keep Exisiting Box Settings")
                            System.Console.WriteLine(" got clock and intialised ")
                            Trig4_form.ToolStripStatusLabel1.Text = "Interface is allready setup Box Auto Setup 4 PC set to Setup 4 also"

                            Select Case resultmbox
                                Case DialogResult.Yes
                                    Exit Sub
                                Case DialogResult.No
                                    ReDim outers(3)
                                    outers(0) = &HF0
                                    outers(1) = &H2

                                    outers(2) = &HAE
                                    outers(3) = &HA
                                    If Trig4_form.Comm12.PortOpen Then
                                        n = Trig4_form.Comm12.writeBytes(outers)
                                    End If

                            End Select
                        Else
                            resultmbox = MsgBox("Trigger Box Reports it is already Set up " & vbLf & "Most likely by Auto Box Setting No4 " & vbLf & vbLf & "But The PC is set to use Setting no" & Str(this_setup) & vbLf & "Use Exisiting box settings Select YES or force PC settings into the box" & vbLf & vbLf & "Warning if Box currently receiving external triggers press Yes", vbYesNo, "Keep Exisiting Box Settings")

                            Trig4_form.ToolStripStatusLabel1.Text = "Interface is allready setup Box Auto Setup 4 but PC is set to a different set up"

                            Select Case resultmbox
                                Case DialogResult.Yes
                                    Exit Sub
                                Case DialogResult.No
                                    firstload = True
                                    Trig4_form.Activate()
                            End Select
                        End If
                    End If
                End If

            Case &H56
                not_found = 0
                Trig4_form.ToolStripStatusLabel1.Text = "Interface reports Bad Print delay sent "
            Case &H61
                not_found = 0
                Trig4_form.ToolStripStatusLabel1.Text = "Slave Channel 1 Did Not Validate"
            Case &H62
                not_found = 0
                Trig4_form.ToolStripStatusLabel1.Text = "Slave Channel 2 Did Not Validate"
            Case &H63
                not_found = 0
                Trig4_form.ToolStripStatusLabel1.Text = "Slave Channel 3 Did Not Validate"
            Case &H64
                not_found = 0
                Trig4_form.ToolStripStatusLabel1.Text = "Slave Channel 4 Did Not Validate"
            Case &H65
                not_found = 0
                Trig4_form.ToolStripStatusLabel1.Text = "Slave Channel 1 Validated OK"
            Case &H66
                not_found = 0
                Trig4_form.ToolStripStatusLabel1.Text = "Slave Channel 2 Validated OK"
            Case &H67
                not_found = 0
                Trig4_form.ToolStripStatusLabel1.Text = "Slave Channel 3 Validated OK"
            Case &H68
                not_found = 0
                Trig4_form.ToolStripStatusLabel1.Text = "Slave Channel 4 Validated OK"
            Case &H49
                not_found = 0
                Trig4_form.ToolStripStatusLabel1.Text = "Interface receiving EXT triggers but is not setup,   reset unit "
            ' A unit that loaded its stored set-up is asked to send its settings back so the PC
            ' can show them.
            Case &H4F ' ======= Un Setup unit is registered
                not_found = 0
                message(1) = "Unit Set from EEProm Stored setup"
                message(2) = "PC Will Read Back settings"
                Msg_form.Show()
                ReDim outers(3)
                outers(0) = &HF0
                outers(1) = &H2

                outers(2) = &HAE
                outers(3) = &HA
                If Trig4_form.Comm12.PortOpen Then
                    n = Trig4_form.Comm12.writeBytes(outers)
                End If
                Trig4_form.ToolStripStatusLabel1.Text = "Interface will send back its settings to PC "

            Case &H55
                not_found = 0
                Trig4_form.ToolStripStatusLabel1.Text = "Interface reports unknown command from PC "

            Case &H42
                Trig4_form.ToolStripStatusLabel1.Text = "Interface reports BAD command from PC"

            Case &H43
                Trig4_form.ToolStripStatusLabel1.Text = "Interface reports SERIAL OVErun error"
            Case &H44
                Trig4_form.ToolStripStatusLabel1.Text = "Interface reports SERIAL Framing error"

        End Select

    End Sub

    ''' <summary>
    ''' Stores Trig_port, saving 0 as 1.
    ''' </summary>
    Public Sub save_serial_port()
        Dim sep_apl, sep_key, sep_values As String
        sep_apl = "Serial"
        sep_key = "TrigPort"
        If Trig_port = 0 Then Trig_port = 1
        sep_values = Format(Trig_port, "")
        Put_Settings(sep_apl, sep_key, sep_values)
    End Sub


    ''' <summary>
    ''' Starts looking for the unit from channel 1 after an 80 ms pause.
    ''' </summary>
    Public Sub do_the_reset()
        this_trig = 1
        are_you_there(80)
    End Sub

    ''' <summary>
    ''' sort_single shows these two boxes for code &amp;H3C, just before the program ends.
    ''' </summary>
    Public Sub warn_safety()
        Dim tx As String
        Beep()

        tx = "The Systems External Safety Cut Out Circuit" & vbLf & " IS OPEN CIRCUIT ! " & vbLf & vbLf & " All SmarT-Trigger 4 Channels Have Stopped Firing" & vbLf & vbLf & " !! EMERGENCY STOP ALARM !!"
        MsgBox(tx, vbCritical, "SAFETY CUT OUT ALARM")
        tx = "Rectify The External Cut Out Circuit" & vbLf & " Alarm Condition and Re Boot the System !"
        MsgBox(tx, vbCritical, "SAFETY CUT OUT ALARM")

    End Sub

    ''' <summary>
    ''' Updates one channel's controls and unit_stat from its Unit_Opmode1 bits. FIXED_FIRE shows
    ''' the fixed rate in blue, locks the Run and Int buttons and sets IHBT_ONOFF; otherwise the
    ''' timer is shown in green and the buttons read Run and Int again. TOGGLE hides the delay
    ''' controls and sets ALL_SPLIT; otherwise the controls return and ALL_SPLIT is cleared, so for
    ''' xlp 1 to 4 ALL_SPLIT matches TOGGLE afterwards.
    ''' </summary>
    Public Sub sort_fixed_fire(xlp As Integer)
        System.Console.WriteLine("We are in the Sort Fixed fired in Trig4 module  " & Str(xlp))
        Select Case xlp
            Case 1
                If (Unit_Opmode1(1) And FIXED_FIRE) Then
                    Trig4_form.time_value1.ForeColor = Color.Blue
                    Trig4_form.time_value1.Text = Format(Unit_Fixed_Rate(1), "")
                    Trig4_form.go_stopGo1.Text = "Fixed"
                    Trig4_form.go_stopGo1.Enabled = False
                    Trig4_form.IntExt_OnOff1.Text = "Fire"
                    Trig4_form.IntExt_OnOff1.Enabled = False
                    Trig4_form.ihbt_label1.Visible = True
                    unit_stat(1) = unit_stat(1) Or IHBT_ONOFF

                Else
                    Trig4_form.time_value1.ForeColor = Color.LimeGreen
                    Trig4_form.time_value1.Text = Format(unit_Timer1(1), "")


                    Trig4_form.go_stopGo1.Enabled = True
                    Trig4_form.go_stopGo1.Text = "Run"
                    Trig4_form.IntExt_OnOff1.Enabled = True
                    Trig4_form.IntExt_OnOff1.Text = "Int"
                End If

                If (Unit_Opmode1(1) And TOGGLE) Then
                    Trig4_form.Delay_Value1.Visible = False
                    Trig4_form.Delay1_DWN.Visible = False
                    Trig4_form.Delay1_UP.Visible = False
                    Trig4_form.Toggle1_label.Visible = True
                    ' Not binds tighter than And, so this reads as (Not unit_stat(1)) And ALL_SPLIT.
                    ' It is true only when ALL_SPLIT is clear, so the addition cannot carry into other
                    ' bits.
                    If Not unit_stat(1) And ALL_SPLIT Then unit_stat(1) = unit_stat(1) + ALL_SPLIT
                Else
                    Trig4_form.Delay_Value1.Visible = True
                    Trig4_form.Delay1_DWN.Visible = True
                    Trig4_form.Delay1_UP.Visible = True
                    Trig4_form.Toggle1_label.Visible = False
                    ' ALL_SPLIT is subtracted only when it is set, so no borrow reaches other
                    ' bits.
                    If (unit_stat(1) And ALL_SPLIT) Then unit_stat(1) = unit_stat(1) - ALL_SPLIT
                End If

            Case 2
                If (Unit_Opmode1(2) And FIXED_FIRE) Then
                    Trig4_form.time_value2.ForeColor = Color.Blue
                    Trig4_form.time_value2.Text = Format(Unit_Fixed_Rate(2), "")
                    Trig4_form.go_stopGo2.Text = "Fixed"
                    Trig4_form.go_stopGo2.Enabled = False
                    Trig4_form.IntExt_OnOff2.Text = "Fire"
                    Trig4_form.IntExt_OnOff2.Enabled = False
                    Trig4_form.ihbt_label2.Visible = True
                    unit_stat(2) = unit_stat(2) Or IHBT_ONOFF

                Else
                    Trig4_form.time_value2.ForeColor = Color.LimeGreen
                    Trig4_form.time_value2.Text = Format(unit_Timer1(2), "")


                    Trig4_form.go_stopGo2.Enabled = True
                    Trig4_form.go_stopGo2.Text = "Run"
                    Trig4_form.IntExt_OnOff2.Enabled = True
                    Trig4_form.IntExt_OnOff2.Text = "Int"
                End If

                If (Unit_Opmode1(2) And TOGGLE) Then
                    Trig4_form.Delay_Value2.Visible = False
                    Trig4_form.Delay2_DWN.Visible = False
                    Trig4_form.Delay2_UP.Visible = False
                    Trig4_form.Toggle2_label.Visible = True
                    ' Same precedence as the channel 1 test: the addition happens only while
                    ' ALL_SPLIT is clear.
                    If Not unit_stat(2) And ALL_SPLIT Then unit_stat(2) = unit_stat(2) + ALL_SPLIT
                Else
                    Trig4_form.Delay_Value2.Visible = True
                    Trig4_form.Delay2_DWN.Visible = True
                    Trig4_form.Delay2_UP.Visible = True
                    Trig4_form.Toggle2_label.Visible = False
                    If (unit_stat(2) And ALL_SPLIT) Then unit_stat(2) = unit_stat(2) - ALL_SPLIT
                End If
            Case 3
                If (Unit_Opmode1(3) And FIXED_FIRE) Then
                    Trig4_form.time_value3.ForeColor = Color.Blue
                    Trig4_form.time_value3.Text = Format(Unit_Fixed_Rate(3), "")
                    Trig4_form.go_stopGo3.Text = "Fixed"
                    Trig4_form.go_stopGo3.Enabled = False
                    Trig4_form.IntExt_OnOff3.Text = "Fire"
                    Trig4_form.IntExt_OnOff3.Enabled = False
                    Trig4_form.ihbt_label3.Visible = True
                    unit_stat(3) = unit_stat(3) Or IHBT_ONOFF

                Else
                    Trig4_form.time_value3.ForeColor = Color.LimeGreen
                    Trig4_form.time_value3.Text = Format(unit_Timer1(3), "")


                    Trig4_form.go_stopGo3.Enabled = True
                    Trig4_form.go_stopGo3.Text = "Run"
                    Trig4_form.IntExt_OnOff3.Enabled = True
                    Trig4_form.IntExt_OnOff3.Text = "Int"
                End If

                If (Unit_Opmode1(3) And TOGGLE) Then
                    Trig4_form.Delay_Value3.Visible = False
                    Trig4_form.Delay3_DWN.Visible = False
                    Trig4_form.Delay3_UP.Visible = False
                    Trig4_form.Toggle3_label.Visible = True
                    If Not unit_stat(3) And ALL_SPLIT Then unit_stat(3) = unit_stat(3) + ALL_SPLIT
                Else
                    Trig4_form.Delay_Value3.Visible = True
                    Trig4_form.Delay3_DWN.Visible = True
                    Trig4_form.Delay3_UP.Visible = True
                    Trig4_form.Toggle3_label.Visible = False
                    If (unit_stat(3) And ALL_SPLIT) Then unit_stat(3) = unit_stat(3) - ALL_SPLIT
                End If
            Case 4
                If (Unit_Opmode1(4) And FIXED_FIRE) Then
                    Trig4_form.time_value4.ForeColor = Color.Blue
                    Trig4_form.time_value4.Text = Format(Unit_Fixed_Rate(4), "")
                    Trig4_form.go_stopGo4.Text = "Fixed"
                    Trig4_form.go_stopGo4.Enabled = False
                    Trig4_form.IntExt_OnOff4.Text = "Fire"
                    Trig4_form.IntExt_OnOff4.Enabled = False
                    Trig4_form.ihbt_label4.Visible = True
                    unit_stat(4) = unit_stat(4) Or IHBT_ONOFF

                Else
                    Trig4_form.time_value4.ForeColor = Color.LimeGreen
                    Trig4_form.time_value4.Text = Format(unit_Timer1(4), "")


                    Trig4_form.go_stopGo4.Enabled = True
                    Trig4_form.go_stopGo4.Text = "Run"
                    Trig4_form.IntExt_OnOff4.Enabled = True
                    Trig4_form.IntExt_OnOff4.Text = "Int"
                End If

                If (Unit_Opmode1(4) And TOGGLE) Then
                    Trig4_form.Delay_Value4.Visible = False
                    Trig4_form.Delay4_DWN.Visible = False
                    Trig4_form.Delay4_UP.Visible = False
                    Trig4_form.Toggle4_label.Visible = True
                    If Not unit_stat(4) And ALL_SPLIT Then unit_stat(4) = unit_stat(4) + ALL_SPLIT
                Else
                    Trig4_form.Delay_Value4.Visible = True
                    Trig4_form.Delay4_DWN.Visible = True
                    Trig4_form.Delay4_UP.Visible = True
                    Trig4_form.Toggle4_label.Visible = False
                    If (unit_stat(4) And ALL_SPLIT) Then unit_stat(4) = unit_stat(4) - ALL_SPLIT
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Writes one channel back to the current set-up, Remote_Units plus this_setup, in the
    ''' slash-separated order sort_smartUnits reads, with a trailing slash. It saves the values
    ''' after any limits were applied. For example, make_ini's first unit comes back as
    ''' MiniG/500/60/1855/1/63/129/1/16/0/1/250/4/0/45/.
    ''' </summary>
    Public Sub save_this_unit(xlz As Integer)
        Dim trig_apl, trig_key, trig_values As String
        trig_apl = "Remote_Units" & Format(this_setup, "")
        trig_key = "Unit" & Format(xlz, "")
        trig_values = ""
        trig_values = unit_ident(xlz) & "/"
        trig_values = trig_values & Format(unit_Timer1(xlz), "") & "/"
        trig_values = trig_values & Format(unit_pdelay(xlz), "") & "/"
        trig_values = trig_values & Format(unit_EarlySt(xlz), "") & "/"
        trig_values = trig_values & Format(unit_PulseW(xlz), "") & "/"
        trig_values = trig_values & Format(unit_PullRate(xlz), "") & "/"
        trig_values = trig_values & Format(unit_Mesh(xlz), "") & "/"
        trig_values = trig_values & Format(unit_Stdby(xlz), "") & "/"
        trig_values = trig_values & Format(unit_stat(xlz), "") & "/"
        trig_values = trig_values & Format(unit_ihbStat(xlz), "") & "/"
        trig_values = trig_values & Format(unit_Extcount(xlz), "") & "/"
        trig_values = trig_values & Format(Unit_Fixed_Rate(xlz), "") & "/"
        trig_values = trig_values & Format(Unit_FixedCount(xlz), "") & "/"
        trig_values = trig_values & Format(Unit_Opmode1(xlz), "") & "/"
        trig_values = trig_values & Format(Spare1(xlz), "") & "/"
        Put_Settings(trig_apl, trig_key, trig_values)


    End Sub

    ''' <summary>
    ''' Does what save_this_unit does for each of channels 1 to 4 in turn, under one section.
    ''' </summary>
    Public Sub save_trigger()
        Dim trig_apl, trig_key, trig_values As String
        Dim yy As Object
        trig_apl = "Remote_Units" & Format(this_setup, "")

        For yy = 1 To 4
            trig_key = "Unit" & Format(yy, "")
            trig_values = ""
            trig_values = unit_ident(yy) & "/"
            trig_values = trig_values & Format(unit_Timer1(yy), "") & "/"
            trig_values = trig_values & Format(unit_pdelay(yy), "") & "/"
            trig_values = trig_values & Format(unit_EarlySt(yy), "") & "/"
            trig_values = trig_values & Format(unit_PulseW(yy), "") & "/"
            trig_values = trig_values & Format(unit_PullRate(yy), "") & "/"
            trig_values = trig_values & Format(unit_Mesh(yy), "") & "/"
            trig_values = trig_values & Format(unit_Stdby(yy), "") & "/"
            trig_values = trig_values & Format(unit_stat(yy), "") & "/"
            trig_values = trig_values & Format(unit_ihbStat(yy), "") & "/"
            trig_values = trig_values & Format(unit_Extcount(yy), "") & "/"
            trig_values = trig_values & Format(Unit_Fixed_Rate(yy), "") & "/"
            trig_values = trig_values & Format(Unit_FixedCount(yy), "") & "/"
            trig_values = trig_values & Format(Unit_Opmode1(yy), "") & "/"
            trig_values = trig_values & Format(Spare1(yy), "") & "/"
            Put_Settings(trig_apl, trig_key, trig_values)
        Next
    End Sub

    ''' <summary>
    ''' Copies unit_stat into OppMode for this_trig and sends it as the five-byte &amp;H90 + channel
    ''' frame. The frame is kept in last_cmdN, and modex is set to mode1 to mode4. sort_keycodes
    ''' calls this after every key press.
    ''' </summary>
    Public Sub change_mode()
        System.Console.WriteLine("CHANGE MODE")
        OppMode(this_trig) = unit_stat(this_trig)
        System.Console.WriteLine("Opmode " & Str(this_trig) & " =" & Hex(unit_stat(this_trig)))

        If OppMode(this_trig) And RUN_STOP Then
            System.Console.WriteLine("Unit " & Str(this_trig) & " RUN")
        Else
            System.Console.WriteLine("Unit " & Str(this_trig) & " STOP")
        End If
        'change opmode in pic
        ReDim outers(4)
        outers(0) = &HF0
        outers(1) = &H3

        ' Channel 3, for example, gives command &H93.
        outers(2) = &H90 + this_trig
        outers(3) = OppMode(this_trig)
        outers(4) = &HA
        If Trig4_form.Comm12.PortOpen Then
            n = Trig4_form.Comm12.writeBytes(outers)
        End If
        Select Case this_trig

            Case 1
                Confirmed = Confirmed And &H1
                last_cmd1 = outers
                modex = "mode1"

            Case 2
                Confirmed = Confirmed And &H2
                last_cmd2 = outers
                modex = "mode2"


            Case 3
                Confirmed = Confirmed And &H4
                last_cmd3 = outers
                modex = "mode3"

            Case 4
                Confirmed = Confirmed And &H8
                last_cmd4 = outers
                modex = "mode4"


        End Select

    End Sub

    ''' <summary>
    ''' Reads one value with GetSetting under App_Title. A missing key returns "?" rather than an
    ''' empty string; Val turns "?" into 0, and the DropShots loop tests for "?" directly.
    ''' </summary>
    Public Function Get_Settings(heading As String, keyx As String) As String
        Dim set_value As String
        set_value = GetSetting(App_Title, heading, keyx, "?")

        Get_Settings = set_value
    End Function

    ''' <summary>
    ''' Loads the saved settings into the globals at start-up: sonar channel and range, vessel and
    ''' company, trigger port, the chosen set-up with its four units, the nav-link fields and the
    ''' master values. Values that go into frames are encoded as they load. It then derives the
    ''' expected external interval and spare time, puts the set-up name in the window title and
    ''' reads the drop-shot flags. Any exception stops the load at that point and shows one message
    ''' box.
    ''' </summary>
    Public Sub Get_trigger_Setup()
        Dim nset_apl, nset_key, nset_value As String
        Dim yy
        Dim interval_ext, speed_in_ms As Double

        Try
            nset_apl = "General"
            nset_key = "Sonar_Unit"
            nset_value = Get_Settings(nset_apl, nset_key)
            sonar_unit = Val(nset_value)
            ' Above 4 clears all four sonar flags. A value of 1 to 4 sets only that channel's flag
            ' to -1 and leaves the others unchanged.
            If sonar_unit > 4 Then
                sonar_use(1) = 0
                sonar_use(2) = 0
                sonar_use(3) = 0
                sonar_use(4) = 0
            End If
            If sonar_unit > 0 Then
                If sonar_unit < 5 Then
                    sonar_use(sonar_unit) = &HFFFFFFFF
                End If
            End If
            nset_key = "Range"
            sonar_range = Val(Get_Settings(nset_apl, nset_key))
            If sonar_range < 50 Or sonar_range > 500 Then sonar_range = 100
            nset_key = "Vessel_Name"
            vessel = Get_Settings(nset_apl, nset_key)
            nset_key = "Company"
            company = Get_Settings(nset_apl, nset_key)


            nset_apl = "Serial"
            nset_key = "TrigPort"
            nset_value = Get_Settings(nset_apl, nset_key)
            Trig_port = Val(nset_value)
            ' A missing port gives Val("?") = 0, which becomes port 1.
            If Trig_port = 0 Then Trig_port = 1

            nset_apl = "SetUp"
            nset_key = "Files"
            nset_value = Get_Settings(nset_apl, nset_key)

            this_setup = Val(nset_value)

            ' A set-up number outside 1..4, including a missing one, falls back to set-up 1.
            If this_setup < 1 Then this_setup = 1
            If this_setup > 4 Then this_setup = 1

            nset_apl = "Remote_Units" & Format(this_setup, "")

            ' Each unit string is parsed as soon as it is read, so unit_inistring must be filled
            ' before sort_smartUnits runs.
            For yy = 1 To 4
                nset_key = "Unit" & Format(yy, "")
                unit_inistring(yy) = Get_Settings(nset_apl, nset_key)
                sort_smartUnits(yy)
            Next

            nset_apl = "NavLink"
            nset_key = "LinkPort"
            nset_value = Get_Settings(nset_apl, nset_key)
            NavPort = Val(nset_value)
            nset_key = "PortSet"
            Navbaud = Get_Settings(nset_apl, nset_key)
            nset_key = "Spacer"
            NaVSpacer = Get_Settings(nset_apl, nset_key)
            nset_key = "StrPosn"
            NavPosn = Val(Get_Settings(nset_apl, nset_key))
            nset_key = "SpeedScale"
            Nav_SpeedScale = Val(Get_Settings(nset_apl, nset_key))
            nset_key = "UpdateTrg"
            ' UpdateTrg is not read back: "10" is written to the registry and used on every load.
            nset_value = "10"

            Put_Settings(nset_apl, nset_key, nset_value)
            Nav_Updatetrigger = Val(nset_value)

            nset_apl = "Master"
            nset_key = "Inhibit"
            nset_value = Get_Settings(nset_apl, nset_key)
            Master_Ihbt = Val(nset_value)
            nset_key = "SodTime"
            nset_value = Get_Settings(nset_apl, nset_key)
            Master_Sod = Val(nset_value)
            nset_key = "ExtSetup"
            nset_value = Get_Settings(nset_apl, nset_key)
            Master_ExtSetUp = Val(nset_value)
            nset_key = "MExtCt"
            nset_value = Get_Settings(nset_apl, nset_key)
            Master_ExtCount = Val(nset_value)
            nset_key = "Ext_Interval"
            nset_value = Get_Settings(nset_apl, nset_key)
            intervalx = Val(nset_value)
            ' The stored interval is encoded with SortInteger into ExtraHi/ExtraLo. Example: 5399
            ' (&H1517) gives high 21 and low 24.
            total_time = intervalx
            SortInteger(total_time)
            ExtraHi = High_Num
            ExtraLo = Low_Num

            nset_key = "SPI"
            nset_value = Get_Settings(nset_apl, nset_key)
            Shot_point_interval = Val(nset_value)
            If Shot_point_interval > 2 Then Shot_point_interval = 2

            nset_key = "Block"
            nset_value = Get_Settings(nset_apl, nset_key)
            BlockTime = Val(nset_value) 'now a seconds value : Prt delay + Early strt + Stdby 
            SortInteger(BlockTime)
            BlockLo = Low_Num
            BlockHi = High_Num

            ' This must come after both Master_Ihbt and BlockTime have been read, since it adds
            ' them together.
            full_inhibit = Master_Ihbt + BlockTime
            SortLowHigh(full_inhibit)
            FulInhTimeH = High_Num
            FulInhTimeL = Low_Num

            nset_key = "Filter"
            nset_value = Get_Settings(nset_apl, nset_key)
            trigger_filter = Val(nset_value)
            If trigger_filter > 5 Then trigger_filter = 5

            nset_key = "Speed"
            nset_value = Get_Settings(nset_apl, nset_key)
            system_vessel_speed = Val(nset_value)
            ' Speeds outside 1..12 knots, including a missing one, fall back to 4.5.
            If system_vessel_speed > 12 Or system_vessel_speed < 1 Then system_vessel_speed = 4.5
            'calculate the time interval from known speed
            speed_in_ms = system_vessel_speed * 0.5144444
            Select Case (Shot_point_interval)
                Case 0
                    ' 312.5 / 100 is 3.125 m, as in calculate_ext_int. At 4.5 knots and SPI 2 the
                    ' result is about 5399.6 ms.
                    interval_ext = 312.5 / 100 / speed_in_ms
                Case 1
                    interval_ext = 625 / 100 / speed_in_ms
                Case 2
                    interval_ext = 1250 / 100 / speed_in_ms
            End Select
            interval_ext = interval_ext * 1000 ' to get msecs
            system_text_interval = interval_ext

            ' With the make_ini defaults this is about 5399.6 - 2000 - 100 = 3299.6 ms.
            system_text_extra = system_text_interval - Master_Ihbt - BlockTime

            System.Console.WriteLine("external Interval should be @ " & Format(system_vessel_speed, "") & " ks = " & interval_ext)

            nset_apl = "SetUp"
            nset_key = "SetUpName" & Format(this_setup, "")
            nset_value = Get_Settings(nset_apl, nset_key)
            Trig4_form.Text = "SmarT-Trigger4 PC " & nset_value & " " & myLittleVer

            nset_apl = "DropShots"
            For yy = 1 To 4
                nset_key = "Unit" & Format(yy, "")
                nset_value = Get_Settings(nset_apl, nset_key)

                ' Only a missing key ("?") sets 0 directly; any other text goes through Val.
                If nset_value <> "?" Then
                    DropShot(yy) = Val(nset_value)
                    System.Console.WriteLine("Drop shot  " & Format(yy, "") & Str(DropShot(yy)))
                Else
                    DropShot(yy) = 0

                End If
            Next
            '============================================================================
        Catch ex As System.Exception
            MsgBox("One of the registry settings is generating a program execution error" & vbLf & "It is best to delete the entire registry settings for this Application" & vbLf & Err.ToString)
        End Try
    End Sub

End Module
