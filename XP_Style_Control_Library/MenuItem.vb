Imports System.ComponentModel
Imports System.Drawing.Drawing2D

''' <summary>
''' XP 风格的菜单项。OwnerDraw = True 时自己量取并绘制：菜单栏上的项目只画文本，
''' 下拉菜单中的项目左侧有 24 像素的图标栏(MenuItemIcon)，右侧是快捷键，"-" 画成分隔线。
''' </summary>
Public Class MenuItem
    Inherits System.Windows.Forms.MenuItem

    ''' <summary>
    ''' Drawn only on dropdown items, scaled to 16×16 and vertically centred in the 24-pixel icon
    ''' bar; Nothing leaves the bar empty.
    ''' </summary>
    Private mMenuItemIcon As Image
    ''' <summary>
    ''' These two colours paint the highlight fill and its one-pixel border for selected or hot
    ''' items, both on the menu bar and in dropdowns.
    ''' </summary>
    Private SelectedBackColor As Color = ColorTranslator.FromWin32(RGB(193, 210, 238))
    Private SelectedBorderColor As Color = ColorTranslator.FromWin32(RGB(49, 106, 197))

    <Description("菜单图标")> _
    Public Property MenuItemIcon() As Image
        Get
            Return mMenuItemIcon
        End Get
        Set(ByVal Value As Image)
            mMenuItemIcon = Value
        End Set
    End Property

    '菜单栏上的顶层项目
    Private ReadOnly Property IsTopLevel() As Boolean
        Get
            ' The parent test uses the base WinForms MainMenu, so items under this library's
            ' MainMenu, which inherits it, also count as top level; items under another MenuItem
            ' are dropdown items.
            Return TypeOf Parent Is System.Windows.Forms.MainMenu
        End Get
    End Property

    '快捷键文本，例如 Shortcut.CtrlR 为 "Ctrl+R"
    Private Function ShortcutText() As String
        ' An empty result measures as zero width, so the item width then covers only the text and
        ' the fixed 52 pixels of padding.
        If Not ShowShortcut OrElse Shortcut = Shortcut.None Then Return ""
        ' The Shortcut value is cast to Keys so that the Keys type converter produces the text.
        Return TypeDescriptor.GetConverter(GetType(Keys)).ConvertToString(CType(Shortcut, Keys))
    End Function

    Private Function TextFormat() As StringFormat
        ' A new StringFormat is built on every call, so OnDrawItem can change its Alignment
        ' without affecting later measuring or drawing.
        TextFormat = New StringFormat
        ' With Show, "&File" draws an underlined F and no ampersand, and measuring with the same
        ' format keeps the measured widths equal to the drawn ones.
        TextFormat.HotkeyPrefix = Drawing.Text.HotkeyPrefix.Show
        TextFormat.LineAlignment = StringAlignment.Center
    End Function

    ' 以事件而非重写量度：Mono 只为挂有 MeasureItem 事件的菜单项调用量度
    Private Sub MenuItem_MeasureItem(ByVal sender As Object, ByVal e As System.Windows.Forms.MeasureItemEventArgs) Handles Me.MeasureItem
        Dim sz As SizeF = e.Graphics.MeasureString(Text, SystemInformation.MenuFont, 1000, TextFormat)
        If IsTopLevel Then
            ' Top-level items get their text width plus 4 pixels and the system menu height.
            e.ItemWidth = CInt(sz.Width) + 4
            e.ItemHeight = SystemInformation.MenuHeight
        ElseIf Text = "-" Then
            ' Separators set only a 5-pixel height and leave the width as it arrives in the event
            ' arguments.
            e.ItemHeight = 5
        Else
            ' 图标栏 24 + 间隔 8 + 文本 + 间隔 20 + 快捷键
            e.ItemWidth = 52 + CInt(sz.Width) + CInt(e.Graphics.MeasureString(ShortcutText, SystemInformation.MenuFont).Width)
            ' A 22-pixel row leaves 3 pixels above and below the 16-pixel icon, since (22 - 16) \
            ' 2 = 3.
            e.ItemHeight = 22
        End If
    End Sub

    Protected Overrides Sub OnDrawItem(ByVal e As System.Windows.Forms.DrawItemEventArgs)
        If Not Visible Then Exit Sub
        Dim g As Graphics = e.Graphics
        Dim r As Rectangle = e.Bounds
        ' Disabled items never get the highlight, even when the state flags say selected.
        Dim blnSelected As Boolean = Enabled AndAlso (e.State And (DrawItemState.Selected Or DrawItemState.HotLight)) <> 0
        Dim TextBrush As Brush = New SolidBrush(IIf(Enabled, SystemColors.MenuText, SystemColors.GrayText))
        Dim sf As StringFormat = TextFormat()

        If IsTopLevel Then
            g.FillRectangle(SystemBrushes.Menu, r)
            sf.Alignment = StringAlignment.Center
        Else
            ' 白底，左侧图标栏由白到米色渐变
            g.FillRectangle(Brushes.White, r)
            Dim rIcon As New Rectangle(r.X, r.Y, 24, r.Height)
            g.FillRectangle(New LinearGradientBrush(rIcon, Color.White, ColorTranslator.FromWin32(RGB(232, 232, 221)), LinearGradientMode.Horizontal), rIcon)
            If Text = "-" Then
                ' The line starts 30 pixels in, past the icon bar, on the row's middle; in the
                ' 5-pixel separator row that is y + 2.
                g.DrawLine(New Pen(ColorTranslator.FromWin32(RGB(197, 194, 184))), r.X + 30, r.Y + r.Height \ 2, r.Right, r.Y + r.Height \ 2)
                ' The base is still called before the early exit, so DrawItem handlers run for
                ' separators as well.
                MyBase.OnDrawItem(e)
                Exit Sub
            End If
        End If

        If blnSelected Then
            ' Width - 1 and Height - 1 keep DrawRectangle's border, which is one pixel wider than
            ' its size, inside the item bounds.
            g.FillRectangle(New SolidBrush(SelectedBackColor), r.X, r.Y, r.Width - 1, r.Height - 1)
            g.DrawRectangle(New Pen(SelectedBorderColor), r.X, r.Y, r.Width - 1, r.Height - 1)
        End If

        If IsTopLevel Then
            g.DrawString(Text, SystemInformation.MenuFont, TextBrush, New RectangleF(r.X, r.Y, r.Width, r.Height), sf)
        Else
            If mMenuItemIcon IsNot Nothing Then g.DrawImage(mMenuItemIcon, r.X + 4, r.Y + (r.Height - 16) \ 2, 16, 16)
            ' Text starts at 32 (24-pixel bar plus 8-pixel gap) and stops 8 pixels short of the
            ' right edge.
            Dim rText As New RectangleF(r.X + 32, r.Y, r.Width - 40, r.Height)
            g.DrawString(Text, SystemInformation.MenuFont, TextBrush, rText, sf)
            ' The same rectangle with Far alignment right-aligns the shortcut; an empty shortcut
            ' draws nothing.
            sf.Alignment = StringAlignment.Far
            g.DrawString(ShortcutText, SystemInformation.MenuFont, TextBrush, rText, sf)
        End If
        MyBase.OnDrawItem(e)
    End Sub

    '子窗体最大化时主菜单与之合并，合并用的副本也由本类绘制
    Public Overrides Function CloneMenu() As System.Windows.Forms.MenuItem
        ' Creating this class rather than the base type means the merged copy is measured and
        ' drawn by the code above; CloneMenu(Me) then fills it from this item.
        Dim m As New MenuItem
        m.CloneMenu(Me)
        Return m
    End Function

End Class
