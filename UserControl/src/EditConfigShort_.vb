''' <summary>
''' A configuration row control made of a name label, a slider (TrackBar1) and a value label
''' (Label3). Label3 shows the slider position divided by CNTScale, either as a formatted number
''' followed by CUnit or, in the time style, as a DisTime string. Slider changes, whether from the
''' user or from CValue, go through TrackBar1_ValueChanged, which stores the position in
''' _trackValue, refreshes Label3 and raises CValueChange. The CNum* properties only hold numbers
''' derived from the slider range and scale, and nothing here applies them to a control. CTrackMax
''' and CTrackMin divide by the scale in effect when they run, so set CNTScale before them.
''' </summary>
Public Class EditConfigShort_

#Region "属性&方法"
    Private _cName As String = "CName"
    Private _cUnit As String = "CUnit"
    Private _cView As String = "CView"
    Private _cRange As String = "(CRange)"

    Private _numMax As Double = 1000
    Private _numMin As Double = 0
    Private _numIncrement As Double = 1
    Private _numPoint As Byte = 0

    ''' <summary>
    ''' Format string for the scaled value in Label3. CNumPoint rebuilds it, and the default "0"
    ''' matches the default of zero decimal places.
    ''' </summary>
    Private _strFomat As String = "0"

    Private _trackMax As Double = 1000
    Private _trackMin As Double = 0
    Private _trackValue As Long = 0

    ''' <summary>
    ''' Divisor from slider units to displayed units. The setter turns 0 into 1, so the divisions
    ''' below never divide by zero.
    ''' </summary>
    Private _ntScale As Long = 1

    Private _cViewStyle As CVType = CVType.正常显示

    Private _cNumRightMove As Long = 0
    Private _cRangeRightMove As Long = 0

    Private panel2Left As Long = 78
    Private cRangeLeft As Long = 280

    ''' <summary>
    ''' Only two underlying values exist, 0 and 1. Every alias equals one of them, so any alias
    ''' compares equal to either 正常显示 or 显示时间.
    ''' </summary>
    Public Enum CVType As Byte
        正常显示 = 0
        显示时间
        '页面设计器中的其他名称：数值显示(0)、时间显示(1)
        CVType_Integer = 0 : CUpDown = 0 : vName = 0 : Value = 0 : CView = 0 : numtrackbar = 0 : CVNumText = 0 : CNumeric = 0 : CVNumberic = 0
        CVType_Float = 1 : CTrackBar = 1 : vValue = 1 : Time_Up = 1
    End Enum

    ''' <summary>
    ''' Stays False until the constructor finishes, so TrackBar1_ValueChanged ignores range changes
    ''' made during construction.
    ''' </summary>
    Private IfInit As Boolean = False

    <ComponentModel.Description("配置项目名称")> _
    Public Property CName() As String
        Get
            Return _cName
        End Get
        Set(ByVal value As String)
            _cName = value
            Me.Label1.Text = _cName
        End Set
    End Property
    <ComponentModel.Description("单位")> _
    Public Property CUnit() As String
        Get
            Return _cUnit
        End Get
        Set(ByVal value As String)
            _cUnit = value
            ' This shows the slider step divided by CNTScale, in the same format as a value
            ' change.
            If _cViewStyle = CVType.正常显示 Then
                Me.Label3.Text = Format(Me.TrackBar1.Value / _ntScale, _strFomat) + _cUnit
            Else
                Me.Label3.Text = DisTime(Me.TrackBar1.Value / _ntScale)
            End If
        End Set
    End Property
    <ComponentModel.Description("当前显示值")> _
    Public Property CView() As String
        Get
            Return _cView
        End Get
        Set(ByVal value As String)
            _cView = value
            Me.Label3.Text = _cView
        End Set
    End Property
    <ComponentModel.Description("显示值是数值还是转换后的时间")> _
    Public Property CViewStyle() As CVType
        Get
            Return _cViewStyle
        End Get
        Set(ByVal value As CVType)
            ' The Byte value is checked against 0 and 1. Any other number is stored as 正常显示, so
            ' the display code only ever sees the two styles.
            If (value = CVType.正常显示 Or value = CVType.显示时间) = False Then
                _cViewStyle = CVType.正常显示
            Else
                _cViewStyle = value
            End If
        End Set
    End Property

    <ComponentModel.Description("配置范围")> _
    Public Property CRange() As String
        Get
            Return _cRange
        End Get
        Set(ByVal value As String)
            _cRange = value
            Me.Label4.Text = _cRange
        End Set
    End Property
    <ComponentModel.Description("NumericUpDown1控件最大值")> _
    Public Property CNumMax() As Double
        Get
            Return _numMax
        End Get
        Set(ByVal value As Double)
            If value = 0 Then
                _numMax = 1
            Else
                _numMax = value
            End If
        End Set
    End Property
    <ComponentModel.Description("NumericUpDown1控件最小值")> _
    Public Property CNumMin() As Double
        Get
            Return _numMin
        End Get
        Set(ByVal value As Double)
            _numMin = value
        End Set
    End Property
    <ComponentModel.Description("NumericUpDown1控件每次增加或减少数量")> _
    Public Property CNumIncrement() As Double
        Get
            Return _numIncrement
        End Get
        Set(ByVal value As Double)
            _numIncrement = value
        End Set
    End Property

    <ComponentModel.Description("NumericUpDown1控件小数点位数")> _
    Public Property CNumPoint() As Double
        Get
            Return _numPoint
        End Get
        Set(ByVal value As Double)
            ' The Double is narrowed to Byte with rounding. A negative value or one above 255
            ' raises an overflow here.
            _numPoint = value
            If _numPoint > 0 Then
                ' Builds one "0" per decimal place. For example, 2 gives "00" and then "0.00", so
                ' 12.5 is shown as "12.50".
                _strFomat = ""
                For i As Byte = 1 To _numPoint
                    _strFomat = Trim(_strFomat & "0")
                Next
                _strFomat = "0." + _strFomat
            Else
                _strFomat = "0"
            End If
        End Set
    End Property

    <ComponentModel.Description("TrackBar1控件最大值")> _
    Public Property CTrackMax() As Double
        Get
            Return _trackMax
        End Get
        Set(ByVal value As Double)
            If value = 0 Then
                _trackMax = 1
            Else
                _trackMax = value
            End If
            ' The Double is narrowed to the TrackBar's Integer Maximum. CNumMax is then derived
            ' from it: a maximum of 1000 with scale 10 gives 100.
            Me.TrackBar1.Maximum = _trackMax
            Me.CNumMax = _trackMax / _ntScale
        End Set
    End Property
    <ComponentModel.Description("TrackBar1控件最小值")> _
    Public Property CTrackMin() As Double
        Get
            Return _trackMin
        End Get
        Set(ByVal value As Double)
            _trackMin = value
            ' The TrackBar rejects a Value outside its range, so the current value is raised to
            ' the new minimum before Minimum changes. This raises ValueChanged and, once IfInit is
            ' set, also CValueChange.
            If Me.TrackBar1.Value < _trackMin Then Me.TrackBar1.Value = _trackMin
            Me.TrackBar1.Minimum = _trackMin
            Me.CNumMin = _trackMin / _ntScale
        End Set
    End Property

    <ComponentModel.Description("NumericUpDown1控件值和TrackBar1值的比例(倍数）")> _
    Public Property CNTScale() As Long

        Get
            Return _ntScale
        End Get
        Set(ByVal value As Long)
            ' A zero scale becomes 1 without recomputing CNumMax. Only CNumMax is recomputed here.
            ' CNumMin keeps whatever CTrackMin computed with the earlier scale.
            If value = 0 Then
                _ntScale = 1
            Else
                _ntScale = value
                Me.CNumMax = _trackMax / _ntScale
            End If
        End Set
    End Property
    <ComponentModel.Description("TrackBar1的值")> _
    Public Property CValue() As Long
        Get
            Return _trackValue
        End Get
        Set(ByVal value As Long)
            _trackValue = value
            ' Clamps to the TrackBar's current range. For example, with range 0..1000, setting
            ' 1500 stores 1000.
            If _trackValue > Me.TrackBar1.Maximum Then
                _trackValue = Me.TrackBar1.Maximum
                value = Me.TrackBar1.Maximum
            End If
            If _trackValue < Me.TrackBar1.Minimum Then
                _trackValue = Me.TrackBar1.Minimum
                value = Me.TrackBar1.Minimum
            End If

            ' This uses TrackBar1.Value before it is assigned below. The text is final only when
            ' the value is unchanged; otherwise the ValueChanged handler overwrites it with the
            ' new value.
            If _cViewStyle = CVType.正常显示 Then
                Me.Label3.Text = Format(Me.TrackBar1.Value / _ntScale, _strFomat) + _cUnit
            Else
                Me.Label3.Text = DisTime(Me.TrackBar1.Value / _ntScale)
            End If

            ' Assigning an equal Value raises no ValueChanged, so CValueChange is raised directly,
            ' with Nothing as its event arguments. Every CValue assignment therefore notifies
            ' listeners.
            If Me.TrackBar1.Value = _trackValue Then
                Me.OnMyTrack_ValueChange(Nothing)

            Else
                ' Raises TrackBar1_ValueChanged, which refreshes Label3 and raises CValueChange.
                Me.TrackBar1.Value = _trackValue
            End If
        End Set
    End Property

    <ComponentModel.Description("CValue值发生变化时发生")> _
    Public Event CValueChange As EventHandler

    Protected Overridable Sub OnMyTrack_ValueChange(ByRef e As EventArgs)
        RaiseEvent CValueChange(Me, e)
    End Sub
#End Region

#Region "控件事件"
    Public Sub New()
        '控件初始化
        InitializeComponent()
        Me.SuspendLayout()
        Dim fontx As New Font("宋体", 9, FontStyle.Regular, GraphicsUnit.Point)
        Me.Font = fontx
        Me.Label1.Text = _cName
        Me.Label3.Text = _cView
        Me.Label4.Text = _cRange
        Me.TrackBar1.Maximum = _trackMax
        Me.TrackBar1.Minimum = _trackMin
        ' Set last, so that ValueChanged events from the Maximum and Minimum assignments above are
        ' skipped.
        IfInit = True
        Me.Refresh()
        Me.ResumeLayout()
    End Sub

    Private Sub MyControl_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
    End Sub

    Private Sub NumericUpDown1_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs)
    End Sub


    Private Sub TrackBar1_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar1.ValueChanged
        If IfInit = False Then Exit Sub
        Try
            ' Keeps CValue in step with user drags, which never pass through the CValue setter.
            _trackValue = Me.TrackBar1.Value

            If _cViewStyle = CVType.正常显示 Then
                ' The Double quotient is formatted directly. In the time branch it is narrowed to
                ' UInteger with rounding, so 15 with scale 10 gives 1.5, which becomes 2.
                Me.Label3.Text = Format(_trackValue / _ntScale, _strFomat) + _cUnit
            Else
                Me.Label3.Text = DisTime(_trackValue / _ntScale)
            End If
            If IfInit Then Me.OnMyTrack_ValueChange(e)
        Catch ex As Exception
            ' Any exception, such as an overflow when narrowing a negative value for DisTime, is
            ' shown to the user and not propagated.
            MsgBox(ex.ToString)
        End Try

    End Sub
#End Region

#Region "自定义函数"


    '时间显示
    Private Function DisTime(ByVal Sec As UInteger, Optional ByVal multiple As Decimal = 1) As String
        ' Splits a second count into units, omitting zero parts below a day. For example, 125
        ' gives "2min 5s", 3605 gives "1h 5s" and 7200 gives "2h ". At 86400 or more, every unit
        ' is written, so 90061 gives "1d 1h 1min 1s". Callers here never pass multiple, so temp is
        ' a whole number.
        Dim temp As Decimal = multiple * Sec
        If temp < 60 Then
            Return CStr(temp) + "s"
        ElseIf temp < 3600 Then
            If temp Mod 60 = 0 Then
                Return CStr(CLng(Int(temp)) \ 60) + "min "
            Else
                Return CStr(CLng(Int(temp)) \ 60) + "min " + CStr(temp Mod 60) + "s"
            End If
        ElseIf temp < 86400 Then
            ' Whole minutes within the hour: 3605 Mod 3600 is 5, and 5 \ 60 is 0, so the minutes
            ' part is left out.
            If CLng(Int(temp Mod 3600)) \ 60 = 0 Then
                If (temp Mod 3600) Mod 60 = 0 Then
                    Return CStr(CLng(Int(temp)) \ 3600) + "h "
                Else
                    Return CStr(CLng(Int(temp)) \ 3600) + "h " + CStr((temp Mod 3600) Mod 60) + "s"
                End If
            Else
                If (temp Mod 3600) Mod 60 = 0 Then
                    Return CStr(CLng(Int(temp)) \ 3600) + "h " + CStr(CLng(Int(temp Mod 3600)) \ 60) + "min "
                Else
                    Return CStr(CLng(Int(temp)) \ 3600) + "h " + CStr(CLng(Int(temp Mod 3600)) \ 60) + "min " + CStr((temp Mod 3600) Mod 60) + "s"
                End If
            End If
        Else
            '86400秒,1天
            Return CStr(CLng(Int(temp)) \ 86400) + "d " + CStr(CLng(Int(temp Mod 86400)) \ 3600) + "h " + CStr(CLng(Int(temp Mod 86400 Mod 3600)) \ 60) + "min " + CStr(temp Mod 86400 Mod 3600 Mod 60) + "s"
        End If

    End Function

#End Region

End Class
