''' <summary>
''' Gives a base address for each data block and, for each block, an enum whose values index
''' positions within that block and whose 总数 member gives the block's length. The config enums line
''' up with the Addr_Config_xxxx fields and with the default arrays in Initvalue_553V. Monitor's
''' count matches RealTimeData, ModuleInfo's matches ModuleData, and Adjust's matches the 14-element
''' JZ arrays in Define_553V. JianKong numbers eight words, and each of JianKong0 to JianKong7 names
''' sixteen positions within one of them. Reserved entries keep the numbering contiguous, so later
''' members keep their values.
''' </summary>
Module Mod_Enum_553V
    ''' <summary>
    ''' These are Public fields, not constants, so any code can change them at run time; the bases
    ''' leave room for each block, since Config_2000 needs 31 entries and the next base is 200
    ''' higher.
    ''' </summary>
    Public Addr_JianKong As UShort = 0
    Public Addr_Monitor As UShort = 1000
    Public Addr_Config_2000 As UShort = 2000
    Public Addr_Config_2200 As UShort = 2200
    Public Addr_Config_2400 As UShort = 2400
    Public Addr_Config_2600 As UShort = 2600
    Public Addr_Config_3000 As UShort = 3000
    Public Addr_Config_3200 As UShort = 3200
    Public Addr_Config_3400 As UShort = 3400
    Public Addr_Adjust_9000 As UShort = 9000
    Public Addr_ModuleInfo As UShort = 9900
    Public Addr_Fun_05 As UShort = 15000

    '参数分解----------------------------------------------
    Enum JianKong0
        公共报警 = 0
        公共警告报警 = 1
        公共故障报警 = 2
        保留3 = 3
        保留4 = 4
        保留5 = 5
        音响报警 = 6
        转换输出 = 7
        自动模式 = 8
        保留9 = 9
        ''' <summary>
        ''' Members are consecutive positions from 0 to 15, not powers of two, so a mask for A电源优先
        ''' would be 1 shifted left by 10, which is 1024.
        ''' </summary>
        A电源优先 = 10
        B电源优先 = 11
        保留12 = 12
        保留13 = 13
        保留14 = 14
        发电机组开机输出 = 15
        总数 = 16
    End Enum

    ''' <summary>
    ''' JianKong1 and JianKong2 share one layout, source A in the first and source B in the second,
    ''' so the same meaning sits at the same position in both.
    ''' </summary>
    Enum JianKong1
        A电源电压正常 = 0
        A电源电压异常 = 1
        A电源电压瞬时异常 = 2
        保留3 = 3
        保留4 = 4
        保留5 = 5
        保留6 = 6
        A电源发电机组开机输出 = 7
        A电源电压无 = 8
        A电源电压过高 = 9
        A电源电压过低 = 10
        A电源频率过高 = 11
        A电源频率过低 = 12
        A电源缺相 = 13
        A电源逆相序 = 14
        保留15 = 15
        总数 = 16
    End Enum

    Enum JianKong2
        B电源电压正常 = 0
        B电源电压异常 = 1
        B电源电压瞬时异常 = 2
        保留3 = 3
        保留4 = 4
        保留5 = 5
        保留6 = 6
        B电源发电机组开机输出 = 7
        B电源电压无 = 8
        B电源电压过高 = 9
        B电源电压过低 = 10
        B电源频率过高 = 11
        B电源频率过低 = 12
        B电源缺相 = 13
        B电源逆相序 = 14
        保留15 = 15
        总数 = 16
    End Enum

    ''' <summary>
    ''' Positions 5 to 9 are reserved, which keeps 强制分断故障报警 at 10.
    ''' </summary>
    Enum JianKong3
        开关转换失败 = 0
        A电源合闸失败 = 1
        A电源分闸失败 = 2
        B电源合闸失败 = 3
        B电源分闸失败 = 4
        保留5 = 5
        保留6 = 6
        保留7 = 7
        保留8 = 8
        保留9 = 9
        强制分断故障报警 = 10
        A发电机组故障 = 11
        B发电机组故障 = 12
        开关脱扣报警 = 13
        AB同时合闸故障 = 14
        保留15 = 15
        总数 = 16
    End Enum

    Enum JianKong4
        保留0 = 0
        保留1 = 1
        强制分断警告 = 2
        保留3 = 3
        保留4 = 4
        保留5 = 5
        保留6 = 6
        保留7 = 7
        保留8 = 8
        保留9 = 9
        保留10 = 10
        保留11 = 11
        保留12 = 12
        保留13 = 13
        保留14 = 14
        保留15 = 15
        总数 = 16
    End Enum

    ''' <summary>
    ''' Only position 0 and positions 13 and 14 are named here; the rest hold the count at 16.
    ''' </summary>
    Enum JianKong5
        可编程输入口1状态 = 0
        保留1 = 1
        保留2 = 2
        保留3 = 3
        保留4 = 4
        保留5 = 5
        保留6 = 6
        保留7 = 7
        保留8 = 8
        保留9 = 9
        保留10 = 10
        保留11 = 11
        保留12 = 12
        A电源开关合闸状态 = 13
        B电源开关合闸状态 = 14
        保留15 = 15
        总数 = 16
    End Enum

    Enum JianKong6
        可编程输出口1状态 = 0
        保留1 = 1
        保留2 = 2
        保留3 = 3
        加热继电器输出状态 = 4
        LN输出继电器 = 5
        保留6 = 6
        保留7 = 7
        保留8 = 8
        保留9 = 9
        保留10 = 10
        保留11 = 11
        A电源合闸控制输出 = 12
        A电源分闸控制输出_HAT552保留 = 13
        B电源合闸控制输出 = 14
        B电源分闸控制输出_HAT552保留 = 15
        总数 = 16
    End Enum

    ''' <summary>
    ''' Unlike the other JianKong enums, the reserved entries here are named 保留0 and 保留1 but sit at
    ''' 12 and 13, so their names do not match their values.
    ''' </summary>
    Enum JianKong7
        手动试机A = 0
        手动试机B = 1
        远端开机输入 = 2
        A电源主用输入 = 3
        B电源主用输入 = 4
        强制分断输入 = 5
        远端开机带载 = 6
        远端开机不带载 = 7
        市电异常开机 = 8
        定时开机 = 9
        循环模式开机 = 10
        均衡运行模式开机 = 11
        保留0 = 12
        保留1 = 13
        定时不开机 = 14
        自投自复 = 15
        总数 = 16
    End Enum

    ''' <summary>
    ''' Source A quantities take positions 0 to 9 and source B quantities take 10 to 19 in the same
    ''' order, so each B item is its A counterpart plus 10; for example, UAB2 = 10 is UAB1 + 10.
    ''' </summary>
    Enum Monitor
        UAB1 = 0
        UBC1 = 1
        UCA1 = 2
        UA1 = 3
        UB1 = 4
        UC1 = 5
        UA1相位 = 6
        UB1相位 = 7
        UC1相位 = 8
        频率1 = 9
        UAB2 = 10
        UBC2 = 11
        UCA2 = 12
        UA2 = 13
        UB2 = 14
        UC2 = 15
        UA2相位 = 16
        UB2相位 = 17
        UC2相位 = 18
        频率2 = 19
        保留20 = 20
        保留21 = 21
        保留22 = 22
        保留23 = 23
        保留24 = 24
        保留25 = 25
        保留26 = 26
        保留27 = 27
        保留28 = 28
        保留29 = 29
        保留30 = 30
        保留31 = 31
        保留32 = 32
        保留33 = 33
        A电压状态 = 34
        A电压状态延时 = 35
        B电压状态 = 36
        B电压状态延时 = 37
        发电机组状态 = 38
        发电机组状态延时 = 39
        ATS状态 = 40
        ATS状态延时 = 41
        保留42 = 42
        控制器时间年 = 43
        控制器时间月 = 44
        控制器时间日 = 45
        控制器时间星期 = 46
        控制器时间时 = 47
        控制器时间分 = 48
        控制器时间秒 = 49
        保留50 = 50
        保留51 = 51
        保留52 = 52
        保留53 = 53
        当前已连续供电时间小时 = 54
        当前已连续供电时间分钟 = 55
        当前已连续供电时间秒钟 = 56
        上次连续供电时间小时 = 57
        上次连续供电时间分钟 = 58
        上次连续供电时间秒钟 = 59
        ''' <summary>
        ''' Hour totals and closing counts each take two positions, 低位 first and 高位 next; for
        ''' example, the S1 hour total sits at 60 and 61.
        ''' </summary>
        S1累计供电时间小时低位 = 60
        S1累计供电时间小时高位 = 61
        S1累计供电时间分钟 = 62
        S1累计供电时间秒钟 = 63
        S2累计供电时间小时低位 = 64
        S2累计供电时间小时高位 = 65
        S2累计供电时间分钟 = 66
        S2累计供电时间秒钟 = 67
        S1累计合闸次数低位 = 68
        S1累计合闸次数高位 = 69
        S2累计合闸次数低位 = 70
        S2累计合闸次数高位 = 71
        电池电压 = 72
        单片机温度 = 73
        液晶温度 = 74
        保留75 = 75
        总数 = 76
    End Enum

    Enum Adjust '参数主要包含调整参数
        UAB1系数 = 0
        UBC1系数 = 1
        UCA1系数 = 2
        UAB2系数 = 3
        UBC2系数 = 4
        UCA2系数 = 5
        UA1系数 = 6
        UB1系数 = 7
        UC1系数 = 8
        UA2系数 = 9
        UB2系数 = 10
        UC2系数 = 11
        电池电压系数 = 12
        保留15 = 13
        总数 = 14
    End Enum

    ''' <summary>
    ''' Each threshold group follows the same four-slot pattern of enable, threshold, return
    ''' threshold and a reserved slot; for example, 电压过高 uses 8 to 11 and 电压过低 uses 12 to 15.
    ''' </summary>
    Enum Config_2000
        A电源电压正常延时时间 = 0
        A电源电压异常延时时间 = 1
        B电源电压正常延时时间 = 2
        B电源电压异常延时时间 = 3
        切换优先级设置 = 4
        系统类型设置 = 5
        交流供电模式 = 6
        额定电压 = 7
        电压过高使能 = 8
        电压过高阈值 = 9
        电压过高返回阈值 = 10
        保留11 = 11
        电压过低使能 = 12
        电压过低阈值 = 13
        电压过低返回阈值 = 14
        保留15 = 15
        额定频率 = 16
        过频使能 = 17
        过频阈值 = 18
        过频返回阈值 = 19
        保留20 = 20
        欠频使能 = 21
        欠频阈值 = 22
        欠频返回阈值 = 23
        保留24 = 24
        缺相监测使能 = 25
        逆相序监测使能 = 26
        电压互感器使能 = 27
        电压互感器初级电压 = 28
        电压互感器次级电压 = 29
        保留30 = 30
        总数 = 31
    End Enum

    ''' <summary>
    ''' Entries 6, 10 and 11 carry the HAT552保留 suffix but still occupy positions, so removing 6
    ''' would shift 7 to 9 and misalign the default array.
    ''' </summary>
    Enum Config_2200
        合闸延时 = 0
        分闸延时 = 1
        开关转换间隔 = 2
        过转换延时 = 3
        再扣合闸延时 = 4
        再扣分闸延时 = 5
        开关类型设置_HAT552保留 = 6
        强制分断动作 = 7
        自投自复设置 = 8
        互为备用设置 = 9
        分闸输入使能_HAT552保留 = 10
        无分闸转换使能_HAT552保留 = 11
        总数 = 12
    End Enum

    Enum Config_2400
        发电机组开机延时时间 = 0
        发电机组停止延时时间 = 1
        总数 = 2
    End Enum

    ''' <summary>
    ''' Nine settings sit at 0 to 8, followed by six reserved slots that Initvalue_553V fills with
    ''' 65535.
    ''' </summary>
    Enum Config_2600
        定时开机使能设置 = 0
        定时开机帯载设置 = 1
        定时开机循环选择 = 2
        定时开机每月_日设置 = 3
        定时开机每周_设置 = 4
        定时开机时间小时 = 5
        定时开机时间分钟 = 6
        定时开机运行时间 = 7
        定时开机月选择 = 8
        保留9 = 9
        保留10 = 10
        保留11 = 11
        保留12 = 12
        保留13 = 13
        保留14 = 14
        总数 = 15
    End Enum

    Enum Config_3000
        可编程输入口1设置 = 0
        输入口1有效类型 = 1
        总数 = 2
    End Enum

    Enum Config_3200
        输出口1有效类型 = 0
        输出口1设置 = 1
        保留2 = 2
        保留3 = 3
        保留4 = 4
        保留5 = 5
        保留6 = 6
        保留7 = 7
        总数 = 8
    End Enum

    Enum Config_3400
        模块地址 = 0
        语言选择 = 1
        口令设置 = 2
        通信口1波特率 = 3
        通信口1停止位 = 4
        模块上电模式 = 5
        通信功能设置 = 6
        通信口校验位 = 7
        总数 = 8
    End Enum

    ''' <summary>
    ''' This is the only enum here without a 总数 member, so its size cannot be read from it; its
    ''' highest value is 15.
    ''' </summary>
    Enum Fun_05
        遥控A电源合闸 = 0
        遥控分闸 = 1
        遥控B电源合闸 = 2
        遥控2路分闸 = 3
        自动_手动 = 4
        A主用状态设置 = 5
        B主用状态设置 = 6
        报警复位 = 7
        遥控发电机组1开机 = 8
        遥控发电机组1停机 = 9
        保留10 = 10
        保留11 = 11
        遥控输出口1输出 = 12
        保留13 = 13
        保留14 = 14
        保留15 = 15
    End Enum

    ''' <summary>
    ''' Numbers the eight status words; 总数 = 8 equals the length of RealTimeByteData.
    ''' </summary>
    Enum JianKong
        JianKong0 = 0
        JianKong1 = 1
        JianKong2 = 2
        JianKong3 = 3
        JianKong4 = 4
        JianKong5 = 5
        JianKong6 = 6
        JianKong7 = 7
        总数 = 8
    End Enum

    ''' <summary>
    ''' Twenty positions, matching the 20 elements of ModuleData; the module ID is split into 低 at
    ''' 17 and 高 at 18.
    ''' </summary>
    Enum ModuleInfo
        BootLoader版本 = 0
        BootLoader修订版本 = 1
        BootLoader发布年 = 2
        BootLoader发布月 = 3
        BootLoader发布日 = 4
        软件版本 = 5
        软件修订版本 = 6
        软件发布年 = 7
        软件发布月 = 8
        软件发布日 = 9
        硬件版本 = 10
        硬件修订版本 = 11
        硬件发布年 = 12
        硬件发布月 = 13
        硬件发布日 = 14
        产品名称 = 15
        产品型号 = 16
        模块ID低 = 17
        模块ID高 = 18
        保留0 = 19
        总数 = 20
    End Enum
End Module
