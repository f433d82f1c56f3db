' Draws a check box by hand: a small picture box, picICON, shows the box and tick, and a label,
' lblCaption, shows the caption. Mouse events on the control, the label and the icon all go to the
' same handlers. Each handler picks one of six PaintImage routines from the Checked value and the
' pointer state. The checked state is held only in mvarChecked, and CheckChanged is raised only
' when that value really changes. All drawing goes straight to CreateGraphics surfaces, so any
' Paint brings back the resting look and drops hover or press shading.
Imports System.ComponentModel

<System.ComponentModel.DefaultEvent("CheckChanged")> Partial Public Class CheckBox
    Public Delegate Sub CheckChangedEventHandler(ByVal sender As System.Object, ByVal e As System.EventArgs)
    Public Event CheckChanged As CheckChangedEventHandler
    ''' <summary>
    ''' Raised from CheckBox_KeyDown before the built-in key handling; a subscriber that sets
    ''' e.Handled stops Enter and Space from being processed.
    ''' </summary>
    Public Event KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs)

    ''' <summary>
    ''' Backing store for both Checked properties; nothing else writes it.
    ''' </summary>
    Private mvarChecked As Boolean = False
    ''' <summary>
    ''' When True, Enter moves focus on by sending a Tab keystroke; when False, Enter is still
    ''' swallowed but does nothing.
    ''' </summary>
    Private mEnterSendTab As Boolean = False

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()
        '\\ Add any initialization after the InitializeComponent() call

        'The following style lets the control receive the focus
        Me.SetStyle(ControlStyles.Selectable, True)

    End Sub

    ''' <summary>
    ''' Resize keeps the control at least 13 by 13, re-centres both child controls vertically and
    ''' redraws the icon in its resting look.
    ''' </summary>
    Private Sub CheckBox_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        'This code forces the control to be reasonable in size
        If Me.Width < 13 Then
            Me.Width = 13
        End If
        If Me.Height < 13 Then
            Me.Height = 13
        End If

        ' The caption font is copied on every resize as well as in FontChanged, so the label never
        ' lags behind the control's font.
        lblCaption.Font = Me.Font

        'This code centers the icon and the caption at the middle of the control
        picICON.Top = Me.Height / 2 - picICON.Height / 2
        ' Integer assignment rounds the halves: with Height 17 and a label 15 high, 8.5 - 7.5 + 2
        ' gives Top 3, which sits the text 2 pixels below true centre.
        lblCaption.Top = Me.Height / 2 - lblCaption.Height / 2 + 2

        ' Any resize wipes the hover or pressed look and leaves only the checked or unchecked
        ' image.
        If Me.Checked = True Then
            Call PaintImage_Checked()
        Else
            Call PaintImage_MouseLeave()
        End If

    End Sub
    ''' <summary>
    ''' Flush lets pending keystrokes finish, then SendWait queues a Tab and waits until it is
    ''' processed, so focus moves to the next control in tab order.
    ''' </summary>
    Public Sub SendKeys()
        'The following code sends tab keystroke when enter key is hit.
        Windows.Forms.SendKeys.Flush()
        Windows.Forms.SendKeys.SendWait("{Tab}")
    End Sub

    ''' <summary>
    ''' Setting Height here fires Resize when the value changes, so the centring and minimum size in
    ''' CheckBox_Resize are applied again.
    ''' </summary>
    Private Sub CheckBox_FontChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.FontChanged

        lblCaption.Font = Me.Font
        ' The control becomes the label height plus 2; a font whose label is shorter than 11 is
        ' still raised to 13 by the Resize handler.
        Me.Height = lblCaption.Height + 2

    End Sub

    ''' <summary>
    ''' Hover shows the orange edge bands; for a checked box the tick is drawn over them.
    ''' </summary>
    Private Sub CheckBox_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.MouseEnter
        If Me.Checked = True Then
            Call PaintImage_CheckedMouseEnter()
        Else
            Call PaintImage_MouseEnter()
        End If
    End Sub

    ''' <summary>
    ''' Leaving restores the same resting image that Paint and Resize draw.
    ''' </summary>
    Private Sub CheckBox_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.MouseLeave
        If Me.Checked = True Then
            Call PaintImage_Checked()
        Else
            Call PaintImage_MouseLeave()
        End If
    End Sub

    ''' <summary>
    ''' The icon is repainted even when the value is unchanged, so setting the current value also
    ''' clears any hover or press shading.
    ''' </summary>
    Public Property Checked() As Boolean
        Get
            Checked = mvarChecked
        End Get
        Set(ByVal Value As Boolean)
            If Value = True Then
                Call PaintImage_Checked()
            Else
                Call PaintImage_MouseLeave()
            End If

            ' CheckChanged fires only on a real change, so assigning True twice raises it once.
            If mvarChecked <> Value Then
                mvarChecked = Value

                RaiseEvent CheckChanged(Me, New EventArgs)
                ' DoEvents pumps pending window messages right after the event, so other handlers,
                ' including mouse and paint ones, can run before the setter returns.
                System.Windows.Forms.Application.DoEvents()
            End If
        End Set
    End Property

    ''' <summary>
    ''' Parameterised form of Checked that behaves like the plain one but lets the caller set the
    ''' value silently by passing False, which also avoids re-entrant CheckChanged handlers.
    ''' </summary>
    Property [Checked](ByVal RaiseCheckChanged As Boolean) As Boolean
        Get
            [Checked] = mvarChecked
        End Get
        Set(ByVal Value As Boolean)
            If Value = True Then
                Call PaintImage_Checked()
            Else
                Call PaintImage_MouseLeave()
            End If

            If mvarChecked <> Value Then
                mvarChecked = Value

                If RaiseCheckChanged = True Then
                    RaiseEvent CheckChanged(Me, New EventArgs)
                End If
                ' Messages are pumped on every real change, even when the event is suppressed.
                System.Windows.Forms.Application.DoEvents()
            End If
        End Set
    End Property

    ''' <summary>
    ''' Pressing the button shows the darker pressed fill; the state only flips later, in the Click
    ''' handler.
    ''' </summary>
    Private Sub CheckBox_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles MyBase.MouseDown
        If Me.Checked = True Then
            Call PaintImage_CheckedMouseDown()
        Else
            Call PaintImage_MouseDown()
        End If
    End Sub

    ''' <summary>
    ''' Release returns to the hover look, because the pointer is still over the control.
    ''' </summary>
    Private Sub CheckBox_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles MyBase.MouseUp
        If Me.Checked = True Then
            Call PaintImage_CheckedMouseEnter()
        Else
            Call PaintImage_MouseEnter()
        End If
    End Sub

    ''' <summary>
    ''' Single toggle path shared by mouse clicks on the control, icon and label, and by the Space
    ''' key.
    ''' </summary>
    Private Sub CheckBox_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Click
        ' This calls the base implementation directly, so the overridden OnGotFocus, which draws
        ' the focus rectangle, does not run here.
        Call MyBase.OnGotFocus(e)
        Me.Checked = Not Me.Checked
        ' Focus is taken after toggling, so OnGotFocus draws the focus rectangle if the control
        ' did not already have focus.
        Me.Focus()
    End Sub
    ''' <summary>
    ''' Text is kept only in the label, so reading it returns what the label shows rather than the
    ''' base control's text.
    ''' </summary>
    <Browsable(True), Description("控件中包含的文本")> Public Overrides Property [Text]() As String
        Get
            Text = lblCaption.Text
        End Get
        Set(ByVal Value As String)
            ' Text that is empty or only whitespace is stored as an empty string; any other value
            ' keeps its spaces. For example "  " becomes "" but " A " stays " A ".
            lblCaption.Text = IIf(Trim(Value) = "", "", Value)
        End Set
    End Property

    ''' <summary>
    ''' Same storage and whitespace rule as Text, exposed under a second name.
    ''' </summary>
    Public Property Caption() As String
        Get
            Caption = lblCaption.Text
        End Get
        Set(ByVal Value As String)
            lblCaption.Text = IIf(Trim(Value) = "", "", Value)
        End Set
    End Property

    ''' <summary>
    ''' Draws a dotted focus rectangle straight onto the label; it is not kept, so a label repaint
    ''' erases it until focus comes back.
    ''' </summary>
    Protected Overrides Sub OnGotFocus(ByVal e As System.EventArgs)
        Dim CaptionGraphics As Graphics = lblCaption.CreateGraphics
        ' The 5-pixel inset keeps the dotted frame inside the label's edges: a label 60 by 17 gets
        ' a 55 by 12 rectangle at the origin.
        Dim rect As New Rectangle( _
            0, 0, lblCaption.Width - 5, _
            lblCaption.Height - 5)
        Windows.Forms.ControlPaint.DrawFocusRectangle( _
            CaptionGraphics, rect, Color.Black, Me.BackColor)
        CaptionGraphics.Dispose()
    End Sub

    ''' <summary>
    ''' Erases the focus frame by drawing over it in the back colour, then refreshes the label so
    ''' its text is drawn again.
    ''' </summary>
    Protected Overrides Sub OnLostFocus(ByVal e As System.EventArgs)
        With lblCaption.CreateGraphics
            Using ErasePen As New Pen(Me.BackColor)
                ' DrawRectangle covers width + 1 by height + 1 pixels, so this rectangle is drawn
                ' slightly larger than the dotted one to cover it fully.
                .DrawRectangle( _
                   ErasePen, _
                   New Rectangle(0, 0, _
                   lblCaption.Width - 3, _
                   lblCaption.Height - 4))
            End Using
            .Dispose()
        End With
        lblCaption.Refresh()
        MyBase.OnLostFocus(e)
    End Sub

    ''' <summary>
    ''' Resting checked look: diagonal gradient fill, dark border, then a green tick.
    ''' </summary>
    Private Sub PaintImage_Checked()
        With picICON
            Dim MyGraphics As Graphics = .CreateGraphics
            Dim MyRect As New Rectangle(1, 1, .Width - 2, .Height - 2)
            ' Fill is inset by one pixel so the border drawn next stays crisp; RGB packs the parts
            ' the way Win32 colours are stored, which is what FromWin32 reads.
            Dim MyBrush As New Drawing2D.LinearGradientBrush(MyRect, System.Drawing.ColorTranslator.FromWin32(RGB(226, 226, 221)), System.Drawing.ColorTranslator.FromWin32(RGB(242, 242, 237)), System.Drawing.Drawing2D.LinearGradientMode.ForwardDiagonal)
            MyGraphics.FillRectangle(MyBrush, MyRect)
            MyBrush.Dispose()

            Dim MyPen As New Pen(System.Drawing.ColorTranslator.FromWin32(RGB(28, 81, 128)))
            MyGraphics.DrawRectangle(MyPen, 0, 0, .Width - 1, .Height - 1)
            MyPen.Dispose()

            MyPen = New Pen(System.Drawing.ColorTranslator.FromWin32(RGB(33, 161, 33)))

            ' The six points trace the outline of a tick in fixed pixel positions, so the tick
            ' fits a 13-pixel icon and does not grow with it.
            Dim MyPoints(5) As Point
            MyPoints(0) = New Point(3, 4)
            MyPoints(1) = New Point(5, 7)
            MyPoints(2) = New Point(10, 2)
            MyPoints(3) = New Point(10, 5)
            MyPoints(4) = New Point(5, 10)
            MyPoints(5) = New Point(3, 7)

            MyGraphics.FillPolygon(MyPen.Brush, MyPoints)
            MyPen.Dispose()
            MyGraphics.Dispose()
        End With
    End Sub

    ''' <summary>
    ''' Hover look for a checked box: the same layers as PaintImage_MouseEnter, then the green tick
    ''' on top.
    ''' </summary>
    Private Sub PaintImage_CheckedMouseEnter()
        With picICON
            Dim MyGraphics As Graphics = .CreateGraphics
            Dim MyRect As New Rectangle(1, 1, .Width - 2, .Height - 2)
            Dim MyBrush As New Drawing2D.LinearGradientBrush(MyRect, System.Drawing.ColorTranslator.FromWin32(RGB(220, 220, 215)), System.Drawing.ColorTranslator.FromWin32(RGB(254, 254, 254)), System.Drawing.Drawing2D.LinearGradientMode.ForwardDiagonal)
            MyGraphics.FillRectangle(MyBrush, MyRect)

            Dim MyPen As New Pen(System.Drawing.ColorTranslator.FromWin32(RGB(28, 81, 128)))
            MyGraphics.DrawRectangle(MyPen, 0, 0, .Width - 1, .Height - 1)

            ' Four 2-pixel bands run along the inside of the border. The top and bottom bands span
            ' the width; the side bands start at y 3 and are Height - 6 tall, so they do not
            ' overlap the corners of the top and bottom bands.
            MyRect = New Rectangle(1, 1, .Width - 2, 2)
            MyBrush = New Drawing2D.LinearGradientBrush(MyRect, System.Drawing.ColorTranslator.FromWin32(RGB(255, 240, 207)), System.Drawing.ColorTranslator.FromWin32(RGB(251, 200, 99)), System.Drawing.Drawing2D.LinearGradientMode.Horizontal)
            MyGraphics.FillRectangle(MyBrush, MyRect)

            ' On a 13-pixel icon this band is at x 10, y 3, 2 wide and 7 tall, just inside the
            ' right border at x 12.
            MyRect = New Rectangle(.Width - 3, 3, 2, .Height - 6)
            MyBrush = New Drawing2D.LinearGradientBrush(MyRect, System.Drawing.ColorTranslator.FromWin32(RGB(250, 197, 90)), System.Drawing.ColorTranslator.FromWin32(RGB(248, 182, 54)), System.Drawing.Drawing2D.LinearGradientMode.Vertical)
            MyGraphics.FillRectangle(MyBrush, MyRect)

            MyRect = New Rectangle(1, .Height - 3, .Width - 2, 2)
            MyBrush = New Drawing2D.LinearGradientBrush(MyRect, System.Drawing.ColorTranslator.FromWin32(RGB(251, 204, 107)), System.Drawing.ColorTranslator.FromWin32(RGB(248, 180, 51)), System.Drawing.Drawing2D.LinearGradientMode.Horizontal)
            MyGraphics.FillRectangle(MyBrush, MyRect)

            MyRect = New Rectangle(1, 3, 2, .Height - 6)
            MyBrush = New Drawing2D.LinearGradientBrush(MyRect, System.Drawing.ColorTranslator.FromWin32(RGB(255, 233, 186)), System.Drawing.ColorTranslator.FromWin32(RGB(251, 204, 107)), System.Drawing.Drawing2D.LinearGradientMode.Vertical)
            MyGraphics.FillRectangle(MyBrush, MyRect)

            MyPen = New Pen(System.Drawing.ColorTranslator.FromWin32(RGB(33, 161, 33)))

            Dim MyPoints(5) As Point
            MyPoints(0) = New Point(3, 4)
            MyPoints(1) = New Point(5, 7)
            MyPoints(2) = New Point(10, 2)
            MyPoints(3) = New Point(10, 5)
            MyPoints(4) = New Point(5, 10)
            MyPoints(5) = New Point(3, 7)

            MyGraphics.FillPolygon(MyPen.Brush, MyPoints)
            MyGraphics.Dispose()
        End With
    End Sub

    ''' <summary>
    ''' Pressed checked look: darker fill, no hover bands, and a darker green tick, so the press
    ''' reads as sunken.
    ''' </summary>
    Private Sub PaintImage_CheckedMouseDown()
        With picICON
            Dim MyGraphics As Graphics = .CreateGraphics
            Dim MyRect As New Rectangle(1, 1, .Width - 2, .Height - 2)
            Dim MyBrush As New Drawing2D.LinearGradientBrush(MyRect, System.Drawing.ColorTranslator.FromWin32(RGB(176, 176, 167)), System.Drawing.ColorTranslator.FromWin32(RGB(241, 239, 223)), System.Drawing.Drawing2D.LinearGradientMode.ForwardDiagonal)
            MyGraphics.FillRectangle(MyBrush, MyRect)

            Dim MyPen As New Pen(System.Drawing.ColorTranslator.FromWin32(RGB(28, 81, 128)))
            MyGraphics.DrawRectangle(MyPen, 0, 0, .Width - 1, .Height - 1)

            MyPen = New Pen(System.Drawing.ColorTranslator.FromWin32(RGB(28, 134, 26)))

            Dim MyPoints(5) As Point
            MyPoints(0) = New Point(3, 4)
            MyPoints(1) = New Point(5, 7)
            MyPoints(2) = New Point(10, 2)
            MyPoints(3) = New Point(10, 5)
            MyPoints(4) = New Point(5, 10)
            MyPoints(5) = New Point(3, 7)

            MyGraphics.FillPolygon(MyPen.Brush, MyPoints)
            MyGraphics.Dispose()

        End With
    End Sub

    ''' <summary>
    ''' Pressed unchecked look: the same darker fill and border as the checked press, without the
    ''' tick.
    ''' </summary>
    Private Sub PaintImage_MouseDown()
        With picICON
            Dim MyGraphics As Graphics = .CreateGraphics
            Dim MyRect As New Rectangle(1, 1, .Width - 2, .Height - 2)
            Dim MyBrush As New Drawing2D.LinearGradientBrush(MyRect, System.Drawing.ColorTranslator.FromWin32(RGB(176, 176, 167)), System.Drawing.ColorTranslator.FromWin32(RGB(241, 239, 223)), System.Drawing.Drawing2D.LinearGradientMode.ForwardDiagonal)
            MyGraphics.FillRectangle(MyBrush, MyRect)

            Dim MyPen As New Pen(System.Drawing.ColorTranslator.FromWin32(RGB(28, 81, 128)))
            MyGraphics.DrawRectangle(MyPen, 0, 0, .Width - 1, .Height - 1)
            MyGraphics.Dispose()

        End With
    End Sub

    ''' <summary>
    ''' Resting unchecked look, used by Paint, Resize, MouseLeave and the Checked setter for False;
    ''' it paints over any earlier tick or bands.
    ''' </summary>
    Private Sub PaintImage_MouseLeave()
        With picICON
            Dim MyGraphics As Graphics = .CreateGraphics
            Dim MyRect As New Rectangle(1, 1, .Width - 2, .Height - 2)
            Dim MyBrush As New Drawing2D.LinearGradientBrush(MyRect, System.Drawing.ColorTranslator.FromWin32(RGB(220, 220, 215)), System.Drawing.ColorTranslator.FromWin32(RGB(254, 254, 254)), System.Drawing.Drawing2D.LinearGradientMode.ForwardDiagonal)
            MyGraphics.FillRectangle(MyBrush, MyRect)

            Dim MyPen As New Pen(System.Drawing.ColorTranslator.FromWin32(RGB(28, 81, 128)))
            MyGraphics.DrawRectangle(MyPen, 0, 0, .Width - 1, .Height - 1)
            MyGraphics.Dispose()

        End With
    End Sub

    ''' <summary>
    ''' Hover unchecked look: the resting fill plus the four orange edge bands.
    ''' </summary>
    Private Sub PaintImage_MouseEnter()
        With picICON
            Dim MyGraphics As Graphics = .CreateGraphics
            Dim MyRect As New Rectangle(1, 1, .Width - 2, .Height - 2)
            Dim MyBrush As New Drawing2D.LinearGradientBrush(MyRect, System.Drawing.ColorTranslator.FromWin32(RGB(220, 220, 215)), System.Drawing.ColorTranslator.FromWin32(RGB(254, 254, 254)), System.Drawing.Drawing2D.LinearGradientMode.ForwardDiagonal)
            MyGraphics.FillRectangle(MyBrush, MyRect)

            Dim MyPen As New Pen(System.Drawing.ColorTranslator.FromWin32(RGB(28, 81, 128)))
            MyGraphics.DrawRectangle(MyPen, 0, 0, .Width - 1, .Height - 1)

            ' Top band: full inner width, 2 pixels high, fading from light to deeper orange from
            ' left to right.
            MyRect = New Rectangle(1, 1, .Width - 2, 2)
            MyBrush = New Drawing2D.LinearGradientBrush(MyRect, System.Drawing.ColorTranslator.FromWin32(RGB(255, 240, 207)), System.Drawing.ColorTranslator.FromWin32(RGB(251, 200, 99)), System.Drawing.Drawing2D.LinearGradientMode.Horizontal)
            MyGraphics.FillRectangle(MyBrush, MyRect)

            MyRect = New Rectangle(.Width - 3, 3, 2, .Height - 6)
            MyBrush = New Drawing2D.LinearGradientBrush(MyRect, System.Drawing.ColorTranslator.FromWin32(RGB(250, 197, 90)), System.Drawing.ColorTranslator.FromWin32(RGB(248, 182, 54)), System.Drawing.Drawing2D.LinearGradientMode.Vertical)
            MyGraphics.FillRectangle(MyBrush, MyRect)

            MyRect = New Rectangle(1, .Height - 3, .Width - 2, 2)
            MyBrush = New Drawing2D.LinearGradientBrush(MyRect, System.Drawing.ColorTranslator.FromWin32(RGB(251, 204, 107)), System.Drawing.ColorTranslator.FromWin32(RGB(248, 180, 51)), System.Drawing.Drawing2D.LinearGradientMode.Horizontal)
            MyGraphics.FillRectangle(MyBrush, MyRect)

            MyRect = New Rectangle(1, 3, 2, .Height - 6)
            MyBrush = New Drawing2D.LinearGradientBrush(MyRect, System.Drawing.ColorTranslator.FromWin32(RGB(255, 233, 186)), System.Drawing.ColorTranslator.FromWin32(RGB(251, 204, 107)), System.Drawing.Drawing2D.LinearGradientMode.Vertical)
            MyGraphics.FillRectangle(MyBrush, MyRect)
            MyGraphics.Dispose()

        End With
    End Sub

    ''' <summary>
    ''' Paint draws only the resting look, so a repaint while the pointer is over the control loses
    ''' the hover bands until the pointer leaves and enters again.
    ''' </summary>
    Private Sub CheckBox_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles MyBase.Paint
        If Me.Checked = True Then
            Call PaintImage_Checked()
        Else
            Call PaintImage_MouseLeave()
        End If
    End Sub

    ''' <summary>
    ''' The icon paints itself with the same rule; without this the icon surface would be cleared on
    ''' repaint and the drawn image would be lost.
    ''' </summary>
    Private Sub picICON_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles picICON.Paint
        If Me.Checked = True Then
            Call PaintImage_Checked()
        Else
            Call PaintImage_MouseLeave()
        End If
    End Sub

    ''' <summary>
    ''' Clicks on the icon are sent to the shared toggle handler, so the icon acts like the rest of
    ''' the control.
    ''' </summary>
    Private Sub picICON_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles picICON.Click
        Call Me.CheckBox_Click(sender, e)
    End Sub

    ''' <summary>
    ''' Copies the back colour of the form that holds the control, not of its direct parent; with no
    ''' parent form nothing changes.
    ''' </summary>
    Protected Overrides Sub OnParentBackColorChanged(ByVal e As System.EventArgs)
        If Me.ParentForm IsNot Nothing Then Me.BackColor = Me.ParentForm.BackColor
    End Sub
    <Description("回车自动发送Tab键")> Public Property EnterSendTab() As Boolean
        Get
            EnterSendTab = mEnterSendTab
        End Get
        Set(ByVal Value As Boolean)
            mEnterSendTab = Value
        End Set
    End Property

    ''' <summary>
    ''' Custom subscribers get the key first; Enter is always marked handled, and Space toggles the
    ''' box through the same path as a mouse click.
    ''' </summary>
    Private Sub CheckBox_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        RaiseEvent KeyDown(Me, e)
        If Not e.Handled Then
            Select Case e.KeyCode
                Case Keys.Enter
                    e.Handled = True
                    If mEnterSendTab Then SendKeys()
                Case Keys.Space
                    e.Handled = True
                    ' Passes Me as the sender, so the toggle and focus steps match a real click.
                    CheckBox_Click(Me, New EventArgs)
            End Select
        End If
    End Sub

    ''' <summary>
    ''' The label covers most of the control and takes the mouse events itself, so each of its
    ''' events is sent on to the matching control handler to keep the hover and press looks in step.
    ''' </summary>
    Private Sub lblCaption_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblCaption.MouseEnter
        CheckBox_MouseEnter(sender, e)
    End Sub

    Private Sub lblCaption_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblCaption.MouseLeave
        CheckBox_MouseLeave(sender, e)
    End Sub

    Private Sub lblCaption_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lblCaption.MouseDown
        CheckBox_MouseDown(sender, e)
    End Sub

    Private Sub lblCaption_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lblCaption.MouseUp
        CheckBox_MouseUp(sender, e)
    End Sub

    Private Sub lblCaption_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblCaption.Click
        CheckBox_Click(sender, e)
    End Sub

    ''' <summary>
    ''' The icon forwards its mouse events the same way, so the pointer over the box shows the same
    ''' states as over the caption.
    ''' </summary>
    Private Sub picICON_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles picICON.MouseEnter
        CheckBox_MouseEnter(sender, e)
    End Sub

    Private Sub picICON_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles picICON.MouseLeave
        CheckBox_MouseLeave(sender, e)
    End Sub

    Private Sub picICON_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picICON.MouseDown
        CheckBox_MouseDown(sender, e)
    End Sub

    Private Sub picICON_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picICON.MouseUp
        CheckBox_MouseUp(sender, e)
    End Sub
End Class
