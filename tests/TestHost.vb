<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' 替身控制器（stubs/controller/start.sh 型号 寄存器文件），测试经它的 USB 报告口或 TCP 连接。
''' 每个测试类用一个派生类作 IClassFixture，给出型号和初值（"地址=值"，以空格分开）。
''' </summary>
Public MustInherit Class StandIn
    Implements IDisposable
    ''' <summary>
    ''' Parsed from start.sh output: the HID device path used as the USB link, the frame log file
    ''' read by Frames, and the TCP port.
    ''' </summary>
    Public ReadOnly Hid, Log As String, Tcp As Integer
    Private ReadOnly Number As String

    Protected Sub New(ByVal model As String, ByVal registers As String)
        Dim regs As String = IO.Path.GetTempFileName()
        ' Spaces become newlines, so "1=5 2=7" is written as the lines "1=5" and "2=7" plus a
        ' trailing newline.
        IO.File.WriteAllText(regs, registers.Replace(" ", vbLf) & vbLf)
        Dim out As String = Run(model & " " & regs)
        Number = Regex.Match(out, "stand-in (\d+)").Groups(1).Value
        Hid = Regex.Match(out, "HID device:\s+(\S+)").Groups(1).Value
        Log = Regex.Match(out, "log:\s+(\S+)").Groups(1).Value
        ' If start.sh prints no TCP line, the match value is empty and CInt throws, so the fixture
        ' fails to construct.
        Tcp = CInt(Regex.Match(out, "TCP:\s+\S+:(\d+)").Groups(1).Value)
    End Sub

    ''' <summary>替身收发过的帧（十六进制）</summary>
    Public Function Frames() As String
        Return IO.File.ReadAllText(Log)
    End Function

    Private Shared Function Run(ByVal args As String) As String
        Dim root As String = AppDomain.CurrentDomain.BaseDirectory
        ' Walks up from the test binaries to the folder holding Controllers.sln, so the script is
        ' found whatever the build output depth.
        Do Until IO.File.Exists(IO.Path.Combine(root, "Controllers.sln"))
            ' BaseDirectory ends with a slash, and GetDirectoryName of a path ending in a slash
            ' returns that same folder, so the slash is trimmed to actually move up.
            root = IO.Path.GetDirectoryName(root.TrimEnd("/"c))
        Loop
        Dim p As Process = Process.Start(New ProcessStartInfo("bash", IO.Path.Combine(root, "stubs/controller/start.sh") & " " & args) With {.UseShellExecute = False, .RedirectStandardOutput = True})
        ' Reading all output before WaitForExit avoids a stall if the script fills the redirected
        ' pipe.
        Dim out As String = p.StandardOutput.ReadToEnd()
        p.WaitForExit()
        Return out
    End Function

    Public Overridable Sub Dispose() Implements IDisposable.Dispose
        Run("stop " & Number)
    End Sub
End Class

''' <summary>
''' 测试中弹出的模态窗口由定时器回答：填口令（InPW）、文件名（文件对话框）和 Fill 的内容，再按确定（Accept）或取消/关闭。
''' 每个测试类持有一个，Dispose 时停下，免得它回答后面测试类的窗口。
''' </summary>
Public Class Dialogs
    Implements IDisposable
    ''' <summary>
    ''' A Windows Forms timer ticks on the UI thread, also inside a modal dialog's message loop,
    ''' which lets it answer ShowDialog calls made by the code under test.
    ''' </summary>
    Private WithEvents Tmr As New Timer With {.Interval = 100, .Enabled = True}
    Public Accept As Boolean
    Public Fill As Action(Of Form)
    Public Password, FileName As String
    ''' <summary>
    ''' Type name of each modal form answered, in order, so tests can assert which dialogs appeared.
    ''' </summary>
    Public ReadOnly Seen As New List(Of String)

    Public Sub New(ByVal accept As Boolean, Optional ByVal fill As Action(Of Form) = Nothing)
        Me.Accept = accept
        Me.Fill = fill
        ' Mono 的文件对话框从桌面目录开始，目录不在时先弹出错误框
        IO.Directory.CreateDirectory(IO.Path.Combine(Environment.GetEnvironmentVariable("HOME"), "Desktop"))
    End Sub

    Private Sub Tmr_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles Tmr.Tick
        ' ToArray snapshots the forms because clicking a button or Close removes them from
        ' OpenForms during the loop.
        For Each f As Form In Application.OpenForms.Cast(Of Form)().Where(Function(x) x.Modal).ToArray()
            Seen.Add(f.GetType().Name)
            If TypeOf f Is InPW Then f.Controls.OfType(Of TextBox)().First().Text = Password
            If FileName IsNot Nothing Then
                ' Only editable combo boxes get the name; DropDownList boxes cannot take free
                ' text.
                For Each cb As ComboBox In f.Controls.OfType(Of ComboBox)().Where(Function(c) c.DropDownStyle <> ComboBoxStyle.DropDownList)
                    cb.Text = FileName
                Next
            End If
            If Fill IsNot Nothing Then Fill(f)
            ' Accept picks the form's accept button, otherwise its cancel button; a form with
            ' neither is closed instead.
            Dim b As IButtonControl = If(Accept, f.AcceptButton, f.CancelButton)
            If b IsNot Nothing Then b.PerformClick() Else f.Close()
        Next
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Tmr.Dispose()
    End Sub
End Class

Public Module TestHost
    ''' <summary>
    ''' 主程序交给库的共用状态（MDI 主窗口、标题、进度条、请求、链路），每个测试类开始时重设，
    ''' 前一个测试类留下的页面和请求不带进来。链路为替身的 USB 报告口。
    ''' </summary>
    Public Sub ResetLink(ByVal mdi As Form, ByVal stub As StandIn)
        ' 前面页面留下的字体在这里回收：libgdiplus 在终结器线程里释放字体、同时界面线程也用字体时偶尔崩溃
        GC.Collect()
        GC.WaitForPendingFinalizers()
        Common.Frm_MDI = mdi
        Common.TopLable = New Label
        Common.ProgressBar = New ToolStripProgressBar
        Common.ToolStripLabel4 = New ToolStripLabel
        Common.ToolStripTextBox4 = New ToolStripTextBox
        ' Cleared so nothing from a previous test class's toolbar or page stays referenced.
        Common.MainTool = Nothing
        Common.fr = Nothing
        Common.ComCmd = New Common.Cmd
        Common.WorkNum = 0
        Common.Com_Err = False
        Common.ModAddr = 1
        Common.OperatePower = 1
        Common.CancelFlag = True
        Common.ReadValueFlag = False
        Common.Language = Common._Language.Chinese
        Common.InitValue(1) = "0"
        Common.USB_Com = True
        Common.ComStyle = Common._ComType.USB
        USB_HID.DevicePath = stub.Hid
    End Sub

    ''' <summary>处理界面消息（页面定时器、主定时器照常走），每轮先做 step，直到 done 或 30 秒</summary>
    Public Function Until(ByVal done As Func(Of Boolean), Optional ByVal [step] As Action = Nothing) As Boolean
        Dim t As Date = Now.AddSeconds(30)
        ' step runs before each message pump so a test can keep acting on the UI while waiting.
        Do Until done() OrElse Now > t
            If [step] IsNot Nothing Then [step]()
            Application.DoEvents()
            Threading.Thread.Sleep(5)
        Loop
        ' Evaluates done once more so the result separates a met condition from the 30-second
        ' timeout.
        Return done()
    End Function

    ''' <summary>处理界面消息 ms 毫秒（页面定时器照常走）</summary>
    Public Sub Pump(ByVal ms As Integer)
        Dim t As Date = Now.AddMilliseconds(ms)
        ' Pumps for ms, capped at 30 seconds by Until; the result is not needed.
        Until(Function() Now > t)
    End Sub

    ''' <summary>当前页面上名为 name 的控件</summary>
    Public Function Find(Of T As Control)(ByVal name As String) As T
        ' Searches the current page, Common.fr, recursively; with no match, index 0 throws, and a
        ' control of another type fails the cast.
        Return CType(Common.fr.Controls.Find(name, True)(0), T)
    End Function
End Module
