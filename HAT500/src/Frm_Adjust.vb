''' <summary>
''' 旧型号的日期/时间（HAT560）与数据校准页。打开时置 ComCmd.ReadJZData，HAT560_Main 第 9 步每个循环读 ZJDataTime / JZSJData；
''' 写入时填 JZDataBuf 并置 WriteJZData（高位模块地址、低 16 位起始寄存器，与第 9 步读的位置相同），第 10 步逐字写入，
''' &amp;HFFFF 的字跳过（没填新值的校准项）。时钟为 ZJDataTime 0-2，与事件记录相同的 BCD 排列（年月、日时、分秒；选定）。
''' </summary>
Public Class Frm_Adjust
    ''' <summary>
    ''' True shows the clock label and hides the grid; False shows the calibration grid. It is fixed
    ''' at construction, so one instance never switches modes.
    ''' </summary>
    Private ReadOnly Clock As Boolean

    Public Sub New(ByVal Clock As Boolean)
        InitializeComponent()
        Me.Clock = Clock
    End Sub

    Private Sub Frm_Adjust_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' The language here comes from InitValue(1), where 0 means Chinese, not from the Language
        ' setting that the dialogs use.
        Dim cn As Boolean = (SmartGen.Common.InitValue(1) = 0)
        DataGridView1.Visible = Not Clock
        If Clock Then
            Button1.Text = IIf(cn, "写入电脑时间", "Set PC Time")
        Else
            Button1.Text = IIf(cn, "写入", "Write")
            DataGridView1.Columns(0).HeaderText = IIf(cn, "项目", "Item")
            DataGridView1.Columns(1).HeaderText = IIf(cn, "当前值", "Value")
            DataGridView1.Columns(2).HeaderText = IIf(cn, "新值", "New Value")
            DataGridView1.Columns(0).ReadOnly = True
            DataGridView1.Columns(1).ReadOnly = True
            ' Builds one row per JZSJData word, once. ShowValue later rewrites only column 1 by
            ' row index, so JZSJData must keep this length while the page is open.
            For i As Integer = 0 To UBound(JZSJData)
                DataGridView1.Rows.Add(IIf(cn, "校准值 ", "Adjust ") & (i + 1), JZSJData(i), "")
            Next
        End If
        ' Set before the timer starts and cleared again in FormClosed, so calibration data is
        ' requested only while this page exists.
        SmartGen.Common.ComCmd.ReadJZData = True
        ShowValue()
        Timer1.Enabled = True
    End Sub

    Private Sub ShowValue()
        If Clock Then
            ' Each word holds two BCD bytes printed with Hex, and the year gets a "20" prefix. For
            ' example, ZJDataTime(0) = &H2506 prints as 2025/06.
            Label1.Text = "20" & Hex(ZJDataTime(0) >> 8).PadLeft(2, "0") & "/" & Hex(ZJDataTime(0) And &HFF).PadLeft(2, "0") & "/" & Hex(ZJDataTime(1) >> 8).PadLeft(2, "0") & " " & Hex(ZJDataTime(1) And &HFF).PadLeft(2, "0") & ":" & Hex(ZJDataTime(2) >> 8).PadLeft(2, "0") & ":" & Hex(ZJDataTime(2) And &HFF).PadLeft(2, "0")
        Else
            For i As Integer = 0 To UBound(JZSJData)
                DataGridView1.Rows(i).Cells(1).Value = JZSJData(i)
            Next
        End If
    End Sub

    Private Sub Timer1_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ShowValue()
    End Sub

    ''' <summary>
    ''' Packs a value from 0 to 99 into one BCD byte. For example, 59 becomes (5 &lt;&lt; 4) Or 9 =
    ''' &amp;H59. The callers pass only date parts and the year Mod 100.
    ''' </summary>
    Private Shared Function Bcd(ByVal v As Integer) As Integer
        Return (v \ 10) << 4 Or v Mod 10
    End Function

    Private Sub Button1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim Start As UShort
        If Clock Then
            Dim t As Date = Now
            ' Packs the PC clock in the layout ShowValue decodes. For example, at 14:05:09 the
            ' third word is Bcd(5) << 8 Or Bcd(9) = &H0509.
            JZDataBuf = New UShort() {Bcd(t.Year Mod 100) << 8 Or Bcd(t.Month), Bcd(t.Day) << 8 Or Bcd(t.Hour), Bcd(t.Minute) << 8 Or Bcd(t.Second)}
            Start = HAT560_Adjust_Addr
        Else
            ' Commits a cell that is still being edited, so its text is included in the loop
            ' below.
            DataGridView1.EndEdit()
            ReDim JZDataBuf(UBound(JZSJData))
            For i As Integer = 0 To UBound(JZSJData)
                Dim v As String = DataGridView1.Rows(i).Cells(2).Value & ""
                ' A blank cell becomes &HFFFF, which the write step skips. Other text goes through
                ' Val, so text that is not a number gives 0, and 70000 keeps only its low 16 bits
                ' (4464).
                JZDataBuf(i) = If(v.Trim = "", &HFFFF, CLng(Val(v)) And &HFFFF)
            Next
            Start = IIf(SmartGen.Common.ContrMonitorName = "HAT560N", CompanyJZAddr + 20, 2000)
        End If
        ' The module address goes above bit 16 and the start register fills the low 16 bits. For
        ' example, address 1 and start 2000 give &H107D0.
        SmartGen.Common.ComCmd.WriteJZData = (CULng(SmartGen.Common.ModAddr) << 16) Or Start
    End Sub

    Private Sub Frm_Adjust_FormClosed(ByVal sender As Object, ByVal e As FormClosedEventArgs) Handles Me.FormClosed
        Timer1.Enabled = False
        ' Clears the read request so calibration data is no longer polled after the page is gone.
        SmartGen.Common.ComCmd.ReadJZData = False
    End Sub
End Class
