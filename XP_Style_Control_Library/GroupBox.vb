' Draws an XP-style group frame: a border with stepped corners in LineColor, and the caption text
' (held in lblRullor) painted over the top edge in CaptionColor. The Paint and Resize handlers,
' and the setters for Text, Caption and LineColor, call OnPaintBorder and then OnPaintCaption, but
' only while FlatStyle is XpStyle. The order matters because the border pass first fills the whole
' control with BackColor, which would wipe out a caption drawn before it. Both passes draw through
' CreateGraphics rather than through a Paint event's Graphics.
Imports System.Drawing.Drawing2D
Imports System.ComponentModel
<DefaultEvent("Enter")> Public Class GroupBox

    Public Sub New()
        MyBase.New()

        '该调用是 Windows 窗体设计器所必需的。
        InitializeComponent()
        Try
            ' Add any initialization after the InitializeComponent() call
            Me.TabStop = False
            Me.Text = "Aldenia GroupBox"
        Catch
        End Try
        '在 InitializeComponent() 调用之后添加任何初始化

    End Sub

    ''' <summary>
    ''' XpStyle = 99 lies outside the WinForms FlatStyle values. The other four members map
    ''' one-to-one onto FlatStyle, and XpStyle selects the custom drawing.
    ''' </summary>
    Enum FlatStyleEnum
        Flat = Global.System.Windows.Forms.FlatStyle.Flat
        PopUp = Global.System.Windows.Forms.FlatStyle.Popup
        Standard = Global.System.Windows.Forms.FlatStyle.Standard
        System = Global.System.Windows.Forms.FlatStyle.System
        XpStyle = 99
    End Enum

    ''' <summary>
    ''' Because the default is XpStyle, the custom drawing is active from construction.
    ''' </summary>
    Private mvarFlatStyle As FlatStyleEnum = FlatStyleEnum.XpStyle
    Public Property FlatStyle() As FlatStyleEnum
        Get
            FlatStyle = mvarFlatStyle
        End Get
        Set(ByVal Value As FlatStyleEnum)
            Try
                mvarFlatStyle = Value
                ' Choosing XpStyle paints at once. Any other value calls Refresh, which raises
                ' Paint, and the Paint handler then draws nothing of its own.
                If Value = FlatStyleEnum.XpStyle Then
                    OnPaintBorder()
                    OnPaintCaption()
                Else
                    Me.Refresh()
                End If
            Catch
            End Try
        End Set
    End Property

    <Browsable(True), Description("控件中包含的文本")> Public Overrides Property Text() As String
        Get
            Try
                Text = Me.lblRullor.Text
            Catch
            End Try
        End Get
        Set(ByVal Vals As String)
            Try
                ' Text made only of whitespace is stored as an empty string, so "   " becomes "".
                ' Other text keeps its surrounding spaces.
                Me.lblRullor.Text = IIf(Trim(Vals) = "", "", Vals)
                If FlatStyle = FlatStyleEnum.XpStyle Then
                    OnPaintBorder()
                    OnPaintCaption()
                End If
            Catch
            End Try
        End Set
    End Property

    ''' <summary>
    ''' Reads and writes the same lblRullor.Text as Text, so the two properties always agree.
    ''' </summary>
    Public Property Caption() As String
        Get
            Try
                Caption = Me.lblRullor.Text
            Catch
            End Try
        End Get
        Set(ByVal Vals As String)
            Try
                Me.lblRullor.Text = IIf(Trim(Vals) = "", "", Vals)
                If FlatStyle = FlatStyleEnum.XpStyle Then
                    OnPaintBorder()
                    OnPaintCaption()
                End If
            Catch
            End Try
        End Set
    End Property
    Private mCaptionColor As Color = System.Drawing.ColorTranslator.FromWin32(RGB(0, 70, 213))
    ''' <summary>
    ''' Unlike the other setters, this one does not repaint, so a new color appears at the next
    ''' Paint or Resize.
    ''' </summary>
    Public Property CaptionColor() As Color
        Get
            CaptionColor = mCaptionColor
        End Get
        Set(ByVal Value As Color)
            mCaptionColor = Value
        End Set
    End Property

    Private mvarLineColor As Color = System.Drawing.ColorTranslator.FromWin32(RGB(172, 168, 153))
    <Description("框线的颜色")> Public Property LineColor() As Color
        Get
            LineColor = mvarLineColor
        End Get
        Set(ByVal Value As Color)
            Try
                mvarLineColor = Value
                If FlatStyle = FlatStyleEnum.XpStyle Then
                    OnPaintBorder()
                    OnPaintCaption()
                End If
            Catch
            End Try
        End Set
    End Property

    '绘制标题
    Private Sub OnPaintCaption()
        Try
            Dim grfx As Graphics = Me.CreateGraphics
            Dim pens As Pen = New Pen(Me.BackColor)
            ' The control's Font is copied to the label so that the text drawn below uses it.
            Me.lblRullor.Font = Font
            ' Clears a BackColor band from x=8, as tall as the label and lblRullor.Width - 4 wide.
            ' This erases the top border line behind the caption before the text is drawn.
            grfx.FillRectangle(pens.Brush, 8, 0, lblRullor.Width - 4, lblRullor.Height)
            pens.Dispose()
            pens = New Pen(mCaptionColor)
            grfx.DrawString(lblRullor.Text, lblRullor.Font, pens.Brush, 8, 0)
            pens.Dispose()
            grfx.Dispose()
        Catch
        End Try
    End Sub

    '绘制边框线
    Private Sub OnPaintBorder()
        Try
            Dim grfx As Graphics = Me.CreateGraphics
            Dim pen As Pen = New Pen(Me.BackColor)
            Dim hgt As Short
            grfx.FillRectangle(pen.Brush, 0, 0, Me.Width, Me.Height)
            ' The top line sits at half the font height, through the middle of the caption. For
            ' example, Font.Height 13 gives 6.5, which converts to Short as 6.
            hgt = Me.Font.Height / 2
            pen.Dispose()
            pen = New Pen(mvarLineColor)
            '上
            grfx.DrawLine(pen, 2, hgt, Me.Width - 3, hgt)
            '右
            grfx.DrawLine(pen, Me.Width - 1, hgt + 2, Me.Width - 1, Me.Height - 3)
            '下
            grfx.DrawLine(pen, 2, Me.Height - 1, Me.Width - 3, Me.Height - 1)
            '左
            grfx.DrawLine(pen, 0, hgt + 2, 0, Me.Height - 3)
            '左上
            grfx.DrawLine(pen, 1, hgt + 1, 2, hgt + 1)
            ' The straight edges stop short of each corner (the top line starts at x=2, the left
            ' line at y=hgt+2). This pair of short segments bridges that gap diagonally, and the
            ' other corners repeat the pattern mirrored.
            grfx.DrawLine(pen, 0, hgt + 2, 1, hgt + 2)
            '右上
            grfx.DrawLine(pen, Me.Width - 3, hgt + 1, Me.Width - 2, hgt + 1)
            grfx.DrawLine(pen, Me.Width - 2, hgt + 2, Me.Width - 1, hgt + 2)
            '右下
            grfx.DrawLine(pen, Me.Width - 2, Me.Height - 3, Me.Width - 1, Me.Height - 3)
            grfx.DrawLine(pen, Me.Width - 3, Me.Height - 2, Me.Width - 2, Me.Height - 2)
            '左下
            grfx.DrawLine(pen, 0, Me.Height - 3, 1, Me.Height - 3)
            grfx.DrawLine(pen, 1, Me.Height - 2, 2, Me.Height - 2)
            pen.Dispose()
            grfx.Dispose()
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' Draws on a fresh CreateGraphics surface and ignores e.Graphics and its clip rectangle.
    ''' </summary>
    Private Sub GroupBox_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles MyBase.Paint
        Try
            If FlatStyle = FlatStyleEnum.XpStyle Then
                OnPaintBorder()
                OnPaintCaption()
            End If
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' Redraws at once, since every border coordinate depends on the current Width and Height.
    ''' </summary>
    Private Sub GroupBox_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        Try
            If FlatStyle = FlatStyleEnum.XpStyle Then
                OnPaintBorder()
                OnPaintCaption()
            End If
        Catch
        End Try
    End Sub

    Protected Overrides Sub OnParentBackColorChanged(ByVal e As System.EventArgs)
        Try
            ' Copies the parent's background, which the fills in both drawing passes then use. A
            ' missing Parent throws inside the Try and is ignored.
            Me.BackColor = Me.Parent.BackColor
        Catch
        End Try
    End Sub

End Class
