''' <summary>
''' HAT530P 通讯主循环：每调用一次执行一步。主程序读配置时置 WorkNum = 2（下一步为 3 读取），
''' 写配置时置 WorkNum = 3（下一步为 4 写入）。
''' </summary>
Public Module WorkMain_530P

    ''' <summary>
    ''' Each call adds one to WorkNum and runs that step. Steps 3 to 6 return at once when their
    ''' request flag is not set, so an idle pass runs steps 1 and 2 and five calls that do nothing
    ''' before Case Else starts the cycle again.
    ''' </summary>
    Public Sub Main_BigCycle()
        Try
            WorkNum += 1
            ' 有待写的校准数据时优先写入
            If ComCmd.WriteJZData > 0 Then
                ' A pending calibration write overrides the counter, so step 6 runs on this call.
                ' Once step 6 clears WriteJZData, the next call reaches 7 and restarts the cycle
                ' at 1.
                WorkNum = 6
            End If

            Select Case WorkNum
                ' Any failure sets WorkNum to 0, so step 1 runs next and drops every pending
                ' request.
                Case 1
                    ComCmd.RConfig = False
                    ComCmd.WConfig = False
                    ComCmd.WriteJZData = 0
                    ProgressBarShow(-1)
                    ExitButtonShow(False)

                Case 2
                    '读实时数据
                    If Not ReadWriteData(ModAddr, 3, Addr_RealTime, RealTimeData.Length) Then
                        ' The next call becomes step 1, and RealTimeData keeps its previous
                        ' values.
                        WorkNum = 0
                        Return
                    End If
                    InData.CopyTo(RealTimeData, 0)

                Case 3
                    ' Returning leaves WorkNum at 3, so the next call moves on to step 4. The read
                    ' runs only if RConfig is set when this step comes round.
                    If Not ComCmd.RConfig Then
                        Return
                    End If
                    ' The flag is cleared before reading, so a failed read is not retried
                    ' automatically.
                    ComCmd.RConfig = False
                    ProgressBarShow(10)
                    ' AndAlso stops at the first group that fails, so the later groups are not
                    ' read.
                    If BigConfig_Timers.ReadConfig() AndAlso BigConfig_System.ReadConfig() AndAlso BigConfig_Module.ReadConfig() Then
                        ProgressBarShow(100)
                        Threading.Thread.Sleep(300)
                        ReadValueFlag = True
                        FromRefresh()
                        ProgressBarShow(-1)
                        MsgboxShow(Info(info_Text.读取配置完成))
                    Else
                        ProgressBarShow(-1)
                        MsgboxShow(Info(info_Text.读取配置数据错误))
                        WorkNum = 0
                    End If

                Case 4
                    If Not ComCmd.WConfig Then
                        Return
                    End If
                    ' The check below reads OperatePower again after the dialog closes, so any
                    ' value set there decides whether the write goes ahead.
                    If OperatePower = 0 Or OperatePower = 3 Then
                        InPWAlert.ShowDialog()
                    End If
                    If OperatePower = 1 Or OperatePower = 2 Or OperatePower = 4 Or OperatePower = 5 Then
                        CancelFlag = True
                        ExitButtonShow(True)
                        ' 先读控制器中的值，只写改动过的字
                        If BigConfig_Timers.ReadModValue() AndAlso BigConfig_System.ReadModValue() AndAlso BigConfig_Module.ReadModValue() _
                            AndAlso BigConfig_Timers.WriteConfig(10, 30) AndAlso BigConfig_System.WriteConfig(40, 40) AndAlso BigConfig_Module.WriteConfig(80, 20) Then
                            MsgboxShow(Info(info_Text.模块配置写入完成))
                        Else
                            MsgboxShow(Info(info_Text.写入数据失败))
                            WorkNum = 0
                        End If
                        ExitButtonShow(False)
                    Else
                        MsgboxShow(Info(info_Text.密码错误或无权操作))
                    End If
                    ProgressBarShow(-1)
                    ' WConfig is cleared on success, failure or refusal alike, so each request is
                    ' tried once.
                    ComCmd.WConfig = False

                Case 5
                    '校准页面打开时读校准系数
                    If Not ComCmd.ReadJZData Then
                        Return
                    End If
                    If Not ReadWriteData(ModAddr, 3, Addr_Adjust, JZSJData.Length) Then
                        WorkNum = 0
                        Return
                    End If
                    InData.CopyTo(JZSJData, 0)

                Case 6
                    ' WriteJZData 是第一个寄存器，JZDataBuf(i) 写到 WriteJZData + i；&HFFFF 跳过（除非 JZFFFFEnable）
                    If ComCmd.WriteJZData = 0 Then
                        Return
                    End If
                    ' Powers 2 and 3 are handled the other way round from the configuration write
                    ' in step 4.
                    If OperatePower = 0 Or OperatePower = 2 Then
                        InPWAlert.ShowDialog()
                    End If
                    If OperatePower = 1 Or OperatePower = 3 Or OperatePower = 4 Or OperatePower = 5 Then
                        For i As Integer = 0 To UBound(JZDataBuf)
                            ' The calibration screen's Default and Set All buttons fill the other
                            ' supply's slots with 65535, so only one supply's registers are
                            ' written.
                            If JZDataBuf(i) = &HFFFF And Not Cmd.JZFFFFEnable Then
                                Continue For
                            End If
                            ' Each register is written in its own call. If one fails, the loop
                            ' stops: registers already written keep their new values and the later
                            ' ones are not written.
                            If Not ReadWriteData(ModAddr, 6, ComCmd.WriteJZData + i, JZDataBuf(i)) Then
                                WorkNum = 0
                                Exit For
                            End If
                        Next
                        Cmd.JZFFFFEnable = False
                    Else
                        MsgboxShow(Info(info_Text.密码错误或无权操作))
                    End If
                    ' Clearing the flag in every outcome ends the forced jump to step 6 and lets
                    ' the calibration screen accept a new click.
                    ComCmd.WriteJZData = 0

                Case Else
                    WorkNum = 1
            End Select
        Catch ex As Exception
            ' Exceptions are only logged, and WorkNum keeps its value, so the next call goes on to
            ' the following step.
            debugPrint(ex.ToString)
        End Try
    End Sub

End Module
