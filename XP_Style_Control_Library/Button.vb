' Draws a push button with a Windows XP look, painting background, border, caption, hotkey
' underline and optional icon directly onto the control surface through CreateGraphics. Each
' paint, resize and enable change runs ReDrawControl, which draws PaintBorder first, then
' PaintFont for the caption and icon, then a focus overlay when the control is marked active.
' Mouse and key handlers draw hover, focus and pressed overlays over that base. The fields
' isActiveControl, blnFocus and isKeyUp hold state shared by these handlers. Together with two
' timers they decide when a key press re-raises the public Click event.
Imports System.ComponentModel

''' <summary>
''' DefaultEvent makes Click the event the designer picks by default, and that Click is the one
''' declared here.
''' </summary>
<ComponentModel.DefaultEvent("Click")> Public Class Button
    Inherits System.Windows.Forms.UserControl
    ''' <summary>
    ''' This Click is raised from Button_Click, which handles the base Click, and from
    ''' tmrRaiseClick_Tick after an Enter or Space press.
    ''' </summary>
    Public Event Click(ByVal sender As Object, ByVal e As System.EventArgs)

    ''' <summary>
    ''' Center can't be stored through IconAlignment, but PaintFont still treats it like Left.
    ''' </summary>
    Public Enum AlignmentEnum
        Left = 0
        Center = 1
        Right = 2
    End Enum

    ' property variables
    Private mvarBackColor As System.Drawing.Color = SystemColors.Control
    ''' <summary>
    ''' PaintBorder overwrites this on every call with the enabled or the disabled outline color.
    ''' </summary>
    Private BorderColor_Normal As Color = ColorTranslator.FromWin32(RGB(0, 60, 116))
    ''' <summary>
    ''' Caption and Text share this field, and PaintFont and DrawText read it for the displayed text
    ''' and hotkey.
    ''' </summary>
    Private mvarCaption As String = "Aldenia Button"
    Private mvarForeColor As Color = System.Drawing.Color.Black
    ''' <summary>
    ''' When False, Enter and Space still show the pressed look but do not start tmrRaiseClick, so
    ''' no Click is raised from the keyboard.
    ''' </summary>
    Private mvarEnterRaiseClick As Boolean = True
    Private mIconAlignment As AlignmentEnum = AlignmentEnum.Left
    Private mIcon As Image
    Private mIconSize As Size = New Drawing.Size(16, 16)

    ''' <summary>
    ''' Set on Enter and cleared on Leave; MouseLeave resets it from the form's ActiveControl.
    ''' ReDrawControl uses it to add the focus overlay.
    ''' </summary>
    Private isActiveControl As Boolean = False
    ''' <summary>
    ''' True from Enter until tmrDelay ticks or a non-Space key is released, and key presses are
    ''' swallowed while it holds.
    ''' </summary>
    Private blnFocus As Boolean = False
    ''' <summary>
    ''' False between an Enter or Space KeyDown and its KeyUp, so auto-repeated KeyDowns are
    ''' ignored.
    ''' </summary>
    Private isKeyUp As Boolean = True


    ''' <summary>
    ''' The default size is 90 by 21 pixels. lblCaptionSize is the measuring label, and it must use
    ''' the control's font so its widths match the drawn text.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        Me.Size = New Size(90, 21)

        ' needed to set up the calculations label otherwise it throws an error
        lblCaptionSize.Font = Me.Font

    End Sub

    ''' <summary>
    ''' Text and Caption write the same field, and both repaint border and caption at once instead
    ''' of waiting for a Paint event.
    ''' </summary>
    <System.ComponentModel.Browsable(True), _
Description("控件中包含的文本")> _
    Public Overrides Property Text() As String
        Get
            Return mvarCaption
        End Get
        Set(ByVal Value As String)
            mvarCaption = Value
            Me.lblCaptionSize.Text = Value
            PaintBorder()
            PaintFont()

        End Set
    End Property
    Public Property Caption() As String
        Get
            Caption = mvarCaption
        End Get
        Set(ByVal NewCaption As String)
            mvarCaption = NewCaption
            Me.lblCaptionSize.Text = NewCaption
            PaintBorder()
            PaintFont()
        End Set
    End Property

    ''' <summary>
    ''' The color is kept locally and also passed to the base, but DrawText reads only the local
    ''' copy.
    ''' </summary>
    Public Overrides Property ForeColor() As Color
        Get
            ForeColor = mvarForeColor
        End Get
        Set(ByVal NewFontColor As Color)
            mvarForeColor = NewFontColor
            ' Setting the base property keeps inherited ForeColor behaviour in step with the drawn
            ' caption color.
            MyBase.ForeColor = NewFontColor
            PaintFont()
        End Set
    End Property
    <Description("回车触发Click事件")> _
    Public Property EnterRaiseClick() As Boolean
        Get
            EnterRaiseClick = mvarEnterRaiseClick
        End Get
        Set(ByVal NewEnterRaiseClick As Boolean)
            mvarEnterRaiseClick = NewEnterRaiseClick
        End Set
    End Property


    <Description("图标对齐方式")> _
    Public Property IconAlignment() As AlignmentEnum
        Get
            IconAlignment = mIconAlignment
        End Get
        Set(ByVal Value As AlignmentEnum)
            ' do not allow to have the icon centered - ugly
            If Value = AlignmentEnum.Center Then Value = AlignmentEnum.Left
            ' Stores Left when Center was requested, then repaints so the icon moves to its new
            ' side.
            mIconAlignment = Value
            PaintBorder()
            PaintFont()
        End Set
    End Property
    <Description("按钮图标")> _
    Public Property Icon() As Image
        Get
            Icon = mIcon
        End Get
        Set(ByVal Value As Image)
            ' The reference comparison skips the repaint when the same image is assigned again.
            If mIcon IsNot Value Then
                mIcon = Value
                PaintBorder()
                PaintFont()
            End If
        End Set
    End Property


    <Description("图标尺寸")> _
    Public Property IconSize() As Size
        Get
            IconSize = mIconSize
        End Get
        Set(ByVal Value As Size)
            ' PaintFont adds the icon width to the text block and offsets the text by it, so a
            ' size change moves the caption too.
            mIconSize = Value
            PaintBorder()
            PaintFont()
        End Set
    End Property

    ''' <summary>
    ''' Flush first processes pending messages. SendWait then sends a Tab keystroke and waits for it
    ''' to be handled, which normally moves focus to the next control in tab order.
    ''' </summary>
    Public Sub SendKeys()
        Windows.Forms.SendKeys.Flush()
        Windows.Forms.SendKeys.SendWait("{Tab}")
    End Sub

    ''' <summary>
    ''' Paints the base state, a vertical white-to-beige gradient inside a one-pixel margin with a
    ''' dark outline. The corners are drawn as short diagonals, so they look rounded. When disabled
    ''' it uses a flat fill, a lighter outline and no inner highlights. Any drawing error is
    ''' swallowed.
    ''' </summary>
    Private Sub PaintBorder()
        Dim Border1 As Pen

        Dim br As System.Drawing.Drawing2D.LinearGradientBrush
        Dim r2 As System.Drawing.Rectangle

        Try
            Using gr As Graphics = Me.CreateGraphics
            With gr
                ' Only the background fill needs room inside the one-pixel margin. The outline
                ' lines are still drawn on a tiny control.
                If Me.Width > 3 AndAlso Me.Height > 3 Then
                    If Enabled Then
                        ' draw background
                        r2 = New Drawing.Rectangle(1, 1, Width - 2, Height - 2)
                        br = New Drawing.Drawing2D.LinearGradientBrush(r2, ColorTranslator.FromWin32(RGB(255, 255, 255)), ColorTranslator.FromWin32(RGB(232, 232, 221)), Drawing.Drawing2D.LinearGradientMode.Vertical)
                        .FillRectangle(br, New Drawing.Rectangle(1, 1, Width - 2, Height - 2))
                        br.Dispose()
                    Else
                        ' When disabled, the fill uses the solid brush taken from this pen instead
                        ' of a gradient.
                        Border1 = New Pen(ColorTranslator.FromWin32(RGB(231, 231, 219)))
                        Dim ForeBrush As Brush = Border1.Brush
                        .FillRectangle(ForeBrush, New Drawing.Rectangle(1, 1, Width - 2, Height - 2))
                        ForeBrush.Dispose()
                        Border1.Dispose()
                    End If
                End If

                If Enabled Then
                    BorderColor_Normal = ColorTranslator.FromWin32(RGB(0, 60, 116))
                Else
                    BorderColor_Normal = ColorTranslator.FromWin32(RGB(171, 171, 141))
                End If

                ' draw the borders in XP style
                ' first draw top borders
                DrawPenLine(gr, BorderColor_Normal, 2, 0, Me.Width - 3, 0)
                If Enabled Then DrawPenLine(gr, ColorTranslator.FromWin32(RGB(236, 233, 216)), 3, 1, Me.Width - 4, 1)
                ' Diagonal corner stroke: with Width 90 it runs from (87,0) to (90,3), joining the
                ' top edge to the right edge.
                DrawPenLine(gr, BorderColor_Normal, Me.Width - 3, 0, Me.Width, 3)
                ' draw right borders in XP style
                DrawPenLine(gr, BorderColor_Normal, Me.Width - 1, 3, Me.Width - 1, Me.Height - 4)
                If Enabled Then
                    DrawPenLine(gr, ColorTranslator.FromWin32(RGB(219, 219, 204)), Me.Width - 2, 3, Me.Width - 2, Me.Height - 3)
                    DrawPenLine(gr, ColorTranslator.FromWin32(RGB(232, 232, 219)), Me.Width - 3, 4, Me.Width - 3, Me.Height - 3)
                End If
                ' Bottom-right corner diagonal. Together with the other three diagonals it leaves
                ' the outer corner pixels unpainted.
                DrawPenLine(gr, BorderColor_Normal, Width - 3, Height - 1, Width - 1, Height - 3)
                ' draw bottom borders in XP style
                DrawPenLine(gr, BorderColor_Normal, 3, Height - 1, Width - 4, Height - 1)
                If Enabled Then
                    DrawPenLine(gr, ColorTranslator.FromWin32(RGB(207, 207, 188)), 2, Height - 2, Width - 3, Height - 2)
                    DrawPenLine(gr, ColorTranslator.FromWin32(RGB(223, 223, 209)), 3, Height - 3, Width - 3, Height - 3)
                End If
                ' draw left borders in XP style
                DrawPenLine(gr, BorderColor_Normal, 0, Height - 3, 3, Height)
                DrawPenLine(gr, BorderColor_Normal, 0, 3, 0, Height - 3)
                DrawPenLine(gr, BorderColor_Normal, 0, 2, 2, 0)

            End With
            End Using
        Catch
        Finally
        End Try
    End Sub
    ''' <summary>
    ''' Creates and disposes one pen per line. The overlay painters and PaintBorder share this
    ''' helper, which has Friend scope, for single-color strokes.
    ''' </summary>
    Friend Shared Sub DrawPenLine(ByVal g As Graphics, ByVal LineColor As Color, ByVal x1 As Integer, ByVal y1 As Integer, ByVal x2 As Integer, ByVal y2 As Integer)
        Using LinePen As New Pen(LineColor)
            g.DrawLine(LinePen, x1, y1, x2, y2)
        End Using
    End Sub
    ''' <summary>
    ''' Finds the hotkey in the caption and centres the text block, icon included, horizontally. It
    ''' then draws the icon and passes the text to DrawText. Its own graphics object is disposed
    ''' even when drawing fails.
    ''' </summary>
    Private Sub PaintFont()
        Dim gh As System.Drawing.Graphics = Nothing
        Dim HotKey As String = ""
        Dim HotKeyWidth As Short = 0
        Dim HotKeyPosition As Short = 0
        Dim i As Short
        Dim j As Short
        Dim TextLeft As Integer
        Dim TextWidth As Integer
        Dim c As Char

        Try
            lblCaptionSize.Text = mvarCaption
            ' A caption needs at least two characters to hold an ampersand followed by a key.
            If Len(mvarCaption) >= 2 Then
                For i = 1 To Len(mvarCaption)
                    ' c is the character after position i, and the position counts from 1 as with
                    ' Mid$.
                    c = Mid$(mvarCaption, CInt(i + 1), 1)
                    Select Case Asc(c)
                        Case 48 To 57, 65 To 90, 97 To 122  'alphanumeric
                            ' it's not a hotkey if it's the last char in caption
                        Case Else
                            GoTo next_i
                    End Select
                    ' InStr from i equals i only when the ampersand sits exactly at i, so a hotkey
                    ' is an ampersand directly followed by a letter or digit. For "&Save", i=1
                    ' finds the ampersand at 1, giving position 1 and key "S". With several
                    ' matches, as in "A&B&C", the last one (position 4, key "C") wins.
                    j = InStr(CInt(i), mvarCaption, "&")
                    If j = i Then
                        HotKeyPosition = j
                        HotKey = CStr(c)
                    End If
next_i:
                Next
            End If
            ' Is there a hotkey? If yes then strip out the "&"
            If HotKeyPosition > 0 Then lblCaptionSize.Text = Mid$(mvarCaption, 1, HotKeyPosition - 1) & Mid$(mvarCaption, HotKeyPosition + 1)

            ' The measured width comes from lblCaptionSize after its text is set without the
            ' ampersand.
            If Icon IsNot Nothing Then
                TextWidth = Me.lblCaptionSize.Width + Me.IconSize.Width
            Else
                TextWidth = Me.lblCaptionSize.Width
            End If

            ' Find left margin for center align
            TextLeft = CInt(Me.Width / 2 - TextWidth / 2)
            If TextLeft < 6 Then TextLeft = 6
            gh = Me.CreateGraphics
            With gh
                ' Is there an icon?
                If Icon IsNot Nothing Then
                    ' draw icon and adjust texleft accordingly
                    Select Case IconAlignment
                        Case AlignmentEnum.Left, AlignmentEnum.Center
                            ' For Left, the icon sits at TextLeft, vertically centred, and the
                            ' text starts after the icon plus a 3-pixel gap. In the example the
                            ' icon is at 12 and the text at 31.
                            DrawText(TextLeft + Me.IconSize.Width + 3, HotKeyPosition, HotKey, HotKeyWidth)
                            .DrawImage(Icon, New Rectangle(TextLeft, CInt(Me.Height / 2 - Me.IconSize.Height / 2), Me.IconSize.Width, Me.IconSize.Height))
                        Case AlignmentEnum.Right
                            DrawText(TextLeft, HotKeyPosition, HotKey, HotKeyWidth)
                            ' For Right, the text starts at TextLeft and the icon ends at the
                            ' block's right edge. In the example that is 12 + 66 - 16 = 62.
                            .DrawImage(Icon, New Rectangle(TextLeft + TextWidth - Me.IconSize.Width, CInt(Me.Height / 2 - Me.IconSize.Height / 2), Me.IconSize.Width, Me.IconSize.Height))
                    End Select
                Else
                    ' Without an icon, text that hit the left margin of 6 is drawn at 3 instead. A
                    ' label of width 100 on a 90-pixel button gives -5, which is clamped to 6 and
                    ' drawn at 3.
                    DrawText(CInt(IIf(TextLeft = 6, 3, TextLeft)), HotKeyPosition, HotKey, HotKeyWidth)
                End If

            End With
        Catch
        End Try
        ' The graphics object is disposed outside the Try, so it is released even when drawing
        ' threw.
        If gh IsNot Nothing Then gh.Dispose()
    End Sub
    ''' <summary>
    ''' Draws the caption in the fore color, or in a fixed grey when disabled. With a hotkey it
    ''' draws the text without the ampersand and underlines the key. HotKeyWidth is recomputed here,
    ''' so the value passed in is not used.
    ''' </summary>
    Private Sub DrawText(ByVal TextLeft As Integer, ByVal HotKeyPosition As Integer, ByVal HotKey As String, ByVal HotKeyWidth As Short)
        Dim gh As Graphics = Nothing
        Dim TextBrush As Brush = Nothing
        Dim CharForeColor As Pen = Nothing
        Dim tempX As Single
        Dim tempY As Single

        Try
            gh = Me.CreateGraphics
            If Me.Enabled Then
                CharForeColor = New Pen(mvarForeColor)
            Else
                CharForeColor = New Pen(ColorTranslator.FromWin32(RGB(151, 151, 115)))
            End If
            TextBrush = CharForeColor.Brush

            tempX = TextLeft
            ' Centres the font vertically, plus 2 pixels. Height 21 with font height 13 gives 10.5
            ' - 6.5 + 2 = 6.
            tempY = Me.Height / 2 - Me.Font.Height / 2 + 2

            If HotKeyPosition > 0 Then
                ' get position in pixels for the hotkey position
                lblCaptionSize.Text = Mid$(mvarCaption, 1, HotKeyPosition - 1) & Mid$(mvarCaption, HotKeyPosition + 1)
                ' now draw just the string without the hotkey
                gh.DrawString(lblCaptionSize.Text, Me.Font, TextBrush, tempX, tempY)
                ' lblCaptionSize is reused as a ruler: its text is set and its Width is read as
                ' the pixel width. The last value set here stays in the label until PaintFont
                ' resets it.
                lblCaptionSize.Text = HotKey
                ' align the bottom of hotkeys
                HotKeyWidth = CShort(lblCaptionSize.Width / 2 + 1)
                ' The measured prefix runs through the ampersand. Its width, less 3 pixels,
                ' approximates where the hotkey character starts in the drawn text.
                lblCaptionSize.Text = Mid$(mvarCaption, 1, HotKeyPosition)
                HotKeyPosition = lblCaptionSize.Width
                ' draw hotkey underline 
                gh.DrawLine(CharForeColor, tempX + HotKeyPosition - 3, tempY + Me.Font.Height - 2, tempX + HotKeyPosition + HotKeyWidth - 3, tempY + Me.Font.Height - 2)
            Else
                gh.DrawString(mvarCaption, Me.Font, TextBrush, tempX, tempY)
            End If
        Catch
        End Try
        ' The brush, pen and graphics are released after the Try, whether drawing succeeded or
        ' not.
        If TextBrush IsNot Nothing Then TextBrush.Dispose()
        If CharForeColor IsNot Nothing Then CharForeColor.Dispose()
        If gh IsNot Nothing Then gh.Dispose()
    End Sub

    ''' <summary>
    ''' Draws the orange hover edges over the top, bottom and side strips that PaintBorder left. It
    ''' does not repaint the background, so it assumes the base look was drawn first. The pens and
    ''' brushes created here are not disposed explicitly.
    ''' </summary>
    Private Sub PaintBorder_OnMouseEnter()
        Dim br As System.Drawing.Drawing2D.LinearGradientBrush
        Dim r2 As System.Drawing.Rectangle

        If Not Enabled Then Return

        Try
            ' The graphics from CreateGraphics is the With target and is disposed as the block's
            ' last step.
            With CreateGraphics
                ' draw border in bluish style
                ' first draw top borders
                .DrawLine(New Pen(ColorTranslator.FromWin32(RGB(255, 240, 180)), 1), 2, 1, Width - 3, 1)
                .DrawLine(New Pen(ColorTranslator.FromWin32(RGB(253, 216, 137)), 1), 1, 2, Width - 2, 2)
                ' then bottom borders
                .DrawLine(New Pen(ColorTranslator.FromWin32(RGB(248, 178, 48)), 1), 1, Height - 3, Width - 2, Height - 3)
                .DrawLine(New Pen(ColorTranslator.FromWin32(RGB(229, 151, 0)), 1), 2, Height - 2, Width - 3, Height - 2)
                ' left borders
                r2 = New Drawing.Rectangle(1, 2, 2, Height - 4)
                br = New Drawing.Drawing2D.LinearGradientBrush(r2, ColorTranslator.FromWin32(RGB(253, 216, 137)), ColorTranslator.FromWin32(RGB(248, 178, 48)), Drawing.Drawing2D.LinearGradientMode.Vertical)
                .FillRectangle(br, New Drawing.Rectangle(1, 2, 2, Height - 4))
                ' right borders
                r2 = New Drawing.Rectangle(Width - 3, 3, 2, Height - 4 - 1)
                br = New Drawing.Drawing2D.LinearGradientBrush(r2, ColorTranslator.FromWin32(RGB(253, 216, 137)), ColorTranslator.FromWin32(RGB(248, 178, 48)), Drawing.Drawing2D.LinearGradientMode.Vertical)
                .FillRectangle(br, New Drawing.Rectangle(Width - 3, 3, 2, Height - 4 - 1))
                .Dispose()
            End With
        Catch
        End Try
    End Sub
    ''' <summary>
    ''' Draws the same strips as the hover overlay in blue tones to mark focus. ReDrawControl calls
    ''' it last, so it draws over the plain border.
    ''' </summary>
    Private Sub PaintBorder_OnFocus()
        Dim br As System.Drawing.Drawing2D.LinearGradientBrush
        Dim r2 As System.Drawing.Rectangle

        If Not Enabled Then Return

        Try
            With CreateGraphics
                ' now draw bold borders around the control
                ' top borders in XP style
                .DrawLine(New Pen(ColorTranslator.FromWin32(RGB(206, 231, 255)), 1), 2, 1, Width - 3, 1)
                .DrawLine(New Pen(ColorTranslator.FromWin32(RGB(188, 212, 246)), 1), 1, 2, Width - 2, 2)
                ' draw bottom borders in XP style
                .DrawLine(New Pen(ColorTranslator.FromWin32(RGB(137, 173, 228)), 1), 1, Height - 3, Width - 2, Height - 3)
                .DrawLine(New Pen(ColorTranslator.FromWin32(RGB(105, 130, 238)), 1), 2, Height - 2, Width - 3, Height - 2)
                ' now left borders in XP style
                r2 = New Drawing.Rectangle(1, 2, 2, Height - 4)
                br = New Drawing.Drawing2D.LinearGradientBrush(r2, ColorTranslator.FromWin32(RGB(188, 212, 246)), ColorTranslator.FromWin32(RGB(137, 173, 228)), Drawing.Drawing2D.LinearGradientMode.Vertical)
                .FillRectangle(br, New Drawing.Rectangle(1, 2, 2, Height - 4))
                ' draw right borders in XP style
                r2 = New Drawing.Rectangle(Width - 3, 3, 2, Height - 4 - 1)
                br = New Drawing.Drawing2D.LinearGradientBrush(r2, ColorTranslator.FromWin32(RGB(188, 212, 246)), ColorTranslator.FromWin32(RGB(137, 173, 228)), Drawing.Drawing2D.LinearGradientMode.Vertical)
                .FillRectangle(br, New Drawing.Rectangle(Width - 3, 3, 2, Height - 4 - 1))
                .Dispose()
            End With
        Catch
        End Try
    End Sub
    ''' <summary>
    ''' Draws the pressed look, a darker gradient over most of the face with inverted edge shading.
    ''' The caption is covered by this fill, so callers redraw it with PaintFont afterwards.
    ''' </summary>
    Private Sub PaintBack_OnClick()
        Dim br As System.Drawing.Drawing2D.LinearGradientBrush
        Dim r2 As System.Drawing.Rectangle

        If Not Enabled Then Return

        Try
            With CreateGraphics
                ' darken color as it is clicked
                ' draw background
                r2 = New Drawing.Rectangle(2, 2, Width - 4, Height - 4)
                br = New Drawing.Drawing2D.LinearGradientBrush(r2, ColorTranslator.FromWin32(RGB(200, 200, 184)), ColorTranslator.FromWin32(RGB(220, 220, 206)), Drawing.Drawing2D.LinearGradientMode.Vertical)
                ' The fill starts 2 pixels in, so the outline from PaintBorder stays visible.
                .FillRectangle(br, 2, 2, Width - 4, Height - 4)
                ' now draw borders for XP control
                .DrawLine(New Pen(ColorTranslator.FromWin32(RGB(191, 191, 175)), 1), 2, 1, Width - 3, 1)
                .DrawLine(New Pen(ColorTranslator.FromWin32(RGB(199, 199, 183)), 1), 1, 2, Width - 2, 2)
                .DrawLine(New Pen(ColorTranslator.FromWin32(RGB(233, 233, 219)), 1), 1, Height - 3, Width - 2, Height - 3)
                .DrawLine(New Pen(ColorTranslator.FromWin32(RGB(239, 239, 226)), 1), 2, Height - 2, Width - 3, Height - 2)
                ' left borders
                .DrawLine(New Pen(ColorTranslator.FromWin32(RGB(191, 191, 175))), 1, 3, 1, Height - 3)
                .DrawLine(New Pen(ColorTranslator.FromWin32(RGB(201, 201, 186))), 2, 3, 2, Height - 3)
                ' right borders
                r2 = New Drawing.Rectangle(Width - 3, 2, 2, Height - 4 - 1)
                br = New Drawing.Drawing2D.LinearGradientBrush(r2, ColorTranslator.FromWin32(RGB(228, 228, 214)), ColorTranslator.FromWin32(RGB(223, 223, 209)), Drawing.Drawing2D.LinearGradientMode.Vertical)
                .FillRectangle(br, New Drawing.Rectangle(Width - 3, 2, 2, Height - 4 - 1))

                .Dispose()
            End With
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' The pressed look shows from mouse down until MouseUp restores the base and hover look.
    ''' </summary>
    Private Sub Button_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles MyBase.MouseDown
        PaintBack_OnClick()
        PaintFont()
    End Sub

    ''' <summary>
    ''' Forwards the base Click as this class's Click, except when disabled.
    ''' </summary>
    Private Sub Button_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Click
        If Not Enabled Then Return

        ' if click event has code then run it
        RaiseEvent Click(Me, New System.EventArgs)
    End Sub

    ''' <summary>
    ''' Rebuilds the whole appearance in a fixed order: base, then caption, then focus overlay. Each
    ''' later step draws on top of the earlier ones.
    ''' </summary>
    Private Sub ReDrawControl()
        PaintBorder()
        PaintFont()
        If isActiveControl Then PaintBorder_OnFocus()
    End Sub

    ''' <summary>
    ''' Painting ignores the PaintEventArgs graphics and redraws everything through CreateGraphics.
    ''' </summary>
    Private Sub Button_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles MyBase.Paint
        ReDrawControl()
    End Sub

    Private Sub Button_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        ReDrawControl()
    End Sub

    ''' <summary>
    ''' Keeps the measuring label's font equal to the control's, so caption widths stay correct.
    ''' </summary>
    Private Sub Button_FontChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.FontChanged
        lblCaptionSize.Font = Me.Font
    End Sub

    Private Sub Button_EnabledChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.EnabledChanged
        ReDrawControl()
    End Sub

    ''' <summary>
    ''' The hover overlay is drawn over the current look without a full repaint.
    ''' </summary>
    Private Sub Button_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.MouseEnter
        If Not Enabled Then Return

        PaintBorder_OnMouseEnter()
    End Sub

    Private Sub Button_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.MouseLeave
        If Not Enabled Then Return

        ' Looks at the form's active control to decide whether the focus overlay should come back
        ' once the hover look is painted over.
        If Me.ParentForm.ActiveControl Is Me Then
            isActiveControl = True
        Else
            isActiveControl = False
        End If

        ReDrawControl()
    End Sub

    ''' <summary>
    ''' blnFocus is set before the Enabled check, so a disabled control still records focus.
    ''' tmrDelay clears the flag later, and until then key presses are swallowed, so the key that
    ''' moved focus here can't press the button.
    ''' </summary>
    Private Sub Button_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Enter
        blnFocus = True

        If Not Enabled Then Return
        isActiveControl = True
        PaintBorder_OnFocus()
        tmrDelay.Enabled = True
    End Sub

    ''' <summary>
    ''' Drops focus and active state and repaints the base look without the focus overlay.
    ''' </summary>
    Private Sub Button_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Leave
        blnFocus = False
        isActiveControl = False
        PaintBorder()
        PaintFont()
    End Sub

    ''' <summary>
    ''' A key released after focus moved on, or after the click opened a dialog, never reaches
    ''' KeyUp here, so the next press must not be taken for a repeat.
    ''' </summary>
    Private Sub Button_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.LostFocus
        isKeyUp = True
    End Sub

    ''' <summary>
    ''' The pointer is still over the control after release, so the hover overlay is drawn over the
    ''' restored base.
    ''' </summary>
    Private Sub Button_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles MyBase.MouseUp
        Try
            PaintBorder()
            PaintFont()
            PaintBorder_OnMouseEnter()
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' While blnFocus is set, a released key other than Space ends the swallow period early.
    ''' Otherwise releasing Enter or Space restores the look and sets isKeyUp again so the next
    ''' press counts.
    ''' </summary>
    Private Sub Button_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyUp
        If Not Enabled Then Return

        If blnFocus Then
            If e.KeyCode <> Keys.Space Then blnFocus = False
            e.Handled = True
        Else
            Select Case e.KeyCode
                Case Keys.Enter, Keys.Space
                    PaintBorder()
                    PaintFont()
                    ' isKeyUp is True only if no matching KeyDown was seen, and then the focus
                    ' overlay is drawn; after a real press the hover overlay is drawn instead.
                    If isKeyUp Then
                        PaintBorder_OnFocus()
                    Else
                        PaintBorder_OnMouseEnter()
                    End If
                    isKeyUp = True
            End Select
            e.Handled = True
        End If

    End Sub

    ''' <summary>
    ''' Enter and Space give the pressed look and may start tmrRaiseClick. Repeats before KeyUp are
    ''' swallowed, and so is any key pressed during the swallow period after focus arrives.
    ''' </summary>
    Private Sub Button_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If Not Enabled Then Return

        If Not isKeyUp Then
            e.Handled = True
        Else
            If blnFocus Then
                e.Handled = True
            Else
                Select Case e.KeyCode
                    Case Keys.Enter, Keys.Space
                        e.Handled = True
                        PaintBack_OnClick()
                        PaintFont()
                        ' The Enabled check on the timer means one press starts at most one
                        ' pending Click. Click is raised on the timer tick, not inside KeyDown.
                        If tmrRaiseClick.Enabled = False AndAlso mvarEnterRaiseClick = True Then
                            tmrRaiseClick.Enabled = True
                        End If
                End Select
                ' Marks the key as held, so auto-repeat KeyDowns are swallowed by the first branch
                ' until KeyUp.
                If e.KeyCode = Keys.Enter OrElse e.KeyCode = Keys.Space Then isKeyUp = False
                e.Handled = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Ends the swallow period that began when the control received focus.
    ''' </summary>
    Private Sub tmrDelay_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tmrDelay.Tick
        tmrDelay.Enabled = False
        blnFocus = False
    End Sub

    ''' <summary>
    ''' Copies the parent's back color onto the button. Any failure, such as having no parent, is
    ''' ignored.
    ''' </summary>
    Protected Overrides Sub OnParentBackColorChanged(ByVal e As System.EventArgs)
        Try
            Me.BackColor = Parent.BackColor
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' The timer turns itself off before raising Click, so the next Enter or Space press can start
    ''' it again.
    ''' </summary>
    Private Sub tmrRaiseClick_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrRaiseClick.Tick
        tmrRaiseClick.Enabled = False
        RaiseEvent Click(Me, New System.EventArgs)
    End Sub

End Class
