''' <summary>
''' HAT553LT 控制器模块：就是 HAT553，只是参数表用 HAT553LT 自己的缺省值（Initvalue_553V）。
''' 页面、导航树、配置文件和通讯循环都继承自 HAT553。
''' </summary>
Public Class HAT553V
    Inherits Global.HAT553.HAT553

    ''' <summary>
    ''' Passes both arguments unchanged to the HAT553 constructor.
    ''' </summary>
    Public Sub New(ByVal _Name As String, Optional ByVal ifSetContrName As Boolean = True)
        MyBase.New(_Name, ifSetContrName)
    End Sub

    ''' <summary>建立 HAT553LT 的参数表，放进 HAT553 的 Define_553（页面和通讯循环读那里的表）</summary>
    Protected Overrides Sub SetInitvalue()
        ' Builds this model's parameter tables first. The assignments below must come after this
        ' call, because they give the resulting BigConfig_2000 to BigConfig_3400 blocks to
        ' Define_553, where the inherited pages and communication loop read them.
        Initvalue_553V.SetInitvalue()
        Global.HAT553.Define_553.BigConfig_2000 = BigConfig_2000
        Global.HAT553.Define_553.BigConfig_2200 = BigConfig_2200
        Global.HAT553.Define_553.BigConfig_2400 = BigConfig_2400
        Global.HAT553.Define_553.BigConfig_2600 = BigConfig_2600
        Global.HAT553.Define_553.BigConfig_3000 = BigConfig_3000
        Global.HAT553.Define_553.BigConfig_3200 = BigConfig_3200
        Global.HAT553.Define_553.BigConfig_3400 = BigConfig_3400
    End Sub
End Class
