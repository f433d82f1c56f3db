'Stand-in for the ActiveX MSFlexGrid control (AxMSFlexGridLib.AxMSFlexGrid), which cannot run here: a managed,
'painted grid with only the members EditGrid uses. It keeps the cell texts and colours, the fixed rows and columns,
'the current cell, the selection and the sizes, and raises LeaveCell, EnterCell, RowColChange and SelChange in that
'order when the current cell moves. Sizes and positions are in twips (15 to a pixel), as EditGrid reads them.
Imports MSFlexGridLib

Namespace Global.AxMSFlexGridLib

    Public Class AxMSFlexGrid
        Inherits System.Windows.Forms.Control
        Implements System.ComponentModel.ISupportInitialize

        ''' <summary>
        ''' Converts at a fixed 15 twips to the pixel whatever the screen's resolution, whereas the
        ''' ActiveX control uses the display's actual twips per pixel, so the sizes and positions in
        ''' twips agree with it only at 96 dpi.
        ''' </summary>
        Private Const TW As Integer = 15

        Private Class GridRow
            Public Text() As String, Back() As Color, Fore() As Color, Height As Integer, Merge As Boolean
            Public Sub New(ByVal cols As Integer, ByVal height As Integer)
                Me.Height = height
                Resize(cols)
            End Sub
            Public Sub Resize(ByVal cols As Integer)
                ReDim Preserve Text(cols - 1), Back(cols - 1), Fore(cols - 1)
            End Sub
        End Class

        Private mRows As New List(Of GridRow)
        Private mCols As Integer
        Private mColWidth() As Integer, mColAlign() As Short, mFixedAlign() As Short, mMergeCol() As Boolean
        Private mFixedRows As Integer = 1, mFixedCols As Integer = 1
        Private mRow, mCol, mRowSel, mColSel, mTopRow, mLeftCol As Integer
        Private mRowHeight As Integer = 270
        Private mRedraw As Boolean = True
        Private mDrag As Boolean
        Private WithEvents vBar As New VScrollBar, hBar As New HScrollBar

        Public Event ClickEvent As EventHandler
        Public Event DblClick As EventHandler
        Public Event EnterCell As EventHandler
        Public Event LeaveCell As EventHandler
        Public Event RowColChange As EventHandler
        Public Event SelChange As EventHandler
        Public Event Scroll As EventHandler
        Public Event KeyDownEvent(ByVal sender As Object, ByVal e As DMSFlexGridEvents_KeyDownEvent)
        Public Event KeyUpEvent(ByVal sender As Object, ByVal e As DMSFlexGridEvents_KeyUpEvent)
        Public Event KeyPressEvent(ByVal sender As Object, ByVal e As DMSFlexGridEvents_KeyPressEvent)
        Public Event MouseDownEvent(ByVal sender As Object, ByVal e As DMSFlexGridEvents_MouseDownEvent)
        Public Event MouseMoveEvent(ByVal sender As Object, ByVal e As DMSFlexGridEvents_MouseMoveEvent)
        Public Event MouseUpEvent(ByVal sender As Object, ByVal e As DMSFlexGridEvents_MouseUpEvent)

        Public Sub New()
            SetStyle(ControlStyles.UserPaint Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or _
                     ControlStyles.ResizeRedraw Or ControlStyles.Selectable, True)
            BackColor = SystemColors.Window
            ForeColor = SystemColors.WindowText
            vBar.Visible = False : hBar.Visible = False
            vBar.LargeChange = 1 : hBar.LargeChange = 1
            Controls.Add(vBar) : Controls.Add(hBar)
            Cols = 2
            Rows = 2
        End Sub

#Region "Settings"
        ''' <summary>
        ''' Only stored: the designer's saved state is never applied to the grid, unlike the ActiveX
        ''' host, which loads the control's design-time properties from it.
        ''' </summary>
        Public Property OcxState As System.Windows.Forms.AxHost.State
        Public Property BackColorBkg As Color = SystemColors.AppWorkspace
        Public Property BackColorFixed As Color = SystemColors.Control
        Public Property ForeColorFixed As Color = SystemColors.ControlText
        Public Property BackColorSel As Color = SystemColors.Highlight
        Public Property ForeColorSel As Color = SystemColors.HighlightText
        Public Property GridColor As Color = Color.Silver
        Public Property GridColorFixed As Color = SystemColors.ControlDark
        Public Property ScrollBars As ScrollBarsSettings = ScrollBarsSettings.flexScrollBarBoth
        Public Property HighLight As HighLightSettings = HighLightSettings.flexHighlightAlways
        Public Property SelectionMode As SelectionModeSettings = SelectionModeSettings.flexSelectionFree
        ''' <summary>
        ''' Only stored: the user can never drag a column or row border here, whereas the ActiveX
        ''' control lets the user resize columns and rows when this allows it.
        ''' </summary>
        Public Property AllowUserResizing As AllowUserResizeSettings = AllowUserResizeSettings.flexResizeNone
        Public Property MergeCells As MergeCellsSettings = MergeCellsSettings.flexMergeNever
        Public Property Appearance As AppearanceSettings = AppearanceSettings.flex3D

        ''' <summary>While False, changes do not repaint the grid and moves do not scroll it.</summary>
        Public Property Redraw As Boolean
            Get
                Return mRedraw
            End Get
            Set(ByVal value As Boolean)
                mRedraw = value
                Changed()
            End Set
        End Property

        Public Sub BeginInit() Implements System.ComponentModel.ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements System.ComponentModel.ISupportInitialize.EndInit
        End Sub
#End Region

#Region "Size"
        Public Property Rows As Integer
            Get
                Return mRows.Count
            End Get
            Set(ByVal value As Integer)
                If value < 0 Then Throw New ArgumentOutOfRangeException("Rows")
                If value < mRows.Count Then mRows.RemoveRange(value, mRows.Count - value)
                Do While mRows.Count < value
                    mRows.Add(New GridRow(mCols, mRowHeight))
                Loop
                mFixedRows = Math.Min(mFixedRows, value)
                Clamp()
            End Set
        End Property

        Public Property Cols As Integer
            Get
                Return mCols
            End Get
            Set(ByVal value As Integer)
                If value < 0 Then Throw New ArgumentOutOfRangeException("Cols")
                For Each r In mRows
                    r.Resize(value)
                Next
                ReDim Preserve mColWidth(value - 1), mColAlign(value - 1), mFixedAlign(value - 1), mMergeCol(value - 1)
                For c = mCols To value - 1
                    mColWidth(c) = 960 : mColAlign(c) = 9 : mFixedAlign(c) = -1
                Next
                mCols = value
                mFixedCols = Math.Min(mFixedCols, value)
                Clamp()
            End Set
        End Property

        Public Property FixedRows As Integer
            Get
                Return mFixedRows
            End Get
            Set(ByVal value As Integer)
                If value < 0 OrElse value > Rows Then Throw New ArgumentOutOfRangeException("FixedRows")
                mFixedRows = value
                Clamp()
            End Set
        End Property

        Public Property FixedCols As Integer
            Get
                Return mFixedCols
            End Get
            Set(ByVal value As Integer)
                If value < 0 OrElse value > mCols Then Throw New ArgumentOutOfRangeException("FixedCols")
                mFixedCols = value
                Clamp()
            End Set
        End Property

        ''' <summary>Width in twips.</summary>
        Public Property ColWidth(ByVal col As Integer) As Integer
            Get
                Return mColWidth(col)
            End Get
            Set(ByVal value As Integer)
                mColWidth(col) = value
                Changed()
            End Set
        End Property

        ''' <summary>Height in twips; row -1 sets every row and the height of rows added later.</summary>
        Public Property RowHeight(ByVal row As Integer) As Integer
            Get
                Return mRows(row).Height
            End Get
            Set(ByVal value As Integer)
                If row = -1 Then
                    mRowHeight = value
                    For Each r In mRows
                        r.Height = value
                    Next
                Else
                    mRows(row).Height = value
                End If
                Changed()
            End Set
        End Property

        ''' <summary>Alignment codes 0-8: horizontal = code \ 3 (left, centre, right), vertical = code Mod 3 (top,
        ''' centre, bottom); 9 = general (numbers right, text left).</summary>
        Public Property ColAlignment(ByVal col As Integer) As Short
            Get
                Return mColAlign(col)
            End Get
            Set(ByVal value As Short)
                mColAlign(col) = value
                Changed()
            End Set
        End Property

        ''' <summary>Alignment of the column's fixed cells; until set they follow ColAlignment.</summary>
        Public Property FixedAlignment(ByVal col As Integer) As Short
            Get
                Return If(mFixedAlign(col) < 0, mColAlign(col), mFixedAlign(col))
            End Get
            Set(ByVal value As Short)
                mFixedAlign(col) = value
                Changed()
            End Set
        End Property

        ''' <summary>Kept only: merged cells are not drawn merged.</summary>
        Public WriteOnly Property MergeRow(ByVal row As Integer) As Boolean
            Set(ByVal value As Boolean)
                mRows(row).Merge = value
            End Set
        End Property

        ''' <summary>Kept only: merged cells are not drawn merged.</summary>
        Public WriteOnly Property MergeCol(ByVal col As Integer) As Boolean
            Set(ByVal value As Boolean)
                mMergeCol(col) = value
            End Set
        End Property
#End Region

#Region "Cells"
        ''' <summary>Throws on a row or column outside the grid.</summary>
        Public Property TextMatrix(ByVal row As Integer, ByVal col As Integer) As String
            Get
                Return If(mRows(row).Text(col), "")
            End Get
            Set(ByVal value As String)
                mRows(row).Text(col) = value
                Changed()
            End Set
        End Property

        ''' <summary>Text of the current cell.</summary>
        Public Shadows Property Text As String
            Get
                Return TextMatrix(mRow, mCol)
            End Get
            Set(ByVal value As String)
                TextMatrix(mRow, mCol) = value
            End Set
        End Property

        ''' <summary>Colour of the current cell; one never set reads as black.</summary>
        Public Property CellBackColor As Color
            Get
                Return If(mRows(mRow).Back(mCol).IsEmpty, Color.Black, mRows(mRow).Back(mCol))
            End Get
            Set(ByVal value As Color)
                mRows(mRow).Back(mCol) = value
                Changed()
            End Set
        End Property

        Public Property CellForeColor As Color
            Get
                Return If(mRows(mRow).Fore(mCol).IsEmpty, Color.Black, mRows(mRow).Fore(mCol))
            End Get
            Set(ByVal value As Color)
                mRows(mRow).Fore(mCol) = value
                Changed()
            End Set
        End Property

        ''' <summary>Appends (index omitted) or inserts a row; tab-separated fields fill the columns from column 0.</summary>
        Public Sub AddItem(ByVal item As String, Optional ByVal index As Integer = -1)
            Dim nr As New GridRow(mCols, mRowHeight)
            Dim f() As String = Split(item, vbTab)
            For c = 0 To Math.Min(f.Length, mCols) - 1
                nr.Text(c) = f(c)
            Next
            mRows.Insert(If(index < 0, mRows.Count, index), nr)
            Clamp()
        End Sub

        ''' <summary>Neither a fixed row nor the only non-fixed row can be removed.</summary>
        Public Sub RemoveItem(ByVal index As Integer)
            If index < mFixedRows OrElse index >= Rows OrElse Rows <= mFixedRows + 1 Then
                Throw New InvalidOperationException("RemoveItem: row " & index & " cannot be removed")
            End If
            mRows.RemoveAt(index)
            Clamp()
        End Sub

        ''' <summary>Empties every cell, fixed ones included; sizes stay.</summary>
        Public Sub Clear()
            For Each r In mRows
                ' Only the texts are emptied, so colours set through CellBackColor and
                ' CellForeColor survive; the ActiveX control's Clear also removes cell formatting.
                Array.Clear(r.Text, 0, r.Text.Length)
            Next
            Changed()
        End Sub
#End Region

#Region "Current cell, selection, scrolling"
        Public Property Row As Integer
            Get
                Return mRow
            End Get
            Set(ByVal value As Integer)
                MoveTo(value, mCol)
            End Set
        End Property

        Public Property Col As Integer
            Get
                Return mCol
            End Get
            Set(ByVal value As Integer)
                MoveTo(mRow, value)
            End Set
        End Property

        Public Property RowSel As Integer
            Get
                Return mRowSel
            End Get
            Set(ByVal value As Integer)
                SetSel(value, mColSel)
            End Set
        End Property

        Public Property ColSel As Integer
            Get
                Return mColSel
            End Get
            Set(ByVal value As Integer)
                SetSel(mRowSel, value)
            End Set
        End Property

        Public Property TopRow As Integer
            Get
                Return mTopRow
            End Get
            Set(ByVal value As Integer)
                ScrollTo(value, mLeftCol)
            End Set
        End Property

        Public Property LeftCol As Integer
            Get
                Return mLeftCol
            End Get
            Set(ByVal value As Integer)
                ScrollTo(mTopRow, value)
            End Set
        End Property

        ''' <summary>Position and size of the current cell in twips, relative to the grid after scrolling.</summary>
        Public ReadOnly Property CellLeft As Integer
            Get
                Return Pos(mCol, mLeftCol, mFixedCols, AddressOf ColPx) * TW
            End Get
        End Property

        Public ReadOnly Property CellTop As Integer
            Get
                Return Pos(mRow, mTopRow, mFixedRows, AddressOf RowPx) * TW
            End Get
        End Property

        Public ReadOnly Property CellWidth As Integer
            Get
                Return ColPx(mCol) * TW
            End Get
        End Property

        Public ReadOnly Property CellHeight As Integer
            Get
                Return RowPx(mRow) * TW
            End Get
        End Property

        ''' <summary>Moves the current cell and collapses the selection onto it: LeaveCell is raised before the move,
        ''' EnterCell, RowColChange and SelChange after it (a selection set by their handlers stays).</summary>
        Private Sub MoveTo(ByVal r As Integer, ByVal c As Integer)
            If r < 0 OrElse r >= Rows OrElse c < 0 OrElse c >= mCols Then Throw New ArgumentOutOfRangeException("Row/Col")
            If r = mRow AndAlso c = mCol Then SetSel(r, c) : Return
            RaiseEvent LeaveCell(Me, EventArgs.Empty)
            mRow = r : mCol = c : mRowSel = r : mColSel = c
            Changed()
            If mRedraw Then ShowCell()
            RaiseEvent EnterCell(Me, EventArgs.Empty)
            RaiseEvent RowColChange(Me, EventArgs.Empty)
            RaiseEvent SelChange(Me, EventArgs.Empty)
        End Sub

        Private Sub SetSel(ByVal rs As Integer, ByVal cs As Integer)
            If rs < 0 OrElse rs >= Rows OrElse cs < 0 OrElse cs >= mCols Then Throw New ArgumentOutOfRangeException("RowSel/ColSel")
            If rs = mRowSel AndAlso cs = mColSel Then Return
            mRowSel = rs : mColSel = cs
            Changed()
            RaiseEvent SelChange(Me, EventArgs.Empty)
        End Sub

        Private Sub ScrollTo(ByVal top As Integer, ByVal left As Integer)
            top = Lim(top, mFixedRows, Rows) : left = Lim(left, mFixedCols, mCols)
            If top = mTopRow AndAlso left = mLeftCol Then Return
            mTopRow = top : mLeftCol = left
            Changed()
            RaiseEvent Scroll(Me, EventArgs.Empty)
        End Sub

        Private Sub ShowCell()
            ScrollTo(Fit(mRow, mTopRow, mFixedRows, AddressOf RowPx, ClientSize.Height - If(hBar.Visible, hBar.Height, 0)), _
                     Fit(mCol, mLeftCol, mFixedCols, AddressOf ColPx, ClientSize.Width - If(vBar.Visible, vBar.Width, 0)))
        End Sub

        ''' <summary>After the size changes: keeps the current cell, selection and scroll position inside the grid and out
        ''' of the fixed area, when there is room.</summary>
        Private Sub Clamp()
            mRow = Lim(mRow, mFixedRows, Rows) : mRowSel = Lim(mRowSel, mFixedRows, Rows) : mTopRow = Lim(mTopRow, mFixedRows, Rows)
            mCol = Lim(mCol, mFixedCols, mCols) : mColSel = Lim(mColSel, mFixedCols, mCols) : mLeftCol = Lim(mLeftCol, mFixedCols, mCols)
            Changed()
        End Sub

        Private Shared Function Lim(ByVal v As Integer, ByVal lo As Integer, ByVal n As Integer) As Integer
            If lo >= n Then lo = Math.Max(0, n - 1)
            Return Math.Max(lo, Math.Min(v, n - 1))
        End Function

        Private Sub Changed()
            If mRedraw Then Invalidate()
        End Sub
#End Region

#Region "Geometry (pixels)"
        Private Function RowPx(ByVal r As Integer) As Integer
            Return mRows(r).Height \ TW
        End Function

        Private Function ColPx(ByVal c As Integer) As Integer
            Return mColWidth(c) \ TW
        End Function

        ''' <summary>Start of row (column) i on screen: the fixed ones first, then the others from first on.</summary>
        Private Function Pos(ByVal i As Integer, ByVal first As Integer, ByVal fixedN As Integer, ByVal size As Func(Of Integer, Integer)) As Integer
            Dim p As Integer
            For k = 0 To Math.Min(i, fixedN) - 1
                p += size(k)
            Next
            If i < fixedN Then Return p
            For k = first To i - 1
                p += size(k)
            Next
            For k = i To first - 1
                p -= size(k)
            Next
            Return p
        End Function

        ''' <summary>The first scrolled row (column) that shows row (column) cur whole within limit pixels.</summary>
        Private Function Fit(ByVal cur As Integer, ByVal first As Integer, ByVal fixedN As Integer, ByVal size As Func(Of Integer, Integer), ByVal limit As Integer) As Integer
            If cur < fixedN OrElse (cur >= first AndAlso Pos(cur + 1, first, fixedN, size) <= limit) Then Return first
            If cur < first Then Return cur
            first = cur
            Do While first > fixedN AndAlso Pos(cur + 1, first - 1, fixedN, size) <= limit
                first -= 1
            Loop
            Return first
        End Function

        ''' <summary>Row (column) under pixel v, or -1.</summary>
        Private Function Hit(ByVal v As Integer, ByVal n As Integer, ByVal first As Integer, ByVal fixedN As Integer, ByVal size As Func(Of Integer, Integer)) As Integer
            Dim p As Integer
            For i = 0 To n - 1
                If i = fixedN AndAlso first > i Then i = first
                p += size(i)
                If v < p Then Return i
            Next
            Return -1
        End Function
#End Region

#Region "Painting"
        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            LayoutBars()
            Dim g As Graphics = e.Graphics
            g.Clear(BackColorBkg)
            Dim w As Integer = ClientSize.Width - If(vBar.Visible, vBar.Width, 0), h As Integer = ClientSize.Height - If(hBar.Visible, hBar.Height, 0)
            Dim y As Integer
            For r = 0 To Rows - 1
                If r = mFixedRows AndAlso mTopRow > r Then r = mTopRow
                If y >= h Then Exit For
                Dim x As Integer = 0
                For c = 0 To mCols - 1
                    If c = mFixedCols AndAlso mLeftCol > c Then c = mLeftCol
                    If x >= w Then Exit For
                    If ColPx(c) > 0 AndAlso RowPx(r) > 0 Then DrawCell(g, r, c, New Rectangle(x, y, ColPx(c), RowPx(r)))
                    x += ColPx(c)
                Next
                y += RowPx(r)
            Next
            MyBase.OnPaint(e)
        End Sub

        Private Sub DrawCell(ByVal g As Graphics, ByVal r As Integer, ByVal c As Integer, ByVal rc As Rectangle)
            Dim fixd As Boolean = r < mFixedRows OrElse c < mFixedCols
            Dim back As Color = mRows(r).Back(c), fore As Color = mRows(r).Fore(c)
            If back.IsEmpty Then back = If(fixd, BackColorFixed, BackColor)
            If fore.IsEmpty Then fore = If(fixd, ForeColorFixed, ForeColor)
            If Not fixd AndAlso Selected(r, c) Then back = BackColorSel : fore = ForeColorSel
            Using b As New SolidBrush(back)
                g.FillRectangle(b, rc)
            End Using
            Dim s As String = TextMatrix(r, c)
            Dim a As Integer = If(fixd, FixedAlignment(c), mColAlign(c))
            If a < 0 OrElse a > 8 Then a = If(IsNumeric(s), 7, 1)
            TextRenderer.DrawText(g, s, Font, Rectangle.Inflate(rc, -2, 0), fore, _
                CType((a \ 3) Or (a Mod 3) * 4, TextFormatFlags) Or TextFormatFlags.SingleLine Or TextFormatFlags.NoPrefix)
            Using p As New Pen(If(fixd, GridColorFixed, GridColor))
                g.DrawLine(p, rc.Right - 1, rc.Top, rc.Right - 1, rc.Bottom - 1)
                g.DrawLine(p, rc.Left, rc.Bottom - 1, rc.Right - 1, rc.Bottom - 1)
            End Using
            If fixd AndAlso Appearance = AppearanceSettings.flex3D Then ControlPaint.DrawBorder3D(g, rc, Border3DStyle.RaisedInner)
            If r = mRow AndAlso c = mCol AndAlso Focused Then ControlPaint.DrawFocusRectangle(g, Rectangle.Inflate(rc, -1, -1))
        End Sub

        ''' <summary>By row or column the whole rows or columns of the selection are lit; freely, every selected cell
        ''' but the current one.</summary>
        Private Function Selected(ByVal r As Integer, ByVal c As Integer) As Boolean
            If HighLight = HighLightSettings.flexHighlightNever OrElse (HighLight = HighLightSettings.flexHighlightWithFocus AndAlso Not Focused) Then Return False
            Dim inRow As Boolean = r >= Math.Min(mRow, mRowSel) AndAlso r <= Math.Max(mRow, mRowSel)
            Dim inCol As Boolean = c >= Math.Min(mCol, mColSel) AndAlso c <= Math.Max(mCol, mColSel)
            If SelectionMode = SelectionModeSettings.flexSelectionByRow Then Return inRow
            If SelectionMode = SelectionModeSettings.flexSelectionByColumn Then Return inCol
            Return inRow AndAlso inCol AndAlso Not (r = mRow AndAlso c = mCol)
        End Function

        Private Sub LayoutBars()
            Dim w As Integer = ClientSize.Width, h As Integer = ClientSize.Height, th As Integer, tw As Integer
            For r = 0 To Rows - 1
                th += RowPx(r)
            Next
            For c = 0 To mCols - 1
                tw += ColPx(c)
            Next
            Dim sv As Boolean = (ScrollBars And ScrollBarsSettings.flexScrollBarVertical) <> 0
            Dim sh As Boolean = (ScrollBars And ScrollBarsSettings.flexScrollBarHorizontal) <> 0
            Dim v As Boolean = sv AndAlso th > h
            Dim hz As Boolean = sh AndAlso tw > w - If(v, vBar.Width, 0)
            v = sv AndAlso th > h - If(hz, hBar.Height, 0)
            vBar.SetBounds(w - vBar.Width, 0, vBar.Width, h - If(hz, hBar.Height, 0))
            hBar.SetBounds(0, h - hBar.Height, w - If(v, vBar.Width, 0), hBar.Height)
            SetBar(vBar, mFixedRows, Rows - 1, mTopRow)
            SetBar(hBar, mFixedCols, mCols - 1, mLeftCol)
            vBar.Visible = v : hBar.Visible = hz
        End Sub

        Private Shared Sub SetBar(ByVal b As ScrollBar, ByVal lo As Integer, ByVal hi As Integer, ByVal v As Integer)
            b.Maximum = Math.Max(lo, hi) : b.Minimum = lo
            b.Value = Math.Max(lo, Math.Min(v, b.Maximum))
        End Sub

        Private Sub Bar_Scroll(ByVal sender As Object, ByVal e As ScrollEventArgs) Handles vBar.Scroll, hBar.Scroll
            If sender Is vBar Then ScrollTo(e.NewValue, mLeftCol) Else ScrollTo(mTopRow, e.NewValue)
        End Sub

        Protected Overrides Sub OnGotFocus(ByVal e As EventArgs)
            MyBase.OnGotFocus(e)
            Invalidate()
        End Sub

        Protected Overrides Sub OnLostFocus(ByVal e As EventArgs)
            MyBase.OnLostFocus(e)
            Invalidate()
        End Sub
#End Region

#Region "Keyboard and mouse"
        Protected Overrides Function IsInputKey(ByVal keyData As Keys) As Boolean
            Select Case keyData And Keys.KeyCode
                Case Keys.Up, Keys.Down, Keys.Left, Keys.Right, Keys.Enter
                    Return True
            End Select
            Return MyBase.IsInputKey(keyData)
        End Function

        ''' <summary>The arrow keys move the current cell unless a KeyDownEvent handler has set keyCode to 0.</summary>
        Protected Overrides Sub OnKeyDown(ByVal e As KeyEventArgs)
            MyBase.OnKeyDown(e)
            Dim a As New DMSFlexGridEvents_KeyDownEvent(CShort(e.KeyCode), Shift())
            RaiseEvent KeyDownEvent(Me, a)
            Dim r As Integer = mRow, c As Integer = mCol
            ' Only the four arrow keys move the current cell here. Home, End, Page Up and Page
            ' Down move it in the ActiveX control but do nothing in this stub, and Enter is taken
            ' as an input key without moving it.
            Select Case a.keyCode
                Case Keys.Up : r -= 1
                Case Keys.Down : r += 1
                Case Keys.Left : c -= 1
                Case Keys.Right : c += 1
                Case Else : Return
            End Select
            If r >= mFixedRows AndAlso r < Rows AndAlso c >= mFixedCols AndAlso c < mCols Then MoveTo(r, c)
        End Sub

        Protected Overrides Sub OnKeyUp(ByVal e As KeyEventArgs)
            MyBase.OnKeyUp(e)
            RaiseEvent KeyUpEvent(Me, New DMSFlexGridEvents_KeyUpEvent(CShort(e.KeyCode), Shift()))
        End Sub

        Protected Overrides Sub OnKeyPress(ByVal e As KeyPressEventArgs)
            MyBase.OnKeyPress(e)
            RaiseEvent KeyPressEvent(Me, New DMSFlexGridEvents_KeyPressEvent(CShort(AscW(e.KeyChar))))
        End Sub

        ''' <summary>A left click on a non-fixed cell makes it current (with Shift: extends the selection to it); dragging
        ''' extends the selection.</summary>
        Protected Overrides Sub OnMouseDown(ByVal e As MouseEventArgs)
            Focus()
            Dim r As Integer = Hit(e.Y, Rows, mTopRow, mFixedRows, AddressOf RowPx), c As Integer = Hit(e.X, mCols, mLeftCol, mFixedCols, AddressOf ColPx)
            ' A click on a fixed row or column changes neither the current cell nor the selection
            ' here. By default the ActiveX control selects the whole column or row behind such a
            ' header.
            If e.Button = MouseButtons.Left AndAlso r >= mFixedRows AndAlso c >= mFixedCols Then
                mDrag = True
                If (ModifierKeys And Keys.Shift) <> 0 Then SetSel(r, c) Else MoveTo(r, c)
            End If
            MyBase.OnMouseDown(e)
            RaiseEvent MouseDownEvent(Me, New DMSFlexGridEvents_MouseDownEvent(Button(e), Shift(), e.X * TW, e.Y * TW))
        End Sub

        Protected Overrides Sub OnMouseMove(ByVal e As MouseEventArgs)
            If mDrag AndAlso e.Button = MouseButtons.Left Then
                Dim r As Integer = Hit(e.Y, Rows, mTopRow, mFixedRows, AddressOf RowPx), c As Integer = Hit(e.X, mCols, mLeftCol, mFixedCols, AddressOf ColPx)
                If r >= mFixedRows AndAlso c >= mFixedCols Then SetSel(r, c)
            End If
            MyBase.OnMouseMove(e)
            RaiseEvent MouseMoveEvent(Me, New DMSFlexGridEvents_MouseMoveEvent(Button(e), Shift(), e.X * TW, e.Y * TW))
        End Sub

        Protected Overrides Sub OnMouseUp(ByVal e As MouseEventArgs)
            mDrag = False
            MyBase.OnMouseUp(e)
            RaiseEvent MouseUpEvent(Me, New DMSFlexGridEvents_MouseUpEvent(Button(e), Shift(), e.X * TW, e.Y * TW))
        End Sub

        Protected Overrides Sub OnClick(ByVal e As EventArgs)
            MyBase.OnClick(e)
            RaiseEvent ClickEvent(Me, e)
        End Sub

        Protected Overrides Sub OnDoubleClick(ByVal e As EventArgs)
            MyBase.OnDoubleClick(e)
            RaiseEvent DblClick(Me, e)
        End Sub

        ''' <summary>1 = left, 2 = right, 4 = middle.</summary>
        Private Shared Function Button(ByVal e As MouseEventArgs) As Short
            Return If(e.Button = MouseButtons.Left, 1S, If(e.Button = MouseButtons.Right, 2S, If(e.Button = MouseButtons.Middle, 4S, 0S)))
        End Function

        ''' <summary>1 = Shift, 2 = Ctrl, 4 = Alt.</summary>
        Private Shared Function Shift() As Short
            Return CShort(CInt(ModifierKeys) \ &H10000)
        End Function
#End Region

    End Class

    Public Class DMSFlexGridEvents_KeyDownEvent
        Public keyCode As Short, shift As Short
        Public Sub New(ByVal keyCode As Short, ByVal shift As Short)
            Me.keyCode = keyCode : Me.shift = shift
        End Sub
    End Class

    Public Class DMSFlexGridEvents_KeyUpEvent
        Public keyCode As Short, shift As Short
        Public Sub New(ByVal keyCode As Short, ByVal shift As Short)
            Me.keyCode = keyCode : Me.shift = shift
        End Sub
    End Class

    Public Class DMSFlexGridEvents_KeyPressEvent
        Public keyAscii As Short
        Public Sub New(ByVal keyAscii As Short)
            Me.keyAscii = keyAscii
        End Sub
    End Class

    Public Class DMSFlexGridEvents_MouseDownEvent
        Public button As Short, shift As Short, x As Single, y As Single
        Public Sub New(ByVal button As Short, ByVal shift As Short, ByVal x As Single, ByVal y As Single)
            Me.button = button : Me.shift = shift : Me.x = x : Me.y = y
        End Sub
    End Class

    Public Class DMSFlexGridEvents_MouseMoveEvent
        Public button As Short, shift As Short, x As Single, y As Single
        Public Sub New(ByVal button As Short, ByVal shift As Short, ByVal x As Single, ByVal y As Single)
            Me.button = button : Me.shift = shift : Me.x = x : Me.y = y
        End Sub
    End Class

    Public Class DMSFlexGridEvents_MouseUpEvent
        Public button As Short, shift As Short, x As Single, y As Single
        Public Sub New(ByVal button As Short, ByVal shift As Short, ByVal x As Single, ByVal y As Single)
            Me.button = button : Me.shift = shift : Me.x = x : Me.y = y
        End Sub
    End Class

End Namespace

''' <summary>The grid's indexed properties in the get_/set_ method form that EditGrid also calls (a VB class cannot
''' declare both forms itself).</summary>
Public Module AxMSFlexGridAccessors
    <System.Runtime.CompilerServices.Extension()>
    Public Function get_TextMatrix(ByVal g As AxMSFlexGridLib.AxMSFlexGrid, ByVal row As Integer, ByVal col As Integer) As String
        Return g.TextMatrix(row, col)
    End Function
    <System.Runtime.CompilerServices.Extension()>
    Public Sub set_TextMatrix(ByVal g As AxMSFlexGridLib.AxMSFlexGrid, ByVal row As Integer, ByVal col As Integer, ByVal value As String)
        g.TextMatrix(row, col) = value
    End Sub
    <System.Runtime.CompilerServices.Extension()>
    Public Function get_ColWidth(ByVal g As AxMSFlexGridLib.AxMSFlexGrid, ByVal col As Integer) As Integer
        Return g.ColWidth(col)
    End Function
    <System.Runtime.CompilerServices.Extension()>
    Public Function get_RowHeight(ByVal g As AxMSFlexGridLib.AxMSFlexGrid, ByVal row As Integer) As Integer
        Return g.RowHeight(row)
    End Function
    <System.Runtime.CompilerServices.Extension()>
    Public Function get_ColAlignment(ByVal g As AxMSFlexGridLib.AxMSFlexGrid, ByVal col As Integer) As Short
        Return g.ColAlignment(col)
    End Function
    <System.Runtime.CompilerServices.Extension()>
    Public Sub set_ColAlignment(ByVal g As AxMSFlexGridLib.AxMSFlexGrid, ByVal col As Integer, ByVal value As Short)
        g.ColAlignment(col) = value
    End Sub
    <System.Runtime.CompilerServices.Extension()>
    Public Sub set_FixedAlignment(ByVal g As AxMSFlexGridLib.AxMSFlexGrid, ByVal col As Integer, ByVal value As Short)
        g.FixedAlignment(col) = value
    End Sub
End Module
