Imports System.ComponentModel
Imports System.Drawing.Drawing2D

''' <summary>
''' XP 风格的水平滚动条：两端是箭头按钮(每次 SmallChange)，点击滑道按 LargeChange 翻页，
''' 拖动滑块时 ScrollTrack = True 随拖随变，否则放开鼠标时才改变 Value。
''' </summary>
<DefaultEvent("ValueChanged")> Public Class ScrollBar
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Raised only from the Value setter, and only when the stored value changes. Arrow, track and
    ''' drag input all go through that setter.
    ''' </summary>
    Public Event ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs)

    Private mLargeChange As Long = 10
    Private mSmallChange As Long = 1
    Private mMaximum As Long = 100
    Private mMinimum As Long = 0
    Private mValue As Long = 0
    Private mScrollTrack As Boolean = True
    ''' <summary>
    ''' 拖动滑块时滑块所在的值，以及按下点到滑块左端的距离；不在拖动时 IsDragging 为 False。
    ''' </summary>
    Private IsDragging As Boolean = False
    ''' <summary>
    ''' DragOffset is the distance from the thumb's left edge to the press point. Keeping it stops
    ''' the thumb jumping under the cursor when a drag starts.
    ''' </summary>
    Private DragValue As Long
    Private DragOffset As Integer

    Public Sub New()
        MyBase.New()
        Me.SetStyle(ControlStyles.UserPaint Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.ResizeRedraw, True)
        Me.Size = New Size(180, 17)
    End Sub

    Public Property LargeChange() As Long
        Get
            Return mLargeChange
        End Get
        Set(ByVal Value As Long)
            mLargeChange = Value
            ' Repaints because LargeChange also sets the thumb length in ThumbRect.
            Invalidate()
        End Set
    End Property

    Public Property SmallChange() As Long
        Get
            Return mSmallChange
        End Get
        Set(ByVal Value As Long)
            ' No repaint is needed: SmallChange is used only when an arrow button is clicked.
            mSmallChange = Value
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
            ' The range setters clamp mValue directly, so neither Invalidate nor ValueChanged runs
            ' for that adjustment.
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
            ' Inside the setter, Value means the incoming parameter. It is clamped first, so
            ' setting a value already at a bound raises no event.
            Value = Math.Max(mMinimum, Math.Min(mMaximum, Value))
            If Value = mValue Then Exit Property
            mValue = Value
            Invalidate()
            ' The event fires after the new value is stored, so handlers reading Value see it.
            RaiseEvent ValueChanged(Me, New System.EventArgs)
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

    '两端按钮是边长为 Height 的正方形，中间是滑道；滑块长度按 LargeChange 占整个范围的比例，至少 8 像素
    Private Function ThumbRect(ByVal v As Long) As Rectangle
        ' Track length is the width minus two square buttons: 180 × 17 gives 180 - 34 = 146.
        Dim TrackLength As Integer = Math.Max(0, Width - 2 * Height)
        Dim ThumbLength As Integer = TrackLength
        If mMaximum > mMinimum Then
            ' The thumb takes the share that LargeChange has of range plus LargeChange. For 0 to
            ' 100 with 10, that is 146 × 10 / 110 ≈ 13.3, so 13; it is at least 8 and at most the
            ' track length.
            ThumbLength = Math.Max(8, CInt(TrackLength * mLargeChange / (mMaximum - mMinimum + mLargeChange)))
            ThumbLength = Math.Min(ThumbLength, TrackLength)
            ' For v = 50, (146 - 13) × 50 / 100 = 66.5, and CInt's banker's rounding gives 66, so
            ' the thumb starts at 17 + 66 = 83.
            Return New Rectangle(Height + CInt((TrackLength - ThumbLength) * (v - mMinimum) / (mMaximum - mMinimum)), 0, ThumbLength, Height)
        End If
        ' An empty or inverted range makes the thumb fill the whole track.
        Return New Rectangle(Height, 0, ThumbLength, Height)
    End Function

    Private Sub DrawButton(ByVal g As Graphics, ByVal r As Rectangle)
        ' Buttons narrower or lower than 2 pixels are skipped, so the gradient brush is never
        ' built on a degenerate rectangle.
        If r.Width < 2 OrElse r.Height < 2 Then Exit Sub
        Dim c1, c2 As Color
        If Enabled Then
            c1 = ColorTranslator.FromWin32(RGB(225, 234, 254))
            c2 = ColorTranslator.FromWin32(RGB(174, 200, 247))
        Else
            c1 = ColorTranslator.FromWin32(RGB(244, 243, 238))
            c2 = ColorTranslator.FromWin32(RGB(232, 232, 221))
        End If
        g.FillRectangle(New LinearGradientBrush(r, c1, c2, LinearGradientMode.Vertical), r)
        g.DrawRectangle(New Pen(ColorTranslator.FromWin32(RGB(164, 185, 238))), r.X, r.Y, r.Width - 1, r.Height - 1)
    End Sub

    Private Sub ScrollBar_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles MyBase.Paint
        Dim g As Graphics = e.Graphics
        g.Clear(ColorTranslator.FromWin32(RGB(244, 243, 238)))
        Dim h As Integer = Height
        Dim cy As Integer = h \ 2
        Dim ArrowBrush As Brush = New SolidBrush(IIf(Enabled, ColorTranslator.FromWin32(RGB(77, 97, 133)), ColorTranslator.FromWin32(RGB(201, 199, 186))))
        '左右箭头按钮
        DrawButton(g, New Rectangle(0, 0, h, h))
        DrawButton(g, New Rectangle(Width - h, 0, h, h))
        ' The left arrow's tip sits 2 pixels left of the button centre. For h = 17 the points are
        ' (10,4), (10,12) and (6,8).
        g.FillPolygon(ArrowBrush, New Point() {New Point(h \ 2 + 2, cy - 4), New Point(h \ 2 + 2, cy + 4), New Point(h \ 2 - 2, cy)})
        ' This mirrors the left arrow, measured from the right edge, with the tip pointing right.
        g.FillPolygon(ArrowBrush, New Point() {New Point(Width - h \ 2 - 2, cy - 4), New Point(Width - h \ 2 - 2, cy + 4), New Point(Width - h \ 2 + 2, cy)})
        '滑块及中间的三道纹
        Dim r As Rectangle = ThumbRect(IIf(IsDragging, DragValue, mValue))
        ' While dragging, the thumb is drawn at DragValue, so it follows the mouse even when
        ' ScrollTrack is False and Value has not changed yet.
        DrawButton(g, r)
        ' Grip lines appear only when the thumb is at least 14 pixels wide: three white lines at
        ' the centre offsets -2, 0 and +2, each with a shaded line one pixel right and lower.
        If Enabled AndAlso r.Width >= 14 Then
            For i As Integer = -2 To 2 Step 2
                g.DrawLine(Pens.White, r.X + r.Width \ 2 + i, cy - 3, r.X + r.Width \ 2 + i, cy + 2)
                g.DrawLine(New Pen(ColorTranslator.FromWin32(RGB(140, 176, 248))), r.X + r.Width \ 2 + i + 1, cy - 2, r.X + r.Width \ 2 + i + 1, cy + 3)
            Next
        End If
    End Sub

    Private Sub ScrollBar_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles MyBase.MouseDown
        If e.Button <> MouseButtons.Left Then Exit Sub
        ' Hit testing uses the thumb at the stored value.
        Dim r As Rectangle = ThumbRect(mValue)
        ' The button zones are tested before the thumb. A click in the track left of the thumb
        ' pages down by LargeChange, and a click right of it pages up.
        If e.X < Height Then
            Value = mValue - mSmallChange
        ElseIf e.X >= Width - Height Then
            Value = mValue + mSmallChange
        ElseIf e.X < r.X Then
            Value = mValue - mLargeChange
        ElseIf e.X >= r.Right Then
            Value = mValue + mLargeChange
        Else
            ' A press inside the thumb only starts a drag; Value is left alone until the mouse
            ' moves or is released.
            IsDragging = True
            DragValue = mValue
            DragOffset = e.X - r.X
        End If
    End Sub

    Private Sub ScrollBar_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles MyBase.MouseMove
        If Not IsDragging Then Exit Sub
        ' ThumbRect is called with mMinimum only for its width, which does not depend on the value
        ' passed in.
        Dim r As Rectangle = ThumbRect(mMinimum)
        ' FreeLength is the distance the thumb's left edge can travel. Zero or less means the
        ' thumb fills the track, and the drag is ignored.
        Dim FreeLength As Integer = Width - 2 * Height - r.Width
        If FreeLength <= 0 Then Exit Sub
        ' 滑块左端离滑道起点的距离按比例换成值
        DragValue = mMinimum + CLng((e.X - DragOffset - Height) * (mMaximum - mMinimum) / FreeLength)
        ' For 180 × 17 with a 13-pixel thumb, FreeLength is 133. With the cursor at 100 and
        ' DragOffset 5, (100 - 5 - 17) × 100 / 133 ≈ 58.6 gives 59. Positions past either end are
        ' clamped here.
        DragValue = Math.Max(mMinimum, Math.Min(mMaximum, DragValue))
        ' With ScrollTrack, each move sets Value and may raise ValueChanged; otherwise only
        ' DragValue changes.
        If mScrollTrack Then Value = DragValue
        ' This repaint is needed when ScrollTrack is False, because nothing else moves the drawn
        ' thumb.
        Invalidate()
    End Sub

    Private Sub ScrollBar_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles MyBase.MouseUp
        If Not IsDragging Then Exit Sub
        ' The flag is cleared before Value is set, so the repaint uses mValue.
        IsDragging = False
        ' With ScrollTrack True, DragValue usually already equals mValue, so no second event fires
        ' on release.
        Value = DragValue
        Invalidate()
    End Sub

    Private Sub ScrollBar_EnabledChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.EnabledChanged
        ' Repaints so the buttons, arrows and grip switch to their disabled or enabled colours.
        Invalidate()
    End Sub

End Class
