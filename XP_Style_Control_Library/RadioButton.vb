' Draws a custom radio button from single-pixel lines: a 13-by-13 round glyph and a caption label,
' in plain, hover, pressed and checked looks. Every look is painted straight onto the window
' through CreateGraphics by the mouse, key, resize and paint handlers, so a later repaint can
' overwrite it. Some helpers first redraw the base glyph and others only overlay rings or the
' centre dot. Checked state lives in one field, and setting it to True unchecks every other
' RadioButton in the same parent. Every drawing routine places pixels relative to the shared Dx/Dy
' offsets, which Resize recomputes from the control's height.
Option Explicit On 
Imports System.Drawing.Drawing2D

''' <summary>
''' DefaultEvent makes a designer double-click wire up the Click event declared here.
''' </summary>
<System.ComponentModel.DefaultEvent("Click")> Public Class RadioButton
    Public Event CheckedChanged(ByVal sender As Object, ByVal e As EventArgs)
    ''' <summary>
    ''' Raised by the control's own click handlers after Checked has already been set to True, so
    ''' handlers see the new state.
    ''' </summary>
    Public Event Click(ByVal sender As Object, ByVal e As EventArgs)
#Region "Windows Form Designer generated code "
    Public Sub New()
        MyBase.New()
        'The below call is required by the Windows Form Designer.
        InitializeComponent()

        ' Selectable lets the control take focus, which the Focus calls in the click and arrow-key
        ' handlers rely on.
        MyBase.SetStyle(ControlStyles.Selectable, True)
    End Sub
#End Region
    ''' <summary>
    ''' Flush processes keystrokes already queued, then SendWait posts Tab and waits for it to be
    ''' handled, so focus has moved on by the time this returns.
    ''' </summary>
    Public Sub SendKeys() 'TAB
        System.Windows.Forms.SendKeys.Flush()
        System.Windows.Forms.SendKeys.SendWait("{Tab}")
    End Sub 'SendKeys
    ''' <summary>
    ''' Top-left offset of the glyph, used by all drawing routines. These starting values hold only
    ''' until the first Resize sets Dx to -1 and Dy to Height/2 - 8, which puts the glyph's columns
    ''' at 0..12 and its rows around the vertical middle.
    ''' </summary>
    Dim Dx As Integer = 1, Dy As Integer = 8
    ''' <summary>
    ''' Plain look: fills the whole client area with BackColor, erasing any hover ring, pressed
    ''' fill, dot or earlier glyph. It then draws rows Dy+2 through Dy+14, each row widest line
    ''' first, with shorter lines overwriting the centre in other shades.
    ''' </summary>
    Private Sub OnPaintBorder()
        Try
            Dim g As Graphics = Me.CreateGraphics
            Dim WhitePen As New Pen(Color.White)
            Dim BackColorPen As New Pen(Me.BackColor)
            ' RGB packs the values in Win32 COLORREF order, and FromWin32 reads that order back,
            ' so the colour is exactly (r, g, b).
            Dim Gray1Pen As New Pen(ColorTranslator.FromWin32(RGB(36, 87, 132)))
            Dim Gray2Pen As New Pen(ColorTranslator.FromWin32(RGB(92, 130, 163)))
            ' Declared As Object, so the DrawLine calls using it bind at run time and disposing it
            ' needs the CType cast.
            Dim Gray3Pen As Object = New Pen(ColorTranslator.FromWin32(RGB(167, 187, 204)))
            Dim rBackColor As New Rectangle(0, 0, Me.Width, Me.Height)
            g.FillRectangle(BackColorPen.Brush, rBackColor)

            g.DrawLine(Gray3Pen, Dx + 5, Dy + 2, Dx + 9, Dy + 2)
            g.DrawLine(Gray2Pen, Dx + 6, Dy + 2, Dx + 8, Dy + 2)
            g.DrawLine(Gray1Pen, Dx + 7, Dy + 2, Dx + 7, Dy + 3)

            g.DrawLine(Gray3Pen, Dx + 3, Dy + 3, Dx + 11, Dy + 3)
            g.DrawLine(Gray1Pen, Dx + 4, Dy + 3, Dx + 10, Dy + 3)
            g.DrawLine(Gray2Pen, Dx + 5, Dy + 3, Dx + 9, Dy + 3)
            g.DrawLine(Gray3Pen, Dx + 6, Dy + 3, Dx + 8, Dy + 3)
            g.DrawLine(WhitePen, Dx + 7, Dy + 3, Dx + 7, Dy + 4)

            g.DrawLine(Gray3Pen, Dx + 2, Dy + 4, Dx + 12, Dy + 4)
            g.DrawLine(Gray2Pen, Dx + 3, Dy + 4, Dx + 11, Dy + 4)
            g.DrawLine(Gray3Pen, Dx + 4, Dy + 4, Dx + 10, Dy + 4)
            g.DrawLine(WhitePen, Dx + 5, Dy + 4, Dx + 9, Dy + 4)
            g.DrawLine(Gray1Pen, Dx + 2, Dy + 5, Dx + 12, Dy + 5)
            g.DrawLine(Gray3Pen, Dx + 3, Dy + 5, Dx + 11, Dy + 5)
            g.DrawLine(WhitePen, Dx + 4, Dy + 5, Dx + 10, Dy + 5)

            g.DrawLine(Gray3Pen, Dx + 1, Dy + 6, Dx + 13, Dy + 6)
            g.DrawLine(Gray2Pen, Dx + 2, Dy + 6, Dx + 12, Dy + 6)
            g.DrawLine(WhitePen, Dx + 3, Dy + 6, Dx + 11, Dy + 6)
            g.DrawLine(Gray2Pen, Dx + 1, Dy + 7, Dx + 13, Dy + 7)
            g.DrawLine(Gray3Pen, Dx + 2, Dy + 7, Dx + 12, Dy + 7)
            g.DrawLine(WhitePen, Dx + 3, Dy + 7, Dx + 11, Dy + 7)
            g.DrawLine(Gray1Pen, Dx + 1, Dy + 8, Dx + 13, Dy + 8)
            g.DrawLine(WhitePen, Dx + 2, Dy + 8, Dx + 12, Dy + 8)
            g.DrawLine(Gray2Pen, Dx + 1, Dy + 9, Dx + 13, Dy + 9)
            g.DrawLine(Gray3Pen, Dx + 2, Dy + 9, Dx + 12, Dy + 9)
            g.DrawLine(WhitePen, Dx + 3, Dy + 9, Dx + 11, Dy + 9)
            g.DrawLine(Gray3Pen, Dx + 1, Dy + 10, Dx + 13, Dy + 10)
            g.DrawLine(Gray2Pen, Dx + 2, Dy + 10, Dx + 12, Dy + 10)
            g.DrawLine(WhitePen, Dx + 3, Dy + 10, Dx + 11, Dy + 10)
            g.DrawLine(Gray1Pen, Dx + 2, Dy + 11, Dx + 12, Dy + 11)
            g.DrawLine(Gray3Pen, Dx + 3, Dy + 11, Dx + 11, Dy + 11)
            g.DrawLine(WhitePen, Dx + 4, Dy + 11, Dx + 10, Dy + 11)
            g.DrawLine(Gray3Pen, Dx + 2, Dy + 12, Dx + 12, Dy + 12)
            g.DrawLine(Gray2Pen, Dx + 3, Dy + 12, Dx + 11, Dy + 12)
            g.DrawLine(Gray3Pen, Dx + 4, Dy + 12, Dx + 10, Dy + 12)
            g.DrawLine(WhitePen, Dx + 5, Dy + 12, Dx + 9, Dy + 12)

            g.DrawLine(Gray3Pen, Dx + 3, Dy + 13, Dx + 11, Dy + 13)
            g.DrawLine(Gray1Pen, Dx + 4, Dy + 13, Dx + 10, Dy + 13)
            g.DrawLine(Gray2Pen, Dx + 5, Dy + 13, Dx + 9, Dy + 13)
            g.DrawLine(Gray3Pen, Dx + 6, Dy + 13, Dx + 8, Dy + 13)

            g.DrawLine(Gray3Pen, Dx + 5, Dy + 14, Dx + 9, Dy + 14)
            g.DrawLine(Gray2Pen, Dx + 6, Dy + 14, Dx + 8, Dy + 14)
            g.DrawLine(Gray1Pen, Dx + 7, Dy + 14, Dx + 7, Dy + 13)
            g.DrawLine(WhitePen, Dx + 7, Dy + 13, Dx + 7, Dy + 12)
            WhitePen.Dispose()
            BackColorPen.Dispose()
            Gray1Pen.Dispose()
            Gray2Pen.Dispose()
            CType(Gray3Pen, Pen).Dispose()
            g.Dispose()

        Catch
        End Try
    End Sub
    ''' <summary>
    ''' Pressed look: redraws the base glyph, then fills a 7x7 square (columns Dx+4..Dx+10, rows
    ''' Dy+5..Dy+11) with a diagonal gradient. The short lines after it recolour pixels where the
    ''' square meets the ring.
    ''' </summary>
    Private Sub OnPaintBorder_MouseDown()
        Try
            Call OnPaintBorder()
            Dim g As Graphics = Me.CreateGraphics
            Dim rFill As Rectangle = New Rectangle(Dx + 4, Dy + 5, 7, 7)
            Dim BrushMonochrome As New LinearGradientBrush(rFill, ColorTranslator.FromWin32(RGB(183, 183, 173)), ColorTranslator.FromWin32(RGB(253, 253, 252)), LinearGradientMode.ForwardDiagonal)
            g.FillRectangle(BrushMonochrome, rFill)
            Button.DrawPenLine(g, ColorTranslator.FromWin32(RGB(188, 188, 179)), Dx + 4, Dy + 5, Dx + 5, Dy + 5)
            Button.DrawPenLine(g, ColorTranslator.FromWin32(RGB(182, 183, 175)), Dx + 7, Dy + 3, Dx + 7, Dy + 4)
            Button.DrawPenLine(g, ColorTranslator.FromWin32(RGB(183, 183, 173)), Dx + 5, Dy + 4, Dx + 7, Dy + 4)
            Button.DrawPenLine(g, ColorTranslator.FromWin32(RGB(205, 204, 192)), Dx + 8, Dy + 4, Dx + 9, Dy + 4)
            Button.DrawPenLine(g, ColorTranslator.FromWin32(RGB(182, 183, 175)), Dx + 2, Dy + 8, Dx + 3, Dy + 8)
            Button.DrawPenLine(g, ColorTranslator.FromWin32(RGB(183, 183, 173)), Dx + 3, Dy + 6, Dx + 3, Dy + 8)
            Button.DrawPenLine(g, ColorTranslator.FromWin32(RGB(199, 198, 187)), Dx + 3, Dy + 9, Dx + 3, Dy + 10)
            Button.DrawPenLine(g, ColorTranslator.FromWin32(RGB(226, 226, 214)), Dx + 12, Dy + 8, Dx + 11, Dy + 8)
            Button.DrawPenLine(g, ColorTranslator.FromWin32(RGB(223, 221, 207)), Dx + 11, Dy + 6, Dx + 11, Dy + 8)
            Button.DrawPenLine(g, ColorTranslator.FromWin32(RGB(237, 235, 219)), Dx + 11, Dy + 9, Dx + 11, Dy + 10)
            Button.DrawPenLine(g, ColorTranslator.FromWin32(RGB(226, 226, 214)), Dx + 7, Dy + 12, Dx + 7, Dy + 13)
            Button.DrawPenLine(g, ColorTranslator.FromWin32(RGB(227, 226, 211)), Dx + 5, Dy + 12, Dx + 6, Dy + 12)
            Button.DrawPenLine(g, ColorTranslator.FromWin32(RGB(237, 235, 219)), Dx + 8, Dy + 12, Dx + 9, Dy + 12)
            BrushMonochrome.Dispose()
            g.Dispose()
        Catch
        End Try
    End Sub
    ''' <summary>
    ''' Overlays the hover ring without clearing first, so it draws over whatever glyph is already
    ''' on screen; MouseLeave removes it by repainting through Resize.
    ''' </summary>
    Private Sub OnPaintBorder_MouseEnter()
        Call PaintYellowCircularity()
    End Sub
    ''' <summary>
    ''' The dot must come after OnPaintBorder, because that call fills the whole control with
    ''' BackColor.
    ''' </summary>
    Private Sub OnPaintBorder_Selected()
        Call OnPaintBorder()
        Call PaintGreenCircularity()
    End Sub
    ''' <summary>
    ''' The yellow ring paints BackColor over the middle of rows Dy+7 and Dy+9, where the dot sits,
    ''' so the dot has to be drawn second.
    ''' </summary>
    Private Sub OnPaintBorder_Selected_MouseEnter()
        Call PaintYellowCircularity()
        Call PaintGreenCircularity()
    End Sub
    ''' <summary>
    ''' Pressed fill first, then the dot on top, so a checked button keeps its dot while the mouse
    ''' is down.
    ''' </summary>
    Private Sub OnpaintBorder_Selected_MouseDown()
        Call OnPaintBorder_MouseDown()
        Call PaintGreenCircularity()
    End Sub
    ''' <summary>
    ''' Draws the checked dot within columns Dx+5..Dx+9 and rows Dy+6..Dy+10 with no background
    ''' fill, so callers draw the ring beneath it first.
    ''' </summary>
    Private Sub PaintGreenCircularity()
        Try
            Dim g As Graphics = Me.CreateGraphics
            Dim BackColorPen As New Pen(Me.BackColor)
            Dim Green1Pen As New Pen(ColorTranslator.FromWin32(RGB(19, 146, 16)))
            Dim Green2Pen As New Pen(ColorTranslator.FromWin32(RGB(67, 195, 63)))
            Dim Green3Pen As Object = New Pen(ColorTranslator.FromWin32(RGB(160, 210, 158)))
            g.DrawLine(Green3Pen, Dx + 6, Dy + 6, Dx + 8, Dy + 6)
            g.DrawLine(Green2Pen, Dx + 7, Dy + 6, Dx + 7, Dy + 7)
            g.DrawLine(Green3Pen, Dx + 5, Dy + 7, Dx + 9, Dy + 7)
            g.DrawLine(Green1Pen, Dx + 8, Dy + 7, Dx + 7, Dy + 7)
            g.DrawLine(Green2Pen, Dx + 6, Dy + 7, Dx + 7, Dy + 7)
            g.DrawLine(Green2Pen, Dx + 5, Dy + 8, Dx + 7, Dy + 8)
            g.DrawLine(Green1Pen, Dx + 8, Dy + 8, Dx + 9, Dy + 8)
            g.DrawLine(Green3Pen, Dx + 5, Dy + 9, Dx + 9, Dy + 9)
            g.DrawLine(Green1Pen, Dx + 6, Dy + 9, Dx + 8, Dy + 9)
            g.DrawLine(Green3Pen, Dx + 6, Dy + 10, Dx + 8, Dy + 10)
            g.DrawLine(Green1Pen, Dx + 7, Dy + 10, Dx + 7, Dy + 9)
            BackColorPen.Dispose()
            Green1Pen.Dispose()
            Green2Pen.Dispose()
            CType(Green3Pen, Pen).Dispose()
            g.Dispose()
        Catch
        End Try
    End Sub
    ''' <summary>
    ''' Draws the hover ring in three shades over the existing glyph. The BackColor lines on rows
    ''' Dy+7 and Dy+9 clear part of the centre, so a checked button needs its dot repainted
    ''' afterwards.
    ''' </summary>
    Private Sub PaintYellowCircularity()
        Try
            Dim g As Graphics = Me.CreateGraphics
            Dim BackColorPen As New Pen(Me.BackColor)
            Dim Yellow1Pen As New Pen(ColorTranslator.FromWin32(RGB(186, 168, 113)))
            Dim Yellow2Pen As New Pen(ColorTranslator.FromWin32(RGB(250, 192, 78)))
            Dim Yellow3Pen As Object = New Pen(ColorTranslator.FromWin32(RGB(251, 220, 152)))
            g.DrawLine(Yellow1Pen, Dx + 6, Dy + 3, Dx + 8, Dy + 3)
            g.DrawLine(Yellow3Pen, Dx + 7, Dy + 3, Dx + 7, Dy + 4)
            g.DrawLine(Yellow1Pen, Dx + 4, Dy + 4, Dx + 10, Dy + 4)
            g.DrawLine(Yellow3Pen, Dx + 5, Dy + 4, Dx + 9, Dy + 4)
            g.DrawLine(Yellow3Pen, Dx + 4, Dy + 5, Dx + 6, Dy + 5)
            g.DrawLine(Yellow1Pen, Dx + 10, Dy + 5, Dx + 11, Dy + 5)
            g.DrawLine(Yellow3Pen, Dx + 8, Dy + 5, Dx + 9, Dy + 5)
            g.DrawLine(Yellow2Pen, Dx + 9, Dy + 5, Dx + 10, Dy + 5)
            g.DrawLine(Yellow3Pen, Dx + 3, Dy + 6, Dx + 4, Dy + 6)
            g.DrawLine(Yellow1Pen, Dx + 11, Dy + 6, Dx + 12, Dy + 6)
            g.DrawLine(Yellow2Pen, Dx + 10, Dy + 6, Dx + 11, Dy + 6)
            g.DrawLine(Yellow1Pen, Dx + 2, Dy + 7, Dx + 12, Dy + 7)
            g.DrawLine(Yellow3Pen, Dx + 3, Dy + 7, Dx + 4, Dy + 7)
            g.DrawLine(Yellow2Pen, Dx + 10, Dy + 7, Dx + 11, Dy + 7)
            g.DrawLine(Yellow3Pen, Dx + 10, Dy + 7, Dx + 9, Dy + 7)
            g.DrawLine(BackColorPen, Dx + 9, Dy + 7, Dx + 5, Dy + 7)
            g.DrawLine(Yellow3Pen, Dx + 2, Dy + 8, Dx + 3, Dy + 8)
            g.DrawLine(Yellow2Pen, Dx + 11, Dy + 8, Dx + 12, Dy + 8)
            g.DrawLine(Yellow1Pen, Dx + 2, Dy + 9, Dx + 12, Dy + 9)
            g.DrawLine(Yellow3Pen, Dx + 3, Dy + 9, Dx + 4, Dy + 9)
            g.DrawLine(Yellow2Pen, Dx + 10, Dy + 9, Dx + 11, Dy + 9)
            g.DrawLine(Yellow3Pen, Dx + 10, Dy + 9, Dx + 9, Dy + 9)
            g.DrawLine(BackColorPen, Dx + 9, Dy + 9, Dx + 5, Dy + 9)
            g.DrawLine(Yellow3Pen, Dx + 3, Dy + 10, Dx + 4, Dy + 10)
            g.DrawLine(Yellow1Pen, Dx + 11, Dy + 10, Dx + 12, Dy + 10)
            g.DrawLine(Yellow2Pen, Dx + 10, Dy + 10, Dx + 11, Dy + 10)
            g.DrawLine(Yellow3Pen, Dx + 4, Dy + 11, Dx + 6, Dy + 11)
            g.DrawLine(Yellow1Pen, Dx + 10, Dy + 11, Dx + 11, Dy + 11)
            g.DrawLine(Yellow3Pen, Dx + 8, Dy + 11, Dx + 9, Dy + 11)
            g.DrawLine(Yellow2Pen, Dx + 9, Dy + 11, Dx + 10, Dy + 11)
            g.DrawLine(Yellow1Pen, Dx + 4, Dy + 12, Dx + 10, Dy + 12)
            g.DrawLine(Yellow2Pen, Dx + 5, Dy + 12, Dx + 9, Dy + 12)
            g.DrawLine(Yellow1Pen, Dx + 6, Dy + 13, Dx + 8, Dy + 13)
            g.DrawLine(Yellow2Pen, Dx + 7, Dy + 13, Dx + 7, Dy + 12)
            BackColorPen.Dispose()
            Yellow1Pen.Dispose()
            Yellow2Pen.Dispose()
            CType(Yellow3Pen, Pen).Dispose()
            g.Dispose()
        Catch
        End Try
    End Sub
    ''' <summary>
    ''' Backing field for both Checked properties; the mouse handlers read it directly as well.
    ''' </summary>
    Dim mvarChecked As Boolean = False
    ''' <summary>
    ''' Stores the value, repaints, and when True clears every RadioButton sibling; CheckedChanged
    ''' is raised only if the stored value really changed.
    ''' </summary>
    Public Property Checked() As Boolean
        Get
            Checked = mvarChecked
        End Get
        Set(ByVal Value As Boolean)
            ' Old value is kept so setting the same value twice raises no event.
            Dim oldChangedVal As Boolean = mvarChecked
            ' Stored before painting and before the sibling loop, so any code run from there reads
            ' the new state.
            mvarChecked = Value
            Try
                If Value Then
                    Call OnPaintBorder_Selected()
                    ' Mutual exclusion covers only the direct parent's controls, and siblings are
                    ' matched by reference. Setting a sibling to False takes the Else
                    ' branch, so this does not recurse further.
                    For Each obj As Control In Me.Parent.Controls
                        If TypeOf obj Is RadioButton AndAlso Not obj Is Me Then
                            CType(obj, RadioButton).Checked = False
                        End If
                    Next obj
                Else
                    Call OnPaintBorder()
                End If
            Catch
            End Try
            ' Kept in a separate Try so the event still fires when the first block failed, for
            ' example when Parent is Nothing and the sibling loop throws after the glyph was
            ' painted.
            Try
                If oldChangedVal <> Value Then
                    ' Pending window messages, such as sibling repaints, are handled before
                    ' subscribers run.
                    Application.DoEvents()
                    RaiseEvent CheckedChanged(Me, New EventArgs)
                End If
            Catch ex As Exception

            End Try
        End Set
    End Property
    ''' <summary>
    ''' Same as Checked, but CheckedChanged for this control is raised only when RaiseCheckChanged
    ''' is True. Siblings are cleared through this overload with False, so they never raise it. The
    ''' getter ignores the argument.
    ''' </summary>
    Public Property Checked(ByVal RaiseCheckChanged As Boolean) As Boolean
        'Checked(xxx)選項(RaiseCheckChanged As Boolean)
        Get
            Checked = mvarChecked
        End Get
        Set(ByVal Value As Boolean)
            Dim oldChangedVal As Boolean = mvarChecked
            mvarChecked = Value
            Try
                If Value Then
                    Call OnPaintBorder_Selected()
                    For Each obj As Control In Me.Parent.Controls
                        If TypeOf obj Is RadioButton AndAlso Not obj Is Me Then
                            CType(obj, RadioButton).Checked(False) = False
                        End If
                    Next obj
                Else
                    Call OnPaintBorder()
                End If
            Catch
            End Try
            Try
                If oldChangedVal <> Value Then
                    Application.DoEvents()
                    If RaiseCheckChanged Then
                        RaiseEvent CheckedChanged(Me, New EventArgs)
                    End If
                End If
            Catch ex As Exception

            End Try
        End Set
    End Property
    ''' <summary>
    ''' Ignores e.Graphics and repaints through CreateGraphics. It then draws or erases the
    ''' caption's focus rectangle depending on whether this control is the form's ActiveControl.
    ''' With no ParentForm the glyph is still drawn, and the exception only skips the focus step.
    ''' </summary>
    Private Sub RadioButton_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles MyBase.Paint
        Try
            If Checked Then
                Call OnPaintBorder_Selected()
            Else
                Call OnPaintBorder()
            End If
            If Me.ParentForm.ActiveControl Is Me Then
                Call RadioButton_Enter(sender, e)
            Else
                Call RadioButton_Leave(sender, e)
            End If
        Catch
        Finally
        End Try
    End Sub
    Private Sub RadioButton_ParentChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.ParentChanged
        ' Drawing through CreateGraphics makes the window before the control has a parent. Under Mono such a window is moved
        ' into the form only if the control is visible when the form is shown, so it is dropped here and made
        ' again under its parent.
        If Me.IsHandleCreated AndAlso Not Me.Parent Is Nothing AndAlso Not Me.Parent.IsHandleCreated Then Me.DestroyHandle()
    End Sub

    Protected Overrides Sub SetVisibleCore(ByVal value As Boolean)
        ' Setting Checked after the control joined its parent redraws it and makes its window outside the form
        ' again; a hidden control keeps that window, so it is made again when the control is shown.
        If value AndAlso Me.IsHandleCreated AndAlso Not Me.Created Then Me.DestroyHandle()
        MyBase.SetVisibleCore(value)
    End Sub

    ''' <summary>
    ''' Enforces a 13x13 minimum, recentres the glyph and caption, and repaints the plain or checked
    ''' look. Example: Height 13 gives Dy = CInt(-1.5) = -2 by banker's rounding, so glyph rows
    ''' Dy+2..Dy+14 land on 0..12 and fill the height exactly.
    ''' </summary>
    Private Sub RadioButton_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        Try
            ' Changing Height or Width here raises Resize again. The nested call sees a value of
            ' at least 13 and finishes the layout.
            If Me.Height < 13 Then Me.Height = 13
            If Me.Width < 13 Then Me.Width = 13
            Dx = -1
            Dy = CInt(Me.Height / 2 - 8)

            lblCaption.Font = Me.Font
            ' Centres the label with a 2-pixel downward shift. Example: Height 24 and label height
            ' 16 give Top = 12 - 8 + 2 = 6.
            lblCaption.Top = CInt(Me.Height / 2 - lblCaption.Height / 2 + 2)

            lblCaption.Left = 20
            If Checked Then
                Call OnPaintBorder_Selected()
            Else
                Call OnPaintBorder()
            End If
        Catch ex As Exception
        Finally
        End Try
    End Sub
    ''' <summary>
    ''' Checked buttons get the ring plus a redrawn dot, since the ring clears part of the centre.
    ''' </summary>
    Private Sub RadioButton_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.MouseEnter
        Try
            If mvarChecked Then
                Call OnPaintBorder_Selected_MouseEnter()
            Else
                Call OnPaintBorder_MouseEnter()
            End If
        Catch
        Finally
        End Try
    End Sub
    ''' <summary>
    ''' Shows the pressed look; the check itself happens later in the Click handler.
    ''' </summary>
    Private Sub RadioButton_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles MyBase.MouseDown
        Try
            If Checked Then
                Call OnpaintBorder_Selected_MouseDown()
            Else
                Call OnPaintBorder_MouseDown()
            End If
        Catch
        Finally
        End Try
    End Sub
    ''' <summary>
    ''' Reuses Resize to recompute layout and repaint the plain or checked look; its background fill
    ''' erases the hover ring.
    ''' </summary>
    Private Sub RadioButton_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.MouseLeave
        Call RadioButton_Resize(sender, e)
    End Sub
    ''' <summary>
    ''' After release the pointer is still over the control, so the hover look is restored.
    ''' </summary>
    Private Sub RadioButton_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles MyBase.MouseUp
        Call RadioButton_MouseEnter(sender, New EventArgs)
    End Sub
    ''' <summary>
    ''' Order matters: Checked first, so siblings are cleared and the state is set before the hover
    ''' repaint and before Click subscribers run. Focus then brings the Enter focus rectangle.
    ''' </summary>
    Private Sub RadioButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Click
        Me.Checked() = True
        Call RadioButton_MouseEnter(sender, New EventArgs)
        Me.Focus()
        RaiseEvent Click(sender, e)
    End Sub
    ''' <summary>
    ''' The caption label receives its own mouse events, so each one is forwarded to make the
    ''' caption act as part of the button.
    ''' </summary>
    Private Sub lblCaption_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lblCaption.MouseDown
        Call RadioButton_MouseDown(sender, e)
    End Sub
    Private Sub lblCaption_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblCaption.MouseEnter
        Call RadioButton_MouseEnter(sender, e)
    End Sub
    Private Sub lblCaption_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblCaption.MouseLeave
        Call RadioButton_MouseLeave(sender, e)
    End Sub
    Private Sub lblCaption_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lblCaption.MouseUp
        Call RadioButton_MouseUp(sender, e)
    End Sub
    ''' <summary>
    ''' Same steps as RadioButton_Click, but reports Me as sender instead of the label.
    ''' </summary>
    Private Sub lblCaption_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblCaption.Click
        Me.Checked() = True
        Call RadioButton_MouseEnter(sender, New EventArgs)
        Me.Focus()
        RaiseEvent Click(Me, e)
    End Sub
    ''' <summary>
    ''' Height follows the label's current height plus 2. The height change raises Resize, which
    ''' recentres the glyph and caption.
    ''' </summary>
    Private Sub RadioButton_FontChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.FontChanged
        lblCaption.Font = Me.Font
        Me.Height = lblCaption.Height + 2
    End Sub
    ''' <summary>
    ''' Applies the same label-based height once the control is loaded.
    ''' </summary>
    Protected Overrides Sub OnLoad(ByVal e As System.EventArgs)
        MyBase.OnLoad(e)
        Me.Height = lblCaption.Height + 2
    End Sub
    ''' <summary>
    ''' Text and Caption both read and write the label. A value that is empty or only whitespace is
    ''' stored as an empty string, and VB's Trim also turns Nothing into that.
    ''' </summary>
    <System.ComponentModel.DescriptionAttribute("控件中包含的文本"), _
    System.ComponentModel.BrowsableAttribute(True)> _
    Public Overrides Property Text() As String
        Get
            Return lblCaption.Text
        End Get
        Set(ByVal Value As String)
            lblCaption.Text = IIf(Trim(Value) = "", "", Value)
        End Set
    End Property
    Public Property Caption() As String
        Get
            Return lblCaption.Text
        End Get
        Set(ByVal Value As String)
            lblCaption.Text = IIf(Trim(Value) = "", "", Value)
        End Set
    End Property
    ''' <summary>
    ''' Overdraws the focus rectangle's area with BackColor, then Refresh has the label repaint
    ''' itself.
    ''' </summary>
    Private Sub RadioButton_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Leave

        Try
            Dim g As Graphics = lblCaption.CreateGraphics
            Dim rBorder As Rectangle = New Rectangle(0, 0, lblCaption.Width - 5, lblCaption.Height - 5)
            g.DrawRectangle(New Pen(Me.BackColor), rBorder)
            g.Dispose()
            lblCaption.Refresh()
        Catch
        Finally
        End Try
    End Sub
    ''' <summary>
    ''' The focus rectangle is drawn onto the label through CreateGraphics, so a label repaint
    ''' removes it; the Paint handler draws it again while this control is ActiveControl.
    ''' </summary>
    Private Sub RadioButton_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Enter
        Try
            Dim g As Graphics = lblCaption.CreateGraphics
            Dim rBorder As Rectangle = New Rectangle(0, 0, lblCaption.Width - 5, lblCaption.Height - 4)
            ControlPaint.DrawFocusRectangle(g, rBorder, Color.Black, Me.BackColor)
            g.Dispose()
        Catch
        Finally
        End Try
    End Sub
    ''' <summary>
    ''' When True, Enter or Space also moves focus to the next control by sending Tab.
    ''' </summary>
    Dim mEnterSendTab As Boolean = False
    <System.ComponentModel.Description("回车自动发送Tab键")> _
    Public Property EnterSendTab() As Boolean
        Get
            EnterSendTab = mEnterSendTab
        End Get
        Set(ByVal Value As Boolean)
            mEnterSendTab = Value
        End Set
    End Property
    Private Sub RadioButton_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        'The keys that you can use to do this include the Up Arrow and the Down Arrow keys, and the Left Arrow and Right Arrow keys.
        Try
            ' Enter and Space run the full click path. Tab is sent only if the KeyEventArgs is
            ' still unhandled after the Click event and EnterSendTab is on.
            Select Case e.KeyCode
                Case Keys.Enter, Keys.Space
                    Call Me.RadioButton_Click(sender, e)
                    If e.Handled = False Then
                        If mEnterSendTab Then
                            SendKeys()
                        End If
                    End If
                ' The neighbour is picked by position in Parent.Controls, not by TabIndex. On the
                ' last position the control re-checks itself. Checking the neighbour clears this
                ' button through the setter. If the neighbour is not a RadioButton, the cast
                ' throws and the empty Catch ends the handler with nothing changed.
                Case Keys.Right, Keys.Down
                    Dim i As Short
                    Dim Check_Radio As Control = Nothing
                    For i = 0 To Me.Parent.Controls.Count - 1
                        If Me.Parent.Controls.Item(i) Is Me Then
                            If i < Me.Parent.Controls.Count - 1 Then
                                Check_Radio = Me.Parent.Controls.Item(i + 1)
                            Else
                                Check_Radio = Me
                            End If
                            CType(Check_Radio, RadioButton).Checked = True
                            Check_Radio.Focus()
                            Exit For
                        End If
                    Next i
                ' Mirror of the Right/Down case. Position 0 stays on itself instead of wrapping to
                ' the end.
                Case Keys.Left, Keys.Up
                    Dim i As Short
                    Dim Check_Radio As Control = Nothing
                    For i = 0 To Me.Parent.Controls.Count - 1
                        If Me.Parent.Controls.Item(i) Is Me Then
                            If i > 0 Then
                                Check_Radio = Me.Parent.Controls.Item(i - 1)
                            Else
                                Check_Radio = Me
                            End If
                            CType(Check_Radio, RadioButton).Checked = True
                            Check_Radio.Focus()
                            Exit For
                        End If
                    Next i
            End Select
        Catch
        Finally
        End Try
    End Sub
    Protected Overloads Overrides Sub OnParentBackColorChanged(ByVal e As System.EventArgs)
        ' Takes the form's BackColor, not the immediate parent's, and does nothing when the
        ' control is not on a form.
        If MyBase.ParentForm IsNot Nothing Then Me.BackColor = MyBase.ParentForm.BackColor
    End Sub
End Class
