''' <summary>
''' 控制器模块的基类，以及主程序和各模块共用的通讯状态、界面登记和工具函数。
''' 主程序设置当前控制器（CurrentContr），由定时器调用 Main_Cycle 推进通讯步骤。
''' </summary>
Public Class Common

#Region "由控制器模块重写的成员"
    ''' <summary>生成本控制器的导航树</summary>
    Public Overridable Sub LoadTree(ByRef TV As TreeView)
    End Sub
    ''' <summary>导航树选中节点后打开对应页面</summary>
    Public Overridable Sub TreeViewEvents(ByVal e As TreeViewEventArgs)
    End Sub
    ''' <summary>
    ''' The base versions of SaveFile, LoadFile and ConvertConfigFile do nothing and return False,
    ''' so a controller module that does not override one of them reports failure to its caller.
    ''' </summary>
    Public Overridable Function SaveFile(ByVal FileName As String) As Boolean
        Return False
    End Function
    Public Overridable Function LoadFile(ByVal FileName As String) As Boolean
        Return False
    End Function
    ''' <summary>主定时器每次调用一步通讯</summary>
    Public Overridable Sub Main_Cycle()
    End Sub
    Public Overridable Function ConvertConfigFile(ByVal Filename As String, ByVal tempStr As String) As Boolean
        Return False
    End Function
#End Region

#Region "命令与枚举"
    ''' <summary>界面向通讯循环发出的请求</summary>
    Public Structure Cmd
        Public RConfig As Boolean
        Public WConfig As Boolean
        Public RModeConfig As Boolean
        Public ReadMonitorData As Boolean
        Public RMonitorConfig As Boolean
        Public OnCommunicationSet As Boolean
        Public RLCDDisPlay As Boolean
        Public ReadEventLog As Boolean
        Public ClrEventLog As Boolean
        Public ReadMoreEventLog_Big As Boolean
        Public ReadMoreEventLog_Small As Boolean
        Public ClrMoreEventLog As Boolean
        Public ReadUcode As Boolean
        Public ReadJZData As Boolean
        Public WriteMAC As Boolean
        Public WritePicture As Boolean
        ''' <summary>线圈号+1，0 = 无</summary>
        Public RemoteControl As Byte
        Public RData As Byte
        ''' <summary>校准/时间写入的起始寄存器，0 = 无</summary>
        Public WriteJZData As ULong
        Public times As Integer
        ''' <summary>写入时连 &amp;HFFFF 也写（否则跳过该字）</summary>
        Public Shared JZFFFFEnable As Boolean
    End Structure

    ''' <summary>
    ''' Every name maps to one of only three values, so a test such as Language = _Language.Chinese
    ''' is also true for CH, Zh_Cn or any other alias of 0, and likewise for the aliases of 1 and 2.
    ''' </summary>
    Public Enum _Language
        Chinese = 0
        CH = 0
        Zh_Cn = 0
        lg_zh_cn = 0
        简体中文 = 0
        中文 = 0
        SimpChinese_ = 0
        English = 1
        En = 1
        EN_US = 1
        CT = 2
        TW_Chinese = 2
        Chinese_TW = 2
        zh_TW = 2
        lg_zh_tw = 2
        TraditionalChinese = 2
        Taiwan = 2
        繁体中文 = 2
        繁体 = 2
        TradChinese_ = 2
    End Enum

    ''' <summary>
    ''' The Chinese and English names share values (关机 and Shutdown are both 1); TripNotStop, 4, has
    ''' only the English name.
    ''' </summary>
    Public Enum _AlarmType
        无 = 0
        关机 = 1
        Shutdown = 1
        报警 = 2
        Warning = 2
        跳闸停机 = 3
        Trip = 3
        TripNotStop = 4
        已停机 = 5
    End Enum

    ''' <summary>
    ''' TcpIp and Ethernet are the same value, 2, so code may use either name.
    ''' </summary>
    Public Enum _ComType
        Serial = 0
        USB = 1
        TcpIp = 2
        Ethernet = 2
    End Enum

    Public Delegate Sub De_Set_fr_From()
    Public Delegate Sub De_ChangeTreeview()
#End Region

#Region "共用状态"
    ''' <summary>
    ''' One SerialPort is shared by all modules; its defaults are 9600 baud, no parity and two stop
    ''' bits.
    ''' </summary>
    Public Shared COM As SerialPort = New SerialPort
    Public Shared _BaudRate As Integer = 9600
    Public Shared _Parity As Parity = Parity.None
    Public Shared _StopBits As StopBits = StopBits.Two
    Public Shared ModAddr As Byte = 1
    Public Shared ComCmd As Cmd
    Public Shared WorkNum As Byte
    Public Shared ComData_Err As Boolean = True
    Public Shared Com_Err, Com_Hold, Com_Refresh As Boolean
    Public Shared USB_Com As Boolean
    Public Shared YzCode As Byte
    Public Shared ComStyle As _ComType
    Public Shared TCPClient As ModbusTcpClient
    ''' <summary>
    ''' Shared accumulators for Calc_CRC, so only one CRC can be built at a time: set both to
    ''' &amp;HFF, feed every byte of the frame, then read the result.
    ''' </summary>
    Public Shared CRCL, CRCH As Byte
    Public Shared Tmr_Rxd_Flag As Boolean

    ''' <summary>
    ''' "XXX" is the same text getContrType returns for an unknown code.
    ''' </summary>
    Public Shared ContrConfigName As String = "XXX"
    Public Shared ContrMonitorName As String = "XXX"
    Public Shared ContrMonitorSofVersion, ContrMonitorHardVersion As String
    Public Shared ContrMonitorSofVersionDate, ContrMonitorHardVersionDate As String
    Public Shared ContrMonitorSofVersionNum As UShort

    ''' <summary>0 模块, 1 语言, 2 端口, 3-5 口令, 6 更新</summary>
    Public Shared InitValue(6) As String
    Public Shared Language As _Language
    ''' <summary>(0,0) 技术员1, (0,1) 技术员2, (1,0) 工程师</summary>
    Public Shared OperatePW(1, 1) As String
    ''' <summary>
    ''' Stays 0 until InPW accepts a password; InPW.PowerOf gives 1 for the engineer, 2 for
    ''' technician 1 and 3 for technician 2.
    ''' </summary>
    Public Shared OperatePower As Byte
    ''' <summary>1 线圈合, 0 线圈分, -1 写寄存器</summary>
    Public Shared RemoteContorlFlag As Integer = 1
    ''' <summary>True 时写配置可以继续；取消按钮将其清除</summary>
    Public Shared CancelFlag As Boolean = True
    Public Shared ControllType, ReadValueFlag, ReadContrName As Boolean
    Public Shared AlarmType As _AlarmType

    ''' <summary>
    ''' The page that FromRefresh toggles; it is skipped when Nothing or disposed.
    ''' </summary>
    Public Shared fr As Form
    Public Shared Frm_MDI As Form
    Public Shared TopLable As Label
    Public Shared ProgressBar As ToolStripProgressBar
    Public Shared MainMenu As MenuStrip
    Public Shared MainTool As ToolStrip
    Public Shared Tree As TreeView
    Public Shared ToolStripLabel4 As ToolStripLabel
    Public Shared ToolStripTextBox4 As ToolStripTextBox
    Public Shared warnFrm As Frm_DownLoadPic
    ''' <summary>
    ''' Kept equal to the download window's Visible by Frm_DownLoadPic's VisibleChanged handler.
    ''' </summary>
    Public Shared warnFrmShow As Boolean
    Public Shared FrmSelectCurve As frm_SelectCurve
    ''' <summary>
    ''' Filled with all eight points when frm_SelectCurve is closed with OK.
    ''' </summary>
    Public Shared selectCurve As New CurvePoints

    Public Shared StrWord, OtherWord As String
    Public Shared ZK_Num_HZ As Integer
    Public Shared PicData(,) As Byte

    ''' <summary>
    ''' WithEvents, so ExitButton_Click is attached when ExitButtonShow first creates the button.
    ''' </summary>
    Private Shared WithEvents ExitButton As ToolStripButton
#End Region

#Region "工具函数"
    ''' <summary>
    ''' 追加一行调试信息到公共数据目录下的 Log.txt（文件存在时才写），超过 512KB 时另存后清空。
    ''' 任何错误都被忽略，不影响调用者的通讯。
    ''' </summary>
    Public Shared Sub debugPrint(ByVal msg As String, Optional ByVal exceptionFlag As Boolean = False)
        Try
            Dim dbgFilePath As String = Path.Combine(My.Computer.FileSystem.SpecialDirectories.AllUsersApplicationData, "Log.txt")
            If Not File.Exists(dbgFilePath) Then Return
            ' Rotation happens before the append: once Log.txt passes 524288 bytes it is copied to
            ' its own full path followed by a yyyyMMddHHmmss stamp and ".txt", so the copy sits
            ' beside it and is never rotated itself.
            If FileLen(dbgFilePath) > 1024 * 512 Then
                FileCopy(dbgFilePath, dbgFilePath & Format(Now, "yyyyMMddHHmmss") & ".txt")
                ' The file is recreated empty rather than deleted, because the check above stops
                ' all logging once Log.txt no longer exists.
                File.Create(dbgFilePath).Close()
            End If
            File.AppendAllText(dbgFilePath, msg + vbCrLf)
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' 计算CRC校验：Modbus CRC-16（多项式 &amp;HA001）的一个字节，结果在 CRCH:CRCL，调用前两者置 &amp;HFF
    ''' </summary>
    Public Shared Sub Calc_CRC(ByVal Va As Byte)
        ' Treating CRCH:CRCL as one 16-bit register, each of the eight rounds tests the low bit,
        ' shifts right and, if that bit was 1, XORs &HA001 in two halves; for the frame 01 03 00
        ' 00 00 01 this leaves CRCL = &H84 and CRCH = &H0A.
        CRCL = CRCL Xor Va
        For i As Integer = 0 To 7
            If (CRCL And 1) = 1 Then
                ShiftR(CRCH, CRCL)
                CRCH = CRCH Xor &HA0
                CRCL = CRCL Xor &H1
            Else
                ShiftR(CRCH, CRCL)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Shifts VH:VL right by one as a single 16-bit value: bit 0 of VH moves into bit 7 of VL, bit
    ''' 0 of VL is lost; e.g. VH = &amp;H01, VL = &amp;H02 gives VH = &amp;H00, VL = &amp;H81.
    ''' </summary>
    Public Shared Sub ShiftR(ByRef VH As Byte, ByRef VL As Byte)
        VL = VL \ 2
        If (VH And 1) = 1 Then VL = VL Or &H80
        VH = VH \ 2
    End Sub

    ''' <summary>由型号代码得到型号名，未知代码为 "XXX"</summary>
    Public Shared Function getContrType(ByVal code As UShort) As String
        ' The code does not always spell the model: &H531 gives HAT530P and &H1553 gives HAT553LT.
        Select Case code
            Case &H553 : Return "HAT553"
            Case &H552 : Return "HAT552"
            Case &H1553 : Return "HAT553LT"
            Case &H531 : Return "HAT530P"
            Case &H560 : Return "HAT560N"
            Case Else : Return "XXX"
        End Select
    End Function
#End Region

#Region "界面线程上的操作"
    ''' <summary>在界面线程上执行（后台线程调用时经 Frm_MDI.Invoke）</summary>
    Private Shared Sub OnUI(ByVal action As MethodInvoker)
        ' Invoke is synchronous, so a background caller waits until the UI thread has run the
        ' action; with no Frm_MDI the action runs on the caller's thread.
        If Frm_MDI IsNot Nothing AndAlso Frm_MDI.InvokeRequired Then
            Frm_MDI.Invoke(action)
        Else
            action()
        End If
    End Sub

    ''' <summary>进度条：-1 隐藏，否则显示 0..100</summary>
    Public Shared Sub ProgressBarShow(ByVal value As Integer)
        If ProgressBar Is Nothing Then Return
        ' Only exactly -1 hides the bar; other values are clamped, so 150 shows 100 and -5 shows
        ' 0.
        OnUI(Sub()
                 If value = -1 Then
                     ProgressBar.Visible = False
                 Else
                     ProgressBar.Value = Math.Max(0, Math.Min(100, value))
                     ProgressBar.Visible = True
                 End If
             End Sub)
    End Sub

    ''' <summary>长时间传送时在主工具栏上显示取消按钮，按下后清除 CancelFlag 停止写入</summary>
    Public Shared Sub ExitButtonShow(ByVal show As Boolean)
        If MainTool Is Nothing Then Return
        OnUI(Sub()
                 ' The button is made once and then only shown or hidden, so its text follows the
                 ' language at the first call; traditional Chinese (2) gets "Cancel".
                 If ExitButton Is Nothing Then
                     ExitButton = New ToolStripButton(If(Language = _Language.Chinese, "取消", "Cancel"))
                     MainTool.Items.Add(ExitButton)
                 End If
                 ExitButton.Visible = show
             End Sub)
    End Sub

    Private Shared Sub ExitButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ExitButton.Click
        ' Nothing in this class sets CancelFlag back to True; it stays False until other code
        ' resets it.
        CancelFlag = False
        ExitButton.Visible = False
    End Sub

    Public Shared Sub MsgboxShow(ByVal text As String)
        ' Through OnUI a background caller is blocked until the user closes the box.
        OnUI(Sub() MsgBox(text))
    End Sub

    Public Shared Sub SetTittleName(ByVal name As String)
        If Frm_MDI Is Nothing Then Return
        ' The title is the name, three spaces, "V" and the application's product version.
        OnUI(Sub() Frm_MDI.Text = name & "   V" & Application.ProductVersion)
    End Sub

    ''' <summary>
    ''' 让打开的页面重新读取或写回数值（页面在 Enabled 变化时按 ReadValueFlag 处理）。
    ''' ReadValueFlag 只在这次切换中有效（同 HGM8140Z 读配置）：Mono 打开模态对话框时也切换各窗口的 Enabled，
    ''' 标志留为 True 会把用户改过的值重新读回。
    ''' </summary>
    Public Shared Sub FromRefresh()
        ' Turning Enabled off and on makes the open page see two Enabled changes, on which it
        ' reads or writes its values according to ReadValueFlag.
        If fr IsNot Nothing AndAlso Not fr.IsDisposed Then
            OnUI(Sub()
                     fr.Enabled = False
                     fr.Enabled = True
                 End Sub)
        End If
        ' Cleared after the toggle, which has already finished because OnUI waits; it is cleared
        ' even when no page is open.
        ReadValueFlag = False
    End Sub

    Public Shared Sub UI_Set_fr_From()
        ' A no-argument Sub with the same shape as De_Set_fr_From, forwarding to FromRefresh.
        FromRefresh()
    End Sub
#End Region

End Class

''' <summary>选中曲线的 8 个点</summary>
Public Class CurvePoints
    ''' <summary>
    ''' Indices 0 to 7, eight points; frm_SelectCurve writes every one.
    ''' </summary>
    Public PointXY(7) As PointF
End Class
