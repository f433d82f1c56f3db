' Declares a user control that combines four MSFlexGrid ActiveX grids, an edit text box, caption
' and footnote labels, and a timer, along with its state fields, events and delegate types. The
' constructor builds the designer components first. It then applies the caption color and font and
' runs the sizing and resize logic once, so the control is laid out before any real resize
' happens. Setup errors are swallowed, so construction always returns an instance. DefaultEvent
' makes Click the event the designer wires up when the control is double-clicked.
<System.ComponentModel.DefaultEvent("Click")> _
Partial Public Class EditGrid
    Inherits System.Windows.Forms.UserControl

#Region " Windows Form Designer generated code "

    Public Sub New()
        MyBase.New()

        InitializeComponent()

        ' InitializeComponent must already have run here, because lblCaption is created there. Any
        ' exception is discarded and the remaining steps are skipped, so a failure in
        ' SetWidthHeight leaves RowSign and the resize layout unapplied.
        Try
            lblCaption.ForeColor = CaptionColor
            lblCaption.Font = CaptionFont
            SetWidthHeight()
            ' Assigning the property to itself runs its setter with the current value, so the
            ' setter's effects take hold once at construction.
            RowSign = RowSign
            ' Calling the resize handler directly lays out the child controls before the first
            ' real Resize event arrives.
            EditGrid_Resize(Me, New System.EventArgs)
        Catch ex As Exception
        End Try
    End Sub

    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Components are released only on the disposing path; when disposing is False, managed
        ' objects are left alone. The Nothing check covers a control with no container.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    ''' <summary>
    ''' Stays Nothing unless components were added to it, which is why Dispose checks it before use.
    ''' </summary>
    Private components As System.ComponentModel.IContainer

    Friend WithEvents tmrDelay As System.Windows.Forms.Timer
    Friend WithEvents lblCaption As System.Windows.Forms.Label
    Friend WithEvents FlexGrid As AxMSFlexGridLib.AxMSFlexGrid
    Friend WithEvents txtEdit As System.Windows.Forms.TextBox
    Friend WithEvents PropertyGrid As AxMSFlexGridLib.AxMSFlexGrid
    Friend WithEvents BackGrid As AxMSFlexGridLib.AxMSFlexGrid
    Friend WithEvents BackPropertyGrid As AxMSFlexGridLib.AxMSFlexGrid
    Friend WithEvents lblFootNote As System.Windows.Forms.Label

#End Region

    Private Const LittleLW As Long = 50
    ''' <summary>
    ''' A three-character separator, so a lone pipe inside text does not match it.
    ''' </summary>
    Private Const SplitString As String = "|*|"

    ''' <summary>
    ''' Yes and no are stored as the one-character strings "1" and "0", not as Boolean values.
    ''' </summary>
    Private Const chrYes As String = "1"
    Private Const chrNo As String = "0"

    Private blnJump As Boolean = False
    Private blnArrowLeftJump As Boolean
    Private blnArrowUpJump As Boolean
    Private blnRowsColsChanged As Boolean = False
    Private arrySplit() As String
    Private LastCellText As String
    Private blnHaltRespond As Boolean = False
    Private blnLocked As Boolean = False
    Private blnActiveControl As Boolean
    Private IsInsideRowColChanged As Boolean = False
    Private IsRaiseRowChanged As Boolean = False
    Private IsRaiseColChanged As Boolean = False
    Private intLastRow As Integer
    Private intLastCol As Integer
    Private lastRow As Integer
    Private lastCol As Integer

    ''' <summary>
    ''' These arrays have no bounds here, so they are Nothing until they are sized, and indexing
    ''' them before then throws.
    ''' </summary>
    Private blnArrayRow(,) As Boolean
    Private blnArrayCol(,) As Boolean

    Private blnAllRow As RigorCellOption
    Private blnAllCol As RigorCellOption

    Private blnDataSourceChanged As Boolean
    Private blnExecuteKeyPress As Boolean
    Private blnArrowMove As Boolean = True
    Private isKeyDowning As Boolean = False
    Private isKeyDown As Boolean = False
    Private blnFlatManner As Boolean = False
    Private blnRstFillGridTitle As Boolean = False

    Private blnFirst As Boolean = True
    Private isControl As Boolean = False

    Private blnDeleteCell As Boolean = False

    ''' <summary>
    ''' Starts at None, so no delete mode is active until it is set.
    ''' </summary>
    Private blnDeleteRowCol As DeleteRowColType = DeleteRowColType.None
    Private blnRowSign As Boolean = True
    Private blnColSign As Boolean = False
    Private blnEmptySetSign As Boolean = False
    ''' <summary>
    ''' RGB(0, 70, 213) = 0 + 70*256 + 213*65536 = 13977088. Its high byte is zero, so FromOle reads
    ''' it as a plain COLORREF and yields R=0, G=70, B=213, the same color the caption gets through
    ''' FromWin32 below.
    ''' </summary>
    Private mFootNoteColor As System.Drawing.Color = System.Drawing.ColorTranslator.FromOle(RGB(0, 70, 213))
    Private mFootNoteAlignment As TypeAlignment = TypeAlignment.Left_Center
    Private mvarCaptionAlignment As TypeAlignment = TypeAlignment.General
    Private mvarCaptionColor As System.Drawing.Color = System.Drawing.ColorTranslator.FromWin32(RGB(0, 70, 213))
    Private mvarColCaption As String = ""

    Private blnLetAlone As Boolean = False
    Private mvarFixedColumnAlignment As TypeAlignment = TypeAlignment.Center_Center   'local copy
    Private mvarMulSelect As Boolean = True   'local copy
    Private mvarHighLight As HighLightEnum = HighLightEnum.Always
    Private blnEditMode As Boolean = False
    Private blnReDraw As Boolean


    Private mScrollBar As typeScrollBar = typeScrollBar.Both
    Private mSignChar_Selected As String = ""
    Private mSignChar_UnSelected As String = ""
    ''' <summary>
    ''' Default step sizes per wheel notch: 3 for rows and 1 for columns.
    ''' </summary>
    Private mWheelRows As Integer = 3
    Private mWheelCols As Integer = 1

    Private mvarAutoColWidth As String
    Private mvarBeforColWidth As Long   'local copy
    Private mvarAutoNextRowColName As String = ""   'local copy
    Private mvarAutoNextRowCol As Long   'local copy
    Private mvarColumnWidth_Design As String = ""   'local copy
    Private arryColName() As String
    Private mvarColNameString As String   'local copy
    Private blnRaiseScrollBarDisplay As Boolean = False

    Public Event CellChanged As CellChangedEventHandler

    Public Event CellTextChanged As CellTextChangedEventHandler


    Public Event EnterCell As EnterCellEventHandler


    Public Event LeaveCell As LeaveCellEventHandler

    ''' <summary>
    ''' Declaring KeyDown, Click, MouseEnter and the other events with these names shadows the
    ''' inherited Control events. Code that holds the object typed as EditGrid attaches to these,
    ''' not to the base events.
    ''' </summary>
    Public Event KeyDown As KeyDownEventHandler


    Public Event MouseExit As MouseExitEventHandler

    Public Event KeyPress As KeyPressEventHandler

    Public Event KeyUp As KeyUpEventHandler

    Public Event RowsChanged As RowsChangedEventHandler


    Public Event ColsChanged As ColsChangedEventHandler


    Public Event RowChanged As RowChangedEventHandler


    Public Event ColChanged As ColChangedEventHandler


    Public Event Click As ClickEventHandler

    Public Event MouseEnter As MouseEnterEventHandler


    Public Event MouseUp As MouseUpEventHandler

    Public Event MouseDown As MouseDownEventHandler

    Public Event MouseMove As MouseMoveEventHandler

    Public Event DoubleClick As DoubleClickEventHandler

    Public Event ScrollBarAppear As ScrollBarAppearEventHandler

    Public Event Scroll As ScrollEventHandler

    Public Event SelChanged As SelChangedEventHandler

    Public Event SignCharChanged As SignCharChangedEventHandler

    ''' <summary>
    ''' Carries both the previous and the new cell coordinates, so a handler can act on the cell
    ''' being left and the cell being entered in one call.
    ''' </summary>
    Public Delegate Sub CellChangedEventHandler(ByVal LastRow As Integer, ByVal LastCol As Integer, ByVal Row As Integer, ByVal Col As Integer)
    ''' <summary>
    ''' RaiseType tells handlers what caused the text change.
    ''' </summary>
    Public Delegate Sub CellTextChangedEventHandler(ByVal Row As Integer, ByVal Col As Integer, ByVal RaiseType As RaiseObject)
    Public Delegate Sub EnterCellEventHandler(ByVal Row As Integer, ByVal Col As Integer)
    Public Delegate Sub LeaveCellEventHandler(ByVal Row As Integer, ByVal Col As Integer)
    Public Delegate Sub KeyDownEventHandler(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
    Public Delegate Sub MouseExitEventHandler(ByVal sender As Object, ByVal e As System.EventArgs)
    Public Delegate Sub KeyUpEventHandler(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
    Public Delegate Sub RowsChangedEventHandler(ByVal RowCounts As Integer)
    Public Delegate Sub ColsChangedEventHandler(ByVal ColCounts As Integer)
    ''' <summary>LastRow is -1 when there was no previous row.</summary>
    Public Delegate Sub RowChangedEventHandler(ByVal LastRow As Integer, ByVal CurrentRow As Integer)
    Public Delegate Sub ColChangedEventHandler(ByVal LastCol As Integer, ByVal CurrentCol As Integer)
    Public Delegate Sub ClickEventHandler(ByVal sender As Object, ByVal e As System.EventArgs)
    Public Delegate Sub MouseEnterEventHandler(ByVal sender As Object, ByVal e As System.EventArgs)
    Public Delegate Sub MouseUpEventHandler(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
    Public Delegate Sub MouseDownEventHandler(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
    Public Delegate Sub MouseMoveEventHandler(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
    Public Delegate Sub DoubleClickEventHandler(ByVal sender As Object, ByVal e As System.EventArgs)
    ''' <summary>
    ''' Reports, as a typeScrollBar value, which scroll bars have become visible.
    ''' </summary>
    Public Delegate Sub ScrollBarAppearEventHandler(ByVal ScrollBar As typeScrollBar)
    ''' <summary>Nested so that Scroll does not take the WinForms ScrollEventHandler; it is raised with no arguments.</summary>
    Public Delegate Sub ScrollEventHandler()
    ''' <summary>
    ''' Follows MSFlexGrid's convention: Row and Col are the anchor cell, and RowSel and ColSel are
    ''' the opposite corner of the selection. These can be smaller than Row and Col when the
    ''' selection extends up or to the left.
    ''' </summary>
    Public Delegate Sub SelChangedEventHandler(ByVal Row As Integer, ByVal Col As Integer, ByVal RowSel As Integer, ByVal ColSel As Integer)

End Class
