''' <summary>
''' 问题 12 的配置页：项目表页（HGM8140Z.Frm_ItemPage）、自定义主题页、曲线对话框，都从模块树打开。
''' </summary>
Public Class HGM8140ZPagesTests
    Implements IDisposable
    Private ReadOnly Mdi As New Form With {.IsMdiContainer = True}
    Private ReadOnly Tree As New TreeView
    Private ReadOnly Contr As HGM8140Z.HGM8140Z

    Public Sub New()
        ' These tests do not communicate, so only the window, title label, current page and
        ' language that pages read are set.
        Common.Frm_MDI = Mdi
        Common.TopLable = New Label
        Common.fr = Nothing
        Common.Language = Common._Language.Chinese
        Mdi.Show()
        Contr = New HGM8140Z.HGM8140Z("HGM8140Z")
        Contr.LoadTree(Tree)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Mdi.Close()
    End Sub

    Private Function Open(ByVal key As String) As Form
        ' Last() throws when no node has the key, so a missing key fails the test at once.
        Contr.TreeViewEvents(New TreeViewEventArgs(Tree.Nodes.Find(key, True).Last()))
        Return Common.fr
    End Function

    ''' <summary>
    ''' Depth first: each control comes before its own children, in Controls order, so index 0 is
    ''' the first such control in that walk.
    ''' </summary>
    Private Shared Function Boxes(Of T As Control)(ByVal c As Control) As List(Of T)
        Dim l As New List(Of T)
        For Each x As Control In c.Controls
            If TypeOf x Is T Then l.Add(CType(x, T))
            l.AddRange(Boxes(Of T)(x))
        Next
        Return l
    End Function

    <Fact>
    Public Sub ItemPagesOpenFromTheTreeAndCarryValuesToTheFileAndBack()
        For Each key As String In {"Module", "Timer", "Engine", "Load", "Switch", "PressureSensor", "LevelSensor", "FlexibleSensor", "Input", "Output", "Scheduled Run", "Scheduled Not Run"}
            Assert.IsAssignableFrom(Of HGM8140Z.Frm_ItemPage)(Open(key))
        Next
        ' Values are set before the page opens because the page reads them when it is created.
        HGM8140Z.BigConfig_1000.ConfigList(HGM8140Z.Config_1000.维护时间设置).IndataValue = 500
        HGM8140Z.BigConfig_1000.ConfigList(HGM8140Z.Config_1000.维护时间到动作).IndataValue = 2
        Dim page As Form = Open("Maintenance")
        Dim num As NumericUpDown = Boxes(Of NumericUpDown)(page)(0)
        Dim combo As ComboBox = Boxes(Of ComboBox)(page)(0)
        Assert.Equal(500D, num.Value)
        Assert.Equal(2, combo.SelectedIndex)
        num.Value = 600
        combo.SelectedIndex = 1
        Dim file As String = IO.Path.GetTempFileName() & ".hgm"
        Assert.True(Contr.SaveFile(file))
        ' After SaveFile the combo's index 1 is in the configuration, so saving first takes the
        ' open page's edits.
        Assert.Equal(1US, HGM8140Z.BigConfig_1000.ConfigList(HGM8140Z.Config_1000.维护时间到动作).IndataValue)
        num.Value = 0
        ' num was set to 0, so 600 on the page afterwards proves loading refreshes the open page.
        Assert.True(Contr.LoadFile(file))
        Assert.Equal(600D, num.Value)
        page.Close()
        ' Closing the page writes its values back to the configuration.
        Assert.Equal(600US, HGM8140Z.BigConfig_1000.ConfigList(HGM8140Z.Config_1000.维护时间设置).IndataValue)
    End Sub

    <Fact>
    Public Sub UserPageEditsTheChosenThemeAndNumbersUsedPages()
        HGM8140Z.BigConfig_3000.ConfigList(HGM8140Z.Config_3000.主题选择).IndataValue = 1
        HGM8140Z.BigConfig_3000.ConfigList(HGM8140Z.Config_3000.终端用户主题6).IndataValue = 7
        Dim page As Form = Open("UserPage")
        Dim words As List(Of NumericUpDown) = Boxes(Of NumericUpDown)(page)
        ' With theme 1 chosen, the sixth box shows user theme word 6 (7).
        Assert.Equal(7D, words(5).Value)
        Assert.Equal({"", "1", ""}, Boxes(Of HGM8140Z.DefinePage_HGM6100N)(page).Take(3).Select(Function(m) m.LblID.Text))
        ' Choosing index 0 moves the boxes to the OEM theme, so the 9 below goes to OEM theme word
        ' 1 while user theme 6 keeps 7.
        Boxes(Of ComboBox)(page)(0).SelectedIndex = 0
        words(0).Value = 9
        page.Close()
        Assert.Equal(7US, HGM8140Z.BigConfig_3000.ConfigList(HGM8140Z.Config_3000.终端用户主题6).IndataValue)
        Assert.Equal(9US, HGM8140Z.BigConfig_3000.ConfigList(HGM8140Z.Config_3000.OEM工厂主题1).IndataValue)
        Assert.Equal(0US, HGM8140Z.BigConfig_3000.ConfigList(HGM8140Z.Config_3000.主题选择).IndataValue)
    End Sub

    <Fact>
    Public Sub CurveDialogTurnsAnEditedBuiltInCurveIntoTheUserCurve()
        ' Type 3 selects a built-in curve, which the dialog edits and saves as the user curve.
        HGM8140Z.BigConfig_1000.ConfigList(HGM8140Z.Config_1000.水温类型).IndataValue = 3
        Dim page As Form = Open("TemperatureSensor")
        ' Button1 shows the curve dialog modally, so a timer finds it; each tick stops the timer
        ' first so the dialog is edited only once.
        Dim edit As New Timer With {.Interval = 100, .Enabled = True}
        AddHandler edit.Tick, Sub()
                                  For Each f As HGM8140Z.Frm_curve In Application.OpenForms.OfType(Of HGM8140Z.Frm_curve)().ToArray()
                                      edit.Stop()
                                      Boxes(Of NumericUpDown)(f)(1).Value = 99
                                      f.Button1.PerformClick()
                                  Next
                              End Sub
        CType(page.Controls.Find("Button1", True)(0), Button).PerformClick()
        page.Close()
        Assert.Equal(1US, HGM8140Z.BigConfig_1000.ConfigList(HGM8140Z.Config_1000.水温类型).IndataValue)
        ' X of point 1 is the built-in table's first five characters of entry (0, 3) times 10, so
        ' the built-in points were copied before the edit.
        Assert.Equal(CUShort(Val(Mid(HGM8140Z.Edit_TemIn_Curve(0, 3), 1, 5)) * 10), HGM8140Z.BigConfig_1106.ConfigList(HGM8140Z.Config_1106.水温第1个点X).IndataValue)
        ' Y of point 1 carries the 99 typed into the dialog's second box.
        Assert.Equal(99US, HGM8140Z.BigConfig_1106.ConfigList(HGM8140Z.Config_1106.水温第1个点Y).IndataValue)
    End Sub
End Class
