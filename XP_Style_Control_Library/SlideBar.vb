Imports System.ComponentModel
Imports System.Drawing.Drawing2D

''' <summary>
''' XP 风格的滑杆(trackbar)：凹槽上一个滑块，可显示刻度。拖动或点击凹槽(LargeChange)、
''' 方向键(SmallChange)、PageUp/PageDown(LargeChange)、鼠标滚轮(WheelValue)改变 Value。
''' 竖直方向时整个图形旋转 90 度，Minimum 在上。
''' </summary>
<DefaultEvent("ValueChanged")> Public Class SlideBar
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Raised only from the Value setter when the clamped value differs from the stored one; mouse,
    ''' wheel and key input all pass through it.
    ''' </summary>
    Public Event ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs)

    Public Enum StyleEnum
        ''' <summary>矩形滑块</summary>
        pRect = 0
        ''' <summary>下端带尖的滑块</summary>
        pThumb = 1
    End Enum

    ''' <summary>
    ''' 滑块沿滑杆方向的宽度；凹槽两端各让出半个滑块。
    ''' </summary>
    Private Const THUMB As Integer = 11
    Private mLargeChange As Long = 5
    Private mSmallChange As Long = 1
    Private mWheelValue As Long = 1
    Private mMaximum As Long = 10
    Private mMinimum As Long = 0
    Private mValue As Long = 0
    Private mOrientation As System.Windows.Forms.Orientation = Orientation.Horizontal
    Private mScrollTrack As Boolean = True
    Private mShowTick As Boolean = True
    Private mTickColor As Color = Color.Black
    Private mTickFrequency As Integer = 1
    Private mStyle As StyleEnum = StyleEnum.pRect
    ''' <summary>
    ''' Unlike ScrollBar, no press offset is kept: PosToValue centres the thumb on the cursor, so
    ''' the thumb jumps to centre on the first move.
    ''' </summary>
    Private IsDragging As Boolean = False
    Private DragValue As Long

    Public Sub New()
        MyBase.New()
        Me.SetStyle(ControlStyles.UserPaint Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.ResizeRedraw, True)
        ' Drawing uses fixed cross-axis coordinates up to y = 23, so a thickness of 24 pixels
        ' holds the groove, the thumb and the ticks.
        Me.Size = New Size(150, 24)
    End Sub

#Region "属性"
    Public Property LargeChange() As Long
        Get
            Return mLargeChange
        End Get
        Set(ByVal Value As Long)
            ' LargeChange, SmallChange and WheelValue affect input only, not drawing, so their
            ' setters do not repaint.
            mLargeChange = Value
        End Set
    End Property

    Public Property SmallChange() As Long
        Get
            Return mSmallChange
        End Get
        Set(ByVal Value As Long)
            mSmallChange = Value
        End Set
    End Property

    <Description("鼠标滚轮每格改变的值")> _
    Public Property WheelValue() As Long
        Get
            Return mWheelValue
        End Get
        Set(ByVal Value As Long)
            mWheelValue = Value
        End Set
    End Property

    ''' <summary>
    ''' 改变范围时 Value 不引发 ValueChanged，只收进新范围。
    ''' </summary>
    Public Property Maximum() As Long
        Get
            Return mMaximum
        End Get
        Set(ByVal Value As Long)
            mMaximum = Value
            ' Narrowing the range clamps mValue directly, without ValueChanged.
            If mValue > Value Then mValue = Value
            Invalidate()
        End Set
    End Property

    Public Property Minimum() As Long
        Get
            Return mMinimum
        End Get
        Set(ByVal Value As Long)
            mMinimum = Value
            If mValue < Value Then mValue = Value
            Invalidate()
        End Set
    End Property

    ''' <summary>
    ''' 超出范围的值取边界值；值有变化才引发 ValueChanged。
    ''' </summary>
    Public Property Value() As Long
        Get
            Return mValue
        End Get
        Set(ByVal Value As Long)
            Value = Math.Max(mMinimum, Math.Min(mMaximum, Value))
            If Value = mValue Then Exit Property
            ' The new value is stored before the event, so handlers reading Value see it.
            mValue = Value
            Invalidate()
            RaiseEvent ValueChanged(Me, New System.EventArgs)
        End Set
    End Property

    Public Property Orientation() As System.Windows.Forms.Orientation
        Get
            Return mOrientation
        End Get
        Set(ByVal Value As System.Windows.Forms.Orientation)
            mOrientation = Value
            ' Only the drawing rotates; Size is not changed here. A vertical bar therefore needs
            ' its length in Height and about 24 pixels of Width.
            Invalidate()
        End Set
    End Property

    <Description("拖动滑块时是否随时改变值")> _
    Public Property ScrollTrack() As Boolean
        Get
            Return mScrollTrack
        End Get
        Set(ByVal Value As Boolean)
            mScrollTrack = Value
        End Set
    End Property

    Public Property ShowTick() As Boolean
        Get
            Return mShowTick
        End Get
        Set(ByVal Value As Boolean)
            mShowTick = Value
            Invalidate()
        End Set
    End Property

    Public Property TickColor() As Color
        Get
            Return mTickColor
        End Get
        Set(ByVal Value As Color)
            mTickColor = Value
            Invalidate()
        End Set
    End Property

    Public Property TickFrequency() As Integer
        Get
            Return mTickFrequency
        End Get
        Set(ByVal Value As Integer)
            mTickFrequency = Value
            Invalidate()
        End Set
    End Property

    <Description("滑块的样式")> _
    Public Property Style() As StyleEnum
        Get
            Return mStyle
        End Get
        Set(ByVal Value As StyleEnum)
            mStyle = Value
            Invalidate()
        End Set
    End Property

    ''' <summary>
    ''' Hidden from the property grid. The getter always returns a fixed text, and the setter does
    ''' nothing but repaint.
    ''' </summary>
    <Browsable(False)> _
    Public Property ZHUIHOUJIAZHAI() As String
        Get
            Return "最后加载的属性，为了控制自定义控件属性加载的顺序！"
        End Get
        Set(ByVal Value As String)
            '其它属性都已设置，按最终的范围重画
            Invalidate()
        End Set
    End Property
#End Region

#Region "绘制"
    '沿滑杆方向的长度
    Private ReadOnly Property AxisLength() As Integer
        Get
            ' Picks the control dimension that runs along the bar, matching the coordinate the
            ' mouse handlers read.
            Return IIf(mOrientation = Orientation.Horizontal, Width, Height)
        End Get
    End Property

    '值对应的滑块左端位置
    Private Function ValueToPos(ByVal v As Long) As Integer
        ' An empty or inverted range puts the thumb at 0.
        If mMaximum <= mMinimum Then Return 0
        ' The thumb's left edge moves over AxisLength - THUMB pixels. For width 150 and range 0 to
        ' 10, v = 5 gives 139 × 5 / 10 = 69.5, which CInt rounds to 70.
        Return CInt((AxisLength - THUMB) * (v - mMinimum) / (mMaximum - mMinimum))
    End Function

    '滑块中心所在位置对应的值
    Private Function PosToValue(ByVal p As Integer) As Long
        ' This inverts ValueToPos for a cursor at the thumb centre: THUMB \ 2 = 5 is subtracted
        ' first. For p = 75, (75 - 5) × 10 / 139 ≈ 5.04 gives 5.
        If AxisLength <= THUMB Then Return mMinimum
        Dim v As Long = mMinimum + CLng((p - THUMB \ 2) * (mMaximum - mMinimum) / (AxisLength - THUMB))
        ' Clamps cursors beyond either end, so dragging past the bar pins the value at Minimum or
        ' Maximum.
        Return Math.Max(mMinimum, Math.Min(mMaximum, v))
    End Function

    Private Sub SlideBar_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles MyBase.Paint
        Dim g As Graphics = e.Graphics
        g.Clear(BackColor)
        If mOrientation = Orientation.Vertical Then
            ' Rotating then translating maps drawing point (x, y) to screen (Width - y, x). The
            ' axis runs downward from the top, so Minimum is at the top, and the same horizontal
            ' coordinates work unchanged.
            g.TranslateTransform(Width, 0)
            g.RotateTransform(90)
        End If
        Dim L As Integer = AxisLength
        '凹槽：上左深、下右白
        g.FillRectangle(New SolidBrush(ColorTranslator.FromWin32(RGB(236, 235, 230))), THUMB \ 2, 8, L - THUMB, 4)
        ' Dark lines on the top and left and white lines on the bottom and right make the groove
        ' look sunken.
        g.DrawLine(New Pen(ColorTranslator.FromWin32(RGB(157, 156, 153))), THUMB \ 2, 8, L - THUMB \ 2 - 1, 8)
        g.DrawLine(New Pen(ColorTranslator.FromWin32(RGB(157, 156, 153))), THUMB \ 2, 8, THUMB \ 2, 11)
        g.DrawLine(Pens.White, THUMB \ 2, 11, L - THUMB \ 2 - 1, 11)
        g.DrawLine(Pens.White, L - THUMB \ 2 - 1, 8, L - THUMB \ 2 - 1, 11)
        '刻度：画在滑块下方，刻度比像素还密时不画
        If mShowTick AndAlso mTickFrequency > 0 AndAlso mMaximum > mMinimum _
            AndAlso (mMaximum - mMinimum) \ mTickFrequency <= L Then
            Dim TickPen As New Pen(mTickColor)
            ' The loop stops at the last multiple that fits, so 0 to 10 with frequency 3 marks 0,
            ' 3, 6 and 9 but not 10.
            For v As Long = mMinimum To mMaximum Step mTickFrequency
                ' Each tick sits under the thumb centre for that value, on rows 21 to 23, below
                ' the thumb's lowest point at 19.
                g.DrawLine(TickPen, ValueToPos(v) + THUMB \ 2, 21, ValueToPos(v) + THUMB \ 2, 23)
            Next
        End If
        '滑块：白到米色渐变，XP 按钮的深蓝边框
        Dim x As Integer = ValueToPos(IIf(IsDragging, DragValue, mValue))
        ' The position comes from DragValue while dragging, so with ScrollTrack False the thumb
        ' follows the mouse while Value waits for the release.
        Dim pts() As Point
        If mStyle = StyleEnum.pThumb Then
            ' The pThumb outline runs from the top corners down the sides to row 14, then to a
            ' point at the centre on row 19. THUMB - 1 makes it 11 pixels wide, inclusive.
            pts = New Point() {New Point(x, 2), New Point(x + THUMB - 1, 2), New Point(x + THUMB - 1, 14), New Point(x + THUMB \ 2, 19), New Point(x, 14)}
        Else
            pts = New Point() {New Point(x, 2), New Point(x + THUMB - 1, 2), New Point(x + THUMB - 1, 19), New Point(x, 19)}
        End If
        Dim BorderColor As Color = IIf(Enabled, ColorTranslator.FromWin32(RGB(0, 60, 116)), ColorTranslator.FromWin32(RGB(171, 171, 141)))
        ' The gradient rectangle spans rows 2 to 19, the same height as both outlines.
        g.FillPolygon(New LinearGradientBrush(New Rectangle(x, 2, THUMB, 18), Color.White, ColorTranslator.FromWin32(RGB(232, 232, 221)), LinearGradientMode.Vertical), pts)
        g.DrawPolygon(New Pen(BorderColor), pts)
    End Sub
#End Region

#Region "鼠标与键盘"
    Private Sub SlideBar_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles MyBase.MouseDown
        If e.Button <> MouseButtons.Left Then Exit Sub
        ' Taking focus on a click lets the arrow keys and the wheel act on this control
        ' afterwards.
        Me.Focus()
        ' Mouse coordinates are not rotated. Drawing x maps to screen y, so in vertical mode e.Y
        ' is the position along the axis and matches ValueToPos.
        Dim p As Integer = IIf(mOrientation = Orientation.Horizontal, e.X, e.Y)
        Dim x As Integer = ValueToPos(mValue)
        ' A click before the thumb steps toward Minimum (left or top) by LargeChange, a click
        ' after it steps toward Maximum, and a click on the thumb starts a drag.
        If p < x Then
            Value = mValue - mLargeChange
        ElseIf p >= x + THUMB Then
            Value = mValue + mLargeChange
        Else
            IsDragging = True
            DragValue = mValue
        End If
    End Sub

    Private Sub SlideBar_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles MyBase.MouseMove
        If Not IsDragging Then Exit Sub
        DragValue = PosToValue(IIf(mOrientation = Orientation.Horizontal, e.X, e.Y))
        If mScrollTrack Then Value = DragValue
        ' Repaints for the ScrollTrack False case, where the Value setter does not run.
        Invalidate()
    End Sub

    Private Sub SlideBar_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles MyBase.MouseUp
        If Not IsDragging Then Exit Sub
        ' The flag is cleared first, so the final repaint draws the thumb at mValue.
        IsDragging = False
        Value = DragValue
        Invalidate()
    End Sub

    Private Sub SlideBar_MouseWheel(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles MyBase.MouseWheel
        ' Each wheel event moves exactly one WheelValue step, whatever the size of Delta. A
        ' positive Delta raises Value, which moves the thumb right, or down in vertical mode.
        Value = mValue + Math.Sign(e.Delta) * mWheelValue
    End Sub

    Protected Overrides Function IsInputKey(ByVal keyData As System.Windows.Forms.Keys) As Boolean
        Select Case keyData
            ' Arrow keys normally move focus between controls; returning True delivers them to
            ' KeyDown instead.
            Case Keys.Left, Keys.Right, Keys.Up, Keys.Down
                Return True
        End Select
        Return MyBase.IsInputKey(keyData)
    End Function

    Private Sub SlideBar_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        Select Case e.KeyCode
            ' Left and Up both lower Value. In vertical mode Up moves the thumb toward the top,
            ' where Minimum is drawn.
            Case Keys.Left, Keys.Up
                Value = mValue - mSmallChange
            Case Keys.Right, Keys.Down
                Value = mValue + mSmallChange
            Case Keys.PageUp
                Value = mValue - mLargeChange
            Case Keys.PageDown
                Value = mValue + mLargeChange
        End Select
    End Sub

    Private Sub SlideBar_EnabledChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.EnabledChanged
        Invalidate()
    End Sub
#End Region

End Class
