' Draws a status bar made of panels directly onto the control surface in one of two visual styles,
' and reports mouse events together with the index of the panel under the pointer. Panels live in
' the nested PanelCollection. When a Panel's Text, Icon or Visible changes, it raises DrawPanel;
' the collection maps the sender to its index and raises its own DrawPanel; the control then calls
' DrawStatusBar with that index, or with -1 for a full relayout and repaint. Every DrawStatusBar
' pass lays out all panels left to right, lets the first visible Contents panel take the spare
' width, and then paints the requested panels and the gripper. Two timers keep Days and Time
' panels current, and the second timer finds their indices again whenever the stored ones stop
' matching.
Imports System.ComponentModel
Imports System.Drawing.Drawing2D
<DefaultEvent("Click")> _
Partial Public Class StatusBar
    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Last pointer position, recorded by every GetPanelIndex call. Click, DoubleClick, MouseEnter
    ''' and MouseLeave pass it back in because their EventArgs carry no coordinates. Their panel
    ''' index therefore reflects the most recent MouseDown or MouseUp position.
    ''' </summary>
    Private MouseLocal As Localtion
    Private Structure Localtion
        Public XX As Long
        Public YY As Long
    End Structure
    ''' <summary>
    ''' Indices into Panels of the panel that tmrDayTime fills with the date and of the one it fills
    ''' with the time. -1 means none is known. tmrDelay_Tick sets them by scanning, and a tick that
    ''' finds a stale index sends control back to that scan.
    ''' </summary>
    Private DayIndex As Short = -1
    Private TimeIndex As Short = -1

#Region "  Enumerated Values  "
    ''' <summary>
    ''' Chooses the drawing path. OfficeXP draws rectangular frames in LineColor, stretched panel
    ''' pictures and diagonal gripper lines. WindowsXP draws a shaded top band, bottom edge lines,
    ''' paired vertical separators and a dotted gripper.
    ''' </summary>
    Public Enum XPApperance
        OfficeXP = 0
        WindowsXP = 1
    End Enum
#End Region
#Region "  Public Properties  "
    ''' <summary>
    ''' When False, DrawStatusBar returns before painting anything. Many changes can then be made
    ''' and shown in one repaint when this is set back to True.
    ''' </summary>
    Private mvarRedraw As Boolean = True
    Private mStyle As XPApperance = XPApperance.WindowsXP
    ''' <summary>
    ''' Only the WindowsXP branch of DrawStatusBar reads this; OfficeXP never draws a top line.
    ''' </summary>
    Private mvarShowTopLine As Boolean = True '是否显示顶端的线条
#End Region
#Region "  Properties  "
    '控件重绘
    <Description("控件重绘")> _
    Public Property Redraw() As Boolean
        Get
            Return mvarRedraw
        End Get
        Set(ByVal value As Boolean)
            Try
                Me.mvarRedraw = value
                Me.DrawStatusBar()
            Catch
            End Try
        End Set
    End Property
    ''' <summary>
    ''' Paints at once through a full DrawStatusBar pass and does not call the base Refresh.
    ''' </summary>
    Public Overrides Sub Refresh()
        Me.DrawStatusBar()
    End Sub
    '控件的显示样式
    <Description("控件的显示样式")> _
    Public Property Style() As XPApperance
        Get
            Return mStyle
        End Get
        Set(ByVal Value As XPApperance)
            mStyle = Value
            Try
                Me.DrawStatusBar()
            Catch
            End Try
        End Set
    End Property
    '是否显示顶端的线条
    <Description("是否显示顶端的线条")> _
    Public Property ShowTopLine() As Boolean
        Get
            Return mvarShowTopLine
        End Get
        Set(ByVal Value As Boolean)
            Try
                mvarShowTopLine = Value
                Me.DrawStatusBar()
            Catch
            End Try
        End Set
    End Property

    '控件背景色
    Private mBackColor As Color = SystemColors.Control
    <Description("控件背景色")> _
    Public Overrides Property BackColor() As Color
        Get
            Try
                Return mBackColor
            Catch
            End Try
        End Get
        Set(ByVal Value As Color)
            Try
                mBackColor = Value
                Dim Index As Short
                ' A panel whose color still equals the old control color counts as inheriting it
                ' and moves to the new value; a panel given its own color keeps it. The loop must
                ' run before MyBase.BackColor is assigned, because it compares against the old
                ' base value.
                For Index = 0 To Panels.Count - 1
                    Dim mPanel = Panels.Item(Index)
                    If mPanel.BackColor.ToArgb() = MyBase.BackColor.ToArgb Then
                        mPanel.BackColor = Value
                    End If
                Next
                MyBase.BackColor = Value
                Me.DrawStatusBar()
            Catch
            End Try
        End Set
    End Property
    '控件的前景色
    Private mForeColor As Color = Color.Black
    <Description("控件的前景色")> _
    Public Overrides Property ForeColor() As Color
        Get
            Try
                Return mForeColor
            Catch
            End Try
        End Get
        Set(ByVal Value As Color)
            Try
                mForeColor = Value
                Dim Index As Short
                ' Same inheritance rule as BackColor: panels are compared as ARGB values against
                ' the old base ForeColor before it is replaced.
                For Index = 0 To Panels.Count - 1
                    Dim mPanel = Panels.Item(Index)
                    If mPanel.ForeColor.ToArgb() = MyBase.ForeColor.ToArgb Then
                        mPanel.ForeColor = Value
                    End If
                Next
                MyBase.ForeColor = Value
                Me.DrawStatusBar()
            Catch
            End Try
        End Set
    End Property

    '框线的颜色
    Private mLineColor As Color = System.Drawing.ColorTranslator.FromWin32(&H80000010)
    <Description("框线的颜色")> _
    Public Property LineColor() As Color
        Get
            Return mLineColor
        End Get
        Set(ByVal Value As Color)
            Try
                mLineColor = Value
                ' Only OfficeXP frames are drawn in LineColor, so the WindowsXP style skips the
                ' repaint.
                If Style = XPApperance.OfficeXP Then
                    Me.DrawStatusBar()
                End If
            Catch
            End Try
        End Set
    End Property

    '控件的字体
    <Description("控件的字体")> _
    Public Shadows Property Font() As Font
        Get
            Try
                Return MyBase.Font
            Catch
            End Try
        End Get
        Set(ByVal value As Font)
            Try
                Dim Index As Short
                For Index = 0 To Panels.Count - 1
                    Dim mPanel = Panels.Item(Index)
                    ' Compared by reference. Only panels holding the very Font object the control
                    ' had follow the change; a panel with an equal but separate Font keeps its
                    ' own.
                    If mPanel.Font Is MyBase.Font Then
                        mPanel.Font = value
                    End If
                Next
                MyBase.Font = value
                Me.DrawStatusBar()
            Catch
            End Try
        End Set
    End Property

    ''' <summary>
    ''' Read by DrawStatusBar after all panels are painted, so the gripper is drawn over the last
    ''' panel's corner.
    ''' </summary>
    Private m_ShowGripper As Boolean = True
    Public Property ShowGripper() As Boolean
        Get
            Return m_ShowGripper
        End Get
        Set(ByVal Value As Boolean)
            Try
                m_ShowGripper = Value
                DrawStatusBar()
            Catch
            End Try
        End Set
    End Property

    ''' <summary>
    ''' Controls both the OfficeXP frame rectangles and the WindowsXP separator lines; with False,
    ''' panels get neither.
    ''' </summary>
    Private m_ShowSeperators As Boolean = True
    '是否显示分割线
    <Description("是否显示分割线")> _
    Public Property ShowSeperators() As Boolean
        Get
            Return m_ShowSeperators
        End Get
        Set(ByVal Value As Boolean)
            Try
                m_ShowSeperators = Value
                Me.DrawStatusBar()
            Catch
            End Try
        End Set
    End Property

#End Region
    ''' <summary>
    ''' With RedrawIndex below zero, clears and repaints the whole control; with a panel index,
    ''' repaints only that panel's interior. Both modes first recompute Left, Top, Height and Width
    ''' for every panel, so painting and GetPanelIndex use positions from this pass. Any exception
    ''' is shown in a message box rather than rethrown, and the Graphics from CreateGraphics is
    ''' disposed in Finally.
    ''' </summary>
    Private Sub DrawStatusBar(Optional ByVal RedrawIndex As Short = -1)
        Dim mGraphics As Graphics = Nothing
        Try
            ' With no panels, or with Redraw off, nothing is painted, not even the background, and
            ' neither BeforeRedraw nor AfterRedraw is raised.
            If Panels.Count <= 0 Then Exit Sub
            If Not Redraw Then Exit Sub
            Dim StartIndex As Short
            Dim EndIndex As Short
            Dim Index As Short
            ' StartIndex and EndIndex limit only the default-filling and painting loops; both
            ' layout passes below always walk all panels.
            If RedrawIndex < 0 Then
                StartIndex = 0
                EndIndex = Panels.Count - 1
            Else
                StartIndex = RedrawIndex
                EndIndex = RedrawIndex
            End If

            RaiseEvent BeforeRedraw()
            mGraphics = Me.CreateGraphics
            ' Only full redraws clear the background and draw the style band; a single-panel
            ' repaint leaves the rest of the surface as it was.
            If RedrawIndex < 0 Then
                mGraphics.Clear(Me.BackColor)
                Select Case Style
                    Case XPApperance.OfficeXP
                    Case XPApperance.WindowsXP
                        ' WindowsXP band: an optional line darkened by 45 at y=0, then rows 1 to 4
                        ' lightened by 36, 27, 18 and 9, so the shading fades into BackColor.
                        ' After that come two 2-pixel lines near the bottom edge, darkened by 15
                        ' and 8.
                        If ShowTopLine Then
                            mGraphics.DrawLine(New Pen(ColorOffset(BackColor, -45)), 0, 0, Width, 0)
                        End If
                        Dim Offset As Integer = 36

                        For Index = 1 To 4
                            mGraphics.DrawLine(New Pen(ColorOffset(BackColor, Offset)), 0, Index, Width, Index)
                            Offset = Offset - 9
                        Next
                        mGraphics.DrawLine(New Pen(ColorOffset(BackColor, -15), 2), 0, Height - 1, Width, Height - 1)
                        mGraphics.DrawLine(New Pen(ColorOffset(BackColor, -8), 2), 0, Height - 3, Width, Height - 3)
                End Select
                Dim mPanelIndex As Short
                ' Fills panel colors left Empty, and a missing Font, from the control's values, so
                ' the measuring and painting below have values to use. This happens only on full
                ' redraws, before layout measures any text.
                For mPanelIndex = StartIndex To EndIndex
                    Dim mPanel = Panels.Item(mPanelIndex)
                    If mPanel.ForeColor.ToArgb = Color.Empty.ToArgb Then mPanel.ForeColor = Me.ForeColor
                    If mPanel.BackColor.ToArgb = Color.Empty.ToArgb Then mPanel.BackColor = Me.BackColor
                    If mPanel.Font Is Nothing Then mPanel.Font = Me.Font
                    mPanel = Nothing
                Next
            End If
            '开始排列面板的位置
            Dim SeriaNumber As Integer = -1
            Dim LastVisiblePanelIndex As Integer = 0
            '*****************************************************************
            Dim SpringPanelIndex As Integer = -1
            Dim AutoLeft As Long = 0
            '*****************************************************************
            For Index = 0 To Panels.Count - 1
                Dim mPanel = Panels.Item(Index)
                If mPanel.Visible Then
                    SeriaNumber = SeriaNumber + 1
                    ' The first visible panel starts at x=1 and takes the control's full height.
                    ' Each later visible panel starts at its predecessor's Right and copies its
                    ' Top and Height, so all visible panels share one row.
                    If SeriaNumber = 0 Then
                        mPanel.Left = 1
                        mPanel.Top = 0
                        mPanel.Height = Me.Height
                    Else
                        Dim mPrePanel As Panel = Panels.Item(LastVisiblePanelIndex)
                        mPanel.Left = mPrePanel.Right
                        mPanel.Top = mPrePanel.Top
                        mPanel.Height = mPrePanel.Height
                    End If
                    LastVisiblePanelIndex = Index
                    ' The ruler label is given the panel's font and text, and its Width and Height
                    ' are then taken as the text's size for sizing and placing.
                    Me.lblRuller.Font = mPanel.Font
                    Me.lblRuller.Text = mPanel.Text
                    Select Case mPanel.Type
                        ' Spring, Time and Days panels are sized to their text: text width + 4,
                        ' or, with an icon, text width + icon width + 8. For example, text 50 wide
                        ' with a 16-pixel icon gives 74. Fixed, CapsLock, NumLock and Scroll have
                        ' no case here, so they keep whatever Width they already hold.
                        Case Panel.PanelTypeEnum.Spring
                            If mPanel.Icon Is Nothing Then
                                mPanel.Width = Me.lblRuller.Width + 4
                            Else
                                mPanel.Width = Me.lblRuller.Width + mPanel.IconSize.Width + 8
                            End If
                        Case Panel.PanelTypeEnum.Contents
                            ' Only the first visible Contents panel is stretched. It gets width 0
                            ' here so it adds nothing to AutoLeft; later Contents panels are sized
                            ' to their text.
                            If SpringPanelIndex < 0 Then
                                SpringPanelIndex = Index
                                mPanel.Width = 0
                            Else
                                If mPanel.Icon Is Nothing Then
                                    mPanel.Width = Me.lblRuller.Width + 4
                                Else
                                    mPanel.Width = Me.lblRuller.Width + mPanel.IconSize.Width + 8
                                End If
                            End If
                        Case Panel.PanelTypeEnum.Time
                            If mPanel.Icon Is Nothing Then
                                mPanel.Width = Me.lblRuller.Width + 4
                            Else
                                mPanel.Width = Me.lblRuller.Width + mPanel.IconSize.Width + 8
                            End If
                        Case Panel.PanelTypeEnum.Days
                            If mPanel.Icon Is Nothing Then
                                mPanel.Width = Me.lblRuller.Width + 4
                            Else
                                mPanel.Width = Me.lblRuller.Width + mPanel.IconSize.Width + 8
                            End If
                    End Select
                Else
                    ' Hidden panels get width 0, so they take no room and add nothing to AutoLeft.
                    mPanel.Width = 0
                End If
                AutoLeft = AutoLeft + mPanel.Width
                mPanel = Nothing
            Next
            '修改弹簧面板的位置
            If SpringPanelIndex >= 0 Then
                '修改弹簧面板的宽度
                Panels.Item(SpringPanelIndex).Width = CInt(Me.Width - AutoLeft - 4)
                '修改弹簧面板后面包括后后面的面板的位置
                SeriaNumber = -1
                ' The stretched panel has just been given Width - AutoLeft - 4. For example, a
                ' control 400 wide with other panels of 60 and 80 gives 400 - 140 - 4 = 256.
                ' Panels from it onward are chained again so they start after its new right edge;
                ' panels before it keep the Left from the first pass.
                LastVisiblePanelIndex = -1
                For Index = 0 To Panels.Count - 1
                    Dim mPanel = Panels.Item(Index)
                    If mPanel.Visible Then
                        SeriaNumber = SeriaNumber + 1
                        If Index >= SpringPanelIndex Then
                            If SeriaNumber = 0 Then
                                mPanel.Left = 1
                            Else
                                Dim mPrePanel As Panel = Panels.Item(LastVisiblePanelIndex)
                                mPanel.Left = mPrePanel.Right
                            End If
                        End If
                        LastVisiblePanelIndex = Index
                    End If
                    mPanel = Nothing
                Next
            End If
            '开始绘制面板
            Dim PanelIndex As Short
            For PanelIndex = StartIndex To EndIndex
                Dim mPanel As Panel = Panels.Item(PanelIndex)
                ' Hidden panels are not painted at all; on a full redraw their area keeps the
                ' cleared background.
                If mPanel.Visible = True Then
                    '显示文本的范围是否合适
                    Me.lblRuller.Font = mPanel.Font
                    Me.lblRuller.Text = mPanel.Text
                    ' A single-panel repaint does not clear the control. The panel's interior is
                    ' therefore filled first to erase old text: 4 pixels in from the left, 5 from
                    ' the top, 2 from the right and 4 from the bottom. A Transparent panel is
                    ' filled with the control's BackColor instead.
                    If RedrawIndex >= 0 Then
                        If mPanel.BackColor.ToArgb = Color.Transparent.ToArgb Then
                            mGraphics.FillRectangle(New Pen(Me.BackColor).Brush, mPanel.Left + 4, mPanel.Top + 5, mPanel.Width - 6, mPanel.Height - 9)
                        Else
                            mGraphics.FillRectangle(New Pen(mPanel.BackColor).Brush, mPanel.Left + 4, mPanel.Top + 5, mPanel.Width - 6, mPanel.Height - 9)
                        End If
                    End If
                    If ShowSeperators Then
                        '绘制框线
                        Select Case Style
                            Case XPApperance.OfficeXP
                                ' OfficeXP frame: a LineColor rectangle from 2 pixels inside the
                                ' panel's left and top edges to Right-1 and Bottom-3.
                                mGraphics.DrawRectangle(New Pen(Me.LineColor), mPanel.Left + 2, mPanel.Top + 2, mPanel.Width - 3, mPanel.Height - 5)
                            Case XPApperance.WindowsXP
                                ' WindowsXP separator: a line lightened by 50 at the panel's Right
                                ' and a line darkened by 50 one pixel left of it. Both run from 4
                                ' pixels below the top to 4 above the bottom, giving an etched
                                ' edge.
                                Dim mLClr = ColorOffset(BackColor, 50)
                                Dim mRClr = ColorOffset(BackColor, -50)
                                If PanelIndex >= 0 AndAlso PanelIndex < Panels.Count Then
                                    mGraphics.DrawLine(New Pen(mLClr), mPanel.Right, mPanel.Top + 4, mPanel.Right, mPanel.Bottom - 4)
                                    mGraphics.DrawLine(New Pen(mRClr), mPanel.Right - 1, mPanel.Top + 4, mPanel.Right - 1, mPanel.Bottom - 4)
                                End If
                        End Select
                    End If
                    '绘制背景图片
                    If Not mPanel.Picture Is Nothing Then
                        ' Pictures appear only in OfficeXP, stretched to the full panel bounds.
                        ' They are drawn after the frame, so an opaque picture covers it.
                        If Style = XPApperance.OfficeXP Then mGraphics.DrawImage(mPanel.Picture, mPanel.Left, mPanel.Top, mPanel.Width, mPanel.Height)
                    End If
                    '绘制图标
                    If Not mPanel.Icon Is Nothing Then
                        ' Center is drawn like Left, which matches the IconAlignment setter
                        ' storing Center as Left. Left icons sit 6 pixels in; right icons end 4
                        ' pixels before Right. Both are centered vertically: Top 0, Height 24 and
                        ' a 16-pixel icon give y = 12 - 8 = 4.
                        Select Case mPanel.IconAlignment
                            Case Panel.AlignmentEnum.Left, Panel.AlignmentEnum.Center
                                mGraphics.DrawIcon(mPanel.Icon, New Rectangle(mPanel.Left + 6, mPanel.Top + mPanel.Height / 2 - mPanel.IconSize.Height / 2, mPanel.IconSize.Width, mPanel.IconSize.Height))
                            Case Panel.AlignmentEnum.Right
                                mGraphics.DrawIcon(mPanel.Icon, New Rectangle(mPanel.Right - mPanel.IconSize.Width - 4, mPanel.Top + mPanel.Height / 2 - mPanel.IconSize.Height / 2, mPanel.IconSize.Width, mPanel.IconSize.Height))
                        End Select
                    End If
                    '绘制文本
                    Dim mBrush As Brush = New SolidBrush(mPanel.ForeColor)
                    ' Centers the font height in the panel and adds 1. For example, Top 0, Height
                    ' 24 and font height 13 give 12 - 6.5 + 1 = 6.5, which CLng rounds to even,
                    ' giving 6.
                    Dim TextTop As Long = CLng(mPanel.Top + mPanel.Height / 2 - mPanel.Font.Height / 2 + 1)
                    '判断是否为纯文本
                    If mPanel.Icon Is Nothing Then
                        ' Without an icon, Left text starts 3 pixels in, Center text is centered
                        ' on the ruler width and shifted by 2, and Right text ends at Right.
                        ' Center example: Left 100, Width 80 and text 40 give x = 100 + 40 - 20 +
                        ' 2 = 122.
                        Select Case mPanel.TextAlignment
                            Case Panel.AlignmentEnum.Left
                                mGraphics.DrawString(mPanel.Text, mPanel.Font, mBrush, New RectangleF(mPanel.Left + 3, TextTop, mPanel.Width, Me.lblRuller.Height))
                            Case Panel.AlignmentEnum.Center
                                mGraphics.DrawString(mPanel.Text, mPanel.Font, mBrush, New RectangleF(CSng(mPanel.Left + mPanel.Width / 2 - Me.lblRuller.Width / 2 + 2), TextTop, mPanel.Width, Me.lblRuller.Height))
                            Case Panel.AlignmentEnum.Right
                                mGraphics.DrawString(mPanel.Text, mPanel.Font, mBrush, New RectangleF(CSng(mPanel.Right - Me.lblRuller.Width), TextTop, mPanel.Width, Me.lblRuller.Height))
                        End Select
                    Else
                        ' With the icon on the left, Left text starts after the icon width + 6.
                        ' Center centers the text in the space right of the icon, plus 3: Left
                        ' 100, Width 120, icon 16 and text 40 give 100 + 16 + 52 - 20 + 3 = 151.
                        ' Right text ends 1 pixel before Right.
                        Select Case mPanel.IconAlignment
                            Case Panel.AlignmentEnum.Left, Panel.AlignmentEnum.Center
                                '图片在左边
                                Select Case mPanel.TextAlignment
                                    Case Panel.AlignmentEnum.Left
                                        mGraphics.DrawString(mPanel.Text, mPanel.Font, mBrush, New RectangleF(mPanel.Left + mPanel.IconSize.Width + 6, TextTop, mPanel.Width - mPanel.IconSize.Width - 10, Me.lblRuller.Height))
                                    Case Panel.AlignmentEnum.Center
                                        mGraphics.DrawString(mPanel.Text, mPanel.Font, mBrush, New RectangleF(CSng(mPanel.Left + mPanel.IconSize.Width + (mPanel.Width - mPanel.IconSize.Width) / 2 - Me.lblRuller.Width / 2 + 3), TextTop, mPanel.Width - mPanel.IconSize.Width - 8, Me.lblRuller.Height))
                                    Case Panel.AlignmentEnum.Right
                                        mGraphics.DrawString(mPanel.Text, mPanel.Font, mBrush, New RectangleF(CSng(mPanel.Right - Me.lblRuller.Width - 1), TextTop, mPanel.Width - mPanel.IconSize.Width - 8, Me.lblRuller.Height))
                                End Select
                            ' With the icon on the right, Left text starts 4 pixels in and Center
                            ' centers the text within Width minus icon width. Right text ends icon
                            ' width + 4 before Right: Left 0, Width 120, icon 16 and text 40 give
                            ' 120 - 16 - 40 - 4 = 60.
                            Case Panel.AlignmentEnum.Right
                                '图片在右边
                                Select Case mPanel.TextAlignment
                                    Case Panel.AlignmentEnum.Left
                                        mGraphics.DrawString(mPanel.Text, mPanel.Font, mBrush, New RectangleF(mPanel.Left + 4, TextTop, mPanel.Width - mPanel.IconSize.Width - 8, Me.lblRuller.Height))
                                    Case Panel.AlignmentEnum.Center
                                        mGraphics.DrawString(mPanel.Text, mPanel.Font, mBrush, New RectangleF(CSng(mPanel.Left + (mPanel.Width - mPanel.IconSize.Width) / 2 - Me.lblRuller.Width / 2), TextTop, mPanel.Width - mPanel.IconSize.Width - 8, Me.lblRuller.Height))
                                    Case Panel.AlignmentEnum.Right
                                        mGraphics.DrawString(mPanel.Text, mPanel.Font, mBrush, New RectangleF(CSng(mPanel.Right - mPanel.IconSize.Width - Me.lblRuller.Width - 4), TextTop, mPanel.Width - mPanel.IconSize.Width - 8, Me.lblRuller.Height))
                                End Select
                        End Select
                    End If
                    mBrush.Dispose()
                End If
                mPanel = Nothing
            Next
            If ShowGripper = True Then PaintGripper()

            RaiseEvent AfterRedraw()
        Catch ex As Exception
            ' Errors from layout or painting reach the user as a message box; AfterRedraw is not
            ' raised for that pass.
            MsgBox(ex.Message)
        Finally
            If mGraphics IsNot Nothing Then mGraphics.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Draws in the bottom-right 15x15 pixels on its own Graphics. OfficeXP draws three groups of
    ''' diagonal lines from the right edge to the bottom edge, each led by one hLight line followed
    ''' by hDark lines. WindowsXP draws six dot pairs in columns of 3, 2 and 1 from the right edge
    ''' leftwards; each pair is an hLight dot with an hDark dot one pixel right and down.
    ''' </summary>
    Private Sub PaintGripper()
        Try
            If ShowGripper = False Then Exit Sub
            Dim g As Graphics = Me.CreateGraphics
            Dim hLight As New Pen(ColorOffset(BackColor, -50))
            Dim hDark As New Pen(ColorOffset(BackColor, 50))
            Select Case Style
                Case XPApperance.OfficeXP
                    g.DrawLine(hLight, Width - 1, Height - 15 + 1, Width - 15 + 1, Height - 1)
                    g.DrawLine(hDark, Width - 1, Height - 14 + 1, Width - 14 + 1, Height - 1)
                    g.DrawLine(hDark, Width - 1, Height - 13 + 1, Width - 13 + 1, Height - 1)
                    g.DrawLine(hDark, Width - 1, Height - 12 + 1, Width - 12 + 1, Height - 1)
                    g.DrawLine(hLight, Width - 1, Height - 10 + 1, Width - 10 + 1, Height - 1)
                    g.DrawLine(hDark, Width - 1, Height - 9 + 1, Width - 9 + 1, Height - 1)
                    g.DrawLine(hDark, Width - 1, Height - 8 + 1, Width - 8 + 1, Height - 1)
                    g.DrawLine(hDark, Width - 1, Height - 7 + 1, Width - 7 + 1, Height - 1)
                    g.DrawLine(hLight, Width - 1, Height - 5 + 1, Width - 5 + 1, Height - 1)
                    g.DrawLine(hDark, Width - 1, Height - 4 + 1, Width - 4 + 1, Height - 1)
                    g.DrawLine(hDark, Width - 1, Height - 3 + 1, Width - 3 + 1, Height - 1)
                    g.DrawLine(hDark, Width - 1, Height - 2, Width - 1, Height - 1)
                Case XPApperance.WindowsXP
                    g.FillEllipse(hLight.Brush, Width - 5 + 1, Height - 14 + 1, 1, 2)
                    g.FillEllipse(hDark.Brush, Width - 4 + 1, Height - 13 + 1, 1, 2)
                    g.FillEllipse(hLight.Brush, Width - 5 + 1, Height - 10 + 1, 1, 2)
                    g.FillEllipse(hDark.Brush, Width - 4 + 1, Height - 9 + 1, 1, 2)
                    g.FillEllipse(hLight.Brush, Width - 5 + 1, Height - 6 + 1, 1, 2)
                    g.FillEllipse(hDark.Brush, Width - 4 + 1, Height - 5 + 1, 1, 2)
                    g.FillEllipse(hLight.Brush, Width - 9 + 1, Height - 10 + 1, 1, 2)
                    g.FillEllipse(hDark.Brush, Width - 8 + 1, Height - 9 + 1, 1, 2)
                    g.FillEllipse(hLight.Brush, Width - 9 + 1, Height - 6 + 1, 1, 2)
                    g.FillEllipse(hDark.Brush, Width - 8 + 1, Height - 5 + 1, 1, 2)
                    g.FillEllipse(hLight.Brush, Width - 13 + 1, Height - 6 + 1, 1, 2)
                    g.FillEllipse(hDark.Brush, Width - 12 + 1, Height - 5 + 1, 1, 2)
            End Select
            hLight.Dispose()
            hDark.Dispose()
            g.Dispose()
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' Shifts red, green and blue by the same amount and clamps each to 0..255, working on the
    ''' Win32 0x00BBGGRR form. Alpha is not carried over, so the result is opaque. Positive offsets
    ''' lighten and negative ones darken; for example, red 200 and green 250 with +36 become 236 and
    ''' 255, since 286 is clamped.
    ''' </summary>
    Public Function ColorOffset(ByVal oClr As Color, Optional ByVal iOffset As Long = 0) As Color
        Dim lColor As Long = System.Drawing.ColorTranslator.ToWin32(oClr)
        Dim iRed As Long = (lColor And &HFF)
        Dim iGreen As Long = (lColor And &HFF00&) \ &H100
        Dim iBlue As Long = (lColor And &HFF0000) \ &HFFFF
        iRed = iRed + iOffset
        iGreen = iGreen + iOffset
        iBlue = iBlue + iOffset
        If iRed < 0 Then iRed = 0 Else If iRed > 255 Then iRed = 255
        If iGreen < 0 Then iGreen = 0 Else If iGreen > 255 Then iGreen = 255
        If iBlue < 0 Then iBlue = 0 Else If iBlue > 255 Then iBlue = 255
        Return System.Drawing.ColorTranslator.FromWin32(RGB(iRed, iGreen, iBlue))
    End Function

    ''' <summary>
    ''' Repaints through DrawStatusBar, which draws on its own Graphics from CreateGraphics rather
    ''' than e.Graphics.
    ''' </summary>
    Private Sub StatusBar_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles MyBase.Paint
        DrawStatusBar()
    End Sub

    ''' <summary>
    ''' Keeps the bar tall enough for the tallest panel icon or font. A panel without a font counts
    ''' with the control's font. IconSize counts even when Icon is Nothing, so the default 16x16
    ''' sets a floor of 16. If Height is below the maximum, it becomes the maximum + 6: for example,
    ''' max 16 turns Height 14 into 22, while Height 18 is left as is. The Size change raises Resize
    ''' again, and the new height then passes the check.
    ''' </summary>
    Private Sub StatusBar_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        Dim mFontHeight As Long
        Dim mIconHeight As Long
        Dim Index As Short
        For Index = 0 To Panels.Count - 1
            Dim mp As Panel = Panels.Item(Index)
            If mIconHeight < mp.IconSize.Height Then mIconHeight = mp.IconSize.Height
            Dim mpFont As Font = mp.Font
            If mpFont Is Nothing Then mpFont = Me.Font
            If mFontHeight < mpFont.Height Then mFontHeight = mpFont.Height
        Next
        If mIconHeight < mFontHeight Then mIconHeight = mFontHeight
        If MyBase.Size.Height < mIconHeight Then
            MyBase.Size = New Size(MyBase.Width, mIconHeight + 6)
        End If
        DrawStatusBar()
    End Sub

    Protected Overrides Sub OnParentBackColorChanged(ByVal e As System.EventArgs)
        DrawStatusBar()
    End Sub

    Private Sub StatusBar_Click(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Click
        Dim MouseIn As Short = GetPanelIndex(MouseLocal.XX, MouseLocal.YY)
        If MouseIn >= 0 Then
            RaiseEvent Click(Me, e, MouseIn)
        End If
    End Sub
    Private Sub StatusBar_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles MyBase.MouseDown
        Dim MouseIn As Short = GetPanelIndex(e.X, e.Y)
        If MouseIn >= 0 Then
            RaiseEvent MouseDown(Me, e, MouseIn)
        End If
    End Sub
    ''' <summary>
    ''' Records X and Y in MouseLocal for later handlers, then returns -1 outside the control.
    ''' Inside it, only X is tested: the first visible panel with Left &lt;= X &lt;= Right wins. On
    ''' a shared border, the lower index is returned; with panels spanning 1–61 and 61–141, X = 61
    ''' gives the first.
    ''' </summary>
    Private Function GetPanelIndex(ByVal X As Integer, ByVal Y As Integer) As Short
        '通过鼠标的位置返回鼠标所经过的面板的索引值
        MouseLocal.XX = X
        MouseLocal.YY = Y
        If Not (X >= 0 AndAlso X <= Me.Width AndAlso Y >= 0 AndAlso Y <= Me.Height) Then
            Return -1 '鼠标不在该控件范围之内
        Else
            Dim Index As Short
            For Index = 0 To Panels.Count - 1
                Dim mPanel As Panel = Panels.Item(Index)
                If mPanel.Visible Then
                    If X >= mPanel.Left AndAlso X <= mPanel.Right Then
                        '如果面板可见且鼠标所到的地方位于面板之内，则返回面板的索引值
                        Return Index
                    End If
                End If
            Next
        End If
        Return -1
    End Function

    Private Sub StatusBar_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.DoubleClick
        Dim MouseIn As Short = GetPanelIndex(MouseLocal.XX, MouseLocal.YY)
        If MouseIn >= 0 Then
            RaiseEvent DoubleClick(Me, New EventArgs, MouseIn)
        End If
    End Sub

    Private Sub StatusBar_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles MyBase.MouseUp
        Dim MouseIn As Short = GetPanelIndex(e.X, e.Y)
        If MouseIn >= 0 Then
            RaiseEvent MouseUp(Me, e, MouseIn)
        End If
    End Sub

    Private Sub StatusBar_MouseEnter(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.MouseEnter
        Dim MouseIn As Short = GetPanelIndex(MouseLocal.XX, MouseLocal.YY)
        If MouseIn >= 0 Then
            RaiseEvent MouseEnter(Me, e, MouseIn)
        End If
    End Sub

    Private Sub StatusBar_MouseLeave(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.MouseLeave
        Dim MouseIn As Short = GetPanelIndex(MouseLocal.XX, MouseLocal.YY)
        If MouseIn >= 0 Then
            RaiseEvent MouseLeave(Me, e, MouseIn)
        End If
    End Sub

    ''' <summary>
    ''' Writes the date as yyyy-MM-dd and the time as hh:mm:ss (12-hour clock) into the stored
    ''' panels. If a stored index is out of range, or names a panel of another type, the Catch stops
    ''' this timer and starts tmrDelay to rescan. With neither index set, the timer switches itself
    ''' off.
    ''' </summary>
    Private Sub tmrDayTime_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tmrDayTime.Tick
        Try
            If DayIndex < 0 AndAlso TimeIndex < 0 Then tmrDayTime.Enabled = False
            If DayIndex >= 0 AndAlso Panels(DayIndex).Type <> Panel.PanelTypeEnum.Days Then Throw New InvalidOperationException()
            If TimeIndex >= 0 AndAlso Panels(TimeIndex).Type <> Panel.PanelTypeEnum.Time Then Throw New InvalidOperationException()
            If DayIndex >= 0 Then
                ' Assigned only when the date string differs, which happens once when the day
                ' changes.
                If Panels(DayIndex).Text <> Format(Now, "yyyy-MM-dd") Then Panels(DayIndex).Text = Format(Now, "yyyy-MM-dd")
            End If
            If TimeIndex >= 0 Then
                Panels(TimeIndex).Text = Format(Now, "hh:mm:ss")
            End If

        Catch
            tmrDayTime.Enabled = False
            tmrDelay.Enabled = True
        End Try
    End Sub

    ''' <summary>
    ''' Works as a one-shot: it disables itself, forgets both indices and scans every panel. The
    ''' last Days panel and the last Time panel found become the ones updated, and tmrDayTime
    ''' restarts if either exists.
    ''' </summary>
    Private Sub tmrDelay_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tmrDelay.Tick
        tmrDelay.Enabled = False
        DayIndex = -1 : TimeIndex = -1
        Dim Index As Short
        For Index = 0 To Panels.Count - 1
            Dim mPanel As Panel = Panels.Item(Index)
            Select Case mPanel.Type
                Case Panel.PanelTypeEnum.Days
                    DayIndex = Index
                    tmrDayTime.Enabled = True
                Case Panel.PanelTypeEnum.Time
                    TimeIndex = Index
                    tmrDayTime.Enabled = True
            End Select
        Next
    End Sub

    ''' <summary>
    ''' BeforeRedraw and AfterRedraw bracket each DrawStatusBar pass that gets past its guards. The
    ''' pointer events below carry the index of the panel hit and are raised only when that index is
    ''' 0 or more.
    ''' </summary>
    Public Event AfterRedraw()
    Public Event BeforeRedraw()
    Public Event Click(ByVal sender As Object, ByVal e As System.EventArgs, ByVal PanelIndex As Short)
    Public Event DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs, ByVal PanelIndex As Short)
    Public Event MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs, ByVal PanelIndex As Short)
    Public Event MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs, ByVal PanelIndex As Short)
    Public Event MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs, ByVal PanelIndex As Short)
    Public Event MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs, ByVal PanelIndex As Short)

    ''' <summary>
    ''' Links the collection to drawing: -1 relays out and repaints everything, and any other value
    ''' repaints just that panel.
    ''' </summary>
    Private Sub mPanels_DrawPanel(ByVal PanelIndex As Short) Handles mPanels.DrawPanel
        DrawStatusBar(PanelIndex)
    End Sub

    Private WithEvents mPanels As New PanelCollection
    ''' <summary>
    ''' Content serialization has the designer save the panels inside the collection, not the
    ''' collection reference.
    ''' </summary>
    <LocalizableAttribute(True), _
    DesignerSerializationVisibility(DesignerSerializationVisibility.Content), _
    MergableProperty(False)> _
    Public ReadOnly Property [Panels]() As PanelCollection
        Get
            Try
                Return mPanels
            Catch
            End Try
        End Get
    End Property

#Region "Panels"
    ''' <summary>
    ''' Typed list of Panel. It subscribes to each contained panel's DrawPanel and raises one
    ''' index-based DrawPanel for the owning StatusBar.
    ''' </summary>
    Public Class PanelCollection
        Inherits System.Collections.CollectionBase

        Public Event DrawPanel(ByVal PanelIndex As Short)

        Public Sub Add(ByVal Value As Panel)
            List.Add(Value)
        End Sub

        ''' <summary>
        ''' Clears first, so this replaces the contents rather than appending. Old panels are
        ''' unhooked in OnClear, and each added panel is hooked in OnInsertComplete.
        ''' </summary>
        Public Sub AddRange(ByVal Values() As Panel)
            List.Clear()
            Dim Index As Short
            For Index = 0 To Values.Length - 1
                Me.Add(Values(Index))
            Next
        End Sub

        ''' <summary>
        ''' An out-of-range index shows a message box instead of throwing.
        ''' </summary>
        Public Sub Remove(ByVal Index As Integer)
            If Index > Count - 1 Or Index < 0 Then
                System.Windows.Forms.MessageBox.Show("索引不合法！")
            Else
                List.RemoveAt(Index)
            End If
        End Sub
        Public Sub Remove(ByVal Name As String)
            If Trim(Name) = "" Then MsgBox("面板名称错误！") : Exit Sub
            Dim Index As Short
            ' Walks backward so RemoveAt does not shift entries not yet visited; every panel with
            ' a matching name is removed, not just the first.
            For Index = Count - 1 To 0 Step -1
                If List.Item(Index).name = Name Then List.RemoveAt(Index)
            Next
        End Sub
        ''' <summary>
        ''' Removes only the first entry that is this same instance.
        ''' </summary>
        Public Sub Remove(ByVal pnl As Panel)
            If pnl Is Nothing Then MsgBox("输入的面板错误！") : Exit Sub
            Dim Index As Short
            For Index = 0 To Count - 1
                If List.Item(Index) Is pnl Then
                    List.RemoveAt(Index)
                    Exit For
                End If
            Next
        End Sub

        Default Public ReadOnly Property Item(ByVal Index As Integer) As Panel
            Get
                Return CType(List.Item(Index), Panel)
            End Get
        End Property
        ''' <summary>
        ''' Returns the first name match. A blank name shows a message and returns Nothing, as does
        ''' a name with no match.
        ''' </summary>
        Default Public ReadOnly Property Item(ByVal Name As String) As Panel
            Get
                If Trim(Name) = "" Then MsgBox("面板名称错误！") : Exit Property
                Dim Index As Short
                For Index = 0 To Count - 1
                    If List.Item(Index).name = Name Then
                        Return CType(List.Item(Index), Panel)
                    End If
                Next
                Return Nothing
            End Get
        End Property
        ''' <summary>
        ''' Returns the same instance when it is contained and Nothing otherwise, which makes it
        ''' usable as a membership test.
        ''' </summary>
        Default Public ReadOnly Property Item(ByVal pnl As Panel) As Panel
            Get
                If pnl Is Nothing Then MsgBox("面板设置错误！") : Exit Property
                Dim Index As Short
                For Index = 0 To Count - 1
                    If List.Item(Index) Is pnl Then
                        Return CType(List.Item(Index), Panel)
                    End If
                Next
                Return Nothing
            End Get
        End Property

        ''' <summary>
        ''' Each inserted panel is hooked to Panel_DrawPanel, and OnRemoveComplete unhooks it, so
        ''' only panels in the collection trigger repaints.
        ''' </summary>
        Protected Overrides Sub OnInsertComplete(ByVal index As Integer, ByVal value As Object)
            AddHandler CType(value, Panel).DrawPanel, AddressOf Panel_DrawPanel
            MyBase.OnInsertComplete(index, value)
        End Sub
        Protected Overrides Sub OnRemoveComplete(ByVal index As Integer, ByVal value As Object)
            RemoveHandler CType(value, Panel).DrawPanel, AddressOf Panel_DrawPanel
            MyBase.OnRemoveComplete(index, value)
        End Sub
        ''' <summary>
        ''' CollectionBase.Clear calls OnClear before emptying the list and does not call
        ''' OnRemoveComplete for the items. Handlers are therefore detached here, while InnerList
        ''' still holds the panels.
        ''' </summary>
        Protected Overrides Sub OnClear()
            For Each p As Panel In InnerList
                RemoveHandler p.DrawPanel, AddressOf Panel_DrawPanel
            Next
            MyBase.OnClear()
        End Sub
        ''' <summary>
        ''' A Text or Icon change with IsChanged set asks for a full relayout (-1); without it, only
        ''' that panel is repainted. A Visible change always relays out. Other notification kinds,
        ''' such as Picture, cause no redraw here.
        ''' </summary>
        Private Sub Panel_DrawPanel(ByVal sender As Object, ByVal RaiseType As Panel.RaisePropertyEnum, ByVal IsChanged As Boolean)
            ' The sender is found by reference to get the index to pass on; a sender not in the
            ' collection raises nothing.
            If sender Is Nothing Then Exit Sub
            Dim Index As Short
            For Index = 0 To Count - 1
                If sender Is List.Item(Index) Then
                    Select Case RaiseType
                        Case Panel.RaisePropertyEnum.Icon
                            If IsChanged Then
                                RaiseEvent DrawPanel(-1)
                            Else
                                RaiseEvent DrawPanel(Index)
                            End If
                        Case Panel.RaisePropertyEnum.Text
                            If IsChanged Then
                                RaiseEvent DrawPanel(-1)
                            Else
                                RaiseEvent DrawPanel(Index)
                            End If
                        Case Panel.RaisePropertyEnum.Visible
                            RaiseEvent DrawPanel(-1)
                    End Select
                    Exit For
                End If
            Next

        End Sub

    End Class

''' <summary>
''' Holds one panel's layout, appearance and content; Left, Top, Width and Height are overwritten by
''' the StatusBar layout on each pass. Text, Visible, Icon, Picture, TextAlignment and IconAlignment
''' raise DrawPanel with a kind and a flag that marks a possible size change. The Font, color and
''' IconSize setters raise nothing, so those changes show at the next repaint.
''' </summary>
<DesignTimeVisible(False), DefaultProperty("Text")> Public Class Panel
    Inherits System.ComponentModel.Component
    Public Enum PanelTypeEnum
        Fixed = 0
        Spring = 1
        Contents = 2
        Time = 3
        Days = 4
        CapsLock = 5
        NumLock = 6
        Scroll = 7
    End Enum
    Public Enum AlignmentEnum
        Left = 0
        Center = 1
        Right = 2
    End Enum
    Public Enum RaisePropertyEnum
        Text = 1
        Visible = 2
        Icon = 3
        Picture = 4
        TextAlignment = 5
        IconAlignment = 6
        IconSize = 7
    End Enum

    Public Event DrawPanel(ByVal sender As Object, ByVal RaiseType As RaisePropertyEnum, ByVal isChanged As Boolean)
    '***************************************************************************************************************
    Public Sub New()
        '设置图标大小的默认值
        mIconSize = New Size(16, 16)
    End Sub
    '***************************************************************************************************************
    Private mLeft As Integer = 0
    Public Property [Left]() As Integer
        Get
            Return mLeft
        End Get
        Set(ByVal value As Integer)
            mLeft = value
        End Set
    End Property
    ''' <summary>
    ''' Right and Bottom are derived from Left/Top and Width/Height. They follow the layout's
    ''' changes and are used for chaining, separators and hit testing.
    ''' </summary>
    Public ReadOnly Property Right() As Integer
        Get
            Return (Left + Width)
        End Get
    End Property
    Private mTop As Integer = 0
    Public Property Top() As Integer
        Get
            Return mTop
        End Get
        Set(ByVal value As Integer)
            mTop = value
        End Set
    End Property
    Public ReadOnly Property Bottom() As Integer
        Get
            Return (Top + Height)
        End Get
    End Property
    ''' <summary>
    ''' Set by the Text setter and passed as DrawPanel's flag. True means the measured text width
    ''' changed, which makes the collection ask for a full relayout.
    ''' </summary>
    Private isChanged As Boolean '面板是否有色显示范围的改变，如果有的话就需要重绘整个控件
    Private mVisible As Boolean = True
    Public Property Visible() As Boolean
        Get
            Return mVisible
        End Get
        Set(ByVal value As Boolean)
            ' Only real changes notify. Width and Height are zeroed and a full relayout is always
            ' requested; layout then gives a shown panel its size back and keeps a hidden one at
            ' zero.
            If mVisible <> value Then
                mVisible = value
                Me.Width = 0
                Me.Height = 0
                RaiseEvent DrawPanel(Me, RaisePropertyEnum.Visible, True)
            End If
        End Set
    End Property
    ''' <summary>
    ''' The default 100 stays in effect for types the layout does not size, such as Fixed.
    ''' </summary>
    Private mWidth As Integer = 100
    Public Property Width() As Integer
        Get
            Return mWidth
        End Get
        Set(ByVal value As Integer)
            mWidth = value
        End Set
    End Property
    Private mHeight As Integer = 32
    Public Property Height() As Integer
        Get
            Return mHeight
        End Get
        Set(ByVal value As Integer)
            mHeight = value
        End Set
    End Property
    Private mEnabled As Boolean
    Public Property Enabled() As Boolean
        Get
            Return mEnabled
        End Get
        Set(ByVal value As Boolean)
            mEnabled = value
        End Set
    End Property
    ''' <summary>
    ''' Nothing until set. A full redraw fills it with the control's Font, and the Text setter
    ''' measures with whatever is here at that moment.
    ''' </summary>
    Private mFont As Font
    Public Property Font() As Font
        Get
            Return mFont
        End Get
        Set(ByVal value As Font)
            mFont = value
        End Set
    End Property
    Private mForeColor As Color
    Public Property ForeColor() As Color
        Get
            Return mForeColor
        End Get
        Set(ByVal value As Color)
            mForeColor = value
        End Set
    End Property
    Private mType As PanelTypeEnum = PanelTypeEnum.Spring
    Public Property Type() As PanelTypeEnum
        Get
            Return mType
        End Get
        Set(ByVal value As PanelTypeEnum)
            ' Days and Time panels get the current date or time at once, so they have text to
            ' measure before the timers run; this goes through the Text setter and its
            ' notification.
            mType = value
            Select Case value
                Case PanelTypeEnum.Days
                    Me.Text = Format(Now(), "yyyy-MM-dd")
                Case PanelTypeEnum.Time
                    Me.Text = Format(Now(), "hh:mm:ss")
            End Select
        End Set
    End Property
    Private mTip As String
    Public Property Tip() As String
        Get
            Return mTip
        End Get
        Set(ByVal value As String)
            mTip = value
        End Set
    End Property
    Private mText As String
    Public Property Text() As String
        Get
            Return mText
        End Get
        Set(ByVal value As String)
            ' Measures the old and the new text with a hidden temporary AutoSize Label in the
            ' panel's font. A different width sets isChanged, so the whole bar is laid out again.
            ' An equal width, say 52 pixels both times, repaints only this panel.
            If Not mText = value Then
                Dim mOldWidth As Long
                Dim mTemp As New Label
                mTemp.AutoSize = True
                mTemp.Font = Me.Font
                mTemp.Visible = False
                mTemp.Text = Me.mText
                mOldWidth = mTemp.Width
                mTemp.Text = value
                If Not mOldWidth = mTemp.Width Then
                    isChanged = True
                Else
                    isChanged = False
                End If

                mText = value

                RaiseEvent DrawPanel(Me, RaisePropertyEnum.Text, isChanged)
            End If
        End Set
    End Property
    Private mTextAlignment As AlignmentEnum = AlignmentEnum.Center
    Public Property TextAlignment() As AlignmentEnum
        Get
            Return mTextAlignment
        End Get
        Set(ByVal value As AlignmentEnum)
            mTextAlignment = value
            RaiseEvent DrawPanel(Me, RaisePropertyEnum.TextAlignment, False)
        End Set
    End Property
    Private mPicture As Image
    Public Property Picture() As Image
        Get
            Return mPicture
        End Get
        Set(ByVal value As Image)
            ' Compared by reference, so assigning the same Image object again raises nothing.
            If Not mPicture Is value Then
                mPicture = value
                RaiseEvent DrawPanel(Me, RaisePropertyEnum.Picture, True)
            End If
        End Set
    End Property
    Private mIconAlignment As AlignmentEnum = AlignmentEnum.Left
    Public Property IconAlignment() As AlignmentEnum
        Get
            Return mIconAlignment
        End Get
        Set(ByVal value As AlignmentEnum)
            ' Center is stored as Left, so this property never returns Center.
            If value = AlignmentEnum.Center Then value = AlignmentEnum.Left
            mIconAlignment = value
            RaiseEvent DrawPanel(Me, RaisePropertyEnum.IconAlignment, False)
        End Set
    End Property
    ''' <summary>
    ''' Empty until set; a full redraw fills it with the control's BackColor. Transparent makes
    ''' single-panel repaints fill with the control's BackColor.
    ''' </summary>
    Private mBackColor As Color
    Public Property BackColor() As Color
        Get
            Try
                Return mBackColor
            Catch
            End Try

        End Get
        Set(ByVal value As Color)
            Try
                mBackColor = value
            Catch
            End Try
        End Set
    End Property
    Private mIcon As Icon
    Public Property Icon() As Icon
        Get
            Return mIcon
        End Get
        Set(ByVal value As Icon)
            ' An icon change is always flagged as a size change, because the icon width enters the
            ' panel's width in layout.
            If Not mIcon Is value Then
                mIcon = value
                RaiseEvent DrawPanel(Me, RaisePropertyEnum.Icon, True)
            End If
        End Set
    End Property
    ''' <summary>
    ''' Defaults to 16x16 in the constructor. Used for panel width, icon placement and text offsets,
    ''' and by StatusBar_Resize even when Icon is Nothing.
    ''' </summary>
    Private mIconSize As System.Drawing.Size
    Public Property IconSize() As System.Drawing.Size
        Get
            Return mIconSize
        End Get
        Set(ByVal value As System.Drawing.Size)
            mIconSize = value
        End Set
    End Property
    Private mTag As String
    Public Property Tag() As String
        Get
            Return mTag
        End Get
        Set(ByVal value As String)
            mTag = value
        End Set
    End Property
End Class
#End Region

End Class
