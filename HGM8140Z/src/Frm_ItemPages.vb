' 模块树的各配置页（HGM8140Z.TreeViewEvents 打开）：每页只有自己的项目表，行和读写由 Frm_ItemPage 完成。
' 项目按 Mod_Enum_6100N 的寄存器名归页；选项表取自 ParaSet_6100N。

Public Class Frm_Module
    Inherits Frm_ItemPage
    ''' <summary>
    ''' Rows appear in the order of these calls. Ranges are inclusive, so (45, 45) adds a single
    ''' item, which lets a page pick scattered registers.
    ''' </summary>
    Public Sub New()
        AddItems(BigConfig_1000, GetType(Config_1000), 45, 45)
        AddItems(BigConfig_1000, GetType(Config_1000), 57, 57)
        ' The option array's indices are the stored values. For example, a stored 1 selects
        ' SDModule entry 1.
        AddItems(BigConfig_1000, GetType(Config_1000), 70, 70, SDModule_C, SDModule_TW, SDModule_E)
        AddItems(BigConfig_1000, GetType(Config_1000), 71, 71)
        AddItems(BigConfig_1000, GetType(Config_1000), 72, 72, Language_C, Language_TW, Language_E)
        AddItems(BigConfig_1000, GetType(Config_1000), 73, 73)
        ' 口令只在勾选后才写入控制器（BigConfig.WriteConfig）
        Dim pw As New CheckBox
        ' Not a register row. The checkbox reads and writes IFWriteContrPassword directly, so the
        ' page's read and write cycle also loads and saves this flag.
        AddRow("写入口令", pw, Sub() pw.Checked = IFWriteContrPassword, Sub() IFWriteContrPassword = pw.Checked)
        AddItems(BigConfig_1000, GetType(Config_1000), 80, 80, ACSystem_C, ACSystem_TW, ACSystem_E)
        ' BigConfig_2000 is indexed by Config_2000, so index 26 here is a different item from
        ' index 26 of BigConfig_1000.
        AddItems(BigConfig_2000, GetType(Config_2000), 26, 27)
        AddItems(BigConfig_2000, GetType(Config_2000), 35, 37)
        ' Display items 0 to 12. Frm_Timer shows 13 and Frm_Engine shows 14.
        AddItems(BigConfig_Display_2200, GetType(Config_Display_2200), 0, 12)
        ' All 24 items, 0 to 23, of the IP block, each as a plain number box.
        AddItems(BigConfig_IP_2500, GetType(Config_IP_2500), 0, 23)
        ' MAC 地址只在勾选后才写入控制器
        Dim mac As New CheckBox
        ' Like the password row, this binds a flag rather than a register. ComCmd.WriteMAC is set
        ' from the checkbox whenever the page writes back.
        AddRow("写入MAC地址", mac, Sub() mac.Checked = ComCmd.WriteMAC, Sub() ComCmd.WriteMAC = mac.Checked)
    End Sub
End Class

''' <summary>
''' 市电：树中没有此节点，寄存器表中也没有市电设置项
''' </summary>
Public Class Frm_Mains
    Inherits Frm_ItemPage
End Class

Public Class Frm_Timer
    Inherits Frm_ItemPage
    Public Sub New()
        ' Fourteen items, 6 to 19. Item 19 also appears on Frm_Switch; whichever page writes back
        ' last sets its stored value.
        AddItems(BigConfig_1000, GetType(Config_1000), 6, 19)
        AddItems(BigConfig_Display_2200, GetType(Config_Display_2200), 13, 13)
    End Sub
End Class

Public Class Frm_Engine
    Inherits Frm_ItemPage
    Public Sub New()
        ' Engine settings are scattered across block 1000, so each range is short.
        AddItems(BigConfig_1000, GetType(Config_1000), 20, 20)
        AddItems(BigConfig_1000, GetType(Config_1000), 25, 26)
        AddItems(BigConfig_1000, GetType(Config_1000), 32, 32)
        AddItems(BigConfig_1000, GetType(Config_1000), 39, 41)
        AddItems(BigConfig_1000, GetType(Config_1000), 74, 78)
        ' Block 2000 item 0, followed by 2000 ranges 44 to 48, 77 to 79 and 86.
        AddItems(BigConfig_2000, GetType(Config_2000), 0, 0)
        AddItems(BigConfig_2000, GetType(Config_2000), 44, 48)
        AddItems(BigConfig_2000, GetType(Config_2000), 77, 79)
        AddItems(BigConfig_2000, GetType(Config_2000), 86, 86)
        ' Display item 14, next to Frm_Timer's 13.
        AddItems(BigConfig_Display_2200, GetType(Config_Display_2200), 14, 14)
    End Sub
End Class

Public Class Frm_Loads
    Inherits Frm_ItemPage
    Public Sub New()
        ' Items 0 to 4 are five plain number rows. The two option rows, 56 and 79, follow.
        AddItems(BigConfig_1000, GetType(Config_1000), 0, 4)
        AddItems(BigConfig_1000, GetType(Config_1000), 46, 49)
        AddItems(BigConfig_1000, GetType(Config_1000), 56, 56, DelayType_C, DelayType_TW, DelayType_E)
        AddItems(BigConfig_1000, GetType(Config_1000), 79, 79, Action_OverCurrent_C, Action_OverCurrent_TW, Action_OverCurrent_E)
        ' Block 2000 items 28 to 31, after Frm_Module's 26 and 27.
        AddItems(BigConfig_2000, GetType(Config_2000), 28, 31)
    End Sub
End Class

''' <summary>
''' 开关：寄存器表中只有合闸时间一项
''' </summary>
Public Class Frm_Switch
    Inherits Frm_ItemPage
    Public Sub New()
        ' The same item as the last one in Frm_Timer's 6 to 19 range. Both pages store their own
        ' control's value into it when they write back.
        AddItems(BigConfig_1000, GetType(Config_1000), 19, 19)
    End Sub
End Class

Public Class Frm_PressureSensor
    Inherits Frm_ItemPage
    Public Sub New()
        AddItems(BigConfig_1000, GetType(Config_1000), 30, 30)
        AddItems(BigConfig_1000, GetType(Config_1000), 44, 44, Sensor_Action_C, Sensor_Action_TW, Sensor_Action_E)
        AddItems(BigConfig_1000, GetType(Config_1000), 69, 69)
        AddItems(BigConfig_1000, GetType(Config_1000), 82, 82)
        ' The 16 registers from 16 form the block that Frm_curve uses for Sensor_Type 1: X values
        ' at 16 to 23 and Y values at 24 to 31.
        AddItems(BigConfig_1106, GetType(Config_1106), 16, 31)
        ' Block 2800 items 11 to 17.
        AddItems(BigConfig_SensorAlarm_2800, GetType(Config_SensorAlarm_2800), 11, 17)
    End Sub
End Class

Public Class Frm_LevelSensor
    Inherits Frm_ItemPage
    Public Sub New()
        AddItems(BigConfig_1000, GetType(Config_1000), 31, 31)
        AddItems(BigConfig_1000, GetType(Config_1000), 33, 33)
        AddItems(BigConfig_1000, GetType(Config_1000), 42, 42)
        AddItems(BigConfig_1000, GetType(Config_1000), 83, 83)
        ' The Frm_curve block for Sensor_Type 2: X values at 32 to 39 and Y values at 40 to 47.
        AddItems(BigConfig_1106, GetType(Config_1106), 32, 47)
        AddItems(BigConfig_2000, GetType(Config_2000), 32, 33)
        AddItems(BigConfig_2000, GetType(Config_2000), 75, 75)
        ' The only use of BigConfig_6000 here: item 0.
        AddItems(BigConfig_6000, GetType(Config_6000), 0, 0)
    End Sub
End Class

''' <summary>
''' 可编程传感器
''' </summary>
Public Class Frm_Sensor
    Inherits Frm_ItemPage
    Public Sub New()
        ' The text row comes first. Its lambdas read and assign the Config_String field, so the
        ' field changes only when the page writes back.
        AddText("可编程传感器字符串", Function() Config_String.可编程传感器字符串, Sub(v) Config_String.可编程传感器字符串 = v)
        AddItems(BigConfig_1000, GetType(Config_1000), 84, 85)
        ' The Frm_curve block for Sensor_Type 3: X values at 48 to 55 and Y values at 56 to 63.
        AddItems(BigConfig_1106, GetType(Config_1106), 48, 63)
        AddItems(BigConfig_2000, GetType(Config_2000), 49, 49, Sensor_Action_C, Sensor_Action_TW, Sensor_Action_E)
        AddItems(BigConfig_2000, GetType(Config_2000), 50, 63)
    End Sub
End Class

Public Class Frm_Input
    Inherits Frm_ItemPage
    Public Sub New()
        ' Items 34 to 38 each get their own combo box filled with the Av option table, giving five
        ' rows.
        AddItems(BigConfig_1000, GetType(Config_1000), 34, 38, Av_C, Av_TW, Av_E)
        AddItems(BigConfig_1000, GetType(Config_1000), 58, 67)
        AddItems(BigConfig_2000, GetType(Config_2000), 40, 41)
        AddItems(BigConfig_2000, GetType(Config_2000), 42, 42, Av_C, Av_TW, Av_E)
        AddItems(BigConfig_UserInput_2600, GetType(Config_UserInput_2600), 0, 11)
        ' Six string rows follow the numeric ones, one per input's display string.
        AddText("开关量输入口1显示字符串", Function() Config_String.开关量输入口1显示字符串, Sub(v) Config_String.开关量输入口1显示字符串 = v)
        AddText("开关量输入口2显示字符串", Function() Config_String.开关量输入口2显示字符串, Sub(v) Config_String.开关量输入口2显示字符串 = v)
        AddText("开关量输入口3显示字符串", Function() Config_String.开关量输入口3显示字符串, Sub(v) Config_String.开关量输入口3显示字符串 = v)
        AddText("开关量输入口4显示字符串", Function() Config_String.开关量输入口4显示字符串, Sub(v) Config_String.开关量输入口4显示字符串 = v)
        AddText("开关量输入口5显示字符串", Function() Config_String.开关量输入口5显示字符串, Sub(v) Config_String.开关量输入口5显示字符串 = v)
        AddText("开关量输入口6显示字符串", Function() Config_String.开关量输入口6显示字符串, Sub(v) Config_String.开关量输入口6显示字符串 = v)
    End Sub
End Class

Public Class Frm_Output
    Inherits Frm_ItemPage
    Public Sub New()
        AddItems(BigConfig_1000, GetType(Config_1000), 52, 55)
        AddItems(BigConfig_2000, GetType(Config_2000), 43, 43)
        ' Output items 66 to 70, each with the OutputAv option table.
        AddItems(BigConfig_UserOutput_2700, GetType(Config_UserOutput_2700), 66, 70, OutputAv_C, OutputAv_TW, OutputAv_E)
    End Sub
End Class

''' <summary>
''' 定时开机
''' </summary>
Public Class Frm_Start
    Inherits Frm_ItemPage
    Public Sub New()
        ' Items 6 to 13 in order, alternating between number boxes and option lists.
        AddItems(BigConfig_2000, GetType(Config_2000), 6, 6)
        AddItems(BigConfig_2000, GetType(Config_2000), 7, 7, DaiZai_C, DaiZai_TW, DaiZai_E)
        AddItems(BigConfig_2000, GetType(Config_2000), 8, 8, Cycle_C, Cycle_TW, Cycle_E)
        AddItems(BigConfig_2000, GetType(Config_2000), 9, 9)
        AddItems(BigConfig_2000, GetType(Config_2000), 10, 10, Week_C, Week_TW, Week_E)
        AddItems(BigConfig_2000, GetType(Config_2000), 11, 13)
    End Sub
End Class

''' <summary>
''' 定时不开机
''' </summary>
Public Class Frm_Stop
    Inherits Frm_ItemPage
    Public Sub New()
        ' Items 14 to 20 follow the Frm_Start pattern eight positions later, without the row that
        ' uses the DaiZai options.
        AddItems(BigConfig_2000, GetType(Config_2000), 14, 14)
        AddItems(BigConfig_2000, GetType(Config_2000), 15, 15, Cycle_C, Cycle_TW, Cycle_E)
        AddItems(BigConfig_2000, GetType(Config_2000), 16, 16)
        AddItems(BigConfig_2000, GetType(Config_2000), 17, 17, Week_C, Week_TW, Week_E)
        AddItems(BigConfig_2000, GetType(Config_2000), 18, 20)
    End Sub
End Class

Public Class Frm_Maintenance
    Inherits Frm_ItemPage
    Public Sub New()
        ' Item 50 is a number box, and 51 uses the Maintenance_Action options.
        AddItems(BigConfig_1000, GetType(Config_1000), 50, 50)
        AddItems(BigConfig_1000, GetType(Config_1000), 51, 51, Maintenance_Action_C, Maintenance_Action_TW, Maintenance_Action_E)
        ' Block 2000 item 21 uses TimeType options; items 22 to 25 are number boxes.
        AddItems(BigConfig_2000, GetType(Config_2000), 21, 21, TimeType_C, TimeType_TW, TimeType_E)
        AddItems(BigConfig_2000, GetType(Config_2000), 22, 25)
    End Sub
End Class
