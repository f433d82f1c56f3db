Imports System.Drawing.Drawing2D

''' <summary>
''' XP 风格的进度条：圆角边框内按 Value 在 Minimum～Maximum 间的比例画出绿色分块。
''' </summary>
Public Class ProgressBar
    Inherits System.Windows.Forms.UserControl

    Private BorderColor_Normal As Color = ColorTranslator.FromWin32(RGB(127, 157, 185))
    ''' <summary>
    ''' The bounds and Value are Long, and the setters below keep Value inside Minimum to Maximum.
    ''' </summary>
    Private mMaximum As Long = 100
    Private mMinimum As Long = 0
    Private mValue As Long = 0

    Public Sub New()
        MyBase.New()
        ' Double buffering and ResizeRedraw send all drawing through the Paint handler, and
        ' repainting on every resize keeps the block count in step with the width.
        Me.SetStyle(ControlStyles.UserPaint Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.ResizeRedraw, True)
        Me.TabStop = False
        Me.Size = New Size(150, 16)
    End Sub

    Public Property Maximum() As Long
        Get
            Return mMaximum
        End Get
        Set(ByVal Value As Long)
            mMaximum = Value
            ' Lowering Maximum below Value pulls Value down with it. Nothing stops Maximum going
            ' below Minimum; the painter then draws an empty bar.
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
    ''' 超出 Minimum～Maximum 的值取边界值。
    ''' </summary>
    Public Property Value() As Long
        Get
            Return mValue
        End Get
        Set(ByVal Value As Long)
            ' With 0 to 100, setting 150 stores 100 and setting -5 stores 0.
            mValue = Math.Max(mMinimum, Math.Min(mMaximum, Value))
            Invalidate()
        End Set
    End Property

    Private Sub ProgressBar_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles MyBase.Paint
        Dim g As Graphics = e.Graphics
        g.Clear(BackColor)
        ' Below 8 pixels in either direction, only the background is drawn.
        If Width < 8 OrElse Height < 8 Then Exit Sub
        ' 白底圆角边框：四角各让出一个像素
        g.FillRectangle(Brushes.White, 1, 1, Width - 2, Height - 2)
        Dim pen As New Pen(BorderColor_Normal)
        ' Each edge stops one pixel short of both corners, so the corner pixels keep the
        ' background colour and the frame looks rounded.
        g.DrawLine(pen, 1, 0, Width - 2, 0)
        g.DrawLine(pen, 1, Height - 1, Width - 2, Height - 1)
        g.DrawLine(pen, 0, 1, 0, Height - 2)
        g.DrawLine(pen, Width - 1, 1, Width - 1, Height - 2)
        If mMaximum <= mMinimum Then Exit Sub
        ' 分块宽 8、间隔 2，由上下浅、中间深的绿色渐变填充
        Dim r As New Rectangle(3, 3, Width - 6, Height - 6)
        ' With Width 150, r.Width is 144, and Value 50 of 0 to 100 gives 72 filled pixels.
        Dim FillWidth As Integer = CInt(r.Width * (mValue - mMinimum) / (mMaximum - mMinimum))
        Dim br As New LinearGradientBrush(r, ColorTranslator.FromWin32(RGB(190, 245, 190)), ColorTranslator.FromWin32(RGB(37, 190, 33)), LinearGradientMode.Vertical)
        ' The triangular blend reaches the end colour at the middle of the height and falls back
        ' at both edges.
        br.SetBlendTriangularShape(0.5)
        ' Blocks start every 10 pixels and the last one is clipped: for 72 pixels, blocks start at
        ' 0, 10 … 70, and the one at 70 is min(8, 2) = 2 pixels wide.
        For x As Integer = 0 To FillWidth - 1 Step 10
            g.FillRectangle(br, r.X + x, r.Y, Math.Min(8, FillWidth - x), r.Height)
        Next
    End Sub

End Class
