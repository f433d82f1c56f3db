''' <summary>
''' Draws a line chart of a DataTable onto the control, with arrowed axes at the lbl_X and lbl_Y
''' labels, a grid, Y scale values, X labels and one line per value column. Each property setter,
''' and each Paint event, only enables tmrPaint. Its Tick handler turns the timer off, clears the
''' control with BackColor and calls PaintArrow_XY, so several changes in a row produce one redraw.
''' PaintArrow_XY reads the shared state the properties set: the table, the Y range, the captions,
''' the X field, the row limit, the grid colour and the line colours. Drawing goes through
''' CreateGraphics rather than the Paint event's Graphics, so the chart is redrawn on each tick.
''' </summary>
Public Class Graph

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Class-level loop counters that PaintArrow_XY uses for both its outer and inner loops.
    ''' </summary>
    Private II, JJ As Integer

    Private Sub PaintArrow_XY()
        Dim gr As System.Drawing.Graphics
        Dim x_DW, y_DW As Single
        Dim P() As System.Drawing.Point
        Dim aryColumnValues(,) As Double
        Dim xnum As Long
        Dim iColumn, last_iColumn As Short
        Dim ArrPt() As Point
        Try
            gr = CreateGraphics()
            ' Each arrowhead is three points forming an open chevron 10 pixels long. The first
            ' ends at the right end of lbl_X and the second at the top of lbl_Y, each drawn in
            ' that label's BackColor.
            ReDim P(2)
            P(0) = New System.Drawing.Point(Me.lbl_X.Left + Me.lbl_X.Width - 10, Me.lbl_X.Top - 5)
            P(1) = New System.Drawing.Point(Me.lbl_X.Left + Me.lbl_X.Width, Me.lbl_X.Top)
            P(2) = New System.Drawing.Point(Me.lbl_X.Left + Me.lbl_X.Width - 10, Me.lbl_X.Top + 5)
            gr.DrawLines(New System.Drawing.Pen(Me.lbl_X.BackColor), P)
            P(0) = New System.Drawing.Point(Me.lbl_Y.Left - 5, Me.lbl_Y.Top + 10)
            P(1) = New System.Drawing.Point(Me.lbl_Y.Left, Me.lbl_Y.Top)
            P(2) = New System.Drawing.Point(Me.lbl_Y.Left + 5, Me.lbl_Y.Top + 10)
            gr.DrawLines(New System.Drawing.Pen(Me.lbl_Y.BackColor), P)
            gr.DrawString(Me.AxesCaption_Y, Me.Font, New System.Drawing.Pen(Me.lbl_Y.BackColor).Brush, CType(Me.lbl_Y.Left + 10, Single), CType(Me.lbl_Y.Top + 5, Single))
            ' lblRullor is used for measuring: its Text is set to the string about to be drawn,
            ' and its Width then offsets that string. The same step recurs for every label below.
            Me.lblRullor.Text = Me.AxesCaption_X
            gr.DrawString(Me.AxesCaption_X, Me.Font, New System.Drawing.Pen(Me.lbl_X.BackColor).Brush, CType(Me.lbl_X.Left + Me.lbl_X.Width - Me.lblRullor.Width / 2, Single), CType(Me.lbl_X.Top + 7, Single))

            ' xnum is the number of X intervals. With 1 to MaxDisplayRowsCount rows it is rows-1,
            ' so 5 rows give 4 intervals with points at both ends. With no table, no rows or too
            ' many rows it is MaxDisplayRowsCount, which matches the trailing window plotted
            ' below.
            If Me.mvardt Is Nothing OrElse Me.mvardt.Rows.Count < 1 OrElse Me.mvardt.Rows.Count > Me.MaxDisplayRowsCount Then
                xnum = Me.MaxDisplayRowsCount
            Else
                xnum = Me.mvardt.Rows.Count - 1
            End If

            ' Ten equal Y steps over a height 20 pixels shorter than lbl_Y. Math.Max keeps x_DW
            ' finite when a single row makes xnum 0.
            y_DW = (Me.lbl_Y.Height - 20) / 10
            x_DW = (Me.lbl_X.Width - 20) / Math.Max(xnum, 1)
            ' Draw Vertical Line
            For II = 1 To 10
                gr.DrawLine(New System.Drawing.Pen(Me.GridColor), Me.lbl_Y.Left, Me.lbl_Y.Top + Me.lbl_Y.Height - y_DW * II, Me.lbl_X.Left + x_DW * xnum, Me.lbl_Y.Top + Me.lbl_Y.Height - y_DW * II)
            Next II
            ' Draw Horizontal Line
            For II = 1 To xnum
                gr.DrawLine(New System.Drawing.Pen(Me.GridColor), Me.lbl_X.Left + x_DW * II, Me.lbl_X.Top, Me.lbl_X.Left + x_DW * II, Me.lbl_Y.Top + Me.lbl_Y.Height - 10 * y_DW)
            Next II
            ' Write Vertical text
            For II = 0 To 10
                ' Y labels step through the range in tenths, rounded by CInt (to even on .5). With
                ' min 0 and max 25 they read 0, 2, 5, 8, 10 and so on, each right-aligned to
                ' lbl_Y.Left and centred on its grid line.
                Me.lblRullor.Text = CType(Me.ColumnMinValues + CInt(II * (Me.ColumnMaxValues - Me.ColumnMinValues) / 10), String)
                gr.DrawString(Me.lblRullor.Text, Me.Font, New System.Drawing.Pen(Me.lbl_Y.BackColor).Brush, CType(Me.lbl_Y.Left - Me.lblRullor.Width, Single), CType(Me.lbl_Y.Top + Me.lbl_Y.Height - y_DW * II - Me.FontHeight / 2, Single))
            Next II
            ' Write Horizontal text
            If Not Me.mvardt Is Nothing AndAlso Me.mvardt.Rows.Count > 0 Then
                ' Every column whose name differs from RowField, ignoring case, is packed into the
                ' next first index. The RowField column therefore leaves no gap in
                ' aryColumnValues.
                ReDim aryColumnValues(Me.mvardt.Columns.Count - 1, Me.mvardt.Rows.Count - 1)
                If Me.mvardt.Rows.Count <= Me.MaxDisplayRowsCount Then
                    For II = 0 To Me.mvardt.Rows.Count - 1
                        Me.lblRullor.Text = Me.mvardt.Rows.Item(II).Item(Me.RowField) & ""
                        gr.DrawString(Me.lblRullor.Text, Me.Font, New System.Drawing.Pen(Me.lbl_X.BackColor).Brush, CType(Me.lbl_X.Left + x_DW * II - Me.lblRullor.Width / 2, Single), CType(Me.lbl_X.Top + 5, Single))
                        iColumn = -1
                        For JJ = 0 To Me.mvardt.Columns.Count - 1
                            If UCase(Me.mvardt.Columns(JJ).ColumnName) <> UCase(Me.RowField) Then
                                iColumn = iColumn + 1
                                ' Cells are turned into invariant-culture text and parsed by Val,
                                ' which reads the leading number and gives 0 for text that does
                                ' not start with one.
                                aryColumnValues(iColumn, II) = Val(Convert.ToString(Me.mvardt.Rows.Item(II).Item(JJ), System.Globalization.CultureInfo.InvariantCulture))
                            End If
                        Next JJ
                    Next II
                Else
                    ' With too many rows, only the last MaxDisplayRowsCount+1 rows are plotted,
                    ' filling exactly xnum = MaxDisplayRowsCount intervals. With 25 rows and a
                    ' limit of 20, II runs 4 to 24 and last_iColumn runs 0 to 20.
                    last_iColumn = -1
                    ReDim aryColumnValues(Me.mvardt.Columns.Count - 1, Me.MaxDisplayRowsCount)
                    For II = Me.mvardt.Rows.Count - Me.MaxDisplayRowsCount - 1 To Me.mvardt.Rows.Count - 1
                        last_iColumn = last_iColumn + 1
                        Me.lblRullor.Text = Me.mvardt.Rows.Item(II).Item(Me.RowField) & ""
                        gr.DrawString(Me.lblRullor.Text, Me.Font, New System.Drawing.Pen(Me.lbl_X.BackColor).Brush, CType(Me.lbl_X.Left + x_DW * last_iColumn - Me.lblRullor.Width / 2, Single), CType(Me.lbl_X.Top + 5, Single))
                        iColumn = -1
                        For JJ = 0 To Me.mvardt.Columns.Count - 1
                            If UCase(Me.mvardt.Columns(JJ).ColumnName) <> UCase(Me.RowField) Then
                                iColumn = iColumn + 1
                                aryColumnValues(iColumn, last_iColumn) = Val(Convert.ToString(Me.mvardt.Rows.Item(II).Item(JJ), System.Globalization.CultureInfo.InvariantCulture))
                            End If
                        Next JJ
                    Next II
                End If
                ' ArrPt holds one point per plotted row.
                ReDim ArrPt(UBound(aryColumnValues, 2) - LBound(aryColumnValues, 2))
                ' The loop covers Columns.Count-1 lines, which equals the packed value count when
                ' exactly one column matches RowField.
                For II = 0 To Me.mvardt.Columns.Count - 2
                    For JJ = LBound(aryColumnValues, 2) To UBound(aryColumnValues, 2)
                        ' Maps a value linearly, with ColumnMinValues at the bottom of lbl_Y and
                        ' ColumnMaxValues ten steps above it. With min 0, max 10 and y_DW 30, a
                        ' value of 5 sits 150 pixels above the bottom. Values outside the range
                        ' land outside the grid.
                        ArrPt(JJ) = New Point(CInt(JJ * x_DW + Me.lbl_X.Left), CInt(Me.lbl_Y.Top + Me.lbl_Y.Height - (((Val(aryColumnValues(II, JJ)) - Me.ColumnMinValues) * y_DW * 10) / (Me.ColumnMaxValues - Me.ColumnMinValues))))
                    Next JJ
                    ' Falls back to ForeColor when no colour list is set, when the list is shorter
                    ' than the column index, or when the entry's ARGB is 0, as it is for an empty
                    ' Color.
                    If Me.mColors Is Nothing OrElse II > Me.mColors.Length - 1 OrElse Me.mColors(II).ToArgb = 0 Then
                        gr.DrawLines(New System.Drawing.Pen(Me.ForeColor, 2), ArrPt)
                    Else
                        gr.DrawLines(New System.Drawing.Pen(Me.mColors(II), 2), ArrPt)
                    End If
                Next II
            End If
        Catch ex As System.Exception
        Finally
            ' Any exception above ends drawing where it occurred. The Graphics is still released
            ' here.
            If gr IsNot Nothing Then gr.Dispose()
        End Try
    End Sub


    Private mColors() As System.Drawing.Color
    ''' <summary>
    ''' Write-only. DataSource also assigns mColors, so colours set here are replaced by the next
    ''' DataSource assignment.
    ''' </summary>
    Public WriteOnly Property Colors() As System.Drawing.Color()
        Set(ByVal value As System.Drawing.Color())
            Me.mColors = value
        End Set
    End Property

    Private mvardt As New System.Data.DataTable
    ''' <summary>
    ''' Setting the table also replaces the line colours with the optional index argument, which is
    ''' Nothing when omitted, and then schedules a redraw.
    ''' </summary>
    <ComponentModel.Description("图表的数据源")> _
    Public Property DataSource(Optional ByVal m_Colors() As Color = Nothing) As System.Data.DataTable
        Get
            Return mvardt
        End Get
        Set(ByVal Value As System.Data.DataTable)
            Me.mvardt = Value
            Me.mColors = m_Colors
            Me.tmrPaint.Enabled = True
        End Set
    End Property

    ''' <summary>
    ''' Y range for the scale labels and the point mapping. If max equals min, the mapping divides
    ''' by zero and gives a non-finite value, CInt throws, and the catch leaves the data lines
    ''' undrawn.
    ''' </summary>
    Private mvarColumnMaxValues As Long = 10
    <ComponentModel.Description("列最大值")> _
   Public Property ColumnMaxValues() As Long
        Get
            Return mvarColumnMaxValues
        End Get
        Set(ByVal Value As Long)
            mvarColumnMaxValues = Value
            Me.tmrPaint.Enabled = True
        End Set
    End Property
    Private mvarColumnMinValues As Long = 0
    <ComponentModel.Description("列最小值")> _
  Public Property ColumnMinValues() As Long
        Get
            Return mvarColumnMinValues
        End Get
        Set(ByVal Value As Long)
            mvarColumnMinValues = Value
            Me.tmrPaint.Enabled = True
        End Set
    End Property
    Private mvarAxesCaptionX As String
    <ComponentModel.Description("横坐标轴的名称")> _
   Public Property AxesCaption_X() As String
        Get
            Return mvarAxesCaptionX
        End Get
        Set(ByVal Value As String)
            mvarAxesCaptionX = Value
            Me.tmrPaint.Enabled = True
        End Set
    End Property
    Private mvarAxesCaptionY As String
    <ComponentModel.Description("纵坐标轴名称")> _
  Public Property AxesCaption_Y() As String

        Get
            Return mvarAxesCaptionY
        End Get
        Set(ByVal Value As String)
            mvarAxesCaptionY = Value
            Me.tmrPaint.Enabled = True
        End Set
    End Property
    ''' <summary>
    ''' Values below 1 are ignored: the previous limit stays and no redraw is scheduled.
    ''' </summary>
    Private mvarMaxDisplayRowsCount As Short = 20
    <ComponentModel.Description("横坐标最多显示的行数")> _
  Public Property MaxDisplayRowsCount() As Short
        Get
            Return mvarMaxDisplayRowsCount
        End Get
        Set(ByVal Value As Short)
            If Value < 1 Then
            Else
                mvarMaxDisplayRowsCount = Value
                Me.tmrPaint.Enabled = True
            End If
        End Set
    End Property
    ''' <summary>
    ''' Names the column that supplies the X labels. It is matched case-insensitively against column
    ''' names and is left out of the plotted lines.
    ''' </summary>
    Private mvarRowField As String
    <ComponentModel.Description("X轴坐标字段")> _
    Public Property RowField() As String
        Get
            Return mvarRowField
        End Get
        Set(ByVal Value As String)
            mvarRowField = Value
            Me.tmrPaint.Enabled = True
        End Set
    End Property
    ''' <summary>
    ''' Defaults to a light grey built from RGB 224, 224, 224.
    ''' </summary>
    Private mvarGridColor As System.Drawing.Color = ColorTranslator.FromWin32(RGB(224, 224, 224))
    <ComponentModel.Description("网格线的颜色")> _
 Public Property GridColor() As Drawing.Color
        Get
            Return mvarGridColor
        End Get
        Set(ByVal Value As System.Drawing.Color)
            mvarGridColor = Value
            Me.tmrPaint.Enabled = True
        End Set
    End Property

    Private Sub Aldenia_Chart_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles MyBase.Paint
        ' Painting only arms the timer, so the chart is drawn on a later tick, after this handler
        ' returns.
        Me.tmrPaint.Enabled = True
    End Sub
    Private Sub tmrPaint_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrPaint.Tick
        Try
            ' Disabled first so that one tick serves every pending request. A setter called during
            ' drawing re-arms it.
            Me.tmrPaint.Enabled = False
            ' Clears the whole control with BackColor so that lines from an earlier draw do not
            ' remain.
            Using g As Graphics = CreateGraphics(), br As New SolidBrush(Me.BackColor)
                g.FillRectangle(br, New Rectangle(0, 0, Width, Height))
            End Using
            Me.PaintArrow_XY()
        Catch
        End Try
    End Sub
    Protected Overrides Sub OnParentBackColorChanged(ByVal e As System.EventArgs)
        ' Follows the parent's back colour, which is also the colour tmrPaint_Tick uses to clear
        ' the chart.
        If Me.Parent IsNot Nothing Then Me.BackColor = Me.Parent.BackColor
        MyBase.OnParentBackColorChanged(e)
    End Sub
End Class
