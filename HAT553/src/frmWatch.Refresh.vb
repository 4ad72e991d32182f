' Refreshes the monitoring screen from shared real-time buffers. On each Timer1 tick the handler
' takes one of two paths. If a communication error is flagged, or the connected controller name
' differs from InitValue(0), it resets every indicator to a neutral state. Otherwise it decodes
' words and bits of RealTimeByteData and RealTimeData into LEDs, status labels, alarm lists,
' switch images, output LEDs and the controller clock. Load hides several controls for a HAT552,
' starts the timer and sets ComCmd.RMonitorConfig, which FormClosed clears again; two mouse
' handlers show and hide tooltips on the two supply LEDs.
Option Strict Off
Option Explicit On
Imports System
Imports System.IO.Ports
Imports System.Runtime.InteropServices
Imports System.Threading

Imports SmartGen.Common
Imports HAT553.Common_553
Imports HAT553.Define_553
Imports HAT553.ParaSet_553

Partial Public Class frmWatch
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Only reads the shared buffers (RealTimeByteData, RealTimeData, ContrMonitorName, the
    ''' BigConfig lists and the version fields); every control state shown on the screen is
    ''' rewritten from them on each tick.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick

        ' One list serves twice: it first collects warnings for ListBox1, then, after Clear,
        ' collects faults for ListBox2.
        Dim LastAlarmList As List(Of String)
        ' A communication error or an unexpected model makes the buffers meaningless, so the
        ' screen is reset and the method returns before any bit is decoded; Or evaluates all three
        ' tests, which is harmless here.
        If ComData_Err = True Or Com_Err = True Or ContrMonitorName <> InitValue(0) Then
            ' On this path Label17 follows the expected model InitValue(0); on the live path below
            ' it follows ContrMonitorName instead.
            If InitValue(0) = "HAT552" Then
                Label17.Visible = False
            Else
                Label17.Visible = True
            End If
            Label24.Text = ""
            PicLed1.Image = My.Resources.c1
            PicLed2.Image = My.Resources.c1
            PictureBox57.Image = My.Resources.Gray_ULight '市电
            PictureBox61.Image = My.Resources.Gray_ULight
            ' Neutral source indicators: PicL1 and PicL3 show, matching the state the live path
            ' produces when bits 13 and 14 of word 5 are clear.
            PicL1.Visible = True '市电
            PicL2.Visible = False
            PicL3.Visible = True
            PicL4.Visible = False
            Label89.Visible = False
            Panel3.Visible = False
            Panel4.Visible = False


            '********************************************************************************************
            '**************************************实时信息开关状态显示**********************************
            '********************************************************************************************

            Label65.Text = GetStr(UseStr.可编程输入口1)
            Label61.Text = GetStr(UseStr.QS1开关合闸状态)
            Label60.Text = GetStr(UseStr.QS2开关合闸状态)
            Label40.Text = GetStr(UseStr.强制分断)
            ' Every child of Panel5, and of Panel2 below, must be a PictureBox, because the typed
            ' loop variable converts each control and any other type would throw.
            For Each pB As PictureBox In Me.Panel5.Controls
                pB.Image = My.Resources.开关_断
            Next

            Label74.Text = GetStr(UseStr.可编程输出口1)
            Label34.Text = GetStr(UseStr.可编程输出口2)
            Label35.Text = GetStr(UseStr.QS1合闸控制输出)
            Label32.Text = GetStr(UseStr.QS2合闸控制输出)
            Label83.Text = GetStr(UseStr.QS1分闸控制输出)
            Label8.Text = GetStr(UseStr.QS2分闸控制输出)


            For Each pB As PictureBox In Me.Panel2.Controls
                pB.Image = My.Resources.Gray_ULight
            Next

            ' Placeholders for model, version, date and clock; the live path refills all four at
            ' its end.
            Label75.Text = "---"
            Label66.Text = "---"
            Label59.Text = "---"
            Label21.Text = "---"
            Return
        End If


        If ContrMonitorName = "HAT552" Then
            Label17.Visible = False
        Else
            Label17.Visible = True
        End If

        Label89.Visible = True
        '自投自复，自投不自复 
        If BitState(RealTimeByteData(0), 10) And (Not BitState(RealTimeByteData(0), 11)) Then
            '自投投入
            Label24.Text = GetDisplayStr(ACMainUse_C, ACMainUse_TW, ACMainUse_E, 0)
        ElseIf (Not BitState(RealTimeByteData(0), 10)) And BitState(RealTimeByteData(0), 11) Then
            '自投退出
            Label24.Text = GetDisplayStr(ACMainUse_C, ACMainUse_TW, ACMainUse_E, 1)
        Else
            ' Bits 10 and 11 of word 0 act as an exclusive pair: bit 10 alone selects text 0, bit
            ' 11 alone selects text 1, and both set or both clear blank the label.
            Label24.Text = ""
        End If


        ' Unlike Label24, this label has no blank case; bit 15 of word 7 always picks one of the
        ' two mode texts.
        If BitState(RealTimeByteData(7), 15) Then
            Label89.Text = GetStr(UseStr.自投自复)
        Else
            Label89.Text = GetStr(UseStr.自投不自复)
        End If

        '实时信息显示设置
        If BitState(RealTimeByteData(1), 0) Then
            PicLed1.Image = My.Resources.c2
        Else
            PicLed1.Image = My.Resources.c1
        End If

        ' Bit 13 of word 5 (and bit 14 at the second pair) swaps which picture box is visible, so
        ' exactly one of each pair shows.
        If BitState(RealTimeByteData(5), 13) Then
            PicL1.Visible = False '市电
            PicL2.Visible = True  '发电机
        Else
            PicL1.Visible = True
            PicL2.Visible = False
        End If

        If BitState(RealTimeByteData(2), 0) Then
            PicLed2.Image = My.Resources.c2
        Else
            PicLed2.Image = My.Resources.c1
        End If


        If BitState(RealTimeByteData(5), 14) Then
            PicL3.Visible = False
            PicL4.Visible = True  '发电机
        Else
            PicL3.Visible = True
            PicL4.Visible = False
        End If


        ' Bit 8 of word 0 lights exactly one of the two LEDs: PictureBox61 when the bit is set,
        ' PictureBox57 when it is clear.
        If BitState(RealTimeByteData(0), 8) Then
            PictureBox57.Image = My.Resources.Gray_ULight
            PictureBox61.Image = My.Resources.LED亮

        Else
            PictureBox57.Image = My.Resources.LED亮
            PictureBox61.Image = My.Resources.Gray_ULight

        End If


        ' Each status is a code word followed by a timer word. A timer of 0 shows the code text
        ' alone. With bit 15 set, the low 15 bits go to DisplayTime_min, so &H8005 passes 5.
        ' Otherwise the whole word goes to DisplayTime_sec, so &H0005 also passes 5. The same
        ' scheme repeats for words 36/37, 38/39 and 40/41.
        If RealTimeData(35) = 0 Then
            lbl_Status_S1.Text = GetDisplayStr(Status_S1_C, Status_S1_TW, Status_S1_E, RealTimeData(34))
        ElseIf BitState(RealTimeData(35), 15) Then
            lbl_Status_S1.Text = GetDisplayStr(Status_S1_C, Status_S1_TW, Status_S1_E, RealTimeData(34)) & " " & DisplayTime_min(RealTimeData(35) And &H7FFF)
        Else
            lbl_Status_S1.Text = GetDisplayStr(Status_S1_C, Status_S1_TW, Status_S1_E, RealTimeData(34)) & " " & DisplayTime_sec(RealTimeData(35))
        End If

        If RealTimeData(37) = 0 Then
            lbl_Status_S2.Text = GetDisplayStr(Status_S2_C, Status_S2_TW, Status_S2_E, RealTimeData(36))
        ElseIf BitState(RealTimeData(37), 15) Then
            lbl_Status_S2.Text = GetDisplayStr(Status_S2_C, Status_S2_TW, Status_S2_E, RealTimeData(36)) & " " & DisplayTime_min(RealTimeData(37) And &H7FFF)
        Else
            lbl_Status_S2.Text = GetDisplayStr(Status_S2_C, Status_S2_TW, Status_S2_E, RealTimeData(36)) & " " & DisplayTime_sec(RealTimeData(37))
        End If

        If RealTimeData(39) = 0 Then
            lbl_Status_Gen.Text = GetDisplayStr(Status_Gen_C, Status_Gen_TW, Status_Gen_E, RealTimeData(38))
        ElseIf BitState(RealTimeData(39), 15) Then
            lbl_Status_Gen.Text = GetDisplayStr(Status_Gen_C, Status_Gen_TW, Status_Gen_E, RealTimeData(38)) & " " & DisplayTime_min(RealTimeData(39) And &H7FFF)
        Else
            lbl_Status_Gen.Text = GetDisplayStr(Status_Gen_C, Status_Gen_TW, Status_Gen_E, RealTimeData(38)) & " " & DisplayTime_sec(RealTimeData(39))
        End If

        If RealTimeData(41) = 0 Then
            lbl_Status_ATS.Text = GetDisplayStr(Status_ATS_C, Status_ATS_TW, Status_ATS_E, RealTimeData(40))
        ElseIf BitState(RealTimeData(41), 15) Then
            lbl_Status_ATS.Text = GetDisplayStr(Status_ATS_C, Status_ATS_TW, Status_ATS_E, RealTimeData(40)) & " " & DisplayTime_min(RealTimeData(41) And &H7FFF)
        Else
            lbl_Status_ATS.Text = GetDisplayStr(Status_ATS_C, Status_ATS_TW, Status_ATS_E, RealTimeData(40)) & " " & DisplayTime_sec(RealTimeData(41))
        End If

        ' The panels hidden on the error path reappear only after their status labels hold fresh
        ' text.
        Panel3.Visible = True
        Panel4.Visible = True

        '***************************************************************************************
        '***************************    指令集显示                    **************************
        '***************************************************************************************

        SetLed(1, 9, PictureBox1, False)
        ' The two LED rows use the same second-argument sequence 9, 10, 13, 14, 11, 12, with first
        ' argument 1 for this row and 2 for the next.
        SetLed(1, 10, PictureBox2, False)
        SetLed(1, 13, PictureBox3, False)
        SetLed(1, 14, PictureBox4, False)
        SetLed(1, 11, PictureBox5, False)
        SetLed(1, 12, PictureBox6, False)

        SetLed(2, 9, PictureBox28, False)
        SetLed(2, 10, PictureBox16, False)
        SetLed(2, 13, PictureBox15, False)
        SetLed(2, 14, PictureBox14, False)
        SetLed(2, 11, PictureBox13, False)
        SetLed(2, 12, PictureBox12, False)



        '***************************************************************************************
        '***************************    警告报警                    ****************************
        '***************************************************************************************

        LastAlarmList = New List(Of String)
        ' There is only one warning source: bit 2 of word 4.
        If BitState(RealTimeByteData(4), 2) Then LastAlarmList.Add(GetStr(UseStr.强制分断警告报警))


        ' The box is rebuilt only when the count differs or an entry is missing. An unchanged set
        ' leaves the items alone, so selection and scroll survive the tick. Each text is added at
        ' most once, so equal count plus full containment means the same set; a reordering alone
        ' does not trigger a rebuild.
        If LastAlarmList.Count <> ListBox1.Items.Count Then
            ListBox1.Items.Clear()
            ListBox1.Items.AddRange(LastAlarmList.ToArray)
        Else
            For Each tmp As String In LastAlarmList
                If Not ListBox1.Items.Contains(tmp) Then
                    ListBox1.Items.Clear()
                    ListBox1.Items.AddRange(LastAlarmList.ToArray)
                    Exit For
                End If
            Next
        End If


        If ListBox1.Items.Count > 0 Then
            Label57.Text = GetStr(UseStr.警告报警) & "(" & ListBox1.Items.Count & ")"
            ' While warnings exist, the header toggles Yellow/White on every tick, so one blink
            ' cycle spans two ticks. With no warnings, the text resets to (0) but BackColor is
            ' left as it was.
            If Label57.BackColor <> Color.Yellow Then
                Label57.BackColor = Color.Yellow
            Else
                Label57.BackColor = Color.White
            End If
        Else
            Label57.Text = GetStr(UseStr.警告报警) & "(0)"
        End If
        ' Emptying the list lets it collect faults next; ListBox1 keeps its items because ToArray
        ' handed it a separate array.
        LastAlarmList.Clear()

        '***********************************************************************************************
        '**********************************      故障报警       ****************************************
        '***********************************************************************************************
        If BitState(RealTimeByteData(3), 1) Then LastAlarmList.Add(GetStr(UseStr.S1合闸失败))
        ' Fault bits of word 3 are added in display order (1, 3, 2, 4, then 10–15), which is the
        ' order ListBox2 shows after a rebuild.
        If BitState(RealTimeByteData(3), 3) Then LastAlarmList.Add(GetStr(UseStr.S2合闸失败))
        If BitState(RealTimeByteData(3), 2) Then LastAlarmList.Add(GetStr(UseStr.S1分闸失败))
        If BitState(RealTimeByteData(3), 4) Then LastAlarmList.Add(GetStr(UseStr.S2分闸失败))

        If BitState(RealTimeByteData(3), 10) Then LastAlarmList.Add(GetStr(UseStr.强制分断故障))
        If BitState(RealTimeByteData(3), 11) Then LastAlarmList.Add(GetStr(UseStr.S1发电机组故障))
        If BitState(RealTimeByteData(3), 12) Then LastAlarmList.Add(GetStr(UseStr.S2发电机组故障))
        If BitState(RealTimeByteData(3), 13) Then LastAlarmList.Add(GetStr(UseStr.开关脱扣报警))
        If BitState(RealTimeByteData(3), 14) Then LastAlarmList.Add(GetStr(UseStr.AB同时合闸故障))
        If BitState(RealTimeByteData(3), 15) Then LastAlarmList.Add(GetStr(UseStr.重合闸故障))


        ' The same rebuild rule as ListBox1 applies here.
        If LastAlarmList.Count <> ListBox2.Items.Count Then
            ListBox2.Items.Clear()
            ListBox2.Items.AddRange(LastAlarmList.ToArray)
        Else
            For Each tmp As String In LastAlarmList
                If Not ListBox2.Items.Contains(tmp) Then
                    ListBox2.Items.Clear()
                    ListBox2.Items.AddRange(LastAlarmList.ToArray)
                    Exit For
                End If
            Next
        End If

        If ListBox2.Items.Count > 0 Then
            Label10.Text = GetStr(UseStr.故障报警) & "(" & ListBox2.Items.Count & ")"
            ' The Red/White blink mirrors the warning header: it toggles each tick and is left
            ' untouched when the count is zero.
            If Label10.BackColor <> Color.Red Then
                Label10.BackColor = Color.Red
            Else
                Label10.BackColor = Color.White
            End If
        Else
            Label10.Text = GetStr(UseStr.故障报警) & "(0)"
        End If

        '***********************************************************************************************
        '************************       开关状态      ******************************************************
        '*************************************************************************************************
        Label65.Text = GetDisplayStr(Input_C, Input_TW, Input_E, BigConfig_3000.ConfigList(0).ModValue)
        ' Of the input captions, only Label65 depends on configuration (entry 0 of
        ' BigConfig_3000); these three are fixed texts.
        Label61.Text = GetStr(UseStr.QS1开关合闸状态)
        Label60.Text = GetStr(UseStr.QS2开关合闸状态)
        Label40.Text = GetStr(UseStr.强制分断)
        ' The (5,13) and (5,14) pairs match the bits that choose PicL2 and PicL4 above.
        SetInput(5, 0, PictureBox37)
        SetInput(5, 13, PictureBox33)
        SetInput(5, 14, PictureBox32)
        SetInput(7, 5, PictureBox29)
        '***********************************************************************************************
        '************************       可编程输出口      ******************************************************
        '*************************************************************************************************

        Label74.Text = GetDisplayStr(Output_C, Output_TW, Output_E, BigConfig_3200.ConfigList(1).ModValue)


        Label35.Text = GetStr(UseStr.QS1合闸控制输出)
        Label32.Text = GetStr(UseStr.QS2合闸控制输出)
        Label83.Text = GetStr(UseStr.QS1分闸控制输出)
        Label8.Text = GetStr(UseStr.QS2分闸控制输出)

        ' Output 1's LED uses entries 1 and 0 of BigConfig_3200, and entry 1 also names Label74.
        ' The four fixed outputs follow, with first argument 6 and second arguments 12–15.
        SetLedOutPut(BigConfig_3200.ConfigList(1).ModValue, BigConfig_3200.ConfigList(0).ModValue, 6, 0, PictureBox79, True)
        SetLed(6, 12, PictureBox58, True)
        SetLed(6, 14, PictureBox11, True)
        SetLed(6, 13, PictureBox10, True)
        SetLed(6, 15, PictureBox7, True)

        ' Btn_11 and Btn_12 are driven from the same output 1 configuration value.
        RemoteOutput(BigConfig_3200.ConfigList(1).ModValue, Btn_11, Btn_12)


        ' Version numbers 1 through 14 treat output 2 as a fixed genset-start output, using
        ' SetLed(0,15), and hide its buttons. A version of 0, or 15 and above, takes the
        ' configurable path with entries 3 and 2.
        If ContrMonitorSofVersionNum > 0 And ContrMonitorSofVersionNum < 15 Then
            Label34.Text = GetStr(UseStr.发电机组开机)
            SetLed(0, 15, PictureBox59, True)
            Button1.Visible = False
            Button2.Visible = False
        Else
            Label34.Text = GetDisplayStr(Output_C, Output_TW, Output_E, BigConfig_3200.ConfigList(3).ModValue)

            SetLedOutPut(BigConfig_3200.ConfigList(3).ModValue, BigConfig_3200.ConfigList(2).ModValue, 6, 1, PictureBox59, True)
            RemoteOutput(BigConfig_3200.ConfigList(3).ModValue, Button1, Button2)
        End If

        ' These values overwrite the version and date that Load put in Label66 and Label59.
        Label75.Text = ContrMonitorName
        Label66.Text = ContrMonitorSofVersion
        Label59.Text = ContrMonitorSofVersionDate
        ' Builds the clock from words 43–49: "20" plus word 43, then words 44 and 45, then raw
        ' word 46 in parentheses, then words 47–49 separated by colons. Every field except 46 is
        ' padded to two digits, so 7 becomes "07".
        Label21.Text = "20" & Format(RealTimeData(43), "00") & "-" & Format(RealTimeData(44), "00") & "-" & Format(RealTimeData(45), "00") & "(" & CStr(RealTimeData(46)) & ") " & Format(RealTimeData(47), "00") & ":" & Format(RealTimeData(48), "00") & ":" & Format(RealTimeData(49), "00")
    End Sub

    ''' <summary>
    ''' Serves both voltage LEDs. The late-bound sender.name needs Option Strict Off. Any other
    ''' sender gets an empty tooltip.
    ''' </summary>
    Private Sub PicLed2_MouseEnter(ByVal sender As Object, ByVal e As EventArgs) Handles PicLed1.MouseEnter, PicLed2.MouseEnter
        Dim ToolTipStr As String = ""
        ' The match relies on the sender's Name, so the two LED names must stay distinct; each LED
        ' gets its own supply-voltage text.
        Select Case sender.name
            Case PicLed1.Name
                ToolTipStr = GetStr(UseStr.一路电压正常)
            Case PicLed2.Name
                ToolTipStr = GetStr(UseStr.二路电压正常)

        End Select

        ' The tooltip text is attached to whichever LED raised the event.
        ToolTip1.SetToolTip(DirectCast(sender, Control), ToolTipStr)
    End Sub

    Private Sub PicLed4_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PicLed1.MouseLeave, PicLed2.MouseLeave
        ' Hides the tooltip for the LED just left; the attached text remains until the next enter
        ' replaces it.
        ToolTip1.Hide(DirectCast(sender, System.Windows.Forms.IWin32Window))
    End Sub

    Private Sub frmWatch_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        ' Pairs with the True set in Load, so the flag is set only while this form is open.
        ComCmd.RMonitorConfig = False
    End Sub


    Private Sub frmWatch_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Load uses InitValue(0), as the error path does; the first healthy tick switches Label17
        ' to follow ContrMonitorName.
        If InitValue(0) = "HAT552" Then
            Label17.Visible = False
        Else
            Label17.Visible = True
        End If

        ' Timer1_Tick never changes Visible for these controls, so the HAT552 choice made here
        ' holds for the life of the form. PictureBox10 and PictureBox7 are driven with second
        ' arguments 13 and 15; PictureBox29 is driven by SetInput(7,5).
        If ContrMonitorName = "HAT552" Then
            '不能可编程输入和输入口，不能这个控制器概念
            PictureBox10.Visible = False '输出口
            Label83.Visible = False    'QS1分闸控制
            Label8.Visible = False     'QS2分闸控制
            PictureBox7.Visible = False
            Label40.Visible = False '强制分断
            PictureBox29.Visible = False
        Else
            PictureBox10.Visible = True '输出口
            Label83.Visible = True     'QS1分闸控制
            Label8.Visible = True
            PictureBox7.Visible = True
            Label40.Visible = True '强制分断
            PictureBox29.Visible = True

        End If

        Timer1.Enabled = True
        ' Set here and cleared in FormClosed.
        ComCmd.RMonitorConfig = True
        Linguister()
        Label75.Text = ContrMonitorName '控制器类型
        ' ModuleData(5) holds the version in tenths, so 23 shows as "V2.3". The date comes from
        ' ModuleData(7) through ModuleData(9), each padded to two digits. These values stand until
        ' a tick replaces them with live values or with "---".
        Label66.Text = "V" & Format(ModuleData(5) / 10, "0.0")
        Label59.Text = Format(ModuleData(7), "00") & "-" & Format(ModuleData(8), "00") & "-" & Format(ModuleData(9), "00") '版本日期
        Label87.Tag = True
        Label88.Tag = True
    End Sub


End Class
