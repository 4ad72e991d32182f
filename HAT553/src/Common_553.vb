''' <summary>
''' HAT553 / HAT552 的通讯和界面辅助函数。与 HAT530P 相同的通讯和提示文本转给 Common_530P。
''' </summary>
Module Common_553

    ''' <summary>ReadModuleRCC 的结果</summary>
    Public Enum ReadRCCResult
        ''' <summary>允许遥调和遥控</summary>
        允许 = 0
        ''' <summary>通讯失败</summary>
        WrongFun
        ''' <summary>遥调、遥控都不允许</summary>
        Answer0
        ''' <summary>不允许遥调（远程配置）</summary>
        DiValue0
        ''' <summary>不允许遥控</summary>
        WrongAddr
    End Enum

    ''' <summary>
    ''' Modbus 读写（功能码 3/5/6），应答放在 Define_553.InData
    ''' </summary>
    Public Function ReadWriteData(ByVal Addr As Byte, ByVal FunNum As Byte, ByVal StartAddr As UShort, ByVal DataLeng As UShort, Optional ByVal ByteNum As UShort = 0, Optional ByVal BarStart As Integer = -1, Optional ByVal BarEnd As Integer = 100) As Boolean
        ' Delegates to the HAT530P routine, then points InData here at that routine's reply, so
        ' callers of this module and ReadModuleRCC read the words just received. The assignment
        ' runs whether or not the call succeeded.
        ReadWriteData = HAT530P.Common_530P.ReadWriteData(Addr, FunNum, StartAddr, DataLeng, ByteNum, BarStart, BarEnd)
        InData = HAT530P.Define_530P.InData
    End Function

    Public Function Info(ByVal t As ParaSet_553.info_Text) As String
        Return HAT530P.Common_530P.Info(t)
    End Function

    ''' <summary>
    ''' 读通信功能设置（3400 块第 6 字：0 遥调遥控使能, 1 遥控不使能, 2 遥调不使能, 3 遥调遥控不使能），
    ''' 判断下位机是否允许远程配置和远程控制
    ''' </summary>
    Public Function ReadModuleRCC() As ReadRCCResult
        ' Function code 3 reads one word. If the read fails, InData is not examined and the result
        ' is WrongFun.
        If Not ReadWriteData(ModAddr, 3, Addr_Config_3400 + 6, 1) Then Return ReadRCCResult.WrongFun
        ' Only 1, 2 and 3 restrict anything; 0 and any other value, such as 4, fall through to 允许.
        ' For example, a reply of 2 gives DiValue0.
        Select Case InData(0)
            Case 1 : Return ReadRCCResult.WrongAddr
            Case 2 : Return ReadRCCResult.DiValue0
            Case 3 : Return ReadRCCResult.Answer0
            Case Else : Return ReadRCCResult.允许
        End Select
    End Function

    ''' <summary>
    ''' 图片写入。HAT553 没有可写入的图片（代码中没有它的图片和目标地址），所以总是返回失败。
    ''' </summary>
    Public Function WritePicture() As Boolean
        debugPrint("HAT553: no picture upload")
        Return False
    End Function

    ''' <summary>按当前语言取表中第 idx 项，超出范围为 ""</summary>
    Public Function GetDisplayStr(ByVal Str_C() As String, ByVal Str_TW() As String, ByVal Str_E() As String, ByVal idx As Integer) As String
        ' SharedFun.GetLanString takes the index first, the reverse of this wrapper's parameter
        ' order.
        Return SharedFun.GetLanString(idx, Str_C, Str_TW, Str_E)
    End Function

    ''' <summary>Data 的第 Bit 位（0..15）</summary>
    Public Function BitState(ByVal Data As UShort, ByVal Bit As UShort) As Boolean
        ' Bit is taken modulo 16, so Bit = 17 tests bit 1. Example: Data = 5 (binary 101) and Bit
        ' = 2 give 5 >> 2 = 1, and 1 And 1 = 1, so the result is True.
        Return ((Data >> (Bit Mod 16)) And 1) = 1
    End Function

    ''' <summary>状态字 N 的第 Bit 位亮灯；不亮时 IsShow 显示灰灯，否则隐藏</summary>
    Public Sub SetLed(ByVal N As UShort, ByVal Bit As UShort, ByRef Pic As PictureBox, Optional ByVal IsShow As Boolean = False)
        ' N indexes the eight status words, so only 0..7 are valid. The gray branch leaves Visible
        ' unchanged, so the gray image shows only if the picture is already visible.
        If BitState(RealTimeByteData(N), Bit) Then
            Pic.Visible = True
            Pic.Image = My.Resources.LED亮
        ElseIf IsShow Then
            Pic.Image = My.Resources.Gray_ULight
        Else
            Pic.Visible = False
        End If
    End Sub

    ''' <summary>可编程输出口：功能为 0（未使用）时灰灯，否则同 SetLed</summary>
    Public Sub SetLedOutPut(ByVal Func As UShort, ByVal ActiveType As UShort, ByVal N As UShort, ByVal Bit As UShort, ByRef Pic As PictureBox, Optional ByVal IsShow As Boolean = False)
        ' An unused output gets the gray image whatever its status bit, and IsShow and Visible are
        ' left untouched.
        If Func = 0 Then
            Pic.Image = My.Resources.Gray_ULight
        Else
            SetLed(N, Bit, Pic, IsShow)
        End If
    End Sub

    ''' <summary>开关量输入</summary>
    Public Sub SetInput(ByVal N As UShort, ByVal Bit As UShort, ByRef Pic As PictureBox)
        If BitState(RealTimeByteData(N), Bit) Then
            Pic.Image = My.Resources.开关_合
        Else
            Pic.Image = My.Resources.开关_断
        End If
    End Sub

    ''' <summary>分钟数显示，如 75 → "1h 15min"</summary>
    Public Function DisplayTime_min(ByVal m As UInteger) As String
        If m < 60 Then Return m & "min"
        ' A whole number of hours drops the minutes part, so 120 gives "2h". For 75, 75 \ 60 = 1
        ' and 75 Mod 60 = 15, giving "1h 15min".
        Return (m \ 60) & "h" & If(m Mod 60 = 0, "", " " & (m Mod 60) & "min")
    End Function

    ''' <summary>秒数显示，如 75 → "1min 15s"</summary>
    Public Function DisplayTime_sec(ByVal s As UInteger) As String
        If s < 60 Then Return s & "s"
        ' The whole minutes go through DisplayTime_min, so hours appear too. For 3725, 3725 \ 60 =
        ' 62 minutes gives "1h 2min", and 3725 Mod 60 = 5 adds " 5s", giving "1h 2min 5s".
        Return DisplayTime_min(s \ 60) & If(s Mod 60 = 0, "", " " & (s Mod 60) & "s")
    End Function

    ''' <summary>读配置后的字符串转换：HAT553 的配置中没有字符串块，无需转换</summary>
    Public Sub Config_string_Conversion_B()
    End Sub
End Module
