''' <summary>
''' 实时监控：定时显示 RealTimeData（WorkMain_530P 每个循环读取），通讯错误时变灰。
''' 索引 5-10/16-21 电压、27/28 正常延时、36 版本取自现有代码；0/1 一路/二路状态、2 开关动作、
''' 11/22 一路/二路频率(0.1Hz) 为本页选定（代码中没有 530P 的监控地址表），其余按索引显示。
''' </summary>
Public Class Frm_Monitor
    ''' <summary>每行：RealTimeData 索引、单位（String）或状态文字表（String()）</summary>
    Private Rows As New List(Of KeyValuePair(Of Integer, Object))

    Private Sub Frm_Monitor_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim cn As Boolean = (InitValue(1) = 0)
        Dim ph() As String = {"UAB", "UBC", "UCA", "UA", "UB", "UC"}
        ColumnHeader1.Text = IIf(cn, "项目", "Item")
        ColumnHeader2.Text = IIf(cn, "数值", "Value")
        ' Rows and ListView items are added together, so row r in Rows describes item r.
        AddRow(0, IIf(cn, "一路状态", "1# Status"), IIf(cn, State1_C, State1_E))
        AddRow(1, IIf(cn, "二路状态", "2# Status"), IIf(cn, State2_C, State2_E))
        AddRow(2, IIf(cn, "开关动作", "ATS Action"), IIf(cn, ATSAction_C, ATSAction_E))
        For i As Integer = 0 To 5
            AddRow(5 + i, IIf(cn, "一路", "1# ") & ph(i), "V")
        Next
        AddRow(11, IIf(cn, "一路频率", "1# Frequency"), "Hz")
        For i As Integer = 0 To 5
            AddRow(16 + i, IIf(cn, "二路", "2# ") & ph(i), "V")
        Next
        AddRow(22, IIf(cn, "二路频率", "2# Frequency"), "Hz")
        AddRow(27, IIf(cn, "一路正常延时", "1# Normal Delay"), "s")
        AddRow(28, IIf(cn, "二路正常延时", "2# Normal Delay"), "s")
        AddRow(36, IIf(cn, "软件版本", "Software Version"), "")
        ' Every RealTimeData index without a named row gets a placeholder. That is 23 of them
        ' beside the 20 named rows, 43 in all.
        For i As Integer = 0 To UBound(RealTimeData)
            If Not Rows.Exists(Function(r) r.Key = i) Then AddRow(i, "[" & i & "]", "")
        Next
        ' The first fill happens before the timer starts, so values appear at once.
        ShowValue()
        Timer1.Enabled = True
    End Sub

    Private Sub AddRow(ByVal Index As Integer, ByVal Name As String, ByVal UnitOrList As Object)
        Rows.Add(New KeyValuePair(Of Integer, Object)(Index, UnitOrList))
        ListView1.Items.Add(Name).SubItems.Add("")
    End Sub

    ''' <summary>
    ''' All rows turn grey when either the last exchange failed or the port is in error. They still
    ''' show the last values.
    ''' </summary>
    Private Sub ShowValue()
        Dim Err As Boolean = ComData_Err Or Com_Err
        For r As Integer = 0 To Rows.Count - 1
            Dim v As UShort = RealTimeData(Rows(r).Key)
            Dim Text As String
            If TypeOf Rows(r).Value Is String() Then
                Dim List() As String = Rows(r).Value
                ' A status value past the end of its list, such as 4 against a four-entry list, is
                ' shown as a number.
                Text = If(v <= UBound(List), List(v), CStr(v))
            ElseIf Rows(r).Value = "Hz" Then
                ' Frequency is stored in tenths. For example, 500 shows as 50.0Hz.
                Text = Format(v / 10, "0.0") & "Hz"
            Else
                Text = v & Rows(r).Value
            End If
            ListView1.Items(r).SubItems(1).Text = Text
            ListView1.Items(r).ForeColor = IIf(Err, Color.Gray, Color.Black)
        Next
    End Sub

    Private Sub Timer1_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ShowValue()
    End Sub

    ''' <summary>本页只显示，不改配置：保存/打开文件切换 Enabled 时只刷新</summary>
    Private Sub Frm_Monitor_EnabledChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.EnabledChanged
        ' This refreshes the display only once Load has built the rows.
        If Rows.Count > 0 Then ShowValue()
    End Sub

    Private Sub Frm_Monitor_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Stopping the timer keeps ShowValue from running after the form has closed.
        Timer1.Enabled = False
    End Sub
End Class
