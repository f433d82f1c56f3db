' Implements a date entry control that splits a date into year, month and day text boxes, draws
' its own border and drop button, and shows a borderless pop-up form holding a Calendar for
' picking a date. The three boxes hold the only real state: the Value getter rebuilds the date
' from their text on every read, and the setter and a calendar click write back into them. The
' pop-up form is created on Load but only configured on the first tick of tmrLoadPopUpForm; a
' click on the control then positions it, fades it in and shows it, and its Deactivate or the
' control hiding starts tmrUnLoadPopUpForm, which hides it. ValueChanged comes from the setter,
' from a calendar click and from every box's TextChanged, with isCalClick muting the box events
' during a calendar click.
Imports System.ComponentModel
''' <summary>
''' Makes ValueChanged the event the designer wires up when the control is double-clicked.
''' </summary>
<DefaultEvent("ValueChanged")> _
Public Class DatePicker

    ''' <summary>
    ''' Created in DatePicker_Load and set up by tmrLoadPopUpForm_Tick; it holds PopUpCal and is
    ''' only ever hidden in this code, so the same instance is reused for every drop-down.
    ''' </summary>
    Friend WithEvents PopUpForm As System.Windows.Forms.Form
    ''' <summary>
    ''' Its Click writes the chosen date into the three boxes, and its VisibleChanged seeds it from
    ''' Value when the pop-up appears.
    ''' </summary>
    Friend WithEvents PopUpCal As Calendar

    ''' <summary>
    ''' Setting BackColor runs DatePicker_BackColorChanged, which copies white to the boxes, labels
    ''' and Panel1; the Value assignment then fills the boxes with today's date before Load runs.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        '此调用是 Windows 窗体设计器所必需的。
        InitializeComponent()

        Me.BackColor = Color.White
        Me.Value(FormatEnum.Short) = Format(Now, "yyyy-MM-dd")
    End Sub

    ''' <summary>
    ''' Selects the shape of the string the Value getter returns, and every case applies only when
    ''' the three boxes form a valid date, otherwise the getter returns an empty string. For boxes
    ''' 2024, 05 and 06, Morning gives 2024-05-06 00:00:00, Night gives 2024-05-06 23:59:59, Short
    ''' gives 2024-05-06 and Year gives 2024; CurrentDays and CurrentTimes ignore the boxes and give
    ''' today's date or the current time.
    ''' </summary>
    Public Enum FormatEnum
        Morning = 1
        Night = 2
        [Long] = 3
        [Short] = 4
        CurrentDays = 5
        CurrentTimes = 6
        ToCurrentTimes = 7
        Year = 8
        Month = 9
        Day = 10
    End Enum

#Region "方法"

    ''' <summary>
    ''' Raised only from txtDay_KeyDown, for Enter when EnterSendTab does not apply and for every
    ''' other key it does not handle itself; keys typed in the year and month boxes are not
    ''' forwarded.
    ''' </summary>
    Public Event KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
    ''' <summary>
    ''' Raised by the Value setter when the assigned string differs from mLastValue, by
    ''' PopUpCal_Click when the composed date changes, and by each box's TextChanged on any edit, so
    ''' one assignment can raise it several times and handlers should read Value rather than count
    ''' events.
    ''' </summary>
    Public Event ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs)


    ''' <summary>
    ''' Colour of the outer frame drawn by PaintTextBack.
    ''' </summary>
    Private BorderColor_Normal As Color = System.Drawing.ColorTranslator.FromWin32(RGB(&H7F, &H9D, &HB9))
    Private BorderColor_MouseMove As Color = System.Drawing.ColorTranslator.FromWin32(RGB(&HA9, &HC5, &HEF))
    Private IsFontChanged As Boolean = False

#Region "方法——自定义方法"

    ''' <summary>
    ''' 发送Tab键。
    ''' </summary>
    ''' <remarks>
    ''' 此控件上发送TAB键
    ''' </remarks>
    Public Sub SendKeys()
        ' Flush first processes the messages already queued so earlier input is handled before the
        ' Tab; SendWait then waits until the Tab is processed, which moves focus to the next
        ' control in tab order. Used by txtDay_KeyDown when EnterSendTab is on.
        Windows.Forms.SendKeys.Flush()
        Windows.Forms.SendKeys.SendWait("{Tab}")
    End Sub

    ''' <summary>
    ''' 用背景色填充控件。
    ''' </summary>
    Private Sub PaintTextBack()
        ' Draws through CreateGraphics rather than a paint event's Graphics, so Resize and Paint
        ' can both call it; heights come from txtRuller because Resize keeps the control exactly
        ' that tall. The empty Catch means any drawing failure just leaves the border unfinished.
        Try
            Dim Ctl As Graphics = Me.CreateGraphics

            'backGround
            Dim RectPen As New Pen(Me.BackColor)
            Using BackBrush As New SolidBrush(Me.BackColor)
                ' Interior fill leaves a 1-pixel margin for the frame drawn next.
                Ctl.FillRectangle(BackBrush, 1, 1, (Me.Width - 2), (Me.Height - 2))
            End Using

            Using BorderPen As New Pen(BorderColor_Normal)
                ' Widths and heights are reduced by 1 because DrawRectangle includes the far edge,
                ' so a 120 by 21 control gets a frame from (0,0) to (119,20).
                Ctl.DrawRectangle(BorderPen, 0, 0, (Me.Width - 1), (Me.txtRuller.Height - 1))
            End Using

            ' Inner ring in the back colour just inside the frame.
            Ctl.DrawRectangle(RectPen, 1, 1, (Me.Width - 3), (Me.txtRuller.Height - 3)) '内部

            ' A 1-pixel-wide strip at Width-19 in the back colour, the left edge of the 18-pixel
            ' button area that PaintButton clears.
            Ctl.DrawRectangle(RectPen, Me.Width - 19, 2, 1, (Me.txtRuller.Height - 4)) '内部
            RectPen.Dispose()
            Ctl.Dispose()

        Catch
        End Try
    End Sub

    ''' <summary>
    ''' 绘制控件内的按钮。
    ''' </summary>
    ''' <param name="Value">按钮状态。</param>
    Private Sub PaintButton(ByVal Value As String)
        Try
            ' The 18-pixel strip at the right edge, inside the border; it is cleared to the back
            ' colour before the chosen state is drawn so one state never shows through another.
            Dim Rect As New Rectangle(Me.Width - 19, 1, 18, (Me.txtRuller.Height - 2))
            Dim Ctl As Graphics = Me.CreateGraphics()

            '背景色
            Using BackBrush As New SolidBrush(Me.BackColor)
                Ctl.FillRectangle(BackBrush, Rect)
            End Using
            Ctl.Dispose()
            ' The button face sits 2 pixels in from the top and right: for a 120 by 21 control it
            ' spans X 103 to 117 and is 17 pixels tall.
            Rect = New Rectangle(Me.Width - 17, 2, 15, (Me.txtRuller.Height - 4))
            ' Any other string only clears the strip and draws no button.
            Select Case Value
                Case "MouseLeave"
                    PaintImage_OnMouseLeave(Rect) '画MouseLeave状态时候的按钮
                Case "MouseEnter"
                    PaintImage_OnMouseEnter(Rect) '画MouseEnter状态时候的按钮
                Case "MouseDown"
                    PaintImage_OnMouseDown(Rect) '画MouseDown状态时候的按钮
            End Select
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' 当鼠标按下时候要画的按钮。
    ''' </summary>
    ''' <remarks>
    ''' 按钮按下时候要画的按钮
    ''' </remarks>
    ''' <param name="rect">按钮位置及大小</param>
    Private Sub PaintImage_OnMouseDown(ByVal rect As Rectangle)
        ' Draws the pressed look in layers: a top outline, a one-pixel gradient top row and left
        ' column, a diagonal gradient body, a two-colour bottom and right edge, then the arrow,
        ' each layer painting over the earlier ones where they meet. The three PaintImage methods
        ' use the same geometry and differ only in their outline, gradient and edge colours.
        Try
            Dim ctl As Graphics = Me.CreateGraphics
            Dim brush As Drawing2D.LinearGradientBrush
            'outline
            Dim OutlinePen As New Pen( _
ColorTranslator.FromWin32(RGB(&HBB, &HC2, &HDC)))
            ctl.DrawLine(OutlinePen, _
rect.X, _
rect.Y, _
rect.X + rect.Width - 1, _
rect.Y)

            'background
            Dim Rec As New Rectangle(rect.X + 1, rect.Y, rect.Width - 2, 1)
            brush = New Drawing2D.LinearGradientBrush( _
Rec, _
ColorTranslator.FromWin32(RGB(&HBB, &HC2, &HDC)), _
ColorTranslator.FromWin32(RGB(&H77, &H86, &HD9)), _
Drawing2D.LinearGradientMode.Horizontal)

            ctl.FillRectangle(brush, Rec)
            brush.Dispose()

            Rec = New Rectangle(rect.X, rect.Y + 1, 1, rect.Height - 2)
            brush = New Drawing2D.LinearGradientBrush( _
Rec, _
ColorTranslator.FromWin32(RGB(&HA2, &HAC, &HDC)), _
ColorTranslator.FromWin32(RGB(&H73, &H81, &HD9)), _
Drawing2D.LinearGradientMode.Vertical)

            ctl.FillRectangle(brush, Rec)
            brush.Dispose()

            Rec = New Rectangle(rect.X + 1, rect.Y + 1, rect.Width - 2, rect.Height - 2)
            brush = New Drawing2D.LinearGradientBrush( _
Rec, _
ColorTranslator.FromWin32(RGB(&H6E, &H8E, &HF1)), _
ColorTranslator.FromWin32(RGB(&HD2, &HDE, &HEB)), _
Drawing2D.LinearGradientMode.ForwardDiagonal)

            ctl.FillRectangle(brush, Rec)
            brush.Dispose()

            Dim HighLitePen As New Pen( _
ColorTranslator.FromWin32(RGB(&HD9, &HE3, &HF6)))

            ' The bottom row is drawn whole in one colour, then all but its corners are redrawn in
            ' a second colour together with the right column, so both bottom corners keep the
            ' first colour.
            ctl.DrawLine(HighLitePen, rect.X, rect.Y + rect.Height - 1, rect.X + rect.Width - 1, rect.Y + rect.Height - 1)

            HighLitePen.Dispose()
            HighLitePen = New Pen(ColorTranslator.FromWin32(RGB(&HBC, &HCC, &HF3)))
            ctl.DrawLine(HighLitePen, rect.X + 1, rect.Y + rect.Height - 1, rect.X + rect.Width - 2, rect.Y + rect.Height - 1)
            ctl.DrawLine(HighLitePen, rect.X + rect.Width - 1, rect.Y + 1, rect.X + rect.Width - 1, rect.Y + rect.Height - 2)

            Dim ArrowPen As New Pen( _
ColorTranslator.FromWin32(RGB(&H4D, &H61, &H85)))
            Dim p(5) As Point

            ' Arrow centre inside rect, using VB's round-half-to-even CInt: for the 15 by 17 face
            ' CInt(7.5) is 8, less 1 gives 7, and CInt(8.5) is 8, so the centre is (X+7, Y+8).
            Dim center As New Point(CInt(rect.Width / 2.0) - 1, _
 CInt(rect.Height / 2.0))
            ' Six points outline a downward chevron: the tip 4 below the centre, outer corners 4
            ' to the left and 5 to the right, and the inner notch 1 below the centre; with centre
            ' (X+7, Y+8) the tip lands at (X+7, Y+12).
            p(0) = New Point(rect.X + center.X, rect.Y + center.Y + 4)
            p(1) = New Point(rect.X + center.X - 4, rect.Y + center.Y - 1)
            p(2) = New Point(rect.X + center.X - 3, rect.Y + center.Y - 3)
            p(3) = New Point(rect.X + center.X, rect.Y + center.Y + 1)
            p(4) = New Point(rect.X + center.X + 3, rect.Y + center.Y - 3)
            p(5) = New Point(rect.X + center.X + 5, rect.Y + center.Y - 1)
            ' The pen's brush fills the polygon, so the arrow takes the pen colour.
            Using ArrowBrush As Brush = ArrowPen.Brush
                ctl.FillPolygon(ArrowBrush, p)
            End Using
            ArrowPen.Dispose()
            HighLitePen.Dispose()
            OutlinePen.Dispose()
            ctl.Dispose()
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' 当鼠标Enter时候要画的按钮。
    ''' </summary>
    ''' <remarks>
    ''' 按钮Enter时候要画的按钮
    ''' </remarks>
    ''' <param name="rect">按钮位置及大小</param>
    Private Sub PaintImage_OnMouseEnter(ByVal rect As Rectangle)
        ' Same layers and coordinates as PaintImage_OnMouseDown with the hover colours; the arrow
        ' colour is the same in all three states.
        Try
            Dim ctl As Graphics = Me.CreateGraphics
            Dim brush As Drawing2D.LinearGradientBrush
            'outline
            Dim OutlinePen As New Pen(ColorTranslator.FromWin32(RGB(&HCF, &HDB, &HEC)))
            ctl.DrawLine(OutlinePen, _
rect.X, _
rect.Y, _
rect.X + rect.Width - 1, _
rect.Y)

            'background
            Dim Rec As New Rectangle(rect.X + 1, rect.Y, rect.Width - 2, 1)
            brush = New Drawing2D.LinearGradientBrush( _
Rec, _
ColorTranslator.FromWin32(RGB(&HB4, &HC7, &HEB)), _
ColorTranslator.FromWin32(RGB(&H8A, &HA6, &HE3)), _
Drawing2D.LinearGradientMode.Horizontal)

            ctl.FillRectangle(brush, Rec)
            brush.Dispose()

            Rec = New Rectangle(rect.X, rect.Y + 1, 1, rect.Height - 2)
            brush = New Drawing2D.LinearGradientBrush( _
Rec, _
ColorTranslator.FromWin32(RGB(&HB4, &HC7, &HEB)), _
ColorTranslator.FromWin32(RGB(&H87, &HA0, &HDE)), _
Drawing2D.LinearGradientMode.Vertical)

            ctl.FillRectangle(brush, Rec)
            brush.Dispose()

            Rec = New Rectangle(rect.X + 1, rect.Y + 1, rect.Width - 2, rect.Height - 2)
            brush = New Drawing2D.LinearGradientBrush(Rec, _
ColorTranslator.FromWin32(RGB(&HFD, &HFF, &HFF)), _
ColorTranslator.FromWin32(RGB(&HB9, &HDA, &HFB)), _
Drawing2D.LinearGradientMode.ForwardDiagonal)

            ctl.FillRectangle(brush, Rec)
            brush.Dispose()

            Dim HighLitePen As New Pen( _
ColorTranslator.FromWin32(RGB(&HC3, &HCD, &HE7)))

            ctl.DrawLine(HighLitePen, rect.X, rect.Y + rect.Height - 1, rect.X + rect.Width - 1, rect.Y + rect.Height - 1)

            HighLitePen.Dispose()
            HighLitePen = New Pen( _
ColorTranslator.FromWin32(RGB(&H91, &HAB, &HE1)))
            ctl.DrawLine(HighLitePen, rect.X + 1, rect.Y + rect.Height - 1, rect.X + rect.Width - 2, rect.Y + rect.Height - 1)
            ctl.DrawLine(HighLitePen, rect.X + rect.Width - 1, rect.Y + 1, rect.X + rect.Width - 1, rect.Y + rect.Height - 2)

            Dim ArrowPen As New Pen( _
ColorTranslator.FromWin32(RGB(&H4D, &H61, &H85)))

            Dim p(5) As Point

            Dim center As New Point(CInt(rect.Width / 2.0) - 1, CInt(rect.Height / 2.0))
            p(0) = New Point(rect.X + center.X, rect.Y + center.Y + 4)
            p(1) = New Point(rect.X + center.X - 4, rect.Y + center.Y - 1)
            p(2) = New Point(rect.X + center.X - 3, rect.Y + center.Y - 3)
            p(3) = New Point(rect.X + center.X, rect.Y + center.Y + 1)
            p(4) = New Point(rect.X + center.X + 3, rect.Y + center.Y - 3)
            p(5) = New Point(rect.X + center.X + 5, rect.Y + center.Y - 1)
            Using ArrowBrush As Brush = ArrowPen.Brush
                ctl.FillPolygon(ArrowBrush, p)
            End Using
            ArrowPen.Dispose()
            HighLitePen.Dispose()
            OutlinePen.Dispose()
            ctl.Dispose()
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' 当鼠标Leave时候要画的按钮。
    ''' </summary>
    ''' <remarks>
    ''' 按钮Leave时候要画的按钮
    ''' </remarks>
    ''' <param name="rect">按钮位置及大小</param>
    Private Sub PaintImage_OnMouseLeave(ByVal rect As Rectangle)
        ' The resting look, drawn by DatePicker_Paint and DatePicker_Load as well as on
        ' MouseLeave.
        Try
            Dim ctl As Graphics = Me.CreateGraphics
            Dim brush As Drawing2D.LinearGradientBrush
            'outline
            Dim OutlinePen As New Pen( _
ColorTranslator.FromWin32(RGB(&HE6, &HEE, &HFC)))
            ctl.DrawLine(OutlinePen, _
rect.X, _
rect.Y, _
rect.X + rect.Width - 1, _
rect.Y)

            'background
            Dim Rec As New Rectangle(rect.X + 1, rect.Y, rect.Width - 2, 1)
            brush = New Drawing2D.LinearGradientBrush(Rec, _
ColorTranslator.FromWin32(RGB(&HD1, &HE0, &HEB)), _
ColorTranslator.FromWin32(RGB(&H8A, &HA6, &HE3)), _
Drawing2D.LinearGradientMode.Horizontal)

            ctl.FillRectangle(brush, Rec)
            brush.Dispose()

            Rec = New Rectangle(rect.X, rect.Y + 1, 1, rect.Height - 2)
            brush = New Drawing2D.LinearGradientBrush( _
Rec, _
ColorTranslator.FromWin32(RGB(&HD1, &HE0, &HFD)), _
ColorTranslator.FromWin32(RGB(&HAF, &HC5, &HF4)), _
Drawing2D.LinearGradientMode.Vertical)
            ctl.FillRectangle(brush, Rec)
            brush.Dispose()
            Rec = New Rectangle(rect.X + 1, rect.Y + 1, rect.Width - 2, rect.Height - 2)

            brush = New Drawing2D.LinearGradientBrush( _
Rec, _
ColorTranslator.FromWin32(RGB(&HD1, &HE0, &HFD)), _
ColorTranslator.FromWin32(RGB(&HAB, &HC1, &HF4)), _
Drawing2D.LinearGradientMode.ForwardDiagonal)

            ctl.FillRectangle(brush, Rec)
            brush.Dispose()

            Dim HighLitePen As New Pen( _
ColorTranslator.FromWin32(RGB(&HDB, &HE3, &HF8)))

            ctl.DrawLine(HighLitePen, rect.X, rect.Y + rect.Height - 1, rect.X + rect.Width - 1, rect.Y + rect.Height - 1)
            HighLitePen.Dispose()
            HighLitePen = New Pen( _
ColorTranslator.FromWin32(RGB(&HB9, &HCB, &HF3)))

            ctl.DrawLine(HighLitePen, rect.X + 1, rect.Y + rect.Height - 1, rect.X + rect.Width - 2, rect.Y + rect.Height - 1)
            ctl.DrawLine(HighLitePen, rect.X + rect.Width - 1, rect.Y + 1, rect.X + rect.Width - 1, rect.Y + rect.Height - 2)

            Dim ArrowPen As New Pen( _
ColorTranslator.FromWin32(RGB(&H4D, &H61, &H85)))

            Dim p(5) As Point

            Dim center As New Point(CInt(rect.Width / 2.0) - 1, CInt(rect.Height / 2.0))
            p(0) = New Point(rect.X + center.X, rect.Y + center.Y + 4)
            p(1) = New Point(rect.X + center.X - 4, rect.Y + center.Y - 1)
            p(2) = New Point(rect.X + center.X - 3, rect.Y + center.Y - 3)
            p(3) = New Point(rect.X + center.X, rect.Y + center.Y + 1)
            p(4) = New Point(rect.X + center.X + 3, rect.Y + center.Y - 3)
            p(5) = New Point(rect.X + center.X + 5, rect.Y + center.Y - 1)
            Using ArrowBrush As Brush = ArrowPen.Brush
                ctl.FillPolygon(ArrowBrush, p)
            End Using
            ArrowPen.Dispose()
            HighLitePen.Dispose()
            OutlinePen.Dispose()
            ctl.Dispose()
        Catch
        End Try
    End Sub

#End Region
#End Region

    Private Sub DatePicker_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        Try
            ' At least 20 wide so the 19-pixel button area at Width-19 stays inside the control;
            ' the height is pinned to txtRuller, whose height follows the font, so any height a
            ' caller sets is overwritten.
            If Me.Width < 20 Then Me.Width = 20
            Me.Height = Me.txtRuller.Height
            Using ResizeGraphics As Graphics = Me.CreateGraphics
                ' Repaints at once; DatePicker_Paint ignores its arguments and draws through
                ' CreateGraphics anyway.
                DatePicker_Paint(sender, New System.Windows.Forms.PaintEventArgs(ResizeGraphics, New Rectangle(0, 0, Me.Width, Me.Height)))
            End Using
        Catch
        End Try
    End Sub

    Private Sub DatePicker_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles MyBase.Paint
        Try
            ' Background first, then the resting button on top, so any repaint returns the button
            ' to its resting look even while the mouse is over it.
            PaintTextBack()
            PaintButton("MouseLeave")
        Catch
        End Try
    End Sub

    Private Sub DatePicker_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' Creates the pop-up form and calendar, then reapplies font and colour so the children
            ' are laid out for the font the control ends up with.
            PopUpForm = New Windows.Forms.Form
            PopUpCal = New Calendar
            PopUpCal.TabStop = False
            DatePicker_FontChanged(Me, New System.EventArgs) '保证载入后所有ctrl的字体的大小、锁定style
            DatePicker_ForeColorChanged(Me, New System.EventArgs)

            PaintButton("MouseLeave")


            ' Border style, position mode and content of the pop-up are set on this timer's first
            ' tick, not here; until then PopUpForm is a default form with no calendar in it.
            Me.tmrLoadPopUpForm.Enabled = True
            If Me.DesignMode = False Then
                ' Now is turned into a string that includes the time, which IsDate accepts, so the
                ' boxes get today's year, month and day and the setter raises ValueChanged if that
                ' string differs from mLastValue.
                Me.Value(FormatEnum.Short) = Now
            End If
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' 字体改变时的处理
    ''' </summary>
    ''' <remarks>
    ''' 必须保证载入后所有ctrl的字体的大小、锁定style
    ''' </remarks>
    Private Sub DatePicker_FontChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.FontChanged
        ' Lays out the row from text widths: lblRuller is given each box's text in turn and its
        ' PreferredWidth sets that box's width, so the boxes fit their contents in the current
        ' font.
        Try
            IsFontChanged = True
            Me.lblRuller.Font = Me.Font
            Me.txtRuller.Font = Me.Font
            Me.txtYear.Font = Me.Font
            Me.txtMonth.Font = Me.Font
            Me.txtDay.Font = Me.Font
            Me.Label1.Font = Me.Font
            Me.Label2.Font = Me.Font

            ' With no valid date the boxes are blank and would measure near zero, so they are
            ' filled with 4, 2 and 2 spaces for measuring and cleared again at the end.
            Select Case Me.Value
                Case ""
                    Me.txtYear.Text = "    "
                    Me.txtMonth.Text = "  "
                    Me.txtDay.Text = "  "
            End Select
            Me.Height = Me.txtRuller.Height

            '根据标尺的大小布置界面
            Me.lblRuller.Text = Me.txtYear.Text

            Me.txtYear.Width = Me.lblRuller.PreferredWidth - 4
            ' The year box starts one sixth of the height in, for example 3 pixels for a height of
            ' 18.
            Me.txtYear.Left = CInt(Me.Height / 6)

            ' Each separator label and the box after it overlap the previous control by 2 pixels,
            ' and the year and month boxes are 4 narrower than measured; the day box keeps its
            ' full measured width.
            Me.Label1.Left = Me.txtYear.Left + Me.txtYear.Width - 2

            Me.lblRuller.Text = Me.txtMonth.Text
            Me.txtMonth.Width = Me.lblRuller.PreferredWidth - 4

            Me.txtMonth.Left = Me.Label1.Left + Me.Label1.Width - 2

            Me.Label2.Left = Me.txtMonth.Left + Me.txtMonth.Width - 2

            Me.lblRuller.Text = Me.txtDay.Text
            Me.txtDay.Width = Me.lblRuller.PreferredWidth
            Me.txtDay.Left = Me.Label2.Left + Me.Label2.Width - 2
            Select Case Me.Value
                Case ""
                    Me.txtYear.Text = ""
                    Me.txtMonth.Text = ""
                    Me.txtDay.Text = ""
            End Select
        Catch
        Finally
            IsFontChanged = False
        End Try
    End Sub

    ''' <summary>
    ''' The three mouse handlers only switch the drawn state of the button, and they respond to the
    ''' control's own surface, not only to the button area.
    ''' </summary>
    Private Sub Panel1_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.MouseEnter
        PaintButton("MouseEnter")
    End Sub

    Private Sub Panel1_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.MouseLeave
        PaintButton("MouseLeave")
    End Sub

    Private Sub Panel1_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles MyBase.MouseDown
        PaintButton("MouseDown")
    End Sub

    Private Sub txtYear_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtYear.Enter
        ' Selecting the whole field on entry means typed digits replace it.
        Me.txtYear.SelectAll()
    End Sub

    Private Sub txtMonth_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtMonth.Enter
        Me.txtMonth.SelectAll()

    End Sub

    Private Sub txtDay_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDay.Enter
        Me.txtDay.SelectAll()
    End Sub


    Private Sub tmrOpacity_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tmrOpacity.Tick
        ' Fades the pop-up in: DatePicker_Click sets Opacity to 0 and starts this timer, each tick
        ' adds 0.05, so about 20 ticks reach full opacity, after which the timer stops itself.
        If PopUpForm.Opacity >= 1 Then
            tmrOpacity.Enabled = False
        Else
            PopUpForm.Opacity += 0.05
        End If
    End Sub

    Private Sub tmrLoadPopUpForm_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tmrLoadPopUpForm.Tick
        '首先停止计时器
        Me.tmrLoadPopUpForm.Enabled = False
        '分步操作
        With Me.PopUpForm
            .Visible = False
            .FormBorderStyle = FormBorderStyle.None
            .StartPosition = FormStartPosition.Manual
            .TopMost = True
            .ShowInTaskbar = False
            ' The form is sized after the calendar is added so the calendar fills it exactly;
            ' DatePicker_Click reads this size to place the pop-up.
            .Controls.AddRange(New Windows.Forms.Control() {Me.PopUpCal})
            .Size = New System.Drawing.Size(Me.PopUpCal.Width, Me.PopUpCal.Height)
        End With
    End Sub

    ''' <summary>
    ''' The getter overwrites this from the boxes on every read, so it mirrors the boxes rather than
    ''' keeping a date of its own.
    ''' </summary>
    Private mvarValue As String = Format(Now, "yyyy-MM-dd")
    ''' <summary>
    ''' Last value reported through ValueChanged by the setter or the calendar click, compared as
    ''' raw strings, so assigning 2024-5-6 after 2024-05-06 still counts as a change.
    ''' </summary>
    Private mLastValue As String = ""
    ''' <summary>
    ''' FormatType makes this a parameterised property; Text and the constructor use the Short form.
    ''' </summary>
    Public Shadows Property Value(Optional ByVal FormatType As FormatEnum = FormatEnum.Short) As String
        Get
            ' Rebuilt from the boxes on every read: 2024, 02 and 30 give 2024-02-30, which IsDate
            ' rejects, so every format returns an empty string, Year, Month and Day included.
            mvarValue = Me.txtYear.Text & "-" & Me.txtMonth.Text & "-" & Me.txtDay.Text
            If IsDate(mvarValue) Then
                Select Case FormatType
                    Case FormatEnum.Morning
                        Value = mvarValue & " " & "00:00:00"
                    Case FormatEnum.Night
                        Value = mvarValue & " " & "23:59:59"
                    Case FormatEnum.Long
                        ' mvarValue carries only a date, so CDate returns midnight and this gives,
                        ' for example, 2024-05-06 00:00:00.
                        Value = mvarValue & " " & Format(CDate(mvarValue), "HH:mm:ss")
                    Case FormatEnum.Short
                        Value = mvarValue
                    Case FormatEnum.CurrentDays
                        Value = Format(Now, "yyyy-MM-dd")
                    Case FormatEnum.CurrentTimes
                        Value = Format(Now, "HH:mm:ss")
                    Case FormatEnum.ToCurrentTimes
                        ' The box date joined with the current clock time.
                        Value = mvarValue & " " & Format(Now, "HH:mm:ss")
                    Case FormatEnum.Year
                        Value = Me.txtYear.Text
                    Case FormatEnum.Month
                        Value = Me.txtMonth.Text
                    Case FormatEnum.Day
                        Value = Me.txtDay.Text
                    Case Else
                        Value = mvarValue
                End Select
            Else
                Value = ""
            End If

        End Get
        Set(ByVal Value As String)
            Try
                ' IsDate and CDate follow the current culture, so any date string they accept
                ' works, with or without a time; only the date part reaches the boxes, each as
                ' zero-padded digits.
                If IsDate(Value) Then
                    mvarValue = Value
                    Me.txtYear.Text = Format(CDate(Value), "yyyy")
                    Me.txtMonth.Text = Format(CDate(Value), "MM")
                    Me.txtDay.Text = Format(CDate(Value), "dd")
                Else
                    mvarValue = ""
                    Me.txtYear.Text = ""
                    Me.txtMonth.Text = ""
                    Me.txtDay.Text = ""
                End If
                ' Filling the boxes also fires their TextChanged handlers, which raise
                ' ValueChanged on their own; this extra event follows only when the raw input
                ' differs from the last reported string.
                If Me.DesignMode = False AndAlso mLastValue <> Value Then
                    mLastValue = Value
                    RaiseEvent ValueChanged(Me, New System.EventArgs)
                End If
            Catch
                ' A failure while filling the boxes leaves all three blank and raises no
                ' ValueChanged from here.
                mvarValue = ""
                Me.txtYear.Text = ""
                Me.txtMonth.Text = ""
                Me.txtDay.Text = ""
            End Try
        End Set
    End Property
    Public Overrides Property Text() As String
        Get
            ' Text reads and writes the Short date, so assigning Text goes through the same
            ' validation as Value.
            Text = Me.Value(FormatEnum.Short)
        End Get
        Set(ByVal Value As String)
            Me.Value(FormatEnum.Short) = Value
        End Set
    End Property
    ''' <summary>
    ''' Hidden from the property grid; the getter returns a fixed string, and any assignment,
    ''' whatever its value, resets the date to today through the Value setter.
    ''' </summary>
    <Browsable(False)> Public Property ZHUIHOUJIAZHAI() As String
        Get
            ZHUIHOUJIAZHAI = "最后加载的属性，为了控制自定义控件属性加载的顺序！"
        End Get
        Set(ByVal Value As String)
            Try
                Me.Value(FormatEnum.Short) = Format(Now, "yyyy-MM-dd")
            Catch
            End Try
        End Set
    End Property

    Private Sub DatePicker_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Click
        With Me.PopUpForm
            ' A click while the pop-up is visible hides it; otherwise any pending delayed hide is
            ' cancelled, the form is placed beside the control within the primary screen's working
            ' area and faded in.
            If .Visible = True Then
                .Hide()
            Else
                '显示日期选择窗体
                Me.tmrUnLoadPopUpForm.Enabled = False
                'PopUpForm的宽高
                Dim tmpHeight As Integer = .Height
                Dim tmpWidth As Integer = .Width
                'screen宽高,去除了工作区后的宽高
                Dim tmpWorkingAreaHeight As Integer = Screen.PrimaryScreen.WorkingArea.Height
                Dim tmpWorkingAreaWidth As Integer = Screen.PrimaryScreen.WorkingArea.Width
                'Me下的PopUpForm的坐标
                Dim tmpTopLeft As Point = Me.PointToScreen(New Point(0, Me.Height))
                Dim tmpLeftTop As Point = Me.PointToScreen(New Point(0, 0))
                Dim tmpLeftBottom As Point = Me.PointToScreen(New Point(0, Me.Width))
                '控制高度
                If tmpHeight > (tmpWorkingAreaHeight - tmpTopLeft.Y) Then
                    '屏幕高度不够了
                    If tmpHeight >= tmpLeftTop.Y Then
                        .Top = 0
                    Else
                        .Top = tmpLeftTop.Y - .Height
                    End If
                Else
                    .Top = tmpTopLeft.Y
                End If
                '控制宽度
                If tmpWidth > (tmpWorkingAreaWidth - tmpLeftBottom.X) Then
                    '屏幕宽度不够了
                    If tmpWidth >= tmpLeftTop.X Then
                        .Left = 0
                    Else
                        .Left = tmpLeftTop.X + Me.Width - .Width
                    End If
                Else
                    .Left = tmpLeftBottom.X
                End If

                ' Opacity 0 before Show so the form appears invisible and tmrOpacity_Tick brings
                ' it in.
                .Opacity = 0
                .Show()
                Me.tmrOpacity.Enabled = True
            End If
        End With
    End Sub

    Private Sub PopUpForm_Deactivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles PopUpForm.Deactivate
        ' Hiding is left to tmrUnLoadPopUpForm_Tick rather than done here; DatePicker_Click stops
        ' that timer when it reopens the pop-up.
        Me.tmrUnLoadPopUpForm.Enabled = True
    End Sub

    Private Sub DatePicker_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.VisibleChanged
        Try
            ' Hiding the control also schedules the pop-up to hide.
            If Me.Visible = False Then Me.tmrUnLoadPopUpForm.Enabled = True
        Catch
        End Try
    End Sub

    Private Sub tmrUnLoadPopUpForm_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tmrUnLoadPopUpForm.Tick
        ' Stopping first means each start of the timer gives a single hide.
        Me.tmrUnLoadPopUpForm.Enabled = False
        If Me.PopUpForm.Visible Then
            Me.PopUpForm.Hide()
        End If
    End Sub

    Private Sub DatePicker_ForeColorChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.ForeColorChanged
        ' Copies the control's fore colour to the three boxes and both separator labels.
        Me.txtYear.ForeColor = Me.ForeColor
        Me.txtMonth.ForeColor = Me.ForeColor
        Me.txtDay.ForeColor = Me.ForeColor
        Me.Label1.ForeColor = Me.ForeColor
        Me.Label2.ForeColor = Me.ForeColor
    End Sub

    Private Sub PopUpCal_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PopUpCal.Click
        If Me.DesignMode Then Exit Sub
        ' Copies the calendar date into the boxes with isCalClick set so the three TextChanged
        ' handlers stay silent, then raises at most one ValueChanged, only if the composed Short
        ' value differs from mLastValue, and schedules the pop-up to hide.
        isCalClick = True '标识成使用日历控件

        With Me
            .txtYear.Text = Format(.PopUpCal.Value, "yyyy")
            .txtMonth.Text = Format(.PopUpCal.Value, "MM")
            .txtDay.Text = Format(.PopUpCal.Value, "dd")
            .tmrUnLoadPopUpForm.Enabled = True
            '在时间有改变的时候才触发事件，并改变内部变量
            If .mLastValue <> .Value Then
                .mLastValue = .Value
                RaiseEvent ValueChanged(Me, New System.EventArgs)
            End If

            isCalClick = False '标识成使用非日历控件
        End With
    End Sub
    ''' <summary>
    ''' True only during PopUpCal_Click; the box TextChanged handlers check it so the three partial
    ''' updates are not reported one by one.
    ''' </summary>
    Private isCalClick As Boolean = False
    Private Sub PopUpCal_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles PopUpCal.VisibleChanged
        ' Each time the calendar is shown it starts at the date in the boxes, or at today when
        ' they do not form a valid date.
        If PopUpCal.Visible = True Then
            If Me.Value = "" OrElse IsDate(Me.Value) = False Then
                PopUpCal.Value = Now
            Else
                PopUpCal.Value = CDate(Me.Value)
            End If
        End If
    End Sub


    Private Sub txtYear_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtYear.TextChanged
        If Me.DesignMode Then Exit Sub
        ' Any edit, even one that leaves an incomplete or invalid date, raises ValueChanged;
        ' listeners see an empty Value until the three boxes form a valid date.
        If isCalClick = False Then
            RaiseEvent ValueChanged(Me, New System.EventArgs)
        End If
    End Sub

    Private Sub txtMonth_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtMonth.TextChanged
        If Me.DesignMode Then Exit Sub
        If isCalClick = False Then
            RaiseEvent ValueChanged(Me, New System.EventArgs)
        End If
    End Sub

    Private Sub txtDay_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDay.TextChanged
        If Me.DesignMode Then Exit Sub
        If isCalClick = False Then
            RaiseEvent ValueChanged(Me, New System.EventArgs)
        End If
    End Sub
    Private mEnterSendTab As Boolean = False
    ''' <summary>
    ''' Read only by txtDay_KeyDown: when true, Enter in the day box sends Tab instead of raising
    ''' KeyDown, while the year and month boxes always move to the next box on Enter.
    ''' </summary>
    <DescriptionAttribute("回车自动发送Tab键")> _
    Public Property EnterSendTab() As Boolean
        Get
            EnterSendTab = mEnterSendTab
        End Get
        Set(ByVal Value As Boolean)
            mEnterSendTab = Value
        End Set
    End Property
    Private Sub txtYear_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtYear.KeyDown
        ' Up lowers and Down raises the year by one; Val reads leading digits and gives 0 for an
        ' empty box, so Up there gives -1.
        Select Case e.KeyCode
            Case Keys.Up
                e.Handled = True
                Me.txtYear.Text = Val(Me.txtYear.Text) - 1
                Me.txtYear.SelectAll()
            Case Keys.Down
                e.Handled = True
                Me.txtYear.Text = Val(Me.txtYear.Text) + 1
                Me.txtYear.SelectAll()
            Case Keys.Right
                ' Right jumps to the month box only when the caret sits after the fourth character
                ' with nothing selected, or when the box is empty; otherwise the text box moves
                ' the caret as usual.
                If Me.txtYear.SelectionStart = 4 AndAlso Me.txtYear.SelectionLength = 0 Then
                ElseIf Len(Me.txtYear.Text) = 0 Then
                Else
                    Exit Sub
                End If
                e.Handled = True
                Me.txtMonth.Focus()
            Case Keys.Enter
                ' Enter moves focus to the month box unless an earlier handler already marked the
                ' key handled.
                If e.Handled = False Then
                    e.Handled = True
                    Me.txtMonth.Focus()
                End If
        End Select
    End Sub

    Private Sub txtMonth_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtMonth.KeyDown
        Select Case e.KeyCode
            Case Keys.Up
                ' Wraps 1 to 12 and otherwise steps down with two digits, for example 10 to 09; an
                ' empty box has Val 0 and becomes -01.
                If Val(Me.txtMonth.Text) = 1 Then
                    Me.txtMonth.Text = "12"
                Else
                    Me.txtMonth.Text = Format(Val(Me.txtMonth.Text) - 1, "00")
                End If
                Me.txtMonth.SelectAll()
                e.Handled = True
            Case Keys.Down
                ' The number from Val is compared with the string 12 after converting it to a
                ' number, so 12 wraps to 01 and other values step up, for example 09 to 10.
                If Val(Me.txtMonth.Text) = "12" Then
                    Me.txtMonth.Text = "01"
                Else
                    Me.txtMonth.Text = Format(Val(Me.txtMonth.Text) + 1, "00")
                End If
                Me.txtMonth.SelectAll()
                e.Handled = True
            Case Keys.Left
                ' Left at the very start of an unselected month box jumps back to the year box;
                ' the day box does the same towards the month box.
                If Me.txtMonth.SelectionStart = 0 AndAlso Me.txtMonth.SelectionLength = 0 Then
                    e.Handled = True
                    Me.txtYear.Focus()
                End If
            Case Keys.Right
                ' Right jumps to the day box only from after the second character with nothing
                ' selected, or from an empty box.
                If Me.txtMonth.SelectionStart = 2 AndAlso Me.txtMonth.SelectionLength = 0 Then
                ElseIf Len(Me.txtMonth.Text) = 0 Then
                Else
                    Exit Sub
                End If
                e.Handled = True
                Me.txtDay.Focus()
            Case Keys.Enter
                If e.Handled = False Then
                    e.Handled = True
                    Me.txtDay.Focus()
                End If
        End Select
    End Sub

    Private Sub txtDay_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtDay.KeyDown
        Select Case e.KeyCode
            Case Keys.Up
                Try
                    If Val(Me.txtDay.Text) = 1 Then
                        ' Wraps from day 1 to the month's last day, for example 29 for 2024-02. That
                        ' value is 28 to 31, so it is already two digits. The year and month boxes
                        ' must hold integers, and the month must be 1 to 12, or CInt or DaysInMonth
                        ' throws and the day is left as it is.
                        Me.txtDay.Text = System.DateTime.DaysInMonth(CInt(Me.txtYear.Text), CInt(Me.txtMonth.Text))
                    Else
                        Me.txtDay.Text = Format(Val(Me.txtDay.Text) - 1, "00")
                    End If
                Catch
                End Try
                Me.txtDay.SelectAll()
                e.Handled = True
            Case Keys.Down
                Try
                    ' Wraps the month's last day to 01, for example 28 in 2023-02 or 31 in
                    ' 2024-01; a non-integer year or month, or a month outside 1 to 12, makes the
                    ' call throw, and the Catch leaves the day as it was.
                    If Val(Me.txtDay.Text) = System.DateTime.DaysInMonth(CInt(Me.txtYear.Text), CInt(Me.txtMonth.Text)) Then
                        Me.txtDay.Text = "01"
                    Else
                        Me.txtDay.Text = Format(Val(Me.txtDay.Text) + 1, "00")
                    End If
                Catch
                End Try
                Me.txtDay.SelectAll()
                e.Handled = True
            Case Keys.Left
                If Me.txtDay.SelectionStart = 0 AndAlso Me.txtDay.SelectionLength = 0 Then
                    e.Handled = True
                    Me.txtMonth.Focus()
                End If
            Case Keys.Enter
                ' With EnterSendTab on, Enter becomes a Tab so focus leaves the control; otherwise
                ' the key goes to the control's own KeyDown listeners.
                If e.Handled = False AndAlso mEnterSendTab Then
                    e.Handled = True
                    Me.SendKeys()
                Else
                    RaiseEvent KeyDown(Me, e)
                End If
            Case Else
                ' Every other key, digits included, is forwarded to the control's KeyDown
                ' listeners.
                RaiseEvent KeyDown(Me, e)
        End Select
    End Sub

    Private Sub DatePicker_BackColorChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.BackColorChanged
        ' Copies the back colour to the boxes, labels and Panel1, so the fields blend with the
        ' background that PaintTextBack fills.
        Me.txtYear.BackColor = Me.BackColor
        Me.txtMonth.BackColor = Me.BackColor
        Me.txtDay.BackColor = Me.BackColor
        Me.Label1.BackColor = Me.BackColor
        Me.Label2.BackColor = Me.BackColor
        Me.Panel1.BackColor = Me.BackColor
    End Sub
End Class
