''' <summary>
''' Lays out the controller's data as ordered field lists: each enum names the fields of one block,
''' so a member's value is its offset, and the Addr_ fields hold the block base numbers. Most enums
''' end with 总数, whose value equals the number of members before it and so gives the block's size.
''' The numbers are laid out so that blocks meet end to end: Config_1000.总数 is 86 and 1000 + 86 is
''' Addr_Adjust_1086, while Adjust.总数 is 20 and 1086 + 20 is Addr_Config_1106. Inserting, removing
''' or reordering any member shifts every later value in its enum.
''' </summary>
Module Mod_Enum_6100N
    ''' <summary>
    ''' Each member names one of the group enums JianKong1 to JianKong22 below, and 总数 comes out as
    ''' 22. A group's items come from the enum of the same name: for example, JianKong.JianKong4 is
    ''' 3 and JianKong4.油压低警告报警 is 1.
    ''' </summary>
    Public Enum JianKong '报警的排列顺序根据这个顺序发送
        JianKong1
        JianKong2
        JianKong3
        JianKong4
        JianKong5
        JianKong6
        JianKong7
        JianKong8
        JianKong9
        JianKong10
        JianKong11
        JianKong12
        JianKong13
        JianKong14
        JianKong15
        JianKong16
        JianKong17
        JianKong18
        JianKong19
        JianKong20
        JianKong21
        JianKong22
        总数
    End Enum

    ''' <summary>
    ''' Every group enum from here through JianKong22 has exactly eight entries before 总数, so 总数 is
    ''' 8 in each and 22 × 8 gives 176 items in all. 保留 entries fill the slots that have no named
    ''' item.
    ''' </summary>
    Public Enum JianKong1
        公共报警
        公共警告报警
        公共停机报警
        远程模式
        公共跳闸停机
        公共跳闸不停机
        保留2
        发电带负载
        总数
    End Enum

    Public Enum JianKong2
        紧急停机
        超速报警停机
        欠速报警停机
        速度信号丢失停机
        过频报警停机
        欠频报警停机
        过压报警停机
        欠压报警停机
        总数
    End Enum

    Public Enum JianKong3
        发电过流停机
        起动失败
        水温高报警停机
        油压低报警停机
        频率丢失报警
        输入口停机报警
        燃油位低停机报警
        冷却液低停机报警
        总数
    End Enum

    Public Enum JianKong4
        水温高警告报警
        油压低警告报警
        发电过流警告报警
        停机失败警告报警
        油位低警告
        充电失败警告
        电池电压过低警告报警
        电池电压过高警告报警
        总数
    End Enum

    Public Enum JianKong5
        输入口警告报警
        速度信号丢失警告
        冷却液低警告
        温度传感器开路警告
        油压传感器开路警告
        维护时间到警告
        充电器充电失败警告
        过功率警告
        总数
    End Enum

    Public Enum JianKong6
        战争模式
        系统在自动模式
        系统在手动模式
        系统在停机模式
        温度传感器器开路停机
        油压传感器开路停机
        维护时间到停机报警
        过功率停机报警
        总数
    End Enum

    Public Enum JianKong7
        紧急停机输入
        可编程输入口1
        可编程输入口2
        可编程输入口3
        可编程输入口4
        可编程输入口5
        可编程输入口6
        保留2
        总数
    End Enum

    Public Enum JianKong8
        起动继电器输出
        燃油继电器输出
        可编程输出口1
        可编程输出口2
        可编程输出口3
        可编程输出口4
        可编程输出口5
        保留4
        总数
    End Enum

    ''' <summary>
    ''' All eight entries are 保留, yet the group keeps its place: dropping JianKong9 from JianKong
    ''' would shift JianKong10 to JianKong22 down by one.
    ''' </summary>
    Public Enum JianKong9
        保留1
        保留2
        保留3
        保留4
        保留5
        保留6
        保留7
        保留8
        总数
    End Enum

    Public Enum JianKong10
        发电正常
        发电过压
        发电欠压
        发电过频
        发电欠频
        发电过流警告
        定时不开机时间内
        ECU警告
        总数
    End Enum

    ''' <summary>
    ''' 远程模式 is value 3 here and also value 3 in JianKong1, so the group it belongs to is the only
    ''' thing that tells the two apart.
    ''' </summary>
    Public Enum JianKong11
        ECU停机报警
        ECU通信失败报警
        逆功率停机报警
        远程模式
        保留3
        保留4
        保留5
        保留6
        总数
    End Enum

    Public Enum JianKong12
        传感器4开路停机报警
        传感器4高停机报警
        传感器4低停机报警
        水温高停机报警输入
        油压低停机报警输入
        保留3
        保留4
        保留5
        总数
    End Enum

    Public Enum JianKong13
        输入口1停机报警
        输入口2停机报警
        输入口3停机报警
        输入口4停机报警
        输入口5停机报警
        输入口6停机报警
        保留7
        保留8
        总数
    End Enum

    ''' <summary>
    ''' The four communication-failure warnings take values 0 to 3, and the four generator voltage
    ''' and frequency warnings take 4 to 7.
    ''' </summary>
    Public Enum JianKong14
        RS232接口显示通信失败警告
        CAN扩展显示1通信失败警告
        CAN扩展显示2通信失败警告
        CAN扩展显示3通信失败警告
        发电过压警告
        发电欠压警告
        发电过频警告
        发电欠频警告
        总数
    End Enum

    Public Enum JianKong15
        传感器4开路警告报警
        传感器4高警告报警
        传感器4低警告报警
        逆功率警告报警
        水温高警告报警输入
        油压低警告报警输入
        保留7
        保留8
        总数
    End Enum

    Public Enum JianKong16
        输入口1警告报警
        输入口2警告报警
        输入口3警告报警
        输入口4警告报警
        输入口5警告报警
        输入口6警告报警
        保留7
        保留8
        总数
    End Enum

    ''' <summary>
    ''' Only value 0 carries a named item; values 1 to 7 are 保留.
    ''' </summary>
    Public Enum JianKong17
        CAN通信失败警告
        保留2
        保留3
        保留4
        保留5
        保留6
        保留7
        保留8
        总数
    End Enum

    Public Enum JianKong18
        保留1
        保留2
        保留3
        保留4
        保留5
        保留6
        保留7
        保留8
        总数
    End Enum

    Public Enum JianKong19
        过流跳闸停机
        维护时间到跳闸停机
        逆功率跳闸停机
        过功率跳闸停机
        输入口1跳闸停机
        输入口2跳闸停机
        输入口3跳闸停机
        输入口4跳闸停机
        总数
    End Enum

    ''' <summary>
    ''' Input trips are split across groups: inputs 1 to 4 sit in JianKong19 at 4 to 7, and inputs 5
    ''' and 6 sit here at 0 and 1.
    ''' </summary>
    Public Enum JianKong20
        输入口5跳闸停机
        输入口6跳闸停机
        过压跳闸停机
        欠压跳闸停机
        过频跳闸停机
        欠频跳闸停机
        保留5
        保留6
        总数
    End Enum

    ''' <summary>
    ''' Matches JianKong19 entry for entry, with 不停机 in place of 停机, so the same item has the same
    ''' value in both, e.g. 逆功率 at 2. JianKong22 pairs with JianKong20 the same way.
    ''' </summary>
    Public Enum JianKong21
        过流跳闸不停机
        维护时间到跳闸不停机
        逆功率跳闸不停机
        过功率跳闸不停机
        输入口1跳闸不停机
        输入口2跳闸不停机
        输入口3跳闸不停机
        输入口4跳闸不停机
        总数
    End Enum

    Public Enum JianKong22
        输入口5跳闸不停机
        输入口6跳闸不停机
        过压跳闸不停机
        欠压跳闸不停机
        过频跳闸不停机
        欠频跳闸不停机
        保留5
        保留6
        总数
    End Enum

    ''' <summary>
    ''' Values count up from 0, one per line, through 显示液晶温度 at 124. 上位机版本号 is pinned at 212, so 总数
    ''' becomes 213 rather than the member count, and a range sized by 总数 also covers the unnamed
    ''' values 125 to 211.
    ''' </summary>
    Public Enum Monitor '报警的排列顺序根据这个顺序发送
        保留1
        保留2
        保留3
        保留4
        保留5
        保留6
        保留7
        发电UA
        发电UB
        发电UC
        发电UAB
        发电UBC
        发电UCA
        发电频率
        ''' <summary>
        ''' The seven 保留 entries take values 0 to 6, so 发电UA is 7 and A相电流 is 14.
        ''' </summary>
        A相电流
        B相电流
        C相电流
        水温温度值
        水温电阻值
        油压值
        油压电阻值
        燃油位值
        燃油位电阻值
        转速
        电池电压
        D正电压
        有功功率
        无功功率
        视在功率
        功率因数
        维护倒计时小时
        维护倒计时分
        保留8
        保留9
        发电机状态
        发电机状态延时
        自动运行状态
        自动运行状态延时
        ''' <summary>
        ''' Each state is followed at once by its own 延时 entry, for 发电机状态, 自动运行状态 and ATS运行状态 alike.
        ''' </summary>
        ATS运行状态
        ATS运行状态延时
        市电状态
        对应HGM8140ZD版本号
        油机运行累计小时高位
        油机运行累计小时低位
        油机运行累计分钟
        油机运行累计秒种
        累计开机次数高位
        累计开机次数低位
        累计电能高位
        累计电能低位
        软件版本
        控制器硬件版本
        ''' <summary>
        ''' A相有功功率 is 52, with B and C at 53 and 54; the other per-phase quantities come much later,
        ''' from 98.
        ''' </summary>
        A相有功功率
        B相有功功率
        C相有功功率
        负载输出百分比
        保留10
        大气压力
        冷却液位
        机油温度
        冷却液压力
        燃油压力
        燃油温度
        进气口温度
        排气口温度
        涡轮压力
        燃油消耗
        保留12
        累计燃油消耗低位
        累计燃油消耗高位
        主控MCU内部温度
        控制器型号
        控制器时间年
        控制器时间月
        控制器时间日
        控制器时间星期
        控制器时间时
        控制器时间分
        控制器时间秒
        发布年
        发布月
        发布日
        保留13
        保留14
        保留15
        保留16
        mtuHoursH
        mtuHours
        mtuFc
        mtuDroop
        mtuSpeedDemand
        mtuSSD
        发电UA相位
        发电UB相位
        发电UC相位
        保留17
        保留18
        保留19
        ''' <summary>
        ''' Per-phase entries are grouped by quantity, each in A, B, C order: power factor at 98 to
        ''' 100, reactive power at 101 to 103 and apparent power at 104 to 106.
        ''' </summary>
        A相功率因数
        B相功率因数
        C相功率因数
        A相无功功率
        B相无功功率
        C相无功功率
        A相视在功率
        B相视在功率
        C相视在功率
        传感器公共端
        可编程4电阻值
        可编程4数值
        电池组电压值
        ''' <summary>
        ''' The six ecu entries take 111 to 116. The shutdown FMI comes before its two SPN entries,
        ''' while the warning FMI comes after its two, so keep the order as written.
        ''' </summary>
        ecuShutdownFMI
        ecuShutdownSPN1
        ecuShutdownSPN2
        ecuWarnSPN1
        ecuWarnSPN2
        ecuWarnFMI
        ''' <summary>
        ''' The MCUID is split over six entries, two each for H1, H2 and L, at values 117 to 122.
        ''' </summary>
        MCUID_H1_1
        MCUID_H1_2
        MCUID_H2_1
        MCUID_H2_2
        MCUID_L_1
        MCUID_L_2
        显示MCU内部温度
        显示液晶温度
        上位机版本号 = 212
        总数
    End Enum

    ''' <summary>
    ''' Has no 总数 entry; its nine commands take values 0 to 8 in listed order, from 开机 = 0 to 禁止远程模式
    ''' = 8.
    ''' </summary>
    Public Enum Fun_05
        开机
        停机
        试机
        自动
        手动
        发电
        市电
        远程模式
        禁止远程模式
    End Enum

    '===================== 监控功能开关 ========================
    Public Addr_JianKong As UInt16 = 0
    ''' <summary>
    ''' Has no initializer, so it holds 0, the same as Addr_JianKong, until it is assigned.
    ''' </summary>
    Public Addr_Monitor As UInt16
    '=============================================
    Public Addr_Config_1000 As UInt16 = 1000
    ''' <summary>
    ''' 1106 is 1086 + Adjust.总数 (20), so the curve block starts right where the Adjust block ends.
    ''' </summary>
    Public Addr_Config_1106 As UInt16 = 1106 'COP
    ''' <summary>
    ''' 1086 is 1000 + Config_1000.总数 (86), right after the Config_1000 block.
    ''' </summary>
    Public Addr_Adjust_1086 As UInt16 = 1086
    ''' <summary>
    ''' Config_2000.总数 is 87, so the block spans 2000 to 2086, below 2200.
    ''' </summary>
    Public Addr_Config_2000 As UInt16 = 2000
    ''' <summary>
    ''' Config_Display_2200.总数 is 15, so the block spans 2200 to 2214.
    ''' </summary>
    Public Addr_Config_Display_2200 As UInt16 = 2200
    ''' <summary>
    ''' Declared Const and UInteger, unlike the UInt16 fields around it, so it cannot be reassigned
    ''' at run time.
    ''' </summary>
    Public Const Addr_Config_IP_2500 As UInteger = 2500
    ''' <summary>
    ''' Config_UserInput_2600.总数 is 18, so the block spans 2600 to 2617.
    ''' </summary>
    Public Addr_Config_UserInput_2600 As UInt16 = 2600
    ''' <summary>
    ''' Config_UserOutput_2700.总数 is 71, so the block spans 2700 to 2770, below 2800.
    ''' </summary>
    Public Addr_Config_UserOutput_2700 As UInt16 = 2700
    ''' <summary>
    ''' Config_SensorAlarm_2800.总数 is 22, so the block spans 2800 to 2821.
    ''' </summary>
    Public Addr_Config_SensorAlarm_2800 As UInt16 = 2800
    ''' <summary>
    ''' Config_3000.总数 is 121, so the block spans 3000 to 3120, below the 4000 base.
    ''' </summary>
    Public Addr_Config_3000 As UInt16 = 3000
    ''' <summary>
    ''' Config_Strings_4000.总数 is 70, so the block spans 4000 to 4069.
    ''' </summary>
    Public Addr_Cofig_Strings_4000 As UInt16 = 4000
    Public Addr_Cofig_6000 As UInt16 = 6000
    ''' <summary>
    ''' Values run 0 to 85. Per-input settings are not contiguous: each 输入口N有效类型 sits at 34 to 38,
    ''' while each 输入口N设置 and 输入延时 pair sits at 58 to 67, so 输入口3输入延时 is 58 + 2 × 2 + 1 = 63.
    ''' </summary>
    Public Enum Config_1000
        逆功率使能
        逆功率动作
        逆功率阈值
        逆功率返回值
        逆功率延时值
        保留5
        开机延时
        停机延时
        起动次数
        预热时间
        起动时间
        起动间隔时间
        安全运行时间
        开机怠速时间
        高速暖机时间
        高速散热时间
        停机怠速时间
        得电停机时间
        等待停稳时间
        合闸时间
        发动机齿数
        发电机极数
        发电异常延时
        发电过压停机阈值
        发电欠压停机阈值
        欠速停机阈值
        超速停机阈值
        欠频停机阈值
        过频停机阈值
        水温过高停机值
        油压过低停机值
        燃油位过低警告值
        速度信号丢失延时
        燃油泵关阈值
        输入口1有效类型
        输入口2有效类型
        输入口3有效类型
        输入口4有效类型
        输入口5有效类型
        充电失败电压
        电池电压过高阈值
        电池电压过低阈值
        燃油泵开阈值
        温度传感器开路动作
        油压传感器开路动作
        面板按键禁止
        电流互感器变比
        满载电流
        过流百分比
        过流延时
        维护时间设置
        维护时间到动作
        开关量输出口1设置
        开关量输出口2设置
        开关量输出口3设置
        开关量输出口4设置
        过流类型
        延时倍率
        输入口1设置
        输入口1输入延时
        输入口2设置
        输入口2输入延时
        输入口3设置
        输入口3输入延时
        输入口4设置
        输入口4输入延时
        输入口5设置
        输入口5输入延时
        温度高禁止停机使能
        油压低禁止停机使能
        上电模式选择
        模块地址
        语言选择
        口令
        起动成功条件
        起动成功时发动机转速
        起动成功时发电频率
        起动成功时油压
        起动成功时油压延时
        过流动作
        交流制式
        水温类型
        油压类型
        燃油位类型
        传感器4类型
        传感器4曲线类型
        总数
    End Enum

    ''' <summary>
    ''' Four curves of sixteen entries each, eight X values then eight Y values, so 总数 is 64. For
    ''' curve k (from 0) and point n, X is 16k + n − 1 and Y is 16k + 8 + n − 1: 油压第3个点Y is 16 + 8 +
    ''' 2 = 26, and 1106 + 26 = 1132.
    ''' </summary>
    Public Enum Config_1106 'COP
        水温第1个点X
        水温第2个点X
        水温第3个点X
        水温第4个点X
        水温第5个点X
        水温第6个点X
        水温第7个点X
        水温第8个点X
        水温第1个点Y
        水温第2个点Y
        水温第3个点Y
        水温第4个点Y
        水温第5个点Y
        水温第6个点Y
        水温第7个点Y
        水温第8个点Y
        油压第1个点X
        油压第2个点X
        油压第3个点X
        油压第4个点X
        油压第5个点X
        油压第6个点X
        油压第7个点X
        油压第8个点X
        油压第1个点Y
        油压第2个点Y
        油压第3个点Y
        油压第4个点Y
        油压第5个点Y
        油压第6个点Y
        油压第7个点Y
        油压第8个点Y
        燃油位第1个点X
        燃油位第2个点X
        燃油位第3个点X
        燃油位第4个点X
        燃油位第5个点X
        燃油位第6个点X
        燃油位第7个点X
        燃油位第8个点X
        燃油位第1个点Y
        燃油位第2个点Y
        燃油位第3个点Y
        燃油位第4个点Y
        燃油位第5个点Y
        燃油位第6个点Y
        燃油位第7个点Y
        燃油位第8个点Y
        可编程传感器第1个点X
        可编程传感器第2个点X
        可编程传感器第3个点X
        可编程传感器第4个点X
        可编程传感器第5个点X
        可编程传感器第6个点X
        可编程传感器第7个点X
        可编程传感器第8个点X
        可编程传感器第1个点Y
        可编程传感器第2个点Y
        可编程传感器第3个点Y
        可编程传感器第4个点Y
        可编程传感器第5个点Y
        可编程传感器第6个点Y
        可编程传感器第7个点Y
        可编程传感器第8个点Y
        总数
    End Enum

    ''' <summary>
    ''' Values run 0 to 86 with 总数 at 87. 保留0 holds value 1, so the digit in its name is not its
    ''' value.
    ''' </summary>
    Public Enum Config_2000
        发动机类型
        保留0
        发电不检测选项
        加热器打开阈值
        加热器关闭阈值
        最长加热时间
        定时开机使能设置
        定时开机帯载设置
        定时开机循环选择
        定时开机日
        定时开机周
        定时开机时
        定时开机分
        定时开机运行时间
        不开机使能设置
        不开机循环选择
        不开机日
        不开机周
        不开机时
        不开机分
        不开机持续时间
        维护类型
        维护到期年
        维护到期月
        维护到期日
        维护密码
        开机界面使能
        开机界面延时
        过功率动作
        过功率阈值
        过功率返回值
        过功率延时值
        油箱容积使能
        油箱容积
        温度高停机动作
        SPN报警版本
        温度单位
        压力单位
        欠频警告阈值
        欠频警告返回值
        输入口6设置
        输入口6输入延时
        输入口6有效类型
        开关量输出口5设置
        电池组电压起动使能
        电池组开机电压
        开机延时值
        电池组停机电压
        停机延时值
        传感器4开机路动作
        传感器4过高停机使能
        传感器4过高停机值
        传感器4过高停机延时值
        传感器4过高警告使能
        传感器4过高警告值
        传感器4过高警告返回值
        传感器4过高警告延时值
        传感器4过低停机使能
        传感器4过低停机值
        传感器4过低停机延时值
        传感器4过低警告使能
        传感器4过低警告值
        传感器4过低警告返回值
        传感器4过低警告延时值
        过压警告阈值
        过压警告返回值
        欠压警告阈值
        欠压警告返回值
        过频警告阈值
        过频警告返回值
        循环开机使能
        主备循环开机选择
        循环时间使能
        主机运行时间
        备机运行时间
        燃油泵最长输出时间
        循环端口选择
        ''' <summary>
        ''' ECU通信地址 is value 77 and 转速采样选择 is the last entry at 86.
        ''' </summary>
        ECU通信地址
        额定转速
        怠速设置
        过压警告输出时间
        欠压警告输出时间
        发电过压停机动作
        发电欠压停机动作
        发电过频停机动作
        发电欠频停机动作
        转速采样选择
        总数
    End Enum

    ''' <summary>
    ''' Each display has an enable, a comm-failure-warning enable and a control enable, in that
    ''' order. The RS232 trio takes 0 to 2, with no prefix on its last two names, and CAN显示1 to 3
    ''' take 3 to 11.
    ''' </summary>
    Public Enum Config_Display_2200
        RS232显示使能
        通信失败警告使能
        控制使能
        CAN显示1使能
        CAN显示1通信失败警告使能
        CAN显示1控制使能
        CAN显示2使能
        CAN显示2通信失败警告使能
        CAN显示2控制使能
        CAN显示3使能
        CAN显示3通信失败警告使能
        CAN显示3控制使能
        F100D显示模块类型
        燃油输出时间
        高原模式转速
        总数
    End Enum
    Public Enum Config_IP_2500
        网络使能
        DHPC使能
        模块ip地址1
        模块ip地址2
        模块ip地址3
        模块ip地址4
        模块MAC地址1
        模块MAC地址2
        模块MAC地址3
        模块MAC地址4
        模块MAC地址5
        模块MAC地址6
        子网掩码1
        子网掩码2
        子网掩码3
        子网掩码4
        网关地址1
        网关地址2
        网关地址3
        网关地址4
        DNS地址1
        DNS地址2
        DNS地址3
        DNS地址4
        服务器IP地址1
        服务器IP地址2
        服务器IP地址3
        服务器IP地址4
        总数
    End Enum
    ''' <summary>
    ''' Each of the six inputs has a range and then an action, so input n's range is 2(n − 1) and
    ''' its action is 2n − 1; 输入口4有效动作 is 7.
    ''' </summary>
    Public Enum Config_UserInput_2600
        输入口1有效范围
        输入口1有效动作
        输入口2有效范围
        输入口2有效动作
        输入口3有效范围
        输入口3有效动作
        输入口4有效范围
        输入口4有效动作
        输入口5有效范围
        输入口5有效动作
        输入口6有效范围
        输入口6有效动作
        保留1
        保留2
        保留3
        保留4
        保留5
        保留6
        总数
    End Enum
    ''' <summary>
    ''' Holds three runs: six outputs of five fields each at 0 to 29, six combined outputs of six
    ''' fields each from 30, and five output types at 66 to 70. For example, 自定义组合输出3与输出内容 is 30 + 2
    ''' × 6 + 5 = 47.
    ''' </summary>
    Public Enum Config_UserOutput_2700
        有效时间段1
        延时输出时间1
        输出时间1
        与输出有效类型1
        与输出内容1
        有效时间段2
        延时输出时间2
        输出时间2
        与输出有效类型2
        与输出内容2
        有效时间段3
        延时输出时间3
        输出时间3
        与输出有效类型3
        与输出内容3
        有效时间段4
        延时输出时间4
        输出时间4
        与输出有效类型4
        与输出内容4
        有效时间段5
        延时输出时间5
        输出时间5
        与输出有效类型5
        与输出内容5
        有效时间段6
        延时输出时间6
        输出时间6
        与输出有效类型6
        与输出内容6
        自定义组合输出1或输出1有效类型
        自定义组合输出1或输出1内容
        自定义组合输出1或输出2有效类型
        自定义组合输出1或输出2内容
        自定义组合输出1与输出有效类型
        自定义组合输出1与输出内容
        自定义组合输出2或输出1有效类型
        自定义组合输出2或输出1内容
        自定义组合输出2或输出2有效类型
        自定义组合输出2或输出2内容
        自定义组合输出2与输出有效类型
        自定义组合输出2与输出内容
        自定义组合输出3或输出1有效类型
        自定义组合输出3或输出1内容
        自定义组合输出3或输出2有效类型
        自定义组合输出3或输出2内容
        自定义组合输出3与输出有效类型
        自定义组合输出3与输出内容
        自定义组合输出4或输出1有效类型
        自定义组合输出4或输出1内容
        自定义组合输出4或输出2有效类型
        自定义组合输出4或输出2内容
        自定义组合输出4与输出有效类型
        自定义组合输出4与输出内容
        自定义组合输出5或输出1有效类型
        自定义组合输出5或输出1内容
        自定义组合输出5或输出2有效类型
        自定义组合输出5或输出2内容
        自定义组合输出5与输出有效类型
        自定义组合输出5与输出内容
        自定义组合输出6或输出1有效类型
        自定义组合输出6或输出1内容
        自定义组合输出6或输出2有效类型
        自定义组合输出6或输出2内容
        自定义组合输出6与输出有效类型
        自定义组合输出6与输出内容
        输出口1输出类型
        输出口2输出类型
        输出口3输出类型
        输出口4输出类型
        输出口5输出类型
        总数
    End Enum
    ''' <summary>
    ''' 打开 and 关闭, at 8 and 9, follow 冷却控制使能 at 7 and sit between the temperature and pressure
    ''' settings.
    ''' </summary>
    Public Enum Config_SensorAlarm_2800
        温度过高停机使能
        温度过高停机阈值
        温度过高停机延时值
        温度过高警告使能
        温度过高警告阈值
        温度过高警告返回阈值
        温度过高警告延时值
        冷却控制使能
        打开
        关闭
        最长冷却时间
        压力过低停机使能
        压力过低停机值
        压力过低停机延时值
        压力过低警告使能
        压力过低警告阈值
        压力过低警告返回值
        压力过低警告延时值
        保留5
        保留6
        保留7
        保留8
        总数
    End Enum
    ''' <summary>
    ''' Holds only 总数, whose value is therefore 0.
    ''' </summary>
    Public Enum BigConfig
        总数
    End Enum

    ''' <summary>
    ''' Holds ten strings for each of six inputs, then ten for the programmable sensor. Input n's
    ''' string m is 10(n − 1) + m − 1, so 开关量输入口3字符串4 is 23, and 可编程传感器字符串1 is 60.
    ''' </summary>
    Public Enum Config_Strings_4000
        开关量输入口1字符串1
        开关量输入口1字符串2
        开关量输入口1字符串3
        开关量输入口1字符串4
        开关量输入口1字符串5
        开关量输入口1字符串6
        开关量输入口1字符串7
        开关量输入口1字符串8
        开关量输入口1字符串9
        开关量输入口1字符串10
        开关量输入口2字符串1
        开关量输入口2字符串2
        开关量输入口2字符串3
        开关量输入口2字符串4
        开关量输入口2字符串5
        开关量输入口2字符串6
        开关量输入口2字符串7
        开关量输入口2字符串8
        开关量输入口2字符串9
        开关量输入口2字符串10
        开关量输入口3字符串1
        开关量输入口3字符串2
        开关量输入口3字符串3
        开关量输入口3字符串4
        开关量输入口3字符串5
        开关量输入口3字符串6
        开关量输入口3字符串7
        开关量输入口3字符串8
        开关量输入口3字符串9
        开关量输入口3字符串10
        开关量输入口4字符串1
        开关量输入口4字符串2
        开关量输入口4字符串3
        开关量输入口4字符串4
        开关量输入口4字符串5
        开关量输入口4字符串6
        开关量输入口4字符串7
        开关量输入口4字符串8
        开关量输入口4字符串9
        开关量输入口4字符串10
        开关量输入口5字符串1
        开关量输入口5字符串2
        开关量输入口5字符串3
        开关量输入口5字符串4
        开关量输入口5字符串5
        开关量输入口5字符串6
        开关量输入口5字符串7
        开关量输入口5字符串8
        开关量输入口5字符串9
        开关量输入口5字符串10
        开关量输入口6字符串1
        开关量输入口6字符串2
        开关量输入口6字符串3
        开关量输入口6字符串4
        开关量输入口6字符串5
        开关量输入口6字符串6
        开关量输入口6字符串7
        开关量输入口6字符串8
        开关量输入口6字符串9
        开关量输入口6字符串10
        可编程传感器字符串1
        可编程传感器字符串2
        可编程传感器字符串3
        可编程传感器字符串4
        可编程传感器字符串5
        可编程传感器字符串6
        可编程传感器字符串7
        可编程传感器字符串8
        可编程传感器字符串9
        可编程传感器字符串10
        总数
    End Enum

    ''' <summary>
    ''' Has a single entry at 0, so 总数 is 1.
    ''' </summary>
    Public Enum Config_6000
        燃油泵开阈值延时
        总数
    End Enum

    ''' <summary>
    ''' The 60 OEM entries take 0 to 59, the 60 end-user entries take 60 to 119, and 主题选择 sits at
    ''' 120.
    ''' </summary>
    Public Enum Config_3000
        OEM工厂主题1
        OEM工厂主题2
        OEM工厂主题3
        OEM工厂主题4
        OEM工厂主题5
        OEM工厂主题6
        OEM工厂主题7
        OEM工厂主题8
        OEM工厂主题9
        OEM工厂主题10
        OEM工厂主题11
        OEM工厂主题12
        OEM工厂主题13
        OEM工厂主题14
        OEM工厂主题15
        OEM工厂主题16
        OEM工厂主题17
        OEM工厂主题18
        OEM工厂主题19
        OEM工厂主题20
        OEM工厂主题21
        OEM工厂主题22
        OEM工厂主题23
        OEM工厂主题24
        OEM工厂主题25
        OEM工厂主题26
        OEM工厂主题27
        OEM工厂主题28
        OEM工厂主题29
        OEM工厂主题30
        OEM工厂主题31
        OEM工厂主题32
        OEM工厂主题33
        OEM工厂主题34
        OEM工厂主题35
        OEM工厂主题36
        OEM工厂主题37
        OEM工厂主题38
        OEM工厂主题39
        OEM工厂主题40
        OEM工厂主题41
        OEM工厂主题42
        OEM工厂主题43
        OEM工厂主题44
        OEM工厂主题45
        OEM工厂主题46
        OEM工厂主题47
        OEM工厂主题48
        OEM工厂主题49
        OEM工厂主题50
        OEM工厂主题51
        OEM工厂主题52
        OEM工厂主题53
        OEM工厂主题54
        OEM工厂主题55
        OEM工厂主题56
        OEM工厂主题57
        OEM工厂主题58
        OEM工厂主题59
        ''' <summary>
        ''' OEM工厂主题60 is value 59, and the end-user run starts right after it at 60.
        ''' </summary>
        OEM工厂主题60
        终端用户主题1
        终端用户主题2
        终端用户主题3
        终端用户主题4
        终端用户主题5
        终端用户主题6
        终端用户主题7
        终端用户主题8
        终端用户主题9
        终端用户主题10
        终端用户主题11
        终端用户主题12
        终端用户主题13
        终端用户主题14
        终端用户主题15
        终端用户主题16
        终端用户主题17
        终端用户主题18
        终端用户主题19
        终端用户主题20
        终端用户主题21
        终端用户主题22
        终端用户主题23
        终端用户主题24
        终端用户主题25
        终端用户主题26
        终端用户主题27
        终端用户主题28
        终端用户主题29
        终端用户主题30
        终端用户主题31
        终端用户主题32
        终端用户主题33
        终端用户主题34
        终端用户主题35
        终端用户主题36
        终端用户主题37
        终端用户主题38
        终端用户主题39
        终端用户主题40
        终端用户主题41
        终端用户主题42
        终端用户主题43
        终端用户主题44
        终端用户主题45
        终端用户主题46
        终端用户主题47
        终端用户主题48
        终端用户主题49
        终端用户主题50
        终端用户主题51
        终端用户主题52
        终端用户主题53
        终端用户主题54
        终端用户主题55
        终端用户主题56
        终端用户主题57
        终端用户主题58
        终端用户主题59
        终端用户主题60
        主题选择
        总数
    End Enum

    ''' <summary>
    ''' Has no 总数; its 16 stages take values 0 to 15 in listed order, from 待机 = 0 to 停稳后 = 15.
    ''' </summary>
    Public Enum AvTime
        待机
        预热
        燃油输出
        起动
        起动间隔
        安全延时
        开机怠速
        高速暖机
        等待带载
        正常运行
        高速散热
        停机怠速
        得电停机
        等待停稳
        停机失败
        停稳后
    End Enum

    ''' <summary>
    ''' Has twenty entries, 0 to 19. Blank lines take no value, so 保留 is 16 and 发电LN1功率因数系数 is 17.
    ''' </summary>
    Public Enum Adjust '调整量
        传感器4电阻型系数
        UA2系数
        UB2系数
        UC2系数
        IA系数
        IB系数
        IC系数
        水温电阻型系数
        油压电阻型系数
        燃油位电阻型系数
        电池电压系数
        ''' <summary>
        ''' D正电压系数 is 11; Monitor also has a D正电压 entry, but at value 25.
        ''' </summary>
        D正电压系数
        功率因数系数
        控制器型号
        传感器公共端
        电池组系数

        保留

        发电LN1功率因数系数
        发电LN2功率因数系数
        发电LN3功率因数系数
        总数
    End Enum

    ''' <summary>
    ''' The seven fields, 0 to 6, follow the same order as Monitor's 控制器时间年 to 控制器时间秒, which run 72
    ''' to 78.
    ''' </summary>
    Public Enum AdjustDateTime
        控制器时间年
        控制器时间月
        控制器时间日
        控制器时间星期
        控制器时间时
        控制器时间分
        控制器时间秒
        总数
    End Enum
    ''' <summary>
    ''' 72 equals Monitor.控制器时间年, so adding an AdjustDateTime value lands on the matching Monitor
    ''' entry: 72 + 控制器时间时 (4) = 76 = Monitor.控制器时间时. It is declared Integer rather than UInt16.
    ''' </summary>
    Public AddrAdjustDateTime As Integer = 72

End Module
