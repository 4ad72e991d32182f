' Sets the captions of the monitoring form's labels, buttons and group boxes in Simplified
' Chinese, Traditional Chinese or English, and turns clicks on its buttons, picture boxes and
' caption labels into remote-control requests. Linguister writes fixed strings directly and gets
' shared captions through GetStr, which picks a per-language table by the UseStr member's value.
' Every click handler with a body records a request by writing three shared values:
' RemoteContorlFlag, a command code in ComCmd.RemoteControl, and WorkNum = 8. None of these
' handlers does any I/O itself. The mouse handlers only swap images, tooltips, cursor and
' background colour.
Imports SmartGen.Common

Partial Public Class frmWatch
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' The language is checked once per call, so captions keep their old language until this runs
    ''' again after Language changes.
    ''' </summary>
    Private Sub Linguister()

        ' CH and CT are tested explicitly, and any other Language value falls through to the
        ' English branch.
        If (Language = _Language.CH) Then

            Btn_11.Text = "输出"
            Btn_12.Text = "不输出"

            Label1.Text = "电压过高"
            Label2.Text = "电压过低"
            Label3.Text = "缺相"
            Label4.Text = "逆相"
            Label5.Text = "过频"
            Label6.Text = "欠频"

            Label56.Text = "电压过高"
            Label55.Text = "电压过低"
            Label16.Text = "缺相"
            Label15.Text = "逆相"
            Label14.Text = "过频"
            Label13.Text = "欠频"

            GroupBox10.Text = "状态"

            ' Index 2 into the S1 and S2 status tables and index 8 into the Gen table are used the
            ' same way in all three branches, so a change to one branch's indices should be
            ' mirrored in the others.
            lbl_Status_S1.Text = ParaSet_553.Status_S1_C(2)
            lbl_Status_S2.Text = ParaSet_553.Status_S2_C(2)
            lbl_Status_Gen.Text = ParaSet_553.Status_Gen_C(8)
            lbl_Status_ATS.Text = "开关状态"

            GroupBox3.Text = "输入口"

            Label65.Text = "可编程输入口1"

            ' GetStr chooses its table by the same Language value as this branch, so these
            ' captions match the fixed strings around them.
            Label61.Text = GetStr(UseStr.QS1开关合闸状态)
            Label60.Text = GetStr(UseStr.QS2开关合闸状态)
            Label40.Text = GetStr(UseStr.强制分断)

            GroupBox7.Text = "输出口"

            Label74.Text = GetStr(UseStr.可编程输出口1)

            GroupBox4.Text = "控制器时间"

            GroupBox9.Text = "版本信息"
            Label76.Text = "产品型号："
            Label77.Text = "软件版本："
            Label20.Text = "软件发布日期："

            GroupBox8.Text = "报警"

            Label57.Text = GetStr(UseStr.警告报警)
            Label10.Text = GetStr(UseStr.故障报警)

            Label12.Text = "A电源合闸"
            Label17.Text = "分闸"
            Label18.Text = "B电源合闸"

            ' Label87, Label88, Label19, Label23, Label12, Label17 and Label18 also have click
            ' handlers that send commands, so these captions name the actions those labels
            ' trigger.
            Label87.Text = "A主用"
            Label88.Text = "B主用"
            Label19.Text = "机组开机"
            Label23.Text = "机组停机"

        ElseIf (Language = _Language.CT) Then

            Btn_11.Text = "輸出"
            Btn_12.Text = "不輸出"

            GroupBox2.Text = "第一路"

            Label1.Text = "電壓過高"
            Label2.Text = "電壓過低"
            Label3.Text = "缺相"
            Label4.Text = "逆相"
            Label5.Text = "過頻"
            Label6.Text = "欠頻"

            GroupBox1.Text = "第二路"

            Label56.Text = "電壓過高"
            Label55.Text = "電壓過低"
            Label16.Text = "缺相"
            Label15.Text = "逆相"
            Label14.Text = "過頻"
            Label13.Text = "欠頻"

            GroupBox10.Text = "狀態"

            lbl_Status_S1.Text = ParaSet_553.Status_S1_TW(2)
            lbl_Status_S2.Text = ParaSet_553.Status_S2_TW(2)
            lbl_Status_Gen.Text = ParaSet_553.Status_Gen_TW(8)
            lbl_Status_ATS.Text = "開關狀態"

            GroupBox3.Text = "輸入口"

            Label65.Text = "可編程輸入口1"

            Label61.Text = GetStr(UseStr.QS1开关合闸状态)
            Label60.Text = GetStr(UseStr.QS2开关合闸状态)
            Label40.Text = GetStr(UseStr.强制分断)

            GroupBox7.Text = "輸出口"

            Label74.Text = GetStr(UseStr.可编程输出口1)

            Label34.Text = GetStr(UseStr.可编程输出口2)
            Label35.Text = GetStr(UseStr.QS1合闸控制输出)
            Label32.Text = GetStr(UseStr.QS2合闸控制输出)
            Label83.Text = GetStr(UseStr.QS1分闸控制输出)
            Label8.Text = GetStr(UseStr.QS2分闸控制输出)

            GroupBox4.Text = "控制器時間"

            GroupBox9.Text = "版本信息"
            Label76.Text = "産品型號："
            Label77.Text = "軟件版本："
            Label20.Text = "軟件發布日期："

            GroupBox8.Text = "報警"

            Label57.Text = GetStr(UseStr.警告报警)
            Label10.Text = GetStr(UseStr.故障报警)

            Label12.Text = "A電源合閘"
            Label17.Text = "分閘"
            Label18.Text = "B電源合閘"

            Label87.Text = "A主用"
            Label88.Text = "B主用"
            Label19.Text = "機組開機"
            Label23.Text = "機組停機"

        Else
            ' The ON and OFF captions belong to the Btn_11 and Btn_12 handlers, which send command
            ' 13 with flag 1 and 0 respectively.
            Btn_11.Text = "ON"
            Btn_12.Text = "OFF"

            GroupBox2.Text = "S1"

            Label1.Text = "Over Volt"
            Label2.Text = "Under Volt"
            Label3.Text = "Loss of Phase"
            Label4.Text = "Phase Sequence Wrong"
            Label5.Text = "Over Freq"
            Label6.Text = "Under Freq"

            GroupBox1.Text = "S2"

            Label56.Text = "Over Volt"
            Label55.Text = "Under Volt"
            Label16.Text = "Loss of Phase"
            Label15.Text = "Phase Sequence Wrong"
            Label14.Text = "Over Freq"
            Label13.Text = "Under Freq"

            GroupBox10.Text = "Status"

            lbl_Status_S1.Text = ParaSet_553.Status_S1_E(2)
            lbl_Status_S2.Text = ParaSet_553.Status_S2_E(2)
            lbl_Status_Gen.Text = ParaSet_553.Status_Gen_E(8)
            lbl_Status_ATS.Text = "ATS Status"

            GroupBox3.Text = "Inputs"

            Label65.Text = "Digital Input 1"

            Label61.Text = GetStr(UseStr.QS1开关合闸状态)
            Label60.Text = GetStr(UseStr.QS2开关合闸状态)
            Label40.Text = GetStr(UseStr.强制分断)

            GroupBox7.Text = "Outputs"

            Label74.Text = GetStr(UseStr.可编程输出口1)

            Label34.Text = GetStr(UseStr.可编程输出口2)
            Label35.Text = GetStr(UseStr.QS1合闸控制输出)
            Label32.Text = GetStr(UseStr.QS2合闸控制输出)
            Label83.Text = GetStr(UseStr.QS1分闸控制输出)
            Label8.Text = GetStr(UseStr.QS2分闸控制输出)

            GroupBox4.Text = "Module Date and Time"

            GroupBox9.Text = "Version Information"
            Label76.Text = "Module Name:"
            Label77.Text = "Software Version:"
            Label20.Text = "Software Issue Date:"

            GroupBox8.Text = "Alarms"

            Label57.Text = GetStr(UseStr.警告报警)
            Label10.Text = GetStr(UseStr.故障报警)

            Label12.Text = "A Close"
            Label17.Text = "Open"
            Label18.Text = "B Close"

            Label87.Text = "A Master"
            Label88.Text = "B Master"
            Label19.Text = "Genset Start"
            Label23.Text = "Genset Stop"

        End If
    End Sub
    ''' <summary>
    ''' Only the first member is assigned, so members take consecutive values from 0. For example,
    ''' 警告报警 is 2, 故障报警 is 38 and QS1开关合闸状态 is 56. Inserting or reordering a member shifts every
    ''' later value that GetStr passes to the language tables.
    ''' </summary>
    Private Enum UseStr
        主用 = 0
        备用
        警告报警
        一路电压正常
        一路合闸指示
        二路电压正常
        二路合闸指示
        市电
        交流油机
        直流油机
        油机1运行异常
        油机2运行异常

        开关转换失败
        开关量1严重故障输入
        开关量2严重故障输入
        开关量3严重故障输入
        一路电压不平衡
        一路电压异常
        二路电压不平衡
        二路电压异常
        油机1故障
        油机2故障
        油机1停机失败
        油机2停机失败

        开关量1告警输入
        开关量2告警输入
        开关量3告警输入
        可编程输入口1
        可编程输入口2
        可编程输出口1
        可编程输出口2
        可编程输出口3
        可编程输出口4

        ''' <summary>
        ''' These four members are 33 to 36 in declaration order (QS1 closing, QS1 opening, QS2
        ''' closing, QS2 opening), which is not the order of the labels Linguister assigns them to.
        ''' </summary>
        QS1合闸控制输出
        QS1分闸控制输出
        QS2合闸控制输出
        QS2分闸控制输出

        开关脱扣
        故障报警

        S1负载过流警告
        S2负载过流警告
        强制分断警告报警
        电池欠压警告
        电池过压警告
        同步失败警告

        S1合闸失败
        S1分闸失败
        S2合闸失败
        S2分闸失败
        S1负载过流跳闸
        S2负载过流跳闸
        强制分断故障
        S1发电机组故障
        S2发电机组故障
        开关脱扣报警
        同步失败故障
        QS1开关合闸状态
        QS2开关合闸状态
        手动
        自动
        S1合闸
        S1分闸
        S1主用
        报警复位
        发电机组开机
        发电机组停机
        S2合闸
        S2分闸
        S2主用
        强制分断
        自投自复
        自投不自复
        QS1开关脱扣故障
        分闸控制输出
        AB同时合闸故障
        重合闸故障
    End Enum

    ''' <summary>
    ''' The enum member is passed unchanged to one of UseStr_C, UseStr_TW or UseStr_E. Each of those
    ''' must therefore provide an entry for every value from 0 to 75, the range the 76 members
    ''' cover.
    ''' </summary>
    Private Function GetStr(ByVal _UseStr As UseStr) As String
        If (Language = _Language.CH) Then
            Return UseStr_C(_UseStr)
        ElseIf (Language = _Language.CT) Then
            Return UseStr_TW(_UseStr)
        Else
            Return UseStr_E(_UseStr)
        End If
    End Function

    ''' <summary>
    ''' Btn_11 and Btn_12 share command code 13 and differ only in the flag, 1 for ON and 0 for OFF.
    ''' Button1 and Button2 follow the same pattern with code 14.
    ''' </summary>
    Private Sub Btn_11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_11.Click
        RemoteContorlFlag = 1
        ComCmd.RemoteControl = 13
        ' WorkNum is set last, after the flag and command code it accompanies are already written.
        WorkNum = 8
    End Sub

    Private Sub Btn_12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_12.Click
        RemoteContorlFlag = 0
        ComCmd.RemoteControl = 13
        WorkNum = 8
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        RemoteContorlFlag = 1
        ComCmd.RemoteControl = 14
        WorkNum = 8
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        RemoteContorlFlag = 0
        ComCmd.RemoteControl = 14
        WorkNum = 8
    End Sub

    ''' <summary>
    ''' Both buttons are shown only when Index is exactly 34, and any other value hides both, so the
    ''' pair is always visible or hidden together.
    ''' </summary>
    Private Sub RemoteOutput(ByVal Index As UInt16, ByVal btn1 As Button, ByVal btn2 As Button)
        If (Index = 34) Then
            btn1.Visible = True
            btn2.Visible = True
        Else
            btn1.Visible = False
            btn2.Visible = False
        End If
    End Sub


    ''' <summary>
    ''' PictureBox68 and PictureBox69 both send command 5. Only the flag tells them apart: 0 here,
    ''' whose tooltip reads "manual", and 1 for PictureBox69, whose tooltip reads "Auto".
    ''' </summary>
    Private Sub PictureBox68_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox68.Click
        RemoteContorlFlag = 0
        ComCmd.RemoteControl = 5
        WorkNum = 8

    End Sub

    Private Sub PictureBox69_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox69.Click
        RemoteContorlFlag = 1
        ComCmd.RemoteControl = 5
        WorkNum = 8
    End Sub

    ''' <summary>
    ''' The picture box whose tooltip is "Reset" sends command 8 with flag 1.
    ''' </summary>
    Private Sub PictureBox70_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox70.Click
        RemoteContorlFlag = 1
        ComCmd.RemoteControl = 8
        WorkNum = 8
    End Sub

    ''' <summary>
    ''' Only PictureBox7 is wired to this handler. The alpha of 50 makes the violet highlight mostly
    ''' transparent over whatever is behind the box.
    ''' </summary>
    Private Sub PictureBox7_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox7.MouseEnter

        Dim picBox As PictureBox = CType(sender, PictureBox)
        picBox.BackColor = Color.FromArgb(50, 172, 0, 247)
        ' Tag holds True while the pointer is over the box and is set back to False in MouseLeave,
        ' so other code can read it as a hover marker.
        picBox.Tag = True
        Select Case picBox.Name
            Case ""
        End Select
    End Sub

    Private Sub PictureBox7_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox7.MouseLeave
        Dim picBox As PictureBox = CType(sender, PictureBox)
        picBox.BackColor = Color.Transparent
        picBox.Tag = False
        Select Case picBox.Name
            Case ""
        End Select
    End Sub

    ''' <summary>
    ''' This shares one handler across the three mode picture boxes and tells them apart by
    ''' comparing Name with each control's own Name. The tooltip is set here, on press, so it is
    ''' assigned only after the first press.
    ''' </summary>
    Private Sub PictureBox68_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox68.MouseDown, PictureBox69.MouseDown, PictureBox70.MouseDown
        Dim pic As PictureBox = CType(sender, PictureBox)
        pic.Cursor = Cursors.Hand
        Select Case pic.Name
            Case PictureBox68.Name
                ToolTip1.SetToolTip(pic, "manual")
                pic.Image = My.Resources._man_click
            Case PictureBox69.Name
                ToolTip1.SetToolTip(pic, "Auto")
                pic.Image = My.Resources._auto_click
            Case PictureBox70.Name
                ToolTip1.SetToolTip(pic, "Reset")
                pic.Image = My.Resources._reset_click
        End Select
    End Sub
    ''' <summary>
    ''' This restores the image matching the one MouseDown swapped in for the same box, so each
    ''' press and release pair leaves the normal picture showing.
    ''' </summary>
    Private Sub PictureBox68_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox68.MouseUp, PictureBox69.MouseUp, PictureBox70.MouseUp
        Dim pic As PictureBox = CType(sender, PictureBox)
        pic.Cursor = Cursors.Hand

        Select Case pic.Name
            Case PictureBox68.Name
                pic.Image = My.Resources._man
            Case PictureBox69.Name
                pic.Image = My.Resources._auto
            Case PictureBox70.Name
                pic.Image = My.Resources._reset
        End Select
    End Sub

    ''' <summary>
    ''' Label87 (A Master) sends command 6 and Label88 (B Master) sends 7, both with flag 1.
    ''' </summary>
    Private Sub Label87_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label87.Click
        RemoteContorlFlag = 1
        ComCmd.RemoteControl = 6
        WorkNum = 8
    End Sub

    Private Sub Label88_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label88.Click
        RemoteContorlFlag = 1
        ComCmd.RemoteControl = 7
        WorkNum = 8
    End Sub

    ''' <summary>
    ''' This runs on both showing and hiding the form, so CheckBox1 is asked for focus each time
    ''' visibility changes.
    ''' </summary>
    Private Sub frmWatch_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.VisibleChanged
        CheckBox1.Focus()
    End Sub

    ''' <summary>
    ''' Label19 (Genset Start) sends 9 and Label23 (Genset Stop) sends 10, both with flag 1.
    ''' </summary>
    Private Sub Label19_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label19.Click
        RemoteContorlFlag = 1
        ComCmd.RemoteControl = 9
        WorkNum = 8
    End Sub

    Private Sub Label23_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label23.Click
        RemoteContorlFlag = 1
        ComCmd.RemoteControl = 10
        WorkNum = 8
    End Sub

    ''' <summary>
    ''' Label12, Label17 and Label18 (A Close, Open, B Close) send codes 1, 2 and 3 in that order,
    ''' all with flag 1.
    ''' </summary>
    Private Sub Label12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label12.Click
        RemoteContorlFlag = 1
        ComCmd.RemoteControl = 1
        WorkNum = 8
    End Sub

    Private Sub Label17_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label17.Click
        RemoteContorlFlag = 1
        ComCmd.RemoteControl = 2
        WorkNum = 8
    End Sub

    Private Sub Label18_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label18.Click
        RemoteContorlFlag = 1
        ComCmd.RemoteControl = 3
        WorkNum = 8
    End Sub

    Private Sub PictureBox29_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox29.Click

    End Sub


#Region "Form Designer"

#End Region


End Class
