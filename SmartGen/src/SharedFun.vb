''' <summary>
''' 各模块共用的位操作、数值转换和三语文本函数
''' </summary>
Public Class SharedFun

    ''' <summary>data 的第 bit 位是否为 1</summary>
    Public Shared Function BitByteN(ByVal data As UInteger, ByVal bit As Integer) As Boolean
        ' Bit 0 is the least significant; e.g. data 5, bit 2 is True. VB masks the shift count of
        ' a 32-bit value to 0-31, so bit 33 tests bit 1.
        Return ((data >> bit) And 1UI) = 1UI
    End Function

    ''' <summary>按当前语言取表中第 index 项，超出范围（含负数）返回 defaultStr</summary>
    Public Shared Function GetLanString(ByVal index As Integer, ByVal Str_C() As String, ByVal Str_TW() As String, ByVal Str_E() As String, Optional ByVal defaultStr As String = "") As String
        Dim table() As String
        ' Chinese matches every alias of 0 and zh_TW every alias of 2; English or any other value
        ' uses Str_E.
        If Common.Language = Common._Language.Chinese Then
            table = Str_C
        ElseIf Common.Language = Common._Language.zh_TW Then
            table = Str_TW
        Else
            table = Str_E
        End If
        ' A table that is Nothing also gives defaultStr.
        If table Is Nothing OrElse index < 0 OrElse index > UBound(table) Then Return defaultStr
        Return table(index)
    End Function

    ''' <summary>清空下拉框后按当前语言加入列表</summary>
    Public Shared Sub AddComboItem(ByRef Combo As ComboBox, ByVal Str_C() As String, ByVal Str_TW() As String, ByVal Str_E() As String)
        Combo.Items.Clear()
        If Common.Language = Common._Language.Chinese Then
            Combo.Items.AddRange(Str_C)
        ElseIf Common.Language = Common._Language.zh_TW Then
            Combo.Items.AddRange(Str_TW)
        Else
            Combo.Items.AddRange(Str_E)
        End If
    End Sub

    ''' <summary>32 位无符号数按有符号解释：&amp;HFFFFFFFF -> -1</summary>
    Public Shared Function Cint32(ByVal Data As UInt32) As Int32
        ' The same four bytes are reread as signed, e.g. &H80000000 gives -2147483648.
        Return BitConverter.ToInt32(BitConverter.GetBytes(Data), 0)
    End Function

    ''' <summary>对变量 a 的第 b 位（低 4 位有效）置 1 或清 0</summary>
    Public Shared Function BitSet(ByVal Checked As Boolean, ByVal a As UInt16, ByVal b As UInt16) As UInt16
        ' Only b 0 to 15 counts, so b = 17 acts as 1; e.g. BitSet(True, &H1, 3) gives &H9,
        ' BitSet(False, &H9, 0) gives &H8.
        Dim mask As UInt16 = CType(1 << (b And &HF), UInt16)
        Return If(Checked, a Or mask, a And (Not mask))
    End Function

    ''' <summary>监控字的显示文本</summary>
    Public Shared Function GetMonitorValue(ByVal data As UShort, ByVal n As Integer) As String
        Return data.ToString()
    End Function

End Class
