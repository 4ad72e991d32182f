''' <summary>
''' 完整配置行：EditConfigShort_ 加上数字输入框，数字框与滑块双向同步
''' </summary>
Public Class EditConfig_

    Private _cNumRightMove As Long = 0
    Private _cRangeRightMove As Long = 0

    ''' <summary>
    ''' Base positions; each move property adds its offset, e.g. CNumRightMove = 20 puts
    ''' NumericUpDown1 at 200.
    ''' </summary>
    Private numLeft As Long = 180
    Private cRangeLeft As Long = 280

    '正在由滑块同步数字框
    Private IfSync As Boolean = False

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    <ComponentModel.Description("NumericUpDown1控件右移距离")> _
    Public Property CNumRightMove() As Long
        Get
            Return _cNumRightMove
        End Get
        Set(ByVal value As Long)
            _cNumRightMove = value
            Me.NumericUpDown1.Left = numLeft + _cNumRightMove
        End Set
    End Property

    <ComponentModel.Description("配置范围右移距离")> _
    Public Property CRangeRightMove() As Long
        Get
            Return _cRangeRightMove
        End Get
        Set(ByVal value As Long)
            _cRangeRightMove = value
            Me.Label4.Left = cRangeLeft + _cRangeRightMove
        End Set
    End Property

    '值变化时把滑块的范围和值按比例同步到数字框
    Protected Overrides Sub OnMyTrack_ValueChange(ByRef e As EventArgs)
        ' Setting range and value below raises NumericUpDown1.ValueChanged; IfSync stops that
        ' handler writing back into CValue.
        IfSync = True
        Me.NumericUpDown1.DecimalPlaces = Me.CNumPoint
        Me.NumericUpDown1.Increment = Me.CNumIncrement
        ' Range is set before Value, so the new value lands inside it; e.g. track 0..1000 with
        ' CNTScale 10 and CValue 250 gives 0..100 and 25.
        Me.NumericUpDown1.Minimum = Me.TrackBar1.Minimum / Me.CNTScale
        Me.NumericUpDown1.Maximum = Me.TrackBar1.Maximum / Me.CNTScale
        Me.NumericUpDown1.Value = Me.CValue / Me.CNTScale
        IfSync = False
        MyBase.OnMyTrack_ValueChange(e)
    End Sub

    '数字框输入的值按比例写回CValue(由滑块范围限制)
    Private Sub NumericUpDown1_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumericUpDown1.ValueChanged
        If IfSync Then Exit Sub
        ' CLng rounds half to even, so 25.05 with CNTScale 10 gives 250.
        Me.CValue = CLng(Me.NumericUpDown1.Value * Me.CNTScale)
    End Sub

End Class
