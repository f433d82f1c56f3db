''' <summary>
''' 主窗体的状态栏。五个面板依次为：操作员、输入法、提示消息、滚动标题、时间；
''' 操作员、输入法和滚动标题为空时不显示。
''' Mono 的 Application.ExitThread（取消登录）会立即释放主窗体，之后 Load 里写入的消息不再显示。
''' </summary>
Public Class TipBar
    Inherits XP_Style_Control_Library.StatusBar

    ''' <summary>
    ''' These indices follow the order in which New adds the panels. The fifth, Time panel (index 4)
    ''' has no constant.
    ''' </summary>
    Private Const pnlOperator As Short = 0, pnlInputMethod As Short = 1, pnlTip As Short = 2, pnlRoll As Short = 3
    Private WithEvents tmrTip As New Timer '消息显示到时清除
    Private WithEvents tmrRoll As New Timer '滚动标题
    Private mRollCaption As String = ""

    Public Sub New()
        MyBase.New()
        Dim t As Panel.PanelTypeEnum
        ' Operator, input method and roll are the three Spring panels, and they start hidden. The
        ' tip panel and the time panel are visible from the start.
        For Each t In New Panel.PanelTypeEnum() {Panel.PanelTypeEnum.Spring, Panel.PanelTypeEnum.Spring, _
                Panel.PanelTypeEnum.Contents, Panel.PanelTypeEnum.Spring, Panel.PanelTypeEnum.Time}
            ' 面板的字体和颜色要先设好，只重绘单个面板时要用到
            Dim pnl As New Panel
            pnl.Font = Me.Font
            pnl.ForeColor = Me.ForeColor
            pnl.BackColor = Me.BackColor
            pnl.Type = t
            pnl.Visible = (t <> Panel.PanelTypeEnum.Spring)
            Panels.Add(pnl)
        Next
        Panels(pnlTip).TextAlignment = Panel.AlignmentEnum.Left
        ' This 500 ms interval gives the half-second roll step. tmrTip gets its interval from each
        ' Tip write instead.
        tmrRoll.Interval = 500
    End Sub

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        tmrTip.Dispose()
        tmrRoll.Dispose()
        MyBase.Dispose(disposing)
    End Sub

    ''' <summary>
    ''' 提示消息。Alert 非 0（1 或 True）时红色显示；Seconds 秒后清除，0 表示一直显示。
    ''' 读取时返回当前显示的消息。
    ''' </summary>
    Public Property Tip(Optional ByVal Alert As Integer = 0, Optional ByVal Seconds As Integer = 0) As String
        Get
            Return Panels(pnlTip).Text
        End Get
        Set(ByVal Value As String)
            ' Writes after disposal are skipped, so Panels is not touched.
            If IsDisposed Then Exit Property
            ' Stopping the timer first cancels the pending clear of the previous message. After
            ' Tip(0, 5) = "a" and then Tip(0, 0) = "b", "b" stays until replaced.
            tmrTip.Enabled = False
            ' The colour is set on every write, so a non-alert message returns to the bar's
            ' ForeColor.
            Panels(pnlTip).ForeColor = IIf(Alert <> 0, Color.Red, Me.ForeColor)
            Panels(pnlTip).Text = Value
            If Seconds > 0 Then
                ' Seconds becomes milliseconds, so 3 gives 3000.
                tmrTip.Interval = Seconds * 1000
                tmrTip.Enabled = True
            End If
        End Set
    End Property

    ''' <summary>
    ''' 同 Tip，如 tbr(0, 3) = "…"。
    ''' </summary>
    Default Public Property Item(ByVal Alert As Integer, ByVal Seconds As Integer) As String
        Get
            ' Alert and Seconds only matter when setting; the getter ignores them.
            Return Tip(Alert, Seconds)
        End Get
        Set(ByVal Value As String)
            Tip(Alert, Seconds) = Value
        End Set
    End Property

    Public Property [Operator]() As String
        Get
            Return Panels(pnlOperator).Text
        End Get
        Set(ByVal Value As String)
            SetText(pnlOperator, Value)
        End Set
    End Property

    Public Property InputMethod() As String
        Get
            Return Panels(pnlInputMethod).Text
        End Get
        Set(ByVal Value As String)
            SetText(pnlInputMethod, Value)
        End Set
    End Property

    ''' <summary>
    ''' 滚动显示的标题（后接几个空格隔开首尾），每半秒把首字移到末尾。
    ''' </summary>
    Public Property RollCaption() As String
        Get
            Return mRollCaption
        End Get
        Set(ByVal Value As String)
            mRollCaption = Value
            ' The four trailing spaces keep the tail apart from the head while rolling. An empty
            ' value stays empty, so SetText hides the panel.
            SetText(pnlRoll, Value & IIf(Value = "", "", "    "))
            ' The roll timer runs only while there is a caption.
            tmrRoll.Enabled = (Value <> "")
        End Set
    End Property

    Private Sub SetText(ByVal Index As Short, ByVal Value As String)
        If IsDisposed Then Exit Sub
        ' Visibility follows the text, so clearing a value also hides its panel.
        Panels(Index).Visible = (Value <> "")
        Panels(Index).Text = Value
    End Sub

    Private Sub tmrTip_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tmrTip.Tick
        ' The timer fires once per message and then stops.
        tmrTip.Enabled = False
        Panels(pnlTip).Text = ""
    End Sub

    Private Sub tmrRoll_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tmrRoll.Tick
        Dim s As String = Panels(pnlRoll).Text
        ' This rotates the panel text and leaves mRollCaption alone, so RollCaption still returns
        ' the unrotated value. "AB" plus four spaces becomes "B" plus four spaces plus "A".
        Panels(pnlRoll).Text = Mid(s, 2) & Mid(s, 1, 1)
    End Sub
End Class
