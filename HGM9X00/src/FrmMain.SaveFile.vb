' Writes the current controller configuration to a text file of "name=value" lines and returns
' True only if the whole write completes. SaveFile checks that the path ends in ".hgm" and calls
' Fun_Name_init before any names are used. It then writes a version line and a controller-type
' line, followed by one line per IndataConfig index from 0 to 2462, with the name taken from
' GetName. Some index blocks and single indices are written as display strings from
' Define.Config_string instead of numbers. For a fixed list of controller models, a PLC section of
' timers, counters, functions and logic bytes follows.
Imports System.IO
Imports System.IO.File
Imports System.Drawing.Printing
Imports SmartGen
Imports SmartGen.Globa
Imports SmartGen.Frame_Main
Imports SmartGen.Initial_Value
Imports SmartGen.FileOperate
Imports SmartGen.My.Resources
Imports HGM9X00.All_variable
Imports HGM9X00.Mod_PLCReadWrite
Imports HGM9X00.Define

Partial Public Class FrmMain
    Inherits System.Windows.Forms.Form

#Region "Save configer File"
    'Save Setting to HGM9520N.hgm
    Private Function SaveFile(ByVal FileName As String) As Boolean
        ' CfgFile holds the VB file number used by every Print call below; i is reused as the
        ' counter for every loop in this function.
        Dim CfgFile As Integer, i As Integer


        i = 0
        ' Starting at False means each early Exit Function and the Catch path report failure to
        ' the caller.
        SaveFile = False


        '07.09.19
        If Len(FileName) < 5 Then Exit Function
        ' Mid from position Len-3 takes the last four characters, so "a.hgm" (length 5) gives
        ' Mid(s, 2, 4) = ".hgm". LCase makes ".HGM" match too, and the length check above requires
        ' at least one character before the extension.
        If LCase(Mid(FileName, Len(FileName) - 3, 4)) <> ".hgm" Then
            Exit Function
        End If

        Try
            '初始化保存数据
            Call Fun_Name_init()
            ' FreeFile supplies an unused file number, and Output mode creates the file or empties
            ' an existing one, so a failed save can leave only a partial file behind.
            CfgFile = FreeFile()
            FileOpen(CfgFile, FileName, OpenMode.Output)

            ReadWriteFlag = False
            fr.Enabled = False
            fr.Enabled = True
            ' The version line is always written first, ahead of the controller-type line and the
            ' numbered entries.
            Print(CfgFile, "File version=Ver" & My.Application.Info.Version.ToString & vbCrLf)
            '*.hgm文件顺序第1行写版本号
            If InitValue(1) = 0 Then          '控制器型号
                ' InitValue(1) picks the key label: 0 gives the simplified Chinese key, 2 the
                ' traditional Chinese key, and any other value the English "Controller Type". The
                ' value is InitValue(0) in all three cases.
                Print(CfgFile, "控制器型号=" & InitValue(0) & vbCrLf)
            ElseIf InitValue(1) = 2 Then      '控制器型号
                Print(CfgFile, "控制器型號=" & InitValue(0) & vbCrLf)
            Else
                Print(CfgFile, "Controller Type" & "=" & InitValue(0) & vbCrLf)
            End If
            ' Each index normally yields one line, GetName(i)=IndataConfig(i), so the file order
            ' follows the index order.
            For i = 0 To 2462
                ' Each 10-index block is written as a single line holding a display string. On i =
                ' 310 one line is written, then i + 9 = 319 and Next makes i = 320, so indices 311
                ' to 319 get no line. The loop always reaches each block at its first index, so
                ' only that index's name appears.
                If i >= 310 And i < 320 Then
                    Print(CfgFile, GetName(i) & "=" & Define.Config_string.传感器1字符串 & vbCrLf)
                    i = i + 9
                ElseIf i >= 361 And i < 371 Then
                    Print(CfgFile, GetName(i) & "=" & Define.Config_string.传感器2字符串 & vbCrLf)
                    i = i + 9
                ElseIf i >= 404 And i < 414 Then
                    Print(CfgFile, GetName(i) & "=" & Define.Config_string.传感器3字符串 & vbCrLf)
                    i = i + 9
                ElseIf i >= 451 And i < 461 Then
                    Print(CfgFile, GetName(i) & "=" & Define.Config_string.传感器4字符串 & vbCrLf)
                    i = i + 9
                ElseIf i >= 494 And i < 504 Then
                    Print(CfgFile, GetName(i) & "=" & Define.Config_string.传感器5字符串 & vbCrLf)
                    i = i + 9
                ElseIf i >= 509 And i < 519 Then
                    ' The twelve input-port blocks use the same skip, 15 indices apart (509, 524,
                    ' ..., 674), each collapsing 10 indices into one string line.
                    Print(CfgFile, GetName(i) & "=" & Define.Config_string.开关量输入口1显示字符串 & vbCrLf)
                    i = i + 9
                ElseIf i >= 524 And i < 534 Then
                    Print(CfgFile, GetName(i) & "=" & Define.Config_string.开关量输入口2显示字符串 & vbCrLf)
                    i = i + 9
                ElseIf i >= 539 And i < 549 Then
                    Print(CfgFile, GetName(i) & "=" & Define.Config_string.开关量输入口3显示字符串 & vbCrLf)
                    i = i + 9
                ElseIf i >= 554 And i < 564 Then
                    Print(CfgFile, GetName(i) & "=" & Define.Config_string.开关量输入口4显示字符串 & vbCrLf)
                    i = i + 9
                ElseIf i >= 569 And i < 579 Then
                    Print(CfgFile, GetName(i) & "=" & Define.Config_string.开关量输入口5显示字符串 & vbCrLf)
                    i = i + 9
                ElseIf i >= 584 And i < 594 Then
                    Print(CfgFile, GetName(i) & "=" & Define.Config_string.开关量输入口6显示字符串 & vbCrLf)
                    i = i + 9
                ElseIf i >= 599 And i < 609 Then
                    Print(CfgFile, GetName(i) & "=" & Define.Config_string.开关量输入口7显示字符串 & vbCrLf)
                    i = i + 9
                ElseIf i >= 614 And i < 624 Then
                    Print(CfgFile, GetName(i) & "=" & Define.Config_string.开关量输入口8显示字符串 & vbCrLf)
                    i = i + 9
                ElseIf i >= 629 And i < 639 Then
                    Print(CfgFile, GetName(i) & "=" & Define.Config_string.开关量输入口9显示字符串 & vbCrLf)
                    i = i + 9
                ElseIf i >= 644 And i < 654 Then
                    Print(CfgFile, GetName(i) & "=" & Define.Config_string.开关量输入口10显示字符串 & vbCrLf)
                    i = i + 9
                ElseIf i >= 659 And i < 669 Then
                    Print(CfgFile, GetName(i) & "=" & Define.Config_string.开关量输入口11显示字符串 & vbCrLf)
                    i = i + 9
                ElseIf i >= 674 And i < 684 Then
                    Print(CfgFile, GetName(i) & "=" & Define.Config_string.开关量输入口12显示字符串 & vbCrLf)
                    i = i + 9
                ElseIf i = 1624 Then
                    ' These single indices, 43 apart within each module (1624, 1667, ..., 2011 and
                    ' 2062, 2105, ..., 2449), replace only their own value with a display string.
                    ' Nothing is skipped, so the next index still gets its own numeric line.
                    Print(CfgFile, GetName(i) & "=" & Define.Config_string.扩展AIN24模块1可编程传感器15显示字符串 & vbCrLf)
                ElseIf i = 1667 Then
                    Print(CfgFile, GetName(i) & "=" & Define.Config_string.扩展AIN24模块1可编程传感器16显示字符串 & vbCrLf)
                ElseIf i = 1710 Then
                    Print(CfgFile, GetName(i) & "=" & Define.Config_string.扩展AIN24模块1可编程传感器17显示字符串 & vbCrLf)
                ElseIf i = 1753 Then
                    Print(CfgFile, GetName(i) & "=" & Define.Config_string.扩展AIN24模块1可编程传感器18显示字符串 & vbCrLf)
                ElseIf i = 1796 Then
                    Print(CfgFile, GetName(i) & "=" & Define.Config_string.扩展AIN24模块1可编程传感器19显示字符串 & vbCrLf)
                ElseIf i = 1839 Then
                    Print(CfgFile, GetName(i) & "=" & Define.Config_string.扩展AIN24模块1可编程传感器20显示字符串 & vbCrLf)
                ElseIf i = 1882 Then
                    Print(CfgFile, GetName(i) & "=" & Define.Config_string.扩展AIN24模块1可编程传感器21显示字符串 & vbCrLf)
                ElseIf i = 1925 Then
                    Print(CfgFile, GetName(i) & "=" & Define.Config_string.扩展AIN24模块1可编程传感器22显示字符串 & vbCrLf)
                ElseIf i = 1968 Then
                    Print(CfgFile, GetName(i) & "=" & Define.Config_string.扩展AIN24模块1可编程传感器23显示字符串 & vbCrLf)
                ElseIf i = 2011 Then
                    Print(CfgFile, GetName(i) & "=" & Define.Config_string.扩展AIN24模块1可编程传感器24显示字符串 & vbCrLf)
                ElseIf i = 2062 Then
                    Print(CfgFile, GetName(i) & "=" & Define.Config_string.扩展AIN24模块2可编程传感器15显示字符串 & vbCrLf)
                ElseIf i = 2105 Then
                    Print(CfgFile, GetName(i) & "=" & Define.Config_string.扩展AIN24模块2可编程传感器16显示字符串 & vbCrLf)
                ElseIf i = 2148 Then
                    Print(CfgFile, GetName(i) & "=" & Define.Config_string.扩展AIN24模块2可编程传感器17显示字符串 & vbCrLf)
                ElseIf i = 2191 Then
                    Print(CfgFile, GetName(i) & "=" & Define.Config_string.扩展AIN24模块2可编程传感器18显示字符串 & vbCrLf)
                ElseIf i = 2234 Then
                    Print(CfgFile, GetName(i) & "=" & Define.Config_string.扩展AIN24模块2可编程传感器19显示字符串 & vbCrLf)
                ElseIf i = 2277 Then
                    Print(CfgFile, GetName(i) & "=" & Define.Config_string.扩展AIN24模块2可编程传感器20显示字符串 & vbCrLf)
                ElseIf i = 2320 Then
                    Print(CfgFile, GetName(i) & "=" & Define.Config_string.扩展AIN24模块2可编程传感器21显示字符串 & vbCrLf)
                ElseIf i = 2363 Then
                    Print(CfgFile, GetName(i) & "=" & Define.Config_string.扩展AIN24模块2可编程传感器22显示字符串 & vbCrLf)
                ElseIf i = 2406 Then
                    Print(CfgFile, GetName(i) & "=" & Define.Config_string.扩展AIN24模块2可编程传感器23显示字符串 & vbCrLf)
                ElseIf i = 2449 Then
                    Print(CfgFile, GetName(i) & "=" & Define.Config_string.扩展AIN24模块2可编程传感器24显示字符串 & vbCrLf)
                Else
                    ' Every index not caught above is written as its IndataConfig value converted
                    ' with CStr.
                    Print(CfgFile, GetName(i) & "=" & CStr(IndataConfig(i)) & vbCrLf)
                End If

            Next i

            ' The PLC section is added only when InitValue(0) exactly equals one of these six
            ' model strings. Any other name, or a different letter case, produces a file without
            ' it.
            If InitValue(0) = "HGM9310MPU(CAN)" Or InitValue(0) = "HGM9320MPU(CAN)" Or InitValue(0) = "HGM9510" Or InitValue(0) = "HGM9520" Or
            InitValue(0) = "HGM9530" Or InitValue(0) = "HGM9540" Then
                ' This marker line separates the PLC entries from the numbered configuration lines
                ' above.
                Print(CfgFile, "PLC=[PLC]" & vbCrLf)
                For i = 0 To PLC_Timer_Data.Length - 1
                    ' Keys are numbered from 1, so array element 0 is written as "Timer1".
                    Print(CfgFile, "Timer" & i + 1 & "=" & PLC_Timer_Data(i) & vbCrLf)
                Next
                For i = 0 To PLC_Counter_Data.Length - 1
                    Print(CfgFile, "Counter" & i + 1 & "=" & PLC_Counter_Data(i) & vbCrLf)
                Next
                ' One line is written per element of PLC_Function_Data, numbered from 1 like the
                ' timers and counters.
                For i = 0 To PLC_Function_Data.Length - 1

                    ' Twenty indices, every 30 starting at 10 (10, 40, ..., 580), carry display
                    ' strings 1 to 20 instead of the array value. For example, i = 40 writes
                    ' "Function41=" followed by string 2, and no neighbouring index is skipped.
                    Select Case i
                        Case 10
                            Print(CfgFile, "Function" & i + 1 & "=" & Define.Config_string.函数1显示字符串 & vbCrLf)
                        Case 40
                            Print(CfgFile, "Function" & i + 1 & "=" & Define.Config_string.函数2显示字符串 & vbCrLf)

                        Case 70
                            Print(CfgFile, "Function" & i + 1 & "=" & Define.Config_string.函数3显示字符串 & vbCrLf)

                        Case 100
                            Print(CfgFile, "Function" & i + 1 & "=" & Define.Config_string.函数4显示字符串 & vbCrLf)

                        Case 130
                            Print(CfgFile, "Function" & i + 1 & "=" & Define.Config_string.函数5显示字符串 & vbCrLf)

                        Case 160
                            Print(CfgFile, "Function" & i + 1 & "=" & Define.Config_string.函数6显示字符串 & vbCrLf)

                        Case 190
                            Print(CfgFile, "Function" & i + 1 & "=" & Define.Config_string.函数7显示字符串 & vbCrLf)

                        Case 220
                            Print(CfgFile, "Function" & i + 1 & "=" & Define.Config_string.函数8显示字符串 & vbCrLf)

                        Case 250
                            Print(CfgFile, "Function" & i + 1 & "=" & Define.Config_string.函数9显示字符串 & vbCrLf)

                        Case 280
                            Print(CfgFile, "Function" & i + 1 & "=" & Define.Config_string.函数10显示字符串 & vbCrLf)


                        Case 310
                            Print(CfgFile, "Function" & i + 1 & "=" & Define.Config_string.函数11显示字符串 & vbCrLf)

                        Case 340
                            Print(CfgFile, "Function" & i + 1 & "=" & Define.Config_string.函数12显示字符串 & vbCrLf)

                        Case 370
                            Print(CfgFile, "Function" & i + 1 & "=" & Define.Config_string.函数13显示字符串 & vbCrLf)

                        Case 400
                            Print(CfgFile, "Function" & i + 1 & "=" & Define.Config_string.函数14显示字符串 & vbCrLf)

                        Case 430
                            Print(CfgFile, "Function" & i + 1 & "=" & Define.Config_string.函数15显示字符串 & vbCrLf)

                        Case 460
                            Print(CfgFile, "Function" & i + 1 & "=" & Define.Config_string.函数16显示字符串 & vbCrLf)


                        Case 490
                            Print(CfgFile, "Function" & i + 1 & "=" & Define.Config_string.函数17显示字符串 & vbCrLf)

                        Case 520
                            Print(CfgFile, "Function" & i + 1 & "=" & Define.Config_string.函数18显示字符串 & vbCrLf)

                        Case 550
                            Print(CfgFile, "Function" & i + 1 & "=" & Define.Config_string.函数19显示字符串 & vbCrLf)

                        Case 580
                            Print(CfgFile, "Function" & i + 1 & "=" & Define.Config_string.函数20显示字符串 & vbCrLf)

                        Case Else
                            Print(CfgFile, "Function" & i + 1 & "=" & PLC_Function_Data(i) & vbCrLf)

                    End Select
                Next
                ' The count line is written even when PLC_Count is 0, in which case no PLCData
                ' lines follow it.
                Print(CfgFile, "PLC数量" & "=" & PLC_Count & vbCrLf)

                If PLC_Count > 0 Then

                    ' CShort throws an OverflowException if PLC_Count does not fit in a 16-bit
                    ' integer; the Catch below then turns that into a False result.
                    Dim Logic_Data() As Byte = TwoToOneArray(PLC_Logic_Data, CShort(PLC_Count))
                    For i = 0 To Logic_Data.Length - 1
                        ' The flattened logic bytes are written one per line as decimal numbers,
                        ' keyed "PLCData1", "PLCData2" and so on.
                        Print(CfgFile, "PLCData" & i + 1 & "=" & CStr(Logic_Data(i)) & vbCrLf)
                    Next
                End If


            End If

            ' The file is closed before SaveFile is set to True, so True is returned only after
            ' every line has been written and the file closed.
            FileClose(CfgFile)
            SaveFile = True
        Catch ex As Exception
            ' Any exception from the steps above lands here. The file number is closed and False
            ' is returned, and any lines already written stay in the file.
            FileClose(CfgFile)
            SaveFile = False
        End Try

    End Function
#End Region

End Class
