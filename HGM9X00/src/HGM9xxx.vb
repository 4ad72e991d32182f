' 此文件代表缺少的 HGM9xxx（9X00）部分：17 个型号的页面、参数表、PLC 编辑器、打印驱动和它们的通讯循环
' 不在本源码中，也无法推出。这里只有已有代码用到的名称的空声明，使程序能够编译；这些功能不能使用（见 README）。

Public Class Controller
End Class

Partial Module Common
    ''' <summary>
    ''' The body is empty, so a call returns at once and changes no state.
    ''' </summary>
    Public Sub SetCurrentControl()
    End Sub
    Public Sub Mains_display_on1()
    End Sub
End Module

''' <summary>
''' Module members are shared and reachable by their bare names anywhere in the project, so callers
''' use PLC_Count or Fun_Name_init without a prefix.
''' </summary>
Module HGM9xxx
    ''' <summary>
    ''' Starts at 0, and nothing here changes it.
    ''' </summary>
    Public PLC_Count As Integer
    ''' <summary>
    ''' These array fields stay Nothing until something assigns them, so indexing them or reading
    ''' Length before then throws NullReferenceException.
    ''' </summary>
    Public PLC_Timer_Data() As UShort
    Public PLC_Counter_Data() As UShort
    Public PLC_Function_Data() As UShort
    ''' <summary>
    ''' A two-dimensional byte array, the same shape that TwoToOneArray takes.
    ''' </summary>
    Public PLC_Logic_Data(,) As Byte
    Public m_Frm_PLC As Form
    Public EngineType_C() As String
    Public EngineType_TW() As String
    Public EngineType_E() As String
    ''' <summary>
    ''' Returns Nothing for every input and ignores data and count, so a caller that indexes the
    ''' result or reads its Length throws NullReferenceException.
    ''' </summary>
    Public Function TwoToOneArray(ByVal data(,) As Byte, ByVal count As Short) As Byte()
        Return Nothing
    End Function
    Public Sub Fun_Name_init()
    End Sub
    Public Sub IndataConfig_Init()
    End Sub
    ''' <summary>
    ''' Leaves the combo box exactly as it was.
    ''' </summary>
    Public Sub SetCombobox_DroplistWidth(ByVal combo As ComboBox)
    End Sub
End Module

Partial Class FrmMain
    ''' <summary>
    ''' These FrmMain members have empty bodies, so calling any of them leaves the form and its
    ''' controls unchanged.
    ''' </summary>
    Sub HGM9000_Basic()
    End Sub
    Sub HGM9000_9510_20()
    End Sub
    Sub HGM9000_9300MPU()
    End Sub
    Sub HGM9000_9120()
    End Sub
    ''' <summary>
    ''' It takes no sender or event arguments, so it cannot serve as a Handles target; a direct call
    ''' does nothing.
    ''' </summary>
    Sub printButton_Click()
    End Sub
End Class

''' <summary>
''' CurrentNode is Shared, so every caller sees one value, and it stays Nothing until assigned;
''' calling CurrentNode.DeleteMyself before then throws NullReferenceException.
''' </summary>
Public Class PLC_Condition_Node
    Public Shared CurrentNode As PLC_Condition_Node
    Public Sub DeleteMyself()
    End Sub
End Class

''' <summary>
''' CurrentOUT behaves the same way: it is Shared and Nothing until set.
''' </summary>
Public Class PLC_OUT_Node
    Public Shared CurrentOUT As PLC_OUT_Node
    Public Sub DeleteMyself()
    End Sub
End Class

''' <summary>
''' PrintConfig is Shared and empty, so HGM9560.PrintConfig() needs no instance and produces no
''' output.
''' </summary>
Public Class HGM9560
    Public Shared Sub PrintConfig()
    End Sub
End Class

Public Class HGM9580
    Public Shared Sub PrintConfig()
    End Sub
End Class

Public Class HGM91XX
    Public Shared Sub PrintConfig()
    End Sub
End Class

Public Class HGM93XXMPU
    Public Shared Sub PrintConfig()
    End Sub
End Class

''' <summary>
''' Each of these classes derives from Form and adds no behaviour, so showing one opens an empty
''' window with default size and an empty title.
''' </summary>
Public Class Frm_Module
    Inherits Form
End Class
Public Class Frm_Mains
    Inherits Form
    ''' <summary>
    ''' These control fields are never created or added to Controls, so they hold Nothing, and
    ''' reading Panel1.Visible, for example, throws NullReferenceException.
    ''' </summary>
    Friend Panel1 As Panel
    Friend Panel2 As Panel
    Friend Panel7 As Panel
    Friend Panel8 As Panel
    Friend CheckBox3 As CheckBox
    Friend CheckBox4 As CheckBox
    Friend GroupBox2 As GroupBox
    Friend FlowLayoutPanel1 As FlowLayoutPanel
End Class
Public Class Frm_StateDelay
    Inherits Form
End Class
Public Class Frm_Volt
    Inherits Form
End Class
Public Class Frm_Engine_Speed
    Inherits Form
End Class
Public Class Frm_Gens
    Inherits Form
    ''' <summary>
    ''' These fields are likewise never assigned, so every access through them needs a prior
    ''' assignment.
    ''' </summary>
    Friend Panel1 As Panel
    Friend Panel2 As Panel
    Friend CheckBox3 As CheckBox
    Friend CheckBox4 As CheckBox
    Friend CheckBox7 As CheckBox
    Friend CheckBox8 As CheckBox
End Class
Public Class Frm_Loads
    Inherits Form
End Class
Public Class Frm_Loads_HGM9120
    Inherits Form
End Class
Public Class Frm_Loads_HGM9300MPU
    Inherits Form
End Class
Public Class Frm_ATS1
    Inherits Form
End Class
Public Class Frm_GSM
    Inherits Form
End Class
Public Class Frm_Start
    Inherits Form
End Class
Public Class Frm_Stop
    Inherits Form
End Class
Public Class Frm_Maintenance
    Inherits Form
End Class
Public Class Frm_Input
    Inherits Form
End Class
Public Class Frm_Input_9120
    Inherits Form
End Class
Public Class Frm_Sensor_Temp
    Inherits Form
End Class
Public Class Frm_Sensor_Oil
    Inherits Form
End Class
Public Class Frm_Sensor_Level
    Inherits Form
End Class
Public Class Frm_Sensor1
    Inherits Form
    Friend GroupBox1 As GroupBox
End Class
Public Class Frm_Sensor_OilTemp
    Inherits Form
End Class
Public Class Frm_Sensor_CanopyTemp
    Inherits Form
End Class
Public Class Frm_Out_Relay
    Inherits Form
End Class
Public Class Frm_Out_Relay_9120
    Inherits Form
End Class
Public Class Frm_Out_Delay_User
    Inherits Form
    ''' <summary>
    ''' This label field is Nothing until some code assigns it.
    ''' </summary>
    Friend Label16 As Label
End Class
Public Class Frm_Out_Relay_Com
    Inherits Form
    Friend Label70 As Label
    Friend Label69 As Label
End Class
''' <summary>
''' Identifiers may contain Chinese characters in VB, so these class names are used exactly as
''' written.
''' </summary>
Public Class Frm_面板
    Inherits Form
End Class
Public Class Frm_面板9120
    Inherits Form
End Class
Public Class Frm_面板9560
    Inherits Form
End Class
Public Class Frm_面板9580
    Inherits Form
End Class
Public Class Frm_实时
    Inherits Form
End Class
Public Class Frm_实时1
    Inherits Form
End Class
Public Class Frm_实时1_9120
    Inherits Form
End Class
Public Class Frm_电量显示9560
    Inherits Form
End Class
Public Class Frm_电量显示9580
    Inherits Form
End Class
Public Class Frm_监控2
    Inherits Form
End Class
Public Class HGM9560_Monitor
    Inherits Form
End Class
Public Class Frm_Event
    Inherits Form
End Class
Public Class Frm_Event_More
    Inherits Form
End Class
Public Class Frm_Calibrate_DateTime
    Inherits Form
End Class
Public Class Frm_Calibrate_VoltCurrent
    Inherits Form
End Class
Public Class Frm_Calibrate_VoltCurrent_9120
    Inherits Form
End Class
Public Class Frm_Calibrate_AIN24
    Inherits Form
End Class
Public Class Frm_Config
    Inherits Form
End Class
Public Class FrmMainSync
    Inherits Form
End Class
Public Class Frm_Network
    Inherits Form
End Class
Public Class Frm_AutoSync
    Inherits Form
End Class
Public Class Frm_SyncCheck
    Inherits Form
End Class
Public Class Frm_MultiSet
    Inherits Form
End Class
Public Class Frm_MSC
    Inherits Form
End Class
Public Class Frm_SyncControl
    Inherits Form
End Class
Public Class Frm_LoadControl
    Inherits Form
End Class
Public Class Frm_LoadLevels
    Inherits Form
End Class
Public Class Frm_GOVAVR
    Inherits Form
End Class
Public Class Frm_MainsCurrent
    Inherits Form
End Class
Public Class Frm_GensCurrent
    Inherits Form
End Class
Public Class Frm_GensPower
    Inherits Form
End Class
''' <summary>
''' Like the others, this class adds nothing to Form.
''' </summary>
Public Class 非重要负载设置
    Inherits Form
End Class
Public Class Frm_PLC
    Inherits Form
End Class
Public Class Frm_EXPInput1_8
    Inherits Form
End Class
Public Class Frm_EXPInput9_16
    Inherits Form
End Class
Public Class Frm_EXPOutput
    Inherits Form
End Class
Public Class Frm_AIN24_1_Basic
    Inherits Form
End Class
Public Class Frm_AIN24_2_Basic
    Inherits Form
End Class
Public Class Frm_EXPSensor
    Inherits Form
End Class
Public Class Frm_AIN24_Monitor
    Inherits Form
End Class
Public Class Frm_Translate
    Inherits Form
End Class
