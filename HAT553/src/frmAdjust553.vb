''' <summary>
''' 数据校准：显示 9000 起 14 个校准字的读取值（状态 5），写入值不为空的行由状态 6 逐字写入
''' （空行写 &amp;HFFFF，状态 6 跳过）。
''' </summary>
Public Class frmAdjust553

    ''' <summary>
    ''' Load fills one grid row per Item_C entry and sets ComCmd.ReadJZData. Timer1 copies JZCSData
    ''' into the Read column only when JZCSFlag is set, and clears the flag so each batch is copied
    ''' once. Button1 packs the New Value column into JZDataBuf and sets WriteJZData to start the
    ''' write. Closing the form clears ReadJZData.
    ''' </summary>
    Private ReadOnly Item_C() As String = {"UAB1系数", "UBC1系数", "UCA1系数", "UAB2系数", "UBC2系数", "UCA2系数", "UA1系数", "UB1系数", "UC1系数", "UA2系数", "UB2系数", "UC2系数", "电池电压系数", "保留"}
    Private ReadOnly Item_TW() As String = {"UAB1係數", "UBC1係數", "UCA1係數", "UAB2係數", "UBC2係數", "UCA2係數", "UA1係數", "UB1係數", "UC1係數", "UA2係數", "UB2係數", "UC2係數", "電池電壓係數", "保留"}
    Private ReadOnly Item_E() As String = {"UAB1 Ratio", "UBC1 Ratio", "UCA1 Ratio", "UAB2 Ratio", "UBC2 Ratio", "UCA2 Ratio", "UA1 Ratio", "UB1 Ratio", "UC1 Ratio", "UA2 Ratio", "UB2 Ratio", "UC2 Ratio", "Battery Ratio", "Reserved"}
    Private ReadOnly Head_C() As String = {"项目", "读取值", "写入值", "写入"}
    Private ReadOnly Head_TW() As String = {"項目", "讀取值", "寫入值", "寫入"}
    Private ReadOnly Head_E() As String = {"Item", "Read", "New Value", "Write"}

    Private Sub frmAdjust553_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Column1.HeaderText = GetDisplayStr(Head_C, Head_TW, Head_E, 0)
        Column2.HeaderText = GetDisplayStr(Head_C, Head_TW, Head_E, 1)
        Column3.HeaderText = GetDisplayStr(Head_C, Head_TW, Head_E, 2)
        Button1.Text = GetDisplayStr(Head_C, Head_TW, Head_E, 3)
        For i As Integer = 0 To Item_C.Length - 1
            DataGridView1.Rows.Add(GetDisplayStr(Item_C, Item_TW, Item_E, i), "---", "")
        Next
        ' Clearing the flag before the read request means the timer copies nothing until new data
        ' has been flagged.
        JZCSFlag = False
        ComCmd.ReadJZData = True
        Timer1.Enabled = True
    End Sub

    Private Sub frmAdjust553_FormClosed(ByVal sender As Object, ByVal e As FormClosedEventArgs) Handles Me.FormClosed
        ComCmd.ReadJZData = False
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        If Not JZCSFlag Then Return
        JZCSFlag = False
        For i As Integer = 0 To Item_C.Length - 1
            DataGridView1.Rows(i).Cells(1).Value = JZCSData(i)
        Next
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' 上一次写入还没完成
        If ComCmd.WriteJZData <> 0 Then Exit Sub
        ' Commits a cell still being edited; otherwise its typed text is not yet in
        ' Cells(2).Value.
        DataGridView1.EndEdit()
        ReDim JZDataBuf(Item_C.Length - 1)
        For i As Integer = 0 To Item_C.Length - 1
            Dim v As String = Trim(CStr(DataGridView1.Rows(i).Cells(2).Value))
            ' Val reads the leading number, so "12abc" gives 12 and "abc" gives 0. The mask keeps
            ' the low 16 bits, so 70000 becomes 4464 and -1 becomes &HFFFF, the same as an empty
            ' row.
            JZDataBuf(i) = If(v = "", &HFFFF, CLng(Val(v)) And &HFFFF)
        Next
        Cmd.JZFFFFEnable = False
        ComCmd.WriteJZData = Addr_Adjust_9000
    End Sub
End Class
