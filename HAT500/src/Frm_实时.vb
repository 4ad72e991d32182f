''' <summary>
''' 旧型号的远程监控（名为 Frm_实时：打开时主窗口禁用写配置）。HAT560_Main 第 2 步读入 RealTimeData（及 HAT560 的 BitData），
''' 本页定时显示：各字按序号，HAT520N/530N 的电压、频率、正常延时、型号与版本按 HAT530P 监控页的同一布局命名（选定）；
''' HAT560 的状态位按 AlarmName 的名称用 SetLed 显示（名称按 BitDataN 变灰），两路开关状态用 SetInput。遥控按钮置 ComCmd.RemoteControl（线圈号 + 1），
''' 由第 4 步发送。
''' </summary>
Public Class Frm_实时

    Private Sub Frm_实时_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim cn As Boolean = (SmartGen.Common.InitValue(1) = 0)
        Dim Names() As String = IIf(cn, {"远控开机", "远控停机", "自动", "手动", "报警复位"}, {"Remote Start", "Remote Stop", "Auto", "Manual", "Alarm Reset"})
        For Each b As Button In FlowLayoutPanel1.Controls
            ' Each button's Tag (1 to 5) picks its caption and is also the value sent as
            ' RemoteControl, so the Tags and the order of the names must agree.
            b.Text = Names(b.Tag - 1)
        Next
        ColumnHeader1.Text = IIf(cn, "项目", "Item")
        ColumnHeader2.Text = IIf(cn, "数值", "Value")
        ' Adds one row per RealTimeData word, named by WordName, with an empty value that
        ' ShowValue fills.
        For i As Integer = 0 To UBound(RealTimeData)
            ListView1.Items.Add(WordName(i, cn)).SubItems.Add("")
        Next
        If Is560() Then
            AlarmName()
            ' Scans 64 status bits and skips bits with no name or named 保留. Each bit that is shown
            ' gets an icon and a label, and both are tagged with the bit number k.
            For k As Integer = 0 To 63
                If GetActionName(k) Is Nothing OrElse GetActionName(k) = "保留" Then Continue For
                FlowLayoutPanel2.Controls.Add(New PictureBox With {.Size = New Size(16, 16), .SizeMode = PictureBoxSizeMode.StretchImage, .Tag = k})
                FlowLayoutPanel2.Controls.Add(New Label With {.Text = GetActionName(k), .AutoSize = True, .Tag = k})
            Next
            For Each c As Control In FlowLayoutPanel2.Controls
                ' Adds a flow break after every label, which puts each icon and label pair on its
                ' own line.
                If TypeOf c Is Label Then FlowLayoutPanel2.SetFlowBreak(c, True)
            Next
        End If
        ShowValue()
        Timer1.Enabled = True
    End Sub

    ''' <summary>
    ''' Only non-560 models get names, and only for fixed word positions. Every other index, and
    ''' every index on 560 models, shows as "[i]".
    ''' </summary>
    Private Function WordName(ByVal i As Integer, ByVal cn As Boolean) As String
        If Not Is560() Then
            Dim ph() As String = {"UAB", "UBC", "UCA", "UA", "UB", "UC"}
            Select Case i
                Case 5 To 10 : Return IIf(cn, "一路 ", "1# ") & ph(i - 5)
                Case 16 To 21 : Return IIf(cn, "二路 ", "2# ") & ph(i - 16)
                Case 11 : Return IIf(cn, "一路频率", "1# Frequency")
                Case 22 : Return IIf(cn, "二路频率", "2# Frequency")
                Case 27 : Return IIf(cn, "一路正常延时", "1# Normal Delay")
                Case 28 : Return IIf(cn, "二路正常延时", "2# Normal Delay")
                Case 35 : Return IIf(cn, "型号", "Model")
                Case 36 : Return IIf(cn, "软件版本", "Software Version")
            End Select
        End If
        Return "[" & i & "]"
    End Function

    Private Function WordValue(ByVal i As Integer) As String
        Dim v As UShort = RealTimeData(i)
        If Not Is560() Then
            Select Case i
                Case 5 To 10, 16 To 21 : Return v & "V"
                ' Frequency is stored in tenths, so 500 shows as 50.0Hz.
                Case 11, 22 : Return Format(v / 10, "0.0") & "Hz"
                Case 27, 28 : Return DisTime(v)
            End Select
        End If
        Return v
    End Function

    Private Sub ShowValue()
        ' On either communication error the last values stay in place but are drawn grey.
        Dim Err As Boolean = SmartGen.Common.ComData_Err Or SmartGen.Common.Com_Err
        ' Bounded by both counts, so a RealTimeData length that differs from the rows built at
        ' load cannot index past either one.
        For i As Integer = 0 To Math.Min(UBound(RealTimeData), ListView1.Items.Count - 1)
            ListView1.Items(i).SubItems(1).Text = WordValue(i)
            ListView1.Items(i).ForeColor = IIf(Err, Color.Gray, Color.Black)
        Next
        For Each c As Control In FlowLayoutPanel2.Controls
            ' Reads the bit number k, which maps to word k \ 16 and bit k Mod 16. For example, k =
            ' 35 is word 2, bit 3.
            Dim k As Integer = c.Tag
            If TypeOf c Is Label Then
                c.Enabled = BitDataN(k \ 16, k Mod 16)      '名称也按状态位变灰
            ElseIf k = 0 Or k = 2 Then                  '1#/2# 开关状态
                SetInput(0, k, c)
            Else
                SetLed(k \ 16, k Mod 16, c, True)
            End If
        Next
    End Sub

    Private Sub Timer1_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ShowValue()
    End Sub

    Private Sub Button_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button1.Click, Button2.Click, Button3.Click, Button4.Click, Button5.Click
        ' Assigns the clicked button's Tag. A second click before the first command is sent
        ' overwrites it.
        SmartGen.Common.ComCmd.RemoteControl = sender.Tag
    End Sub

    Private Sub Frm_实时_FormClosed(ByVal sender As Object, ByVal e As FormClosedEventArgs) Handles Me.FormClosed
        Timer1.Enabled = False
    End Sub
End Class
