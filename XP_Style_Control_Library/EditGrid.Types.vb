' Declares the enums and structures the EditGrid control uses, and two methods that keep selection
' marks in the FlexGrid's column 0 (one per row) or row 0 (one per column). SignCharSet writes
' mSignChar_Selected or mSignChar_UnSelected into those cells, centres their alignment, and raises
' SignCharChanged whenever a cell's text actually changes. SignSelectedState reads one such cell
' back as a SelectedEnum. Both methods rely on the shared fields mSignChar_Selected,
' mSignChar_UnSelected, blnRowSign and blnColSign, and on the FlexGrid child control.
Option Explicit On 

Imports System.text

Partial Public Class EditGrid
    Inherits System.Windows.Forms.UserControl

#Region "类型"
    ''' <summary>
    ''' SignCharSet compares ColAlignment and FixedAlignment against Center_Center (4) and sets it
    ''' when they differ.
    ''' </summary>
    Public Enum TypeAlignment
        Left_Center = 1
        Center_Center = 4
        Right_Center = 7
        General = 9
    End Enum

    ''' <summary>
    ''' Both (3) equals Columns Or Rows (1 Or 2), so the values can be tested bitwise.
    ''' </summary>
    Public Enum typeResize
        None = 0
        Columns = 1
        Rows = 2
        Both = 3
    End Enum
    Public Enum typeSelectionMode
        ''' <summary>
        ''' 任意选择
        ''' </summary>
        ''' <remarks></remarks>
        Free = 0
        ''' <summary>
        ''' 整行选择
        ''' </summary>
        ''' <remarks></remarks>
        ByRow = 1
        ''' <summary>
        ''' 整列选择
        ''' </summary>
        ''' <remarks></remarks>
        ByColumn = 2
    End Enum
    ''' <summary>
    ''' As with typeResize, Both (3) equals Horizontal Or Vertical.
    ''' </summary>
    Public Enum typeScrollBar
        None = 0
        Horizontal = 1
        Vertical = 2
        Both = 3
    End Enum

    Public Enum HighLightEnum
        ''' <summary>
        ''' '表示行选定时不显示为突出。
        ''' </summary>
        ''' <remarks></remarks>
        Never = 0
        ''' <summary>
        ''' 表示行选定时始终突出显示。
        ''' </summary>
        ''' <remarks></remarks>
        Always = 1
        ''' <summary>
        ''' 表示行选定时仅当 FlexGrid 控件具有焦点时才显示为突出。
        ''' </summary>
        ''' <remarks></remarks>
        WithFocus = 2
    End Enum
    Public Enum MergeCellsEnum
        ''' <summary>
        ''' 不能合并
        ''' </summary>
        ''' <remarks></remarks>
        Never = 0
        Free = 1
        RestrictRows = 2
        RestrictColumns = 3
        RestrictBoth = 4
    End Enum
    ''' <summary>
    ''' **表格控件**的所有事件的触发方式枚举
    ''' </summary>
    ''' <remarks></remarks>
    Public Enum RaiseObject
        Other
        LoadData
        Key
    End Enum
    ''' <summary>
    ''' None is 4, not 0, so an unassigned variable of this type (0) matches no member.
    ''' </summary>
    Public Enum DeleteRowColType
        CurrentRow = 1
        CurrentCol = 2
        CurrentBoth = 3
        None = 4
    End Enum
    Public Enum RowCol
        Row = 1
        Col = 2
    End Enum
    ''' <summary>
    ''' Starts at 1, so the default value 0 matches no member.
    ''' </summary>
    Public Enum SumType
        All = 1
        SelChanged = 2
    End Enum
    ''' <summary>
    ''' UnAware is 0. It is therefore also the default value of a SelectedEnum variable, and of
    ''' SignSelectedState's result when neither index is non-negative.
    ''' </summary>
    Public Enum SelectedEnum
        UnAware
        Selected
        UnSelected
    End Enum
#End Region

#Region "符号列、符号行赋值和取值"
    Public Delegate Sub SignCharChangedEventHandler(ByVal sender As Object, ByVal e As System.EventArgs)
    ''' <summary>
    ''' The defaults of -1 mean "every row" or "every column", but each block also needs the other
    ''' index to be 0. SignCharSet(-1, 0) marks all non-fixed rows in column 0; SignCharSet(0, -1)
    ''' marks all non-fixed columns in row 0. Called with no arguments, it changes nothing and
    ''' returns True.
    ''' </summary>
    Public Function SignCharSet(Optional ByVal RowIndex As Integer = -1, Optional ByVal ColIndex As Integer = -1, Optional ByVal SelectedState As SelectedEnum = SelectedEnum.UnAware) As Boolean
        Try
            ' When both mark strings are empty, nothing is written, and the method still returns
            ' True.
            If Not (mSignChar_Selected = "" AndAlso mSignChar_UnSelected = "") Then '当符号行、列的定义不为空时
                If Not blnRowSign AndAlso ColIndex = 0 Then '仅处理符号列，不处理符号行
                    Dim i As Integer, s As Integer, e As Integer
                    ' Fixed rows are skipped. For example, with FixedRows = 1 and Rows = 5, rows 1
                    ' to 4 are processed.
                    If RowIndex < 0 Then '全部
                        s = FlexGrid.FixedRows
                        e = FlexGrid.Rows - 1
                    Else
                        s = RowIndex
                        e = RowIndex
                    End If
                    ' Column 0's alignment is set once before the loop, whatever the state being
                    ' applied.
                    If FlexGrid.ColAlignment(0) <> TypeAlignment.Center_Center Then
                        FlexGrid.ColAlignment(0) = TypeAlignment.Center_Center
                    End If
                    For i = s To e
                        Select Case SelectedState
                            ' UnAware toggles the mark, and an empty cell counts as unselected. A
                            ' cell holding any other text is left as it is and raises no event.
                            Case SelectedEnum.UnAware
                                If FlexGrid.TextMatrix(i, 0) = mSignChar_Selected Then '选择状态
                                    FlexGrid.TextMatrix(i, 0) = mSignChar_UnSelected
                                    RaiseEvent SignCharChanged(Me, New System.EventArgs)
                                ElseIf FlexGrid.TextMatrix(i, 0) = mSignChar_UnSelected _
                                    OrElse FlexGrid.TextMatrix(i, 0) = "" Then
                                    FlexGrid.TextMatrix(i, 0) = mSignChar_Selected
                                    RaiseEvent SignCharChanged(Me, New System.EventArgs)
                                End If
                            ' Selected forces the mark. The event fires only when the text
                            ' changes, and an already-selected cell is simply rewritten with the
                            ' same value.
                            Case SelectedEnum.Selected
                                If FlexGrid.TextMatrix(i, 0) <> mSignChar_Selected Then '选择状态
                                    FlexGrid.TextMatrix(i, 0) = mSignChar_Selected
                                    RaiseEvent SignCharChanged(Me, New System.EventArgs)
                                Else
                                    FlexGrid.TextMatrix(i, 0) = mSignChar_Selected
                                End If
                            Case SelectedEnum.UnSelected '非选择
                                If FlexGrid.TextMatrix(i, 0) <> mSignChar_UnSelected Then
                                    FlexGrid.TextMatrix(i, 0) = mSignChar_UnSelected
                                    RaiseEvent SignCharChanged(Me, New System.EventArgs)
                                Else
                                    FlexGrid.TextMatrix(i, 0) = mSignChar_UnSelected
                                End If
                            Case Else
                                '错误
                        End Select
                    Next i
                End If

                ' Independent of the block above. When RowIndex and ColIndex are both 0, and
                ' neither flag is set, both blocks run on cell (0, 0).
                If Not blnColSign AndAlso RowIndex = 0 Then '仅处理符号行，不处理符号列
                    Dim i As Integer, s As Integer, e As Integer
                    If ColIndex < 0 Then '全部
                        ' Fixed columns are skipped, just as fixed rows are skipped in the
                        ' column-0 loop.
                        s = FlexGrid.FixedCols
                        e = FlexGrid.Cols - 1
                    Else
                        s = ColIndex
                        e = ColIndex
                    End If
                    For i = s To e
                        Select Case SelectedState
                            Case SelectedEnum.UnAware
                                If FlexGrid.TextMatrix(0, i) = mSignChar_Selected Then '选择状态
                                    FlexGrid.TextMatrix(0, i) = mSignChar_UnSelected
                                    ' Under UnAware, a column's FixedAlignment is centred only
                                    ' when its mark changes. Under Selected and UnSelected it is
                                    ' centred every time.
                                    If FlexGrid.FixedAlignment(i) <> TypeAlignment.Center_Center Then
                                        FlexGrid.FixedAlignment(i) = TypeAlignment.Center_Center
                                    End If
                                    RaiseEvent SignCharChanged(Me, New System.EventArgs)
                                ElseIf FlexGrid.TextMatrix(0, i) = mSignChar_UnSelected OrElse FlexGrid.TextMatrix(0, i) = "" Then
                                    FlexGrid.TextMatrix(0, i) = mSignChar_Selected
                                    If FlexGrid.FixedAlignment(i) <> TypeAlignment.Center_Center Then
                                        FlexGrid.FixedAlignment(i) = TypeAlignment.Center_Center
                                    End If
                                    RaiseEvent SignCharChanged(Me, New System.EventArgs)
                                End If
                            Case SelectedEnum.Selected
                                If FlexGrid.FixedAlignment(i) <> TypeAlignment.Center_Center Then
                                    FlexGrid.FixedAlignment(i) = TypeAlignment.Center_Center
                                End If
                                If FlexGrid.TextMatrix(0, i) <> mSignChar_Selected Then '选择状态
                                    FlexGrid.TextMatrix(0, i) = mSignChar_Selected
                                    RaiseEvent SignCharChanged(Me, New System.EventArgs)
                                Else
                                    FlexGrid.TextMatrix(0, i) = mSignChar_Selected
                                End If
                            Case SelectedEnum.UnSelected '非选择
                                If FlexGrid.FixedAlignment(i) <> TypeAlignment.Center_Center Then
                                    FlexGrid.FixedAlignment(i) = TypeAlignment.Center_Center
                                End If
                                If FlexGrid.TextMatrix(0, i) <> mSignChar_UnSelected Then
                                    FlexGrid.TextMatrix(0, i) = mSignChar_UnSelected
                                    RaiseEvent SignCharChanged(Me, New System.EventArgs)
                                Else
                                    FlexGrid.TextMatrix(0, i) = mSignChar_UnSelected
                                End If
                            Case Else
                                '错误
                        End Select
                    Next i

                End If
            End If
            ' True means no exception was thrown, not that any cell changed.
            Return True
        Catch
            ' An exception part-way through leaves the earlier cells changed and their events
            ' already raised.
            Return False
        End Try
    End Function
    ''' <summary>
    ''' RowIndex takes priority: when it is 0 or more, ColIndex is ignored.
    ''' </summary>
    Public Function SignSelectedState(Optional ByVal RowIndex As Integer = -1, Optional ByVal ColIndex As Integer = -1) As SelectedEnum
        If RowIndex >= 0 Then
            ' With no fixed column there is no mark column, so the state is reported as UnAware
            ' rather than read from a data cell.
            If FlexGrid.FixedCols <= 0 Then
                Return SelectedEnum.UnAware
            End If
            ' Cases are tested in order, so mSignChar_Selected is matched before
            ' mSignChar_UnSelected or the empty string. Text matching neither mark gives UnAware.
            Select Case FlexGrid.TextMatrix(RowIndex, 0)
                Case mSignChar_Selected
                    Return SelectedEnum.Selected
                Case mSignChar_UnSelected, ""
                    Return SelectedEnum.UnSelected
                Case Else
                    Return SelectedEnum.UnAware
            End Select

        ElseIf ColIndex >= 0 Then
            ' The column check mirrors the row case, but depends on FixedRows and reads row 0.
            If FlexGrid.FixedRows <= 0 Then
                Return SelectedEnum.UnAware
            End If
            Select Case FlexGrid.TextMatrix(0, ColIndex)
                Case mSignChar_Selected
                    Return SelectedEnum.Selected
                Case mSignChar_UnSelected, ""
                    Return SelectedEnum.UnSelected
                Case Else
                    Return SelectedEnum.UnAware
            End Select
        End If

    End Function

#End Region

#Region "自定义函数"
    ''' <summary>
    ''' The members take the default values 0 to 3 in declaration order.
    ''' </summary>
    Private Enum pt As Integer
        EditCell
        FocusSelectAll
        BerthRight
        EnterMoveNext
    End Enum
    ''' <summary>
    ''' Pairs two Boolean flags. As a structure, it is copied on assignment, so changing a copy
    ''' leaves the original unchanged.
    ''' </summary>
    Public Structure RigorType
        Public uOption As Boolean
        Public Value As Boolean
    End Structure
    ''' <summary>
    ''' Groups four RigorType pairs. Because these are nested value types, reading a field and
    ''' changing it alters only the copy.
    ''' </summary>
    Public Structure RigorCellOption
        Public Edit As RigorType
        Public BerthRight As RigorType
        Public SelectedAll As RigorType
        Public EnterMoveNext As RigorType
    End Structure
#End Region


End Class
