' Implements a combo box as a UserControl: an edit box (txtEdit) sits over a hand-drawn border and
' drop-down button, and the items live either in an inline list (lstList, Simple style) or in
' PopUpList on a borderless top-most form (PopUpForm) that opens below or above the control. Two
' arrays run index-aligned with the visible list: mItem holds the text written into the edit box
' when an item is chosen, and mArray holds each item's attached data, while the list itself may
' show a composed string. Choosing in a list writes mItem into txtEdit, and typing in txtEdit
' searches the items to move the selection. Both paths raise SelectedChanged only while
' mRaiseSelectedChanged is True, and that flag stays False until the ZHUIHOUJIAZHAI setter runs or
' a call passes True. The popup form and list are created in Load and finished on the first
' tmrLoadPopUpForm tick, and all drawing goes through CreateGraphics from the paint, resize, text
' and focus handlers.
Option Strict Off
Option Explicit On

Imports System.ComponentModel

''' <summary>
''' DefaultEvent makes SelectedChanged the event the designer opens on a double-click, and
''' DefaultMember names ItemData as the class's default member for reflection-based callers.
''' </summary>
<DefaultEvent("SelectedChanged"), System.Reflection.DefaultMember("ItemData")> _
Public Class ComboBox
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Created in ComboBox_Load and finished on the first tmrLoadPopUpForm tick; assigning this
    ''' WithEvents field wires the PopUpForm_* handlers. It is a separate top-level form, so
    ''' ComboBox_Click positions it in screen coordinates and it must be hidden explicitly when the
    ''' list loses focus or the control is hidden.
    ''' </summary>
    Friend WithEvents PopUpForm As System.Windows.Forms.Form
    ''' <summary>
    ''' Raised when the chosen item changes through the lists, the arrow keys or text matching;
    ''' every raise is gated by mRaiseSelectedChanged.
    ''' </summary>
    Public Event SelectedChanged(ByVal sender As Object, ByVal e As System.EventArgs) '当选项出现改变
    ''' <summary>
    ''' MouseEnter, KeyPress, TextChanged, KeyDown and KeyUp reuse inherited event names and hide
    ''' the inherited events; they are raised from the edit box, list and control handlers, so
    ''' subscribers see activity inside the child text box rather than only on the UserControl
    ''' surface.
    ''' </summary>
    Public Event MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs)
    Public Event KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
    ''' <summary>
    ''' Holds the items in DropDown and DropList styles, while lstList holds them in Simple style;
    ''' members that touch items pick one of the two by checking the style, and DropDownStyle copies
    ''' entries between them when the style changes.
    ''' </summary>
    Friend WithEvents PopUpList As System.Windows.Forms.ListBox
    Public Event TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) '当文本出现改变
    Public Event KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
    Public Event KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)

    ''' <summary>
    ''' Size, back color and DropDown style are applied after InitializeComponent so the child
    ''' controls exist. PopUpList is still Nothing here, so the DropDownStyle setter moves no items
    ''' and only sets visibility and layout, and its height rule replaces the 21 px with txtRullor's
    ''' height.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        'XP_Style_Control_Library.ComboBox nouvel appel
        InitializeComponent()


        Try
            Me.Size = New System.Drawing.Size(120, 21)
            Me.BackColor = System.Drawing.Color.White
            Me.DropDownStyle = DropStyle.DropDown

        Catch
        End Try



    End Sub

#Region "声明……"
    ''' <summary>
    ''' Outer border colour when idle; BorderColor_MouseMove replaces it while the pointer is over
    ''' the control or the inline list. Both are also used as the popup form's BackColor, which
    ''' shows as the 1 px frame around PopUpList.
    ''' </summary>
    Private BorderColor_Normal As System.Drawing.Color = System.Drawing.ColorTranslator.FromWin32(RGB(127, 157, 185))
    Private BorderColor_MouseMove As System.Drawing.Color = System.Drawing.ColorTranslator.FromWin32(RGB(169, 197, 239))

    ''' <summary>
    ''' Text for each item, index-aligned with the active list: it is what goes into the edit box
    ''' when an item is chosen, while the list entry itself may be a composed display string (see
    ''' ItemSet). ItemCounts reports its length, not the list's count.
    ''' </summary>
    Private mItem() As Object '数据缓冲
    ''' <summary>
    ''' Attached data for each item, index-aligned with mItem. ItemData and ItemRemoveAt fit it to
    ''' ItemCounts entries with ReDim Preserve before use, so its length follows mItem rather than
    ''' being kept separately.
    ''' </summary>
    Private mArray() As Object ' 存储“数据域”的内容（ Item 中的“集合”）
    ''' <summary>
    ''' Set by a list's KeyDown for Up/Down just before the list moves its selection; the resulting
    ''' SelectedIndexChanged then keeps the popup open, skips refocusing and holds back
    ''' SelectedChanged. Each selection handler resets it in Finally, so it covers a single step.
    ''' </summary>
    Private isKeyDown As Boolean = False
    ''' <summary>
    ''' Cleared by txtEdit_TextChanged around its own SelectedIndex assignments so the lists'
    ''' SelectedIndexChanged handlers return at once; without it, matching typed text would write
    ''' mItem back into the edit box and loop from text to selection to text.
    ''' </summary>
    Private isLink As Boolean = True
    ''' <summary>
    ''' Reassigned from CreateGraphics by each paint helper; OnMouseEnter draws its border with
    ''' whatever instance was stored last.
    ''' </summary>
    Private grc As System.Drawing.Graphics
    ''' <summary>
    ''' The enum values start at 1, so the field's initial 0 matches no style until the constructor
    ''' assigns DropDown.
    ''' </summary>
    Private mvarDropDownStyle As DropStyle '控制组合框的外观和功能
    ''' <summary>
    ''' Mirror of the edit box text, kept by txtEdit_TextChanged and the Caption setters.
    ''' PositonText paints it on the control surface, which is what shows in DropList style where
    ''' txtEdit is hidden.
    ''' </summary>
    Private mText As String
    Enum DropStyle '下拉框的样式。
        Simple = 1
        DropDown = 2
        DropList = 3
    End Enum

    ''' <summary>
    ''' The three Enter options are read by the Enter handling in txtEdit_KeyDown and
    ''' ComboBox_KeyDown; see there for how they combine.
    ''' </summary>
    Private mEnterSendTab As Boolean = False '回车模拟TAB
    Private mEnterFindItem As Boolean = True '回车查找条目
    Private mEnterNullSendTab As Boolean = False
    ''' <summary>
    ''' Upper bound on the rows the popup shows; PopUpForm_Resize clamps the visible rows to 1 up to
    ''' this value.
    ''' </summary>
    Private mvarMaxDropDownItemCounts As Short = 8 ' 下拉列表中，最大显示的条目数量！
    ''' <summary>
    ''' When True, txtEdit_KeyDown rejects keys outside a fixed set and blnHungUpKeyPress suppresses
    ''' the matching KeyPress.
    ''' </summary>
    Private mOnlyNumeric As Boolean = False '只能输入数字
    ''' <summary>
    ''' True only while Enter runs DataToItem on the typed text, so the SelectedIndex setter,
    ''' reached with -1 when nothing matches, leaves the typed text in place instead of clearing it.
    ''' </summary>
    Private isInSide As Boolean = False '内部引用，内部设置控件值的时候，为true，其他时候都为false
    ''' <summary>
    ''' False at construction, so no SelectedChanged is raised until the ZHUIHOUJIAZHAI setter
    ''' leaves it True, except during a call that passes True. Caption(Boolean),
    ''' SelectedIndex(Boolean) and DataToItem set it for one call and then restore the previous
    ''' value. ComboBox_Enter and OnGotFocus also test it before setting MeFocus.
    ''' </summary>
    Dim mRaiseSelectedChanged As Boolean = False '阻止SelectedChanged事件发生
    ''' <summary>
    ''' Set by txtEdit_KeyDown when OnlyNumeric rejects a key; txtEdit_KeyPress then marks the
    ''' following character handled and does not raise KeyPress. It is cleared at the start of each
    ''' KeyDown while OnlyNumeric is on.
    ''' </summary>
    Dim blnHungUpKeyPress As Boolean = False '挂起KeyPress事件，不往外抛出。
    ''' <summary>
    ''' True while a list handler writes the chosen mItem text into txtEdit, so txtEdit_TextChanged
    ''' raises TextChanged without searching the items again.
    ''' </summary>
    Dim IsSelectedIndexChanged As Boolean = False '防止多次引发SelectedIndexChanged事件。
    ''' <summary>
    ''' Drives the focus look: in DropList style PaintTextBack fills the text area with the
    ''' highlight colour and PositonText draws the text in white over it. OnLostFocus and
    ''' ComboBox_Leave clear it.
    ''' </summary>
    Dim MeFocus As Boolean = False ' 获得焦点！
#End Region

    '===================================================================
    ' 以下是控件属性，方法，事件实现。
    '===================================================================
#Region "属性，方法，事件 实现"


#Region "属性"
    ''' <summary>
    ''' Switching into or out of Simple copies the entries between PopUpList and lstList so the
    ''' visible list keeps its items; mItem and mArray are left alone because they are indexed the
    ''' same way for either list.
    ''' </summary>
    <Description("控制组合框的外观和功能")> _
    Public Property DropDownStyle() As DropStyle
        Get
            DropDownStyle = mvarDropDownStyle
        End Get
        Set(ByVal Value As DropStyle)
            ' The branches compare against the old mvarDropDownStyle, which is why it is assigned
            ' only after the copy; moving between DropDown and DropList copies nothing because
            ' both use PopUpList.
            Try
                '将PopUpList的内容保存到SimpleList中来！
                If Me.PopUpList Is Nothing Then
                    ' Before Load, as when the designer sets the style, there is no PopUpList and no item to move.
                ElseIf mvarDropDownStyle <> DropStyle.Simple And CType(Value, DropStyle) = DropStyle.Simple Then
                    Me.lstList.Items.Clear()
                    Dim obj As Object
                    For Each obj In Me.PopUpList.Items
                        If Not obj Is Nothing Then Me.lstList.Items.Add(obj)
                    Next
                ElseIf mvarDropDownStyle = DropStyle.Simple And CType(Value, DropStyle) <> DropStyle.Simple Then
                    Me.PopUpList.Items.Clear()
                    Dim obj As Object
                    For Each obj In Me.lstList.Items
                        If Not obj Is Nothing Then Me.PopUpList.Items.Add(obj)
                    Next
                End If
                Me.mvarDropDownStyle = Value

                ' DropList hides the edit box; the text is then only painted from mText, and keys
                ' reach the control's own KeyDown, KeyPress and KeyUp handlers.
                If CType(Value, DropStyle) = DropStyle.DropList Then
                    Me.txtEdit.Visible = False
                Else
                    Me.txtEdit.Visible = True
                End If
                If CType(Value, DropStyle) = DropStyle.Simple Then
                    ' With Bottom anchoring, changing Height would stretch lstList, so it is
                    ' anchored to the top while Height is fitted to the list's bottom plus 2 px
                    ' for the frame; restoring Bottom afterwards lets later resizes stretch the
                    ' list. ComboBox_Resize and PositonText repeat this sequence.
                    Me.lstList.Anchor = AnchorStyles.Top Or AnchorStyles.Left Or AnchorStyles.Right
                    Me.Height = Me.lstList.Top + Me.lstList.Height + 2
                    Me.lstList.Anchor = AnchorStyles.Top Or AnchorStyles.Bottom Or _
                                        AnchorStyles.Left Or AnchorStyles.Right
                    Me.lstList.Visible = True
                Else
                    Me.lstList.Visible = False
                    Me.lstList.Anchor = AnchorStyles.Top Or AnchorStyles.Left Or AnchorStyles.Right
                    ' The other styles are one edit row high, taken from txtRullor's height.
                    Me.Height = Me.txtRullor.Height
                End If
                ' Repaints background, text, button and list frame for the new style.
                Me.PaintTextBack()

                Me.PositonText()
                Me.PaintButton("MouseLeave")
                Me.PaintListBorder(False)
            Catch
            End Try

        End Set
    End Property
    ''' <summary>
    ''' Index -1 means the current selection. Example: with three items and the second selected the
    ''' getter returns mArray(1); with no items, or nothing selected so the index is -1, it returns
    ''' an empty string through the catch.
    ''' </summary>
    <Browsable(False), _
     Description("组合框的附加数据组")> _
     Public Property ItemData(Optional ByVal Index As Short = -1)
        Get
            ' Fits mArray to ItemCounts entries first, keeping existing values; with no items the
            ' ReDim to upper bound -1 leaves an empty array.
            If mArray Is Nothing OrElse UBound(mArray) <> Me.ItemCounts - 1 Then _
                ReDim Preserve mArray(Me.ItemCounts - 1)

            If Index = -1 Then
                Try
                    If Me.mvarDropDownStyle = DropStyle.Simple Then
                        If Me.lstList.Items.Count > 0 Then
                            ItemData = mArray(Me.lstList.SelectedIndex)
                        Else
                            ItemData = ""
                        End If
                    Else
                        If Me.PopUpList.Items.Count > 0 Then
                            ItemData = mArray(Me.PopUpList.SelectedIndex)
                        Else
                            ItemData = ""
                        End If
                    End If
                Catch
                    ItemData = ""
                End Try
            Else
                ' An explicit index is read outside the Try, so an index beyond mArray raises to
                ' the caller.
                ItemData = mArray(Index)
            End If


        End Get
        Set(ByVal Value)
            Try
                If mArray Is Nothing OrElse UBound(mArray) <> Me.ItemCounts - 1 Then _
                    ReDim Preserve mArray(Me.ItemCounts - 1)

                ' -1 writes the last slot in both styles, which is the entry just appended by
                ' Item(-1) or NewItem.
                If Index = -1 Then
                    If Me.mvarDropDownStyle = DropStyle.Simple Then
                        mArray(UBound(mArray)) = Value
                    Else
                        mArray(UBound(mArray)) = Value
                    End If
                Else
                    ' An index past the end grows mArray to reach it. Example: with 3 items, Index
                    ' 5 makes slots 0..5, but the next ItemData read or ItemRemoveAt trims mArray
                    ' back to 0..2 because its bound no longer equals ItemCounts - 1.
                    If mArray Is Nothing OrElse Index > UBound(mArray) Then _
                        ReDim Preserve mArray(Index)
                    mArray(Index) = Value
                End If
            Catch
            End Try
        End Set
    End Property
    ''' <summary>
    ''' Counts mItem, not the visible list, so entries added straight through Items are not counted
    ''' until the ZHUIHOUJIAZHAI setter rebuilds mItem. A length beyond Short's range fails the
    ''' conversion and is reported as -1.
    ''' </summary>
    <Browsable(False), Description("组合框中的列表项目数量")> _
    Public ReadOnly Property ItemCounts() As Short
        Get
            Try
                If mItem Is Nothing Then
                    ItemCounts = 0
                Else
                    ItemCounts = CType(mItem.Length, Short)
                End If
            Catch
                ItemCounts = -1
            End Try
        End Get
    End Property
    ''' <summary>
    ''' Looks the key up among the attached data with SelectedIndex(String), ignoring case and
    ''' taking the first hit, then delegates to Item(Integer). An unknown key gives -1, which the
    ''' getter turns into the current selection's text and the setter turns into appending a new
    ''' item.
    ''' </summary>
    <Browsable(False)> _
    Public Property Item(ByVal m_ItemData As String) As String
        Get
            Item = Me.Item(Me.SelectedIndex(m_ItemData))
        End Get
        Set(ByVal Value As String)
            Me.Item(Me.SelectedIndex(m_ItemData)) = Value
        End Set
    End Property
    ''' <summary>
    ''' Getter: -1, or an index at or past ItemCounts, falls back to the current selection, and the
    ''' result is the mItem text rather than the list's display string; with nothing selected it
    ''' returns Nothing. Setter: -1 appends, and any other index overwrites both mItem and the list
    ''' entry while leaving the attached data unchanged.
    ''' </summary>
    <Browsable(False), Description("组合框的附加数据组")> _
    Public Property Item(Optional ByVal Index As Integer = -1) As String
        Get
            Dim itm As String
            Try
                '如果没有指定索引，默认索引为text当前所属的索引！
                If Index = -1 OrElse Index >= Me.ItemCounts Then
                    If Me.mvarDropDownStyle = DropStyle.Simple Then
                        Index = Me.lstList.SelectedIndex
                    Else
                        Index = Me.PopUpList.SelectedIndex
                    End If
                End If

                If Index <> -1 Then
                    itm = CType(mItem(Index), String)
                    Item = itm
                End If

            Catch
            End Try
        End Get
        Set(ByVal Value As String)
            Try
                ' Appending grows the visible list, mArray and mItem by one each so all three stay
                ' index-aligned; the new mArray slot stays Nothing until ItemData or ItemSet fills
                ' it.
                If Index = -1 Then
                    If Me.mvarDropDownStyle = DropStyle.Simple Then
                        Me.lstList.Items.Add(Value)
                    Else
                        Me.PopUpList.Items.Add(Value)
                    End If
                    If mArray Is Nothing Then
                        ReDim Preserve mArray(0)
                    Else
                        ReDim Preserve mArray(UBound(mArray) + 1)
                    End If
                    If mItem Is Nothing Then
                        ReDim mItem(0)
                    Else
                        ' ReDim Preserve with the current Length as the new upper bound adds
                        ' exactly one slot: Length 3 becomes slots 0..3.
                        ReDim Preserve mItem(mItem.Length)
                    End If
                    mItem(mItem.Length - 1) = Value

                    If Me.mvarDropDownStyle <> DropStyle.Simple Then
                        ' The popup's height depends on the item count, so it is refitted after
                        ' each append.
                        Call PopUpForm_Resize(Me, New System.EventArgs)
                    End If
                Else
                    mItem(Index) = Value

                    If Me.mvarDropDownStyle = DropStyle.Simple Then
                        Me.lstList.Items.Item(Index) = Value
                    Else
                        Me.PopUpList.Items.Item(Index) = Value
                    End If
                End If
            Catch
            End Try
        End Set
    End Property
    ''' <summary>
    ''' Returns the collection of whichever list the style uses; the Editor and Content
    ''' serialization attributes let the designer edit these strings and write them into the form.
    ''' Adding or removing through it changes only the visible list, not mItem or mArray. In
    ''' non-Simple styles before Load, PopUpList does not exist yet, so the access fails and the
    ''' result is Nothing.
    ''' </summary>
    <Editor( _
        "System.Windows.Forms.Design.ListControlStringCollectionEditor, System.Design, Version=1.0.3300.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a", GetType(System.Drawing.Design.UITypeEditor)), _
        DesignerSerializationVisibility(DesignerSerializationVisibility.Content), _
        LocalizableAttribute(True), _
        Description("组合框中的选项")> _
        Public ReadOnly Property Items() As System.Windows.Forms.ListBox.ObjectCollection
        Get
            Try
                If Me.DropDownStyle = DropStyle.Simple Then
                    Return Me.lstList.Items
                Else
                    Return Me.PopUpList.Items
                End If
            Catch
            End Try
        End Get
    End Property
    ''' <summary>
    ''' Forwards to Caption, so the inherited Text storage is not used and setting Text goes through
    ''' the edit box and its item matching.
    ''' </summary>
    <Browsable(True), _
     Description("控件中包含的文本")> _
        Public Overrides Property Text() As String
        Get
            Text = Me.Caption
        End Get
        Set(ByVal Value As String)
            Me.Caption = Value
        End Set
    End Property
    ''' <summary>
    ''' Setting the edit box text runs txtEdit_TextChanged, which copies it into mText, selects the
    ''' first matching item or clears the selection, and raises SelectedChanged as
    ''' mRaiseSelectedChanged allows.
    ''' </summary>
    <Browsable(True), _
     Description("控件中包含的文本")> _
    Public Property Caption() As String
        Get
            Caption = mText
        End Get
        Set(ByVal Value As String)
            Try
                Me.txtEdit.Text = Value
                mText = Value
            Catch
            End Try
        End Set
    End Property
    ''' <summary>
    ''' Like Caption, but mRaiseSelectedChanged takes the argument only for this assignment and is
    ''' restored in Finally. An unchanged value is skipped, so no TextChanged is raised for it.
    ''' Example: Caption(False) = "Tea" selects a matching item without raising SelectedChanged.
    ''' </summary>
    <Description("当选项发生改变时，是否激发SelectedChanged事件")> _
    Public Property Caption(ByVal RaiseSelectedChanged As Boolean) As String
        Get
            Caption = mText
        End Get
        Set(ByVal Value As String)
            Dim tmp As Boolean
            tmp = Me.mRaiseSelectedChanged
            Try
                If mText <> Value Then
                    Me.mRaiseSelectedChanged = RaiseSelectedChanged
                    Me.txtEdit.Text = Value
                    mText = Value
                End If
            Catch
            Finally
                Me.mRaiseSelectedChanged = tmp
            End Try

        End Set
    End Property

    ''' <summary>
    ''' Index in the active list, -1 when nothing is selected.
    ''' </summary>
    <Browsable(False)> _
     Public Property SelectedIndex() As Integer
        Get
            Try
                If Me.mvarDropDownStyle = DropStyle.Simple Then
                    SelectedIndex = Me.lstList.SelectedIndex
                Else
                    SelectedIndex = Me.PopUpList.SelectedIndex
                End If
            Catch
            End Try

        End Get
        Set(ByVal Value As Integer)
            ' Assigning the list's index fires its SelectedIndexChanged handler, which writes the
            ' mItem text into the edit box and may raise SelectedChanged. An index outside the
            ' list makes the ListBox throw, which is swallowed here.
            Try
                If Me.mvarDropDownStyle = DropStyle.Simple Then
                    Me.lstList.SelectedIndex = Value
                Else
                    Me.PopUpList.SelectedIndex = Value
                End If
                ' A negative index also clears the typed text, except while the Enter lookup runs
                ' (isInSide) and at design time.
                If Value < 0 AndAlso txtEdit.Text <> "" AndAlso Not isInSide AndAlso Not Me.DesignMode Then Me.txtEdit.Text = ""
            Catch
            End Try
        End Set
    End Property
    ''' <summary>
    ''' Compares UCase of each mArray entry with UCase of the key and returns the first hit, so
    ''' duplicates resolve to the lowest index. An empty key, no array or an empty array give -1;
    ''' the empty ElseIf simply falls through to the loop.
    ''' </summary>
    <Browsable(False)> _
            Public ReadOnly Property SelectedIndex(ByVal m_ItemData As String) As Integer
        Get
            Try
                If m_ItemData = "" OrElse mArray Is Nothing Then
                    Return -1
                ElseIf mArray.Length > 0 Then

                Else
                    Return -1
                End If
                For i As Integer = 0 To mArray.Length - 1
                    If UCase(mArray(i)) = UCase(m_ItemData) Then
                        Return i
                    End If
                Next
                Return -1
            Catch ex As Exception
                Return -1
            End Try

        End Get
    End Property
    ''' <summary>
    ''' Wraps the SelectedIndex setter with a temporary mRaiseSelectedChanged, restored in Finally
    ''' even when the assignment fails.
    ''' </summary>
    <Description("当选项发生改变时，是否激发SelectedChanged事件")> _
        Public Property SelectedIndex(ByVal RaiseSelectedChanged As Boolean) As Integer
        Get
            Return Me.SelectedIndex
        End Get
        Set(ByVal Value As Integer)
            Dim tmp As Boolean
            tmp = Me.mRaiseSelectedChanged
            Try
                Me.mRaiseSelectedChanged = RaiseSelectedChanged
                Me.SelectedIndex = Value
            Catch
            Finally
                Me.mRaiseSelectedChanged = tmp
            End Try
        End Set
    End Property
    <Browsable(False)> _
    Public ReadOnly Property LastIndex() As Integer
        Get
            ' ItemCounts - 1, so -1 when there are no items.
            LastIndex = Me.ItemCounts - 1
        End Get
    End Property

    ''' <summary>
    ''' Rebuilds the items from a DataTable. The active list, both arrays and the edit text are
    ''' cleared first, so an argument that fails the checks leaves the control empty: a missing or
    ''' empty table, an empty ItemFields, or ItemAddData without ItemDataFields. Any exception, such
    ''' as an unknown column name, is shown in a message box rather than thrown.
    ''' </summary>
    <Description("设置下拉列表框的数据源！")> _
   Public WriteOnly Property DataSource(ByVal ItemFields As String, _
                                Optional ByVal ItemDataFields As String = "", _
                                Optional ByVal ItemAddData As String = "", _
                                Optional ByVal FormatString As String = "", _
                                Optional ByVal AddToFront As Boolean = True) As DataTable
        Set(ByVal DataTable As DataTable)
            Try
                Dim lst As New System.Windows.Forms.ListBox
                If Me.mvarDropDownStyle = DropStyle.Simple Then
                    lst = Me.lstList
                Else
                    lst = Me.PopUpList
                End If
                lst.Items.Clear()
                mItem = Nothing
                mArray = Nothing
                Me.txtEdit.Text = ""
                '检查参数的有效性！
                If DataTable Is Nothing OrElse DataTable.Rows.Count <= 0 Then
                ElseIf ItemFields = "" Then
                ElseIf ItemAddData <> "" And ItemDataFields = "" Then
                Else
                    Dim i As Short = -1
                    With DataTable
                        ReDim mArray(.Rows.Count - 1)
                        ReDim mItem(.Rows.Count - 1)
                        For i = 0 To .Rows.Count - 1
                            Dim s As String
                            ' Without ItemAddData the list shows the ItemFields value, mItem holds
                            ' the same text, and mArray holds the ItemDataFields value or an empty
                            ' string when no data field is named. Appending "" turns a DBNull cell
                            ' into an empty string.
                            If ItemAddData = "" Then
                                s = .Rows(i).Item(ItemFields) & ""
                                lst.Items.Insert(i, s)
                                mItem(i) = s
                                If ItemDataFields = "" Then
                                    mArray(i) = ""
                                Else
                                    mArray(i) = .Rows(i).Item(ItemDataFields) & ""
                                End If
                            Else
                                ' With ItemAddData, the data value is optionally passed through
                                ' Val and Format, then joined to the text with ItemAddData between
                                ' them, data first when AddToFront. Example: text "Tea", data "7",
                                ' FormatString "00", ItemAddData " - ": the list shows "07 - Tea",
                                ' mItem gets "Tea" and mArray gets the formatted "07".
                                s = .Rows(i).Item(ItemFields) & ""
                                Dim ss As String = .Rows(i).Item(ItemDataFields) & ""
                                If FormatString <> "" Then
                                    ss = Format(Val(ss), FormatString)
                                End If
                                If AddToFront Then
                                    lst.Items.Insert(i, ss & ItemAddData & s)
                                Else
                                    lst.Items.Insert(i, s & ItemAddData & ss)
                                End If
                                mItem(i) = s
                                mArray(i) = ss
                            End If
                        Next
                    End With
                End If

                ' Refits the popup to the new row count.
                If Me.mvarDropDownStyle <> DropStyle.Simple Then
                    Call PopUpForm_Resize(Me, New System.EventArgs)
                End If

            Catch er As Exception
                MsgBox("设置数据源DataSource时发生错误！" & "描述：" & er.Message)
            End Try
        End Set
    End Property

    <Description("回车自动发送Tab键")> _
    Public Property EnterSendTab() As Boolean
        Get
            Return mEnterSendTab
        End Get
        Set(ByVal Value As Boolean)
            mEnterSendTab = Value
        End Set
    End Property
    <Description("回车自动根据输入的文本查找条目")> _
    Public Property EnterFindItem() As Boolean
        Get
            Return mEnterFindItem
        End Get
        Set(ByVal Value As Boolean)
            mEnterFindItem = Value
        End Set
    End Property
    ''' <summary>
    ''' Consulted only when EnterSendTab is on: Enter in an empty edit box then sends Tab whatever
    ''' EnterFindItem says.
    ''' </summary>
    <Description("当文本栏为空时按回车是否发生Tab键！")> _
Public Property EnterNullSendTab() As Boolean
        Get
            Return mEnterNullSendTab
        End Get
        Set(ByVal Value As Boolean)
            mEnterNullSendTab = Value
        End Set
    End Property
    ''' <summary>
    ''' Used by PopUpForm_Resize on the next item change; values below 1 are refused with a message
    ''' box and the old value is kept.
    ''' </summary>
    <Description("下拉列表中显示的最多项数！")> _
    Public Property MaxDropDownItemCounts() As Short
        Get
            Return mvarMaxDropDownItemCounts
        End Get
        Set(ByVal Value As Short)
            If Value <= 0 Then
                MsgBox("最大下拉列表框项不可能小于1！", MsgBoxStyle.Exclamation + MsgBoxStyle.OKOnly, "编程期错误")
            Else
                mvarMaxDropDownItemCounts = Value
            End If
        End Set
    End Property
    ''' <summary>
    ''' Forwards ReadOnly of the edit box; choosing from the list still replaces the text, because
    ''' the lists write it in code.
    ''' </summary>
    <Description("只读，控制输入栏是否可以编辑！")> _
    Public Property OnlyRead() As Boolean
        Get
            Try
                OnlyRead = Me.txtEdit.ReadOnly
            Catch
            End Try
        End Get
        Set(ByVal Value As Boolean)
            Try
                Me.txtEdit.ReadOnly = Value
            Catch
            End Try
        End Set
    End Property
    <Description("只能输入数字键！")> _
        Public Property OnlyNumeric() As Boolean
        Get
            Return mOnlyNumeric
        End Get
        Set(ByVal Value As Boolean)
            mOnlyNumeric = Value
        End Set
    End Property
    ''' <summary>
    ''' The getter returns a fixed string and the value passed to the setter is ignored; setting it
    ''' does the run-time start-up work. Outside design mode it clears the caption without raising
    ''' SelectedChanged and rebuilds mItem from the active list's current entries, so it only has
    ''' effect once the items are in place. Its Finally sets mRaiseSelectedChanged to True, which
    ''' lets SelectedChanged be raised from then on.
    ''' </summary>
    <Browsable(False)> _
   Public Property ZHUIHOUJIAZHAI() As String
        Get
            Return "最后加载的属性，为了控制自定义控件属性加载的顺序！"
        End Get
        Set(ByVal Value As String)
            Try
                '设置默认选择为第一项
                Try
                    If Not Me.DesignMode Then
                        Me.Caption(False) = ""
                        Dim lst As New System.Windows.Forms.ListBox
                        If Me.DropDownStyle = DropStyle.Simple Then
                            lst = Me.lstList
                        Else
                            lst = Me.PopUpList
                        End If
                        If lst.Items.Count > 0 Then
                            ' mItem starts with one slot and grows by one per entry, so three
                            ' entries end as slots 0..2. mArray is not rebuilt here; later
                            ' ItemData calls fit it to the new length with empty slots.
                            ReDim mItem(0)
                            Dim i As Integer
                            For i = 0 To lst.Items.Count - 1
                                If i > mItem.Length - 1 Then ReDim Preserve mItem(i)
                                mItem(i) = lst.Items.Item(i)
                            Next
                        End If
                    End If
                Catch ex As Exception
                Finally
                    mRaiseSelectedChanged = True
                End Try

            Catch
            End Try
        End Set
    End Property
    ''' <summary>
    ''' Overloads hides the inherited ImeMode and forwards to the edit box, where the typing
    ''' happens.
    ''' </summary>
    Public Overloads Property ImeMode() As System.Windows.Forms.ImeMode
        Get
            Try
                ImeMode = Me.txtEdit.ImeMode
            Catch
            End Try
        End Get
        Set(ByVal Value As System.Windows.Forms.ImeMode)
            Try
                Me.txtEdit.ImeMode = Value
            Catch
            End Try
        End Set
    End Property

#End Region

#Region "方法"
    ''' <summary>
    ''' With no items it returns True and changes nothing. A negative index means the current
    ''' selection; an index still outside 0..UBound(mArray) shows a message box with the valid range
    ''' and returns False.
    ''' </summary>
    <Browsable(False)> _
    Public Function ItemRemoveAt(Optional ByVal Index As Integer = -1) As Boolean
        If Me.ItemCounts > 0 Then
            ' mArray is fitted first so its bound serves both for the range check and for the
            ' shift.
            If mArray Is Nothing OrElse UBound(mArray) <> Me.ItemCounts - 1 Then _
                ReDim Preserve mArray(Me.ItemCounts - 1)
            If Index < 0 Then Index = Me.SelectedIndex
            If Index >= 0 AndAlso Index <= UBound(mArray) Then
                Try
                    If Me.mvarDropDownStyle = DropStyle.Simple Then
                        Me.lstList.Items.RemoveAt(Index)
                    Else
                        Me.PopUpList.Items.RemoveAt(Index)
                    End If
                    '删除数组中的指定项目！
                    Dim i As Short
                    ' Later entries move down by one and the last slot is dropped. Example: A, B,
                    ' C with Index 1 becomes A, C; removing the only item leaves zero-length
                    ' arrays rather than Nothing, so ItemCounts reads 0.
                    For i = Index To UBound(mArray) - 1
                        mArray(i) = mArray(i + 1)
                    Next
                    For i = Index To mItem.Length - 2
                        mItem(i) = mItem(i + 1)
                    Next
                    ReDim Preserve mItem(mItem.Length - 2)
                    ReDim Preserve mArray(UBound(mArray) - 1)
                    If Me.mvarDropDownStyle <> DropStyle.Simple Then
                        Call PopUpForm_Resize(Me, New System.EventArgs)
                    End If
                    ' Clearing Text runs the text matching, which clears the selection unless some
                    ' item's text is empty.
                    Me.Text = ""
                    ItemRemoveAt = True
                Catch
                    ItemRemoveAt = False
                End Try
            Else
                MsgBox("ItemRemoveAt属性的索引设置错误！" & vbCrLf & "错误索引：" & Index & vbCrLf & "索引可能范围：0 ～ " & UBound(mArray))
                Return False
            End If
        Else
            Return True
        End If

    End Function

    ''' <summary>
    ''' Removes the current selection; when items exist but none is selected, ItemRemoveAt shows its
    ''' range message and this returns False.
    ''' </summary>
    Public Function ItemRemove() As Boolean
        Try
            ItemRemove = ItemRemoveAt(Me.SelectedIndex)
        Catch ex As Exception
            ItemRemove = False
        End Try
    End Function

    <Browsable(False)> _
       Public Sub NewItem(ByVal Item As String)
        ' Appends a text item through Item(-1); its attached data slot stays Nothing.
        Me.Item(-1) = Item
    End Sub

    ''' <summary>
    ''' 追加一项，再按 ItemSet 的规则写入它的文本和附加数据。
    ''' </summary>
    <Browsable(False)> _
    Public Sub NewItem(ByVal Item As String, ByVal ItemData As Object, _
                       Optional ByVal AddItemData As String = "", _
                       Optional ByVal FormatString As String = "", _
                       Optional ByVal AddToFront As Boolean = True)
        ' Appends through Item(-1), then ItemSet rewrites that same last entry so its display
        ' string and data follow the DataSource rules.
        Me.Item(-1) = Item
        Me.ItemSet(Me.LastIndex, Item, ItemData, AddItemData, FormatString, AddToFront)
    End Sub

    ''' <summary>
    ''' 改写第 Index 项，规则同 DataSource：AddItemData 为空时列表显示 Item，附加数据即 ItemData；
    ''' 否则附加数据按 FormatString 格式化，并用 AddItemData 连到 Item 的前面(AddToFront)或后面显示。
    ''' </summary>
    <Browsable(False)> _
    Public Sub ItemSet(ByVal Index As Integer, ByVal Item As String, _
                       Optional ByVal ItemData As Object = "", _
                       Optional ByVal AddItemData As String = "", _
                       Optional ByVal FormatString As String = "", _
                       Optional ByVal AddToFront As Boolean = True)
        ' Replaces an existing entry only: Index must already exist in mItem, the list and mArray,
        ' and an out-of-range index raises inside the Try and is swallowed. ItemData & "" turns
        ' Nothing into an empty string.
        Try
            Dim lst As System.Windows.Forms.ListBox
            If Me.mvarDropDownStyle = DropStyle.Simple Then
                lst = Me.lstList
            Else
                lst = Me.PopUpList
            End If
            mItem(Index) = Item
            If AddItemData = "" Then
                lst.Items(Index) = Item
                mArray(Index) = ItemData & ""
            Else
                Dim ss As String = ItemData & ""
                If FormatString <> "" Then ss = Format(Val(ss), FormatString)
                If AddToFront Then
                    lst.Items(Index) = ss & AddItemData & Item
                Else
                    lst.Items(Index) = Item & AddItemData & ss
                End If
                mArray(Index) = ss
            End If
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' A negative InsertAtIndex appends through NewItem. Otherwise all three stores grow by one,
    ''' entries from the old last index down to InsertAtIndex move up one place, and ItemSet writes
    ''' the new item into the freed slot.
    ''' </summary>
    Public Sub InsertItem(ByVal Item As String, _
                           Optional ByVal ItemData As String = "", _
                           Optional ByVal InsertAtIndex As Integer = -1, _
                           Optional ByVal AddItemData As String = "", _
                           Optional ByVal FormatString As String = "", _
                           Optional ByVal AddToFront As Boolean = True)
        Try
            If InsertAtIndex < 0 Then
                NewItem(Item, ItemData, AddItemData, FormatString, AddToFront)
            Else
                If mItem Is Nothing Then
                    ReDim mItem(0)
                    ReDim mArray(0)
                Else
                    ReDim Preserve mItem(mItem.Length)
                    ReDim Preserve mArray(mArray.Length)
                End If
                Dim lst As New System.Windows.Forms.ListBox
                If Me.mvarDropDownStyle = DropStyle.Simple Then
                    lst = Me.lstList
                Else
                    lst = Me.PopUpList
                End If
                lst.Items.Add("")
                Dim i As Integer
                ' ItemCounts is read after the arrays grew, so ItemCounts - 2 is the old last
                ' index, and the loop runs backwards so nothing is overwritten before it is moved.
                ' Example: A, B, C inserting X at 1: slot 3 gets C, slot 2 gets B, then ItemSet
                ' writes X to slot 1, giving A, X, B, C.
                For i = Me.ItemCounts - 2 To InsertAtIndex Step -1
                    mItem(i + 1) = mItem(i)
                    mArray(i + 1) = mArray(i)
                    lst.Items(i + 1) = lst.Items(i)
                Next
                Me.ItemSet(InsertAtIndex, Item, ItemData, AddItemData, FormatString, AddToFront)
                If Me.mvarDropDownStyle <> DropStyle.Simple Then
                    Call PopUpForm_Resize(Me, New System.EventArgs)
                End If
            End If
        Catch

        End Try
    End Sub

        ''' <summary>
        ''' The caption is cleared while the items still exist, so the text matching deselects
        ''' against the old list; then the list and both arrays are emptied and the popup shrinks to
        ''' its one-row minimum.
        ''' </summary>
        Public Sub Clear()
        Try
            Me.Caption = ""
            Me.Items.Clear()
            mItem = Nothing
            mArray = Nothing
            If Me.mvarDropDownStyle <> DropStyle.Simple Then
                Call PopUpForm_Resize(Me, New System.EventArgs)
            End If
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' SelectAll, SelectionStart, SelectionLength and SelectedText forward to the edit box; in
    ''' DropList style that box is hidden, so they act on text the user cannot see.
    ''' </summary>
    Public Sub SelectAll()
        Try
            Me.txtEdit.SelectAll()
        Catch
        End Try
    End Sub

    <Browsable(False)> _
    Public Property SelectionStart() As Integer
        Get
            Try
                SelectionStart = Me.txtEdit.SelectionStart
            Catch
            End Try
        End Get
        Set(ByVal Value As Integer)
            Try
                Me.txtEdit.SelectionStart = Value
            Catch
            End Try
        End Set
    End Property

    <Browsable(False)> _
      Public Property SelectionLength() As Integer
        Get
            Try
                SelectionLength = Me.txtEdit.SelectionLength
            Catch
            End Try
        End Get
        Set(ByVal Value As Integer)
            Try
                Me.txtEdit.SelectionLength = Value
            Catch
            End Try
        End Set
    End Property
     Public ReadOnly Property SelectedText() As String
        Get
            Try
                SelectedText = Me.txtEdit.SelectedText
            Catch
            End Try
        End Get
    End Property
    ''' <summary>
    ''' Flushes pending input, then sends a Tab keystroke and waits until it is processed, so focus
    ''' moves on as with the Tab key. Both Enter handlers call it when EnterSendTab applies.
    ''' </summary>
    Public Sub SendKeys()
        Try
            System.Windows.Forms.SendKeys.Flush()
            System.Windows.Forms.SendKeys.SendWait("{Tab}")
        Catch

        End Try
    End Sub
    ''' <summary>
    ''' Selects the item whose data equals Value and reports whether one was found. Search order:
    ''' mArray first; then, with no DefaultItemData, the mItem texts and displayed strings; with a
    ''' DefaultItemData, one more pass with Value replaced by it. SelectedChanged follows the
    ''' RaiseSelectedChanged argument, and the previous flag is restored at L0.
    ''' </summary>
    <Browsable(False), _
    Description("通过数据值查找控件的项目索引")> _
    Public Function DataToItem(ByVal Value As Object, _
       Optional ByVal DefaultItemData As Object = Nothing, _
       Optional ByVal RaiseSelectedChanged As Boolean = True) As Boolean
        ' Any run-time error jumps to L2, which reports False and clears the selection.
        On Error GoTo L2
        Dim RaisedTmp As Boolean = mRaiseSelectedChanged
        mRaiseSelectedChanged = RaiseSelectedChanged
        Dim i As Long
        Dim blnIsExit As Boolean = False
        Dim tmp As New System.Windows.Forms.ListBox
        If Me.DropDownStyle = DropStyle.Simple Then
            tmp = Me.lstList
        Else
            tmp = Me.PopUpList
        End If
L1:
        ' L1 is entered again once for the default value. An empty string compares equal to
        ' Nothing here, so an empty Value goes to L2 and clears the selection.
        Dim ItemC As Long = tmp.Items.Count
        '--------------------------------------------------------------------------------
        If Value <> Nothing AndAlso Not mArray Is Nothing AndAlso Not mItem Is Nothing _
            AndAlso ItemC > 0 Then
            '循环查找合适的条目匹配它！
            For i = 0 To ItemC - 1
                ' The comparison is an equality test on the stored data, unlike
                ' SelectedIndex(String), which ignores case.
                If mArray(i) = Value Then
                    If Me.DropDownStyle = DropStyle.Simple Then
                        Me.lstList.SelectedIndex = i
                    Else
                        Me.PopUpList.SelectedIndex = i
                    End If
                    DataToItem = True
                    GoTo L0
                End If
            Next
            '没有找到合适的数据！
            If DefaultItemData = Nothing Then
                For i = 0 To ItemC - 1
                    If mItem(i) = Value OrElse tmp.Items(i) = Value Then
                        If Me.DropDownStyle = DropStyle.Simple Then
                            Me.lstList.SelectedIndex = i
                        Else
                            Me.PopUpList.SelectedIndex = i
                        End If
                        DataToItem = True
                        GoTo L0
                    End If
                Next

                GoTo L2

            ElseIf Not blnIsExit Then
                ' Second pass: the default replaces Value once and blnIsExit stops a third pass.
                ' If the default is not found in mArray either, control reaches L0 with the result
                ' still False and the selection unchanged.
                Value = DefaultItemData
                blnIsExit = True
                GoTo L1
            End If
        Else
            GoTo L2
        End If
L0:
        ' L0 selects the edit text when this control is the form's active control and restores the
        ' previous event flag.
        If Me Is Me.ParentForm.ActiveControl Then
            Me.txtEdit.SelectAll()
        End If
        mRaiseSelectedChanged = RaisedTmp
        Exit Function
L2:
        ' L2 clears the selection in the list and through SelectedIndex, then finishes through L0.
        DataToItem = False
        tmp.SelectedIndex = -1
        Me.SelectedIndex = -1
        GoTo L0
    End Function
#End Region

#Region "私有函数"
    '=================================================================================
    ' 以下是控件实现所用的部分函数封装！
    '=================================================================================
    Private Sub PaintTextBack()
        ' Fills the surface with the back colour, adds the focus highlight in DropList style, then
        ' draws the edit row's outer border and a 1 px inner line. For the drop-down styles a 1 px
        ' column at Width - 19 is repainted in the back colour, just left of the strip PaintButton
        ' draws. Example: at Width 120 the highlight runs 102 px from x 3, stopping short of the
        ' button.
        Try
            grc = Me.CreateGraphics
            Dim p As System.Drawing.Pen = New System.Drawing.Pen(Me.BackColor)

            grc.FillRectangle(p.Brush, New System.Drawing.Rectangle(1, 1, Me.Width - 2, Me.Height - 2))
            If Me.MeFocus AndAlso Me.DropDownStyle = DropStyle.DropList Then
                grc.FillRectangle(New Pen(SystemColors.Highlight).Brush, New System.Drawing.Rectangle(3, 3, Me.Width - 18, Me.txtRullor.Height - 6))
            End If
            '-------------------------------------------------------------------------------
            p = New System.Drawing.Pen(BorderColor_Normal)
            grc.DrawRectangle(p, 0, 0, Me.Width - 1, txtRullor.Height - 1)
            grc.DrawRectangle(New System.Drawing.Pen(Me.BackColor), 1, 1, Me.Width - 3, txtRullor.Height - 3)
            Select Case Me.mvarDropDownStyle
                Case DropStyle.DropDown, DropStyle.DropList
                    grc.DrawRectangle(New System.Drawing.Pen(Me.BackColor), Me.Width - 19, 2, 1, txtRullor.Height - 4)
            End Select
        Catch
        Finally
        End Try

    End Sub

    ''' <summary>
    ''' Simple style has no button. Otherwise an 18 px strip at the right edge is cleared and the
    ''' button is drawn in the named state into a 15 px box two pixels in; other names leave the
    ''' strip cleared. Example: Width 120 gives a strip from x 101 and a button box from x 103.
    ''' </summary>
    Private Sub PaintButton(ByVal Value As String)
        Try
            If Me.mvarDropDownStyle = DropStyle.Simple Then Exit Sub
            Dim rt As System.Drawing.Rectangle = New System.Drawing.Rectangle(Me.Width - 19, 1, 18, txtRullor.Height - 2)
            grc = Me.CreateGraphics
            grc.FillRectangle(New System.Drawing.Pen(Me.BackColor).Brush, rt)

            rt = New System.Drawing.Rectangle(Me.Width - 17, 2, 15, txtRullor.Height - 4)
            Select Case Value
                Case "MouseLeave"
                    Call PaintImage_OnMouseLeave(rt)
                Case "MouseEnter"
                    Call PaintImage_OnMouseEnter(rt)
                Case "MouseDown"
                    Call PaintImage_OnMouseDown(rt)
            End Select
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' Pressed look: top line, a one-row horizontal gradient, a one-column vertical gradient, a
    ''' diagonal gradient body, bottom and right edge lines, then the arrow. PaintImage_OnMouseEnter
    ''' and PaintImage_OnMouseLeave use the same geometry with other colours.
    ''' </summary>
    Private Sub PaintImage_OnMouseDown(ByVal rect As System.Drawing.Rectangle)
        Try
            grc = Me.CreateGraphics
            grc.DrawLine(New System.Drawing.Pen(System.Drawing.ColorTranslator.FromWin32(RGB(187, 194, 220))), rect.X, rect.Y, rect.X + rect.Width - 1, rect.Y)
            Dim LinBrush As System.Drawing.Drawing2D.LinearGradientBrush

            LinBrush = New System.Drawing.Drawing2D.LinearGradientBrush(New Rectangle(rect.X + 1, rect.Y, rect.Width - 2, 1), System.Drawing.ColorTranslator.FromWin32(RGB(187, 194, 220)), System.Drawing.ColorTranslator.FromWin32(RGB(119, 134, 217)), System.Drawing.Drawing2D.LinearGradientMode.Horizontal)
            grc.FillRectangle(LinBrush, New Rectangle(rect.X + 1, rect.Y, rect.Width - 2, 1))
            '--------------------------------------------------------------------
            LinBrush = New System.Drawing.Drawing2D.LinearGradientBrush(New Rectangle(rect.X, rect.Y + 1, 1, rect.Height - 2), System.Drawing.ColorTranslator.FromWin32(RGB(162, 172, 220)), System.Drawing.ColorTranslator.FromWin32(RGB(115, 129, 217)), System.Drawing.Drawing2D.LinearGradientMode.Vertical)
            grc.FillRectangle(LinBrush, New Rectangle(rect.X, rect.Y + 1, 1, rect.Height - 2))
            '--------------------------------------------------------------------------
            LinBrush = New System.Drawing.Drawing2D.LinearGradientBrush(New Rectangle(rect.X + 1, rect.Y + 1, rect.Width - 2, rect.Height - 2), System.Drawing.ColorTranslator.FromWin32(RGB(110, 142, 241)), System.Drawing.ColorTranslator.FromWin32(RGB(210, 222, 235)), System.Drawing.Drawing2D.LinearGradientMode.ForwardDiagonal)
            grc.FillRectangle(LinBrush, New Rectangle(rect.X + 1, rect.Y + 1, rect.Width - 2, rect.Height - 2))
            '-------------------------------------------------------------------------
            Dim p As System.Drawing.Pen
            p = New System.Drawing.Pen(System.Drawing.ColorTranslator.FromWin32(RGB(217, 227, 246))) 'borde
            grc.DrawLine(p, rect.X, rect.Y + rect.Height - 1, rect.X + rect.Width - 1, rect.Y + rect.Height - 1)
            p = New System.Drawing.Pen(System.Drawing.ColorTranslator.FromWin32(RGB(188, 204, 243))) 'borde
            grc.DrawLine(p, rect.X + 1, rect.Y + rect.Height - 1, rect.X + rect.Width - 2, rect.Y + rect.Height - 1)
            grc.DrawLine(p, rect.X + rect.Width - 1, rect.Y + 1, rect.X + rect.Width - 1, rect.Y + rect.Height - 2)
            '------------------------------------------
            'imagen
            p = New System.Drawing.Pen(System.Drawing.ColorTranslator.FromWin32(RGB(77, 97, 133)))
            Dim Pts(5) As System.Drawing.Point
            Dim Centro As System.Drawing.Point
            ' Centro anchors the arrow inside rect. Example: a 15 by 17 rect gives CInt(7.5) - 1 =
            ' 7 and 17 / 2 = 8.5, which rounds to 8, so the six points are (7,12), (3,7), (4,5),
            ' (7,9), (10,5) and (12,7) relative to rect: a filled chevron with its tip at the
            ' bottom.
            Centro = New System.Drawing.Point(CInt(rect.Width / 2) - 1, rect.Height / 2)
            'vamos rellenando.
            Pts(0) = New System.Drawing.Point(rect.X + Centro.X, rect.Y + Centro.Y + 4)
            Pts(1) = New System.Drawing.Point(rect.X + Centro.X - 4, rect.Y + Centro.Y - 1)
            Pts(2) = New System.Drawing.Point(rect.X + Centro.X - 3, rect.Y + Centro.Y - 3)
            Pts(3) = New System.Drawing.Point(rect.X + Centro.X, rect.Y + Centro.Y + 1)
            Pts(4) = New System.Drawing.Point(rect.X + Centro.X + 3, rect.Y + Centro.Y - 3)
            Pts(5) = New System.Drawing.Point(rect.X + Centro.X + 5, rect.Y + Centro.Y - 1)
            'pintamos la imagen.
            grc.FillPolygon(p.Brush, Pts)
        Catch
        Finally

        End Try

    End Sub

    ''' <summary>
    ''' Hover look of the button, with the same drawing steps as PaintImage_OnMouseDown in different
    ''' colours.
    ''' </summary>
    Private Sub PaintImage_OnMouseEnter(ByVal rect As System.Drawing.Rectangle)
        Try
            grc = Me.CreateGraphics
            grc.DrawLine(New System.Drawing.Pen(System.Drawing.ColorTranslator.FromWin32(RGB(207, 219, 236))), rect.X, rect.Y, rect.X + rect.Width - 1, rect.Y)
            Dim LinBrush As System.Drawing.Drawing2D.LinearGradientBrush

            LinBrush = New System.Drawing.Drawing2D.LinearGradientBrush(New System.Drawing.Rectangle(rect.X + 1, rect.Y, rect.Width - 2, 1), System.Drawing.ColorTranslator.FromWin32(RGB(180, 199, 235)), System.Drawing.ColorTranslator.FromWin32(RGB(138, 166, 227)), System.Drawing.Drawing2D.LinearGradientMode.Horizontal)
            grc.FillRectangle(LinBrush, New System.Drawing.Rectangle(rect.X + 1, rect.Y, rect.Width - 2, 1))
            '--------------------------------------------------------------------
            LinBrush = New System.Drawing.Drawing2D.LinearGradientBrush(New System.Drawing.Rectangle(rect.X, rect.Y + 1, 1, rect.Height - 2), System.Drawing.ColorTranslator.FromWin32(RGB(180, 199, 235)), System.Drawing.ColorTranslator.FromWin32(RGB(135, 160, 222)), System.Drawing.Drawing2D.LinearGradientMode.Vertical)
            grc.FillRectangle(LinBrush, New System.Drawing.Rectangle(rect.X, rect.Y + 1, 1, rect.Height - 2))
            '--------------------------------------------------------------------------
            LinBrush = New System.Drawing.Drawing2D.LinearGradientBrush(New System.Drawing.Rectangle(rect.X + 1, rect.Y + 1, rect.Width - 2, rect.Height - 2), System.Drawing.ColorTranslator.FromWin32(RGB(253, 255, 255)), System.Drawing.ColorTranslator.FromWin32(RGB(185, 218, 251)), System.Drawing.Drawing2D.LinearGradientMode.ForwardDiagonal)
            grc.FillRectangle(LinBrush, New System.Drawing.Rectangle(rect.X + 1, rect.Y + 1, rect.Width - 2, rect.Height - 2))
            '-------------------------------------------------------------------------
            Dim p As System.Drawing.Pen
            p = New System.Drawing.Pen(System.Drawing.ColorTranslator.FromWin32(RGB(195, 205, 231)))
            grc.DrawLine(p, rect.X, rect.Y + rect.Height - 1, rect.X + rect.Width - 1, rect.Y + rect.Height - 1)
            p = New System.Drawing.Pen(System.Drawing.ColorTranslator.FromWin32(RGB(145, 171, 225)))
            grc.DrawLine(p, rect.X + 1, rect.Y + rect.Height - 1, rect.X + rect.Width - 2, rect.Y + rect.Height - 1)
            grc.DrawLine(p, rect.X + rect.Width - 1, rect.Y + 1, rect.X + rect.Width - 1, rect.Y + rect.Height - 2)
            '------------------------------------------
            'imagen
            p = New System.Drawing.Pen(System.Drawing.ColorTranslator.FromWin32(RGB(77, 97, 133)))
            Dim Pts(5) As System.Drawing.Point
            Dim Centro As System.Drawing.Point
            Centro = New System.Drawing.Point(CInt(rect.Width / 2) - 1, rect.Height / 2)
            'vamos rellenando.
            Pts(0) = New System.Drawing.Point(rect.X + Centro.X, rect.Y + Centro.Y + 4)
            Pts(1) = New System.Drawing.Point(rect.X + Centro.X - 4, rect.Y + Centro.Y - 1)
            Pts(2) = New System.Drawing.Point(rect.X + Centro.X - 3, rect.Y + Centro.Y - 3)
            Pts(3) = New System.Drawing.Point(rect.X + Centro.X, rect.Y + Centro.Y + 1)
            Pts(4) = New System.Drawing.Point(rect.X + Centro.X + 3, rect.Y + Centro.Y - 3)
            Pts(5) = New System.Drawing.Point(rect.X + Centro.X + 5, rect.Y + Centro.Y - 1)
            'pintamos la imagen.
            grc.FillPolygon(p.Brush, Pts)
        Catch
        Finally

        End Try
    End Sub

    ''' <summary>
    ''' Idle look of the button, drawn after repaints, resizes and when the pointer leaves; same
    ''' steps as the other two states.
    ''' </summary>
    Private Sub PaintImage_OnMouseLeave(ByVal rect As System.Drawing.Rectangle)
        Try
            grc = Me.CreateGraphics
            grc.DrawLine(New System.Drawing.Pen(System.Drawing.ColorTranslator.FromWin32(RGB(230, 238, 252))), rect.X, rect.Y, rect.X + rect.Width - 1, rect.Y)
            Dim LinBrush As System.Drawing.Drawing2D.LinearGradientBrush

            LinBrush = New System.Drawing.Drawing2D.LinearGradientBrush(New Rectangle(rect.X + 1, rect.Y, rect.Width - 2, 1), System.Drawing.ColorTranslator.FromWin32(RGB(209, 224, 235)), System.Drawing.ColorTranslator.FromWin32(RGB(138, 166, 227)), System.Drawing.Drawing2D.LinearGradientMode.Horizontal)
            grc.FillRectangle(LinBrush, New Rectangle(rect.X + 1, rect.Y, rect.Width - 2, 1))
            '--------------------------------------------------------------------
            LinBrush = New System.Drawing.Drawing2D.LinearGradientBrush(New Rectangle(rect.X, rect.Y + 1, 1, rect.Height - 2), System.Drawing.ColorTranslator.FromWin32(RGB(209, 224, 253)), System.Drawing.ColorTranslator.FromWin32(RGB(175, 197, 244)), System.Drawing.Drawing2D.LinearGradientMode.Vertical)
            grc.FillRectangle(LinBrush, New Rectangle(rect.X, rect.Y + 1, 1, rect.Height - 2))
            '--------------------------------------------------------------------------
            LinBrush = New System.Drawing.Drawing2D.LinearGradientBrush(New Rectangle(rect.X + 1, rect.Y + 1, rect.Width - 2, rect.Height - 2), System.Drawing.ColorTranslator.FromWin32(RGB(209, 224, 253)), System.Drawing.ColorTranslator.FromWin32(RGB(171, 193, 244)), System.Drawing.Drawing2D.LinearGradientMode.ForwardDiagonal)
            grc.FillRectangle(LinBrush, New Rectangle(rect.X + 1, rect.Y + 1, rect.Width - 2, rect.Height - 2))
            '-------------------------------------------------------------------------
            Dim p As System.Drawing.Pen
            p = New System.Drawing.Pen(System.Drawing.ColorTranslator.FromWin32(RGB(219, 227, 248)))
            grc.DrawLine(p, rect.X, rect.Y + rect.Height - 1, rect.X + rect.Width - 1, rect.Y + rect.Height - 1)
            p = New System.Drawing.Pen(System.Drawing.ColorTranslator.FromWin32(RGB(185, 203, 243)))
            grc.DrawLine(p, rect.X + 1, rect.Y + rect.Height - 1, rect.X + rect.Width - 2, rect.Y + rect.Height - 1)
            grc.DrawLine(p, rect.X + rect.Width - 1, rect.Y + 1, rect.X + rect.Width - 1, rect.Y + rect.Height - 2)
            '------------------------------------------
            'imagen
            p = New System.Drawing.Pen(System.Drawing.ColorTranslator.FromWin32(RGB(77, 97, 133)))
            Dim Pts(5) As System.Drawing.Point
            Dim Centro As System.Drawing.Point
            Centro = New System.Drawing.Point(CInt(rect.Width / 2) - 1, rect.Height / 2)
            'vamos rellenando.
            Pts(0) = New System.Drawing.Point(rect.X + Centro.X, rect.Y + Centro.Y + 4)
            Pts(1) = New System.Drawing.Point(rect.X + Centro.X - 4, rect.Y + Centro.Y - 1)
            Pts(2) = New System.Drawing.Point(rect.X + Centro.X - 3, rect.Y + Centro.Y - 3)
            Pts(3) = New System.Drawing.Point(rect.X + Centro.X, rect.Y + Centro.Y + 1)
            Pts(4) = New System.Drawing.Point(rect.X + Centro.X + 3, rect.Y + Centro.Y - 3)
            Pts(5) = New System.Drawing.Point(rect.X + Centro.X + 5, rect.Y + Centro.Y - 1)
            'pintamos la imagen.
            grc.FillPolygon(p.Brush, Pts)
        Catch
        Finally

        End Try
    End Sub

    ''' <summary>
    ''' Simple style only: frames the list area below the edit row, from y equal to txtRullor's
    ''' height down to the bottom, with a white line inside it. isEnter picks the hover colour;
    ''' lstList's mouse handlers switch between the two.
    ''' </summary>
    Private Sub PaintListBorder(Optional ByVal isEnter As Boolean = False)
        If Me.mvarDropDownStyle = DropStyle.Simple Then
            Try
                Dim p As System.Drawing.Pen
                If isEnter Then
                    p = New System.Drawing.Pen(BorderColor_MouseMove)
                Else
                    p = New System.Drawing.Pen(BorderColor_Normal)
                End If
                grc = Me.CreateGraphics
                grc.DrawRectangle(p, 0, txtRullor.Height, Me.Width - 1, Me.Height - txtRullor.Height - 1)
                p = New System.Drawing.Pen(Color.White)
                grc.DrawRectangle(p, 1, txtRullor.Height + 1, Me.Width - 3, Me.Height - txtRullor.Height - 3)

            Catch
            End Try

        End If
    End Sub

    Private Sub PositonText()
        Try
            ' Lays out the children for the style, then repaints background and frame, paints
            ' mText, draws the button and refits the height. The edit box is centred vertically in
            ' the edit row at x 4. Example: a 21 px row and a 15 px box give y = 10.5 - 7.5 = 3.
            txtEdit.Location = New System.Drawing.Point(4, _
                txtRullor.Height / 2 - txtEdit.Height / 2)
            Dim p As System.Drawing.Pen
            Select Case Me.mvarDropDownStyle
                Case DropStyle.Simple
                    Me.txtEdit.Visible = True
                    ' Simple leaves 3 px right of the edit box and puts lstList just below the
                    ' row; DropDown leaves 20 px on the right for the button.
                    Me.txtEdit.Width = Me.Width - Me.txtEdit.Left - 3
                    Me.lstList.Location = New System.Drawing.Point(2, Me.txtRullor.Height + 2)
                    Me.lstList.Width = Me.Width - Me.lstList.Left - 2
                Case DropStyle.DropDown
                    Me.txtEdit.Visible = True
                    Me.txtEdit.Width = Me.Width - Me.txtEdit.Left - 20

                Case DropStyle.DropList
                    Me.txtEdit.Visible = False

            End Select
            PaintTextBack()
            PaintListBorder()
            ' Text colour: white on the focus highlight, ForeColor otherwise, a fixed colour when
            ' disabled. The edit box, when visible, lies over this string, so it is mainly seen in
            ' DropList style.
            If Me.Enabled Then
                If Me.MeFocus Then
                    p = New Pen(Color.White)
                Else
                    p = New System.Drawing.Pen(Me.ForeColor)
                End If
            Else
                p = New System.Drawing.Pen(System.Drawing.ColorTranslator.FromWin32(RGB(128, 128, 128)))
            End If
            grc = Me.CreateGraphics

            grc.DrawString(mText, Me.Font, p.Brush, txtEdit.Left - 2, txtEdit.Top)

            PaintButton("MouseLeave")
            If mvarDropDownStyle = DropStyle.Simple Then
                Me.lstList.Anchor = AnchorStyles.Top Or AnchorStyles.Left Or AnchorStyles.Right
                Me.Height = Me.lstList.Top + Me.lstList.Height + 2
                Me.lstList.Anchor = AnchorStyles.Top Or AnchorStyles.Bottom Or _
                                    AnchorStyles.Left Or AnchorStyles.Right
            Else
                Me.Height = txtRullor.Height
            End If
        Catch

        End Try
    End Sub

#Region "txtEdit"

    '    =================================================================================
    'Command Procedures
    '=================================================================================
    Private Sub lstList_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstList.SelectedIndexChanged
        '--------------------------------------------------------------------
        If Not isLink Then Exit Sub
        ' Writes the chosen item's mItem text into the edit box with IsSelectedIndexChanged set,
        ' so txtEdit_TextChanged does not search again. Unless the change came from Up/Down in
        ' this list (isKeyDown), it returns focus to the edit box when this control is active and
        ' raises SelectedChanged if allowed. lstList_KeyDown calls it directly on Enter to commit
        ' the current entry.
        Try
            If lstList.SelectedIndex >= 0 AndAlso lstList.SelectedIndex < lstList.Items.Count Then

                IsSelectedIndexChanged = True
                Me.txtEdit.Text = CType(mItem(lstList.SelectedIndex), String)
                IsSelectedIndexChanged = False
            End If
            If Not isKeyDown Then
                If Me Is Me.ParentForm.ActiveControl Then
                    Me.txtEdit.Focus()
                    Me.txtEdit.SelectAll()
                End If
                If mRaiseSelectedChanged Then
                    RaiseEvent SelectedChanged(Me, New System.EventArgs)
                End If
            End If
        Catch
        Finally
            ' Both flags are reset here so a failure or an arrow step cannot leave them set for
            ' the next change.
            IsSelectedIndexChanged = False
            isKeyDown = False
        End Try
    End Sub

    Private Sub txtEdit_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtEdit.KeyDown
        Try
            ' Up and Down step the active list's selection within its bounds and are not raised as
            ' KeyDown. Each step runs the list's SelectedIndexChanged with isKeyDown False, so it
            ' updates the text and raises SelectedChanged, and for PopUpList it also hides the
            ' popup.
            Select Case e.KeyCode
                Case Keys.Up
                    e.Handled = True
                    If Me.DropDownStyle = DropStyle.Simple Then
                        If lstList.SelectedIndex > 0 Then
                            Me.lstList.SelectedIndex -= 1
                        End If
                    ElseIf Me.PopUpList.SelectedIndex > 0 Then
                        Me.PopUpList.SelectedIndex -= 1
                    End If
                    Me.txtEdit.SelectAll()

                Case Keys.Down
                    e.Handled = True
                    If Me.DropDownStyle = DropStyle.Simple Then
                        If Me.lstList.SelectedIndex < lstList.Items.Count - 1 Then
                            Me.lstList.SelectedIndex += 1
                        End If
                    ElseIf Me.PopUpList.SelectedIndex < Me.PopUpList.Items.Count - 1 Then
                        Me.PopUpList.SelectedIndex += 1
                    End If
                    Me.txtEdit.SelectAll()
                Case Else
                    Try
                        If e.KeyCode = Keys.Enter Then
                            ' Enter goes to KeyDown subscribers first; setting Handled there skips
                            ' the built-in Enter handling.
                            RaiseEvent KeyDown(Me, e)

                            If e.Handled Then Exit Sub
                            e.Handled = True
                            ' With EnterSendTab on: an empty box with EnterNullSendTab sends Tab;
                            ' otherwise, with EnterFindItem on, Tab is sent only when an item is
                            ' selected, and with nothing selected the text is looked up instead;
                            ' with EnterFindItem off Tab is sent at once. Example: EnterSendTab
                            ' and EnterFindItem on with SelectedIndex -1 sends no Tab and runs the
                            ' lookup.
                            Select Case True
                                Case Me.mEnterSendTab
                                    If Me.mEnterNullSendTab AndAlso Me.txtEdit.Text = "" Then
                                    ElseIf Me.mEnterFindItem Then
                                        If Not Me.mEnterFindItem OrElse Me.SelectedIndex < 0 Then
                                            Exit Select
                                        End If
                                    End If
                                    Me.SendKeys()
                                    Exit Sub
                            End Select
                            ' The lookup tries the attached data, then item texts and display
                            ' strings; isInSide keeps the typed text when nothing matches and the
                            ' selection is cleared.
                            If Me.mEnterFindItem Then
                                isInSide = True
                                Me.DataToItem(Me.txtEdit.Text, , True)
                                Me.txtEdit.SelectAll()
                                isInSide = False
                            End If
                        Else
                            ' OnlyNumeric lets through digits from both key rows, Delete,
                            ' Backspace, the decimal point keys, arrows, Home, End, Enter and
                            ' modifier keys; any other key is marked handled and its KeyPress
                            ' suppressed. KeyDown is raised afterwards either way, with Handled
                            ' showing the rejection.
                            If Me.mOnlyNumeric Then
                                Me.blnHungUpKeyPress = False
                                Select Case e.KeyCode
                                    Case Keys.D0 To Keys.D9, Keys.NumPad0 To Keys.NumPad9
                                    Case Keys.Delete, Keys.Back, Keys.Decimal, Keys.OemPeriod '删除键 退格键
                                    Case Keys.Up, Keys.Down, Keys.Left, Keys.Right '上下左右键
                                    Case Keys.End, Keys.Home, Keys.Enter
                                    Case Keys.Control, Keys.ControlKey, Keys.Shift, Keys.ShiftKey, Keys.Alt
                                    Case Else
                                        Me.blnHungUpKeyPress = True
                                        e.Handled = True
                                End Select
                            End If
                            RaiseEvent KeyDown(Me, e)
                        End If
                    Catch

                    End Try
            End Select
        Catch
        End Try
    End Sub

    Private Sub txtEdit_MouseWheel(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles txtEdit.MouseWheel
        Try
            ' Each wheel notch reports a Delta of 120, positive upwards, so one notch up moves the
            ' selection one entry up. Example: index 3 with Delta -120 becomes 4; index 0 with one
            ' notch up becomes -1, clearing selection and text; an index past the end makes the
            ' ListBox throw, which is swallowed.
            Me.SelectedIndex = Me.SelectedIndex - (e.Delta / 120) '滚动一次+120/-120。向上向下
        Catch
        End Try
    End Sub

    Private Sub ComboBox_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles MyBase.Paint
        ' Repaints every hand-drawn part, background first so text, frame and button land on top
        ' of it.
        Try
            PaintTextBack()
            PositonText()
            PaintListBorder()
            PaintButton("MouseLeave")

        Catch
        End Try
    End Sub

    Private Sub ComboBox_BackColorChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.BackColorChanged
        Try
            ' Keeps the edit box and inline list in the control's colour; PopUpList takes the back
            ' colour once, when the popup is assembled.
            Me.txtEdit.BackColor = Me.BackColor
            Me.lstList.BackColor = Me.BackColor
        Catch
        End Try
    End Sub

    Private Sub ComboBox_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.MouseLeave
        Try
            ' Forwards to the edit box's leave handler so button and border return to the idle
            ' look; Simple style has no button.
            If Me.DropDownStyle = DropStyle.Simple Then Exit Sub
            txtEdit_MouseLeave(sender, New System.EventArgs)
        Catch
        End Try
    End Sub

    Private Sub txtEdit_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtEdit.MouseEnter
        Try
            ' Hover look for the button and the edit row's border, then this class's MouseEnter is
            ' raised with the original sender.
            PaintButton("MouseEnter")
            grc = Me.CreateGraphics
            grc.DrawRectangle(New System.Drawing.Pen(BorderColor_MouseMove), 0, 0, Me.Width - 1, txtRullor.Height - 1)
            RaiseEvent MouseEnter(sender, New System.EventArgs)
        Catch
        End Try
    End Sub

    Private Sub txtEdit_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtEdit.MouseLeave
        Try
            ' Idle look for the button and the edit row's border.
            PaintButton("MouseLeave")
            grc = Me.CreateGraphics
            grc.DrawRectangle(New System.Drawing.Pen(BorderColor_Normal), 0, 0, Me.Width - 1, txtRullor.Height - 1)
        Catch
        End Try
    End Sub

    Private Sub ComboBox_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.MouseEnter
        Try
            ' Same forwarding as ComboBox_MouseLeave, for the hover look.
            If Me.DropDownStyle = DropStyle.Simple Then Exit Sub
            txtEdit_MouseEnter(sender, New System.EventArgs)
        Catch
        End Try
    End Sub

    Private Sub ComboBox_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles MyBase.MouseDown
        ' A press anywhere on the control surface shows the button pressed, and release shows it
        ' hovered; ComboBox_Click decides whether the popup opens.
        PaintButton("MouseDown")
    End Sub

    Private Sub ComboBox_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles MyBase.MouseUp
        PaintButton("MouseEnter")
    End Sub

    Private Sub ComboBox_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        Try
            ' Keeps Width at 20 or more so the 19 px button area fits, and forces Height: in
            ' Simple style it follows the list's bottom, in the other styles it is locked to one
            ' edit row, so any other height set by the designer or a caller is undone.
            If Me.Width < 20 Then Me.Width = 20
            If Me.DropDownStyle = DropStyle.Simple Then
                Me.lstList.Anchor = AnchorStyles.Top Or AnchorStyles.Left Or AnchorStyles.Right
                Me.Height = Me.lstList.Top + Me.lstList.Height + 2
                Me.lstList.Anchor = AnchorStyles.Top Or AnchorStyles.Bottom Or _
                                    AnchorStyles.Left Or AnchorStyles.Right

            Else
                Me.Height = Me.txtRullor.Height
            End If
            Try
                PaintTextBack()
                PositonText()
                PaintListBorder()
                PaintButton("MouseLeave")

            Catch
            End Try

        Catch
        End Try
    End Sub

    Private Sub ComboBox_ParentChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.ParentChanged
        ' Drawing through CreateGraphics makes the window before the control has a parent. Under Mono such a
        ' window is moved into the form only if the control is visible when the form is shown, so it is
        ' dropped here and made again under its parent.
        If Me.IsHandleCreated AndAlso Not Me.Parent Is Nothing AndAlso Not Me.Parent.IsHandleCreated Then Me.DestroyHandle()
    End Sub

    Private Sub ComboBox_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' Creates the popup form and list here; assigning the WithEvents fields connects their
            ' handlers. Fonts are passed to the child controls, and the rest of the popup setup is
            ' left to the first tmrLoadPopUpForm tick.
            grc = Me.CreateGraphics
            Me.PopUpForm = New System.Windows.Forms.Form
            Me.PopUpList = New System.Windows.Forms.ListBox
            Me.PopUpList.TabStop = False
            txtRullor.Font = Me.Font
            txtEdit.Font = Me.Font
            lstList.Font = Me.Font
            PopUpList.Font = Me.Font
            lstRullor.Font = Me.Font
            ' White is reached through the instance, so the back colour is reset to white at load;
            ' BackColorChanged copies it to the edit box and the inline list.
            Me.BackColor = Me.BackColor.White
            txtEdit.ForeColor = Me.ForeColor
            PositonText()
            tmrLoadPopUpForm.Enabled = True
        Catch
        End Try
    End Sub

    Private Sub ComboBox_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Click
        Try
            ' Toggles the popup. When hidden, it opens under the control if it fits in the primary
            ' screen's working area, otherwise above it; if it fits neither way it is pinned to
            ' the top and shortened to end at the control. Example: a 98 px popup, working height
            ' 768 and a control spanning screen y 679 to 700 leaves 68 px below, so it opens at y
            ' 581.
            If Me.mvarDropDownStyle = DropStyle.Simple Then Exit Sub
            With PopUpForm
                If .Visible Then
                    .Visible = False
                    Me.Focus()
                    Exit Sub
                End If
                If .Height > System.Windows.Forms.Screen.PrimaryScreen.WorkingArea.Height - Me.PointToScreen(New Point(0, Me.Height)).Y Then
                    If .Height >= Me.PointToScreen(New Point(0, 0)).Y Then
                        .Top = 0
                        ' The shortened height lasts until PopUpForm_Resize next recomputes it
                        ' after an item change.
                        .Height = Me.PointToScreen(New Point(0, 0)).Y
                    Else
                        .Top = Me.PointToScreen(New Point(0, 0)).Y - .Height
                    End If
                Else
                    .Top = Me.PointToScreen(New Point(0, Me.Height)).Y
                End If
                .Left = Me.PointToScreen(New Point(0, 0)).X
                .Show()
                Me.PopUpList.Focus()
            End With
        Catch
        End Try
    End Sub

    Private Sub tmrLoadPopUpForm_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tmrLoadPopUpForm.Tick
        Try
            ' One-shot: finishes the popup after Load. The list gets a 1 px inset and an interim
            ' 168 px height, and the form is made borderless, manually placed, top-most and kept
            ' off the taskbar, sized to the list plus 2 px so its BackColor forms the frame. If
            ' the style is Simple at this tick, this setup is skipped.
            Me.tmrLoadPopUpForm.Enabled = False
            Me.PopUpList.Anchor = AnchorStyles.Bottom Or AnchorStyles.Left
            If Me.DropDownStyle <> DropStyle.Simple Then
                With PopUpList
                    .BackColor = Me.BackColor
                    .BorderStyle = BorderStyle.None
                    .Location = New System.Drawing.Point(1, 1)
                    .Size = New System.Drawing.Size(Me.Width - 2, 168)
                End With
                Dim f As Form = Me.PopUpForm
                With f
                    .Visible = False
                    .BackColor = BorderColor_Normal
                    .FormBorderStyle = FormBorderStyle.None
                    .StartPosition = FormStartPosition.Manual
                    .TopMost = True
                    .ShowInTaskbar = False
                    .Size = New System.Drawing.Size(Me.Width, PopUpList.Height + 2)
                    .Controls.AddRange(New Control() {PopUpList})
                End With
                ' Once the list is on the form it is anchored on all sides so it follows later
                ' form resizes.
                Me.PopUpList.Anchor = AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Right
            End If
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' Sizes the popup to show between 1 and MaxDropDownItemCounts rows, using the popup list's own
    ''' ItemHeight as the row height. Example: 20 items, maximum 8 and rows 12 px high
    ''' give a list 96 px high and a form 98 px high. The extra 2 px is the 1 px border on each
    ''' side, where the form's BackColor shows around the list.
    ''' </summary>
    Private Sub PopUpForm_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles PopUpForm.Resize

        Try
            ' Also called directly after item changes. The list is anchored without Bottom while
            ' heights are set so the form's own change does not stretch it; setting the form
            ' height raises Resize again, which computes the same sizes and stops.
            If Me.DropDownStyle <> DropStyle.Simple Then
                Me.PopUpList.Anchor = AnchorStyles.Top Or AnchorStyles.Left Or AnchorStyles.Right
                Dim s As Short
                If Me.PopUpList.Items.Count > Me.mvarMaxDropDownItemCounts Then
                    s = Me.mvarMaxDropDownItemCounts
                ElseIf Me.PopUpList.Items.Count < 1 Then
                    s = 1
                Else
                    s = Me.PopUpList.Items.Count
                End If
                Me.PopUpList.Height = s * PopUpList.ItemHeight
                Me.PopUpForm.Height = s * PopUpList.ItemHeight + 2
                Me.PopUpForm.Width = Me.Width
                Me.PopUpList.Anchor = AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Right
            End If
        Catch
        End Try
    End Sub

    Private Sub ComboBox_FontChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.FontChanged
        Try
            ' Keeps every child text and list control on the control's font.
            txtRullor.Font = Me.Font
            txtEdit.Font = Me.Font
            lstList.Font = Me.Font
            PopUpList.Font = Me.Font
            lstRullor.Font = Me.Font
        Catch
        End Try
    End Sub

    Private Sub txtEdit_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtEdit.TextChanged
        Try
            ' Keeps mText and the painting current, then keeps the selection in step with the text
            ' unless the change came from a list (IsSelectedIndexChanged). The first entry whose
            ' mItem text or displayed string equals the text is selected, with isLink cleared so
            ' the list handler does not write the text back; with no match the selection is
            ' cleared. SelectedChanged is raised only when the selection really moves, and
            ' TextChanged in each case.
            Me.mText = txtEdit.Text
            PaintTextBack()
            PositonText()
            PaintListBorder()
            PaintButton("MouseLeave")
            If Me.IsSelectedIndexChanged Then
                RaiseEvent TextChanged(Me, New System.EventArgs)
            Else
                Dim i As Short
                If DropDownStyle = DropStyle.Simple Then
                    For i = 0 To lstList.Items.Count - 1
                        ' Equality uses = on the values, not the UCase comparison of
                        ' SelectedIndex(String). Example: an item shown as "07 - Tea" with text
                        ' "Tea" is selected by typing either string.
                        If CType(Me.txtEdit.Text, Object) = CType(mItem(i), Object) OrElse CType(Me.txtEdit.Text, Object) = CType(Me.lstList.Items.Item(i), Object) Then
                            If lstList.SelectedIndex <> i Then
                                isLink = False
                                lstList.SelectedIndex = i
                                isLink = True
                                If mRaiseSelectedChanged Then RaiseEvent SelectedChanged(Me, New System.EventArgs)
                            End If
                            RaiseEvent TextChanged(Me, New System.EventArgs)
                            Exit Sub
                        End If
                    Next
                    If lstList.SelectedIndex <> -1 Then
                        isLink = False
                        lstList.SelectedIndex = -1
                        isLink = True
                        If mRaiseSelectedChanged Then RaiseEvent SelectedChanged(Me, New System.EventArgs)
                    End If
                    RaiseEvent TextChanged(Me, New System.EventArgs)
                    Exit Sub
                End If

                For i = 0 To PopUpList.Items.Count - 1
                    If CType(Me.txtEdit.Text, Object) = CType(mItem(i), Object) OrElse CType(Me.txtEdit.Text, Object) = CType(Me.PopUpList.Items.Item(i), Object) Then
                        If Me.PopUpList.SelectedIndex <> i Then
                            isLink = False
                            PopUpList.SelectedIndex = i
                            isLink = True
                            If mRaiseSelectedChanged Then RaiseEvent SelectedChanged(Me, New System.EventArgs)
                        End If

                        RaiseEvent TextChanged(Me, New System.EventArgs)
                        Exit Sub
                    End If
                Next
                If Me.PopUpList.SelectedIndex <> -1 Then
                    isLink = False
                    Me.PopUpList.SelectedIndex = -1
                    isLink = True
                    If mRaiseSelectedChanged Then RaiseEvent SelectedChanged(Me, New System.EventArgs)
                End If
                RaiseEvent TextChanged(Me, New System.EventArgs)
            End If
        Catch
        End Try
    End Sub

    Private Sub PopUpForm_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles PopUpForm.Enter
        Try
            ' Focus goes on to the list so arrow keys and Enter reach PopUpList_KeyDown;
            ' PopUpForm_Activated does the same.
            Me.PopUpList.Focus()
        Catch

        End Try

    End Sub

    Private Sub PopUpList_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles PopUpList.KeyDown
        Try
            ' Up and Down mark the next selection change as navigation, so the popup stays open
            ' and SelectedChanged waits; Enter commits by running the selection handler with
            ' isKeyDown False; Escape closes the popup and returns focus to the edit box.
            isKeyDown = False
            Select Case e.KeyCode
                Case Keys.Up, Keys.Down
                    isKeyDown = True
                Case Keys.Enter
                    Call PopUpList_SelectedIndexChanged(sender, New System.EventArgs)
                Case Keys.Escape
                    Me.PopUpForm.Visible = False
                    Me.txtEdit.Focus()
            End Select
        Catch
        End Try
    End Sub

    Private Sub PopUpList_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles PopUpList.SelectedIndexChanged
        If Not isLink Then Exit Sub
        '--------------------------------------------------------------------
        Try
            ' A change not caused by the arrow keys, such as a click, closes the popup first.
            If Not isKeyDown Then PopUpForm.Visible = False

            If Me.PopUpList.SelectedIndex >= 0 AndAlso PopUpList.SelectedIndex < PopUpList.Items.Count Then
                ' Writes the chosen mItem text with IsSelectedIndexChanged set, so the text
                ' handler does not search again.
                IsSelectedIndexChanged = True
                Me.txtEdit.Text = CType(mItem(PopUpList.SelectedIndex), String)
                IsSelectedIndexChanged = False

            End If
            If Not isKeyDown Then
                Me.txtEdit.SelectAll()
                If mRaiseSelectedChanged Then RaiseEvent SelectedChanged(Me, New System.EventArgs)
            End If
        Catch ex As Exception
            ' Failures in this handler are passed on, as a new Exception carrying only the
            ' message.
            Throw New Exception(ex.Message)
        Finally
            IsSelectedIndexChanged = False
            isKeyDown = False
        End Try
    End Sub

    Private Sub txtEdit_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtEdit.Enter
        Try
            ' Selects all text on entry so typing replaces it.
            Me.txtEdit.SelectAll()
        Catch
        End Try
    End Sub

    Private Sub txtEdit_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtEdit.KeyPress
        Try
            ' Swallows the character of a key that OnlyNumeric rejected in KeyDown; other
            ' characters are raised as this class's KeyPress with the edit box as sender.
            If blnHungUpKeyPress Then
                e.Handled = True
            Else
                RaiseEvent KeyPress(sender, e)
            End If
        Catch
        End Try
    End Sub

    Private Sub ComboBox_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Enter
        Try
            ' MeFocus is set only once mRaiseSelectedChanged is True, so the focus look starts
            ' after start-up. Focus is handed to the edit box whenever it is visible, that is
            ' outside DropList style.
            If Me.mRaiseSelectedChanged Then MeFocus = True
            If Me.txtEdit.Visible Then
                Me.txtEdit.Focus()
                Me.txtEdit.SelectAll()
            End If
        Catch
        End Try
    End Sub
    Protected Overrides Sub OnGotFocus(ByVal e As System.EventArgs)
        Try
            ' DropList has no visible edit box, so focus stays on the control and the highlight is
            ' painted here before the base handling.
            If Me.mvarDropDownStyle = DropStyle.DropList AndAlso Me.mRaiseSelectedChanged Then
                MeFocus = True
                PaintTextBack()
                PositonText()
            End If
        Catch

        End Try
        MyBase.OnGotFocus(e)
    End Sub
    Private Sub ComboBox_ForeColorChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.ForeColorChanged
        Try
            ' Keeps the edit box text in the control's fore colour.
            txtEdit.ForeColor = Me.ForeColor
        Catch
        End Try
    End Sub

    Private Sub PopUpForm_Deactivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles PopUpForm.Deactivate
    End Sub

    Private Sub tmrUnloadPopUpForm_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tmrUnloadPopUpForm.Tick
        '------------------------------------------------------------------
        Try
            ' One-shot, started by PopUpList_LostFocus: hides the popup on a later tick rather
            ' than inside the focus change.
            Me.tmrUnloadPopUpForm.Enabled = False
            If Not Me.PopUpForm Is Nothing Then
                If Me.PopUpForm.Visible Then Me.PopUpForm.Hide()
            End If
        Catch
        End Try

    End Sub

    Private Sub ComboBox_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.VisibleChanged
        Try
            ' The popup is a separate top-level form and does not hide with the control, so it is
            ' hidden here.
            If Not Me.PopUpForm Is Nothing AndAlso Not Me.Visible AndAlso Me.PopUpForm.Visible Then
                Me.PopUpForm.Visible = False
            End If
        Catch

        End Try

    End Sub

    Private Sub txtEdit_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtEdit.KeyUp
        Try
            ' Passes the edit box's key release on as this class's KeyUp with the control as
            ' sender.
            RaiseEvent KeyUp(Me, e)

        Catch

        End Try
    End Sub

    Private Sub PopUpForm_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles PopUpForm.MouseEnter, PopUpList.MouseEnter
        Try
            ' The form's BackColor is the frame around the list, so the frame shows the hover
            ' colour while the pointer is over the form or the list.
            PopUpForm.BackColor = BorderColor_MouseMove
        Catch

        End Try

    End Sub

    Private Sub PopUpForm_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles PopUpForm.MouseLeave, PopUpList.MouseLeave
        Try
            PopUpForm.BackColor = BorderColor_Normal
        Catch

        End Try

    End Sub

    Private Sub lstList_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstList.MouseEnter
        Try
            ' Hover colour for the inline list's frame; lstList_MouseLeave restores the idle
            ' colour.
            PaintListBorder(True)
        Catch
        End Try

    End Sub

    Private Sub lstList_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstList.MouseLeave
        Try
            PaintListBorder()
        Catch
        End Try
    End Sub
    Protected Overrides Sub OnMouseEnter(ByVal e As EventArgs)
        Try
            ' Paints the hover button and the edit row's border directly, drawing the border with
            ' the stored grc; Simple style has no button.
            If Me.DropDownStyle = DropStyle.Simple Then Exit Sub
            PaintButton("MouseEnter")
            grc.DrawRectangle(New System.Drawing.Pen(BorderColor_MouseMove), 0, 0, Me.Width - 1, txtRullor.Height - 1)
        Catch
        End Try
    End Sub
    Private Sub PopUpForm_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles PopUpForm.Activated
        Try
            Me.PopUpList.Focus()
        Catch

        End Try
    End Sub

#End Region

#Region "ComboBox"
    '' 当控件获得焦点时
    '' 当控件失去焦点时
    ''------------------------------------------------------------------------ 

    Private Sub ComboBox_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyUp
        Try
            ' In DropList style focus stays on the control, so its own key events are raised from
            ' here; in the other styles the edit box's handlers raise them.
            If Me.DropDownStyle = DropStyle.DropList Then
                RaiseEvent KeyUp(Me, e)
            End If
        Catch
        End Try
    End Sub

    Private Sub ComboBox_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress
        Try
            If Me.DropDownStyle = DropStyle.DropList Then
                RaiseEvent KeyPress(sender, e)
            End If
        Catch
        End Try
    End Sub

    Private Sub ComboBox_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        Try
            ' DropList keys: Up and Down step PopUpList's selection, whose handler closes the
            ' popup and raises SelectedChanged. With EnterSendTab, Enter sends Tab when an item is
            ' selected or when EnterNullSendTab is on and the caption is empty; every other key,
            ' and Enter otherwise, is raised as KeyDown. EnterFindItem is not consulted here.
            If Me.DropDownStyle = DropStyle.DropList Then
                Select Case e.KeyCode
                    Case Keys.Up
                        If Me.PopUpList.SelectedIndex > 0 Then
                            Me.PopUpList.SelectedIndex -= 1
                        End If
                    Case Keys.Down
                        If Me.PopUpList.SelectedIndex < Me.PopUpList.Items.Count - 1 Then
                            Me.PopUpList.SelectedIndex += 1
                        End If
                    Case Else
                        Try
                            If e.KeyCode = Keys.Enter AndAlso Me.mEnterSendTab Then
                                If (Me.mEnterNullSendTab AndAlso Caption = "") OrElse Me.SelectedIndex >= 0 Then
                                    e.Handled = True
                                    Me.SendKeys()
                                    Exit Sub
                                End If
                            End If
                            RaiseEvent KeyDown(Me, e)
                        Catch

                        End Try
                End Select
            End If
        Catch
        End Try
    End Sub

    Protected Overrides Sub OnLostFocus(ByVal e As System.EventArgs)
        ' Clears the focus look and repaints without it; ComboBox_Leave does the same when focus
        ' leaves from a child control.
        MeFocus = False
        Try
            PaintTextBack()
            PositonText()
        Catch ex As Exception

        End Try
    End Sub

    Private Sub ComboBox_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Leave
        MeFocus = False
        Try
            PaintTextBack()
            PositonText()
        Catch ex As Exception

        End Try
    End Sub

#End Region

#Region "lstList"
    '=================================================================================
    'Command Procedures
    '=================================================================================

    Private Sub lstList_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles lstList.KeyDown
        Try
            ' Same scheme as PopUpList_KeyDown for the inline list, except that Escape only
            ' returns focus to the edit box.
            isKeyDown = False
            Select Case e.KeyCode
                Case Keys.Up, Keys.Down
                    isKeyDown = True
                Case Keys.Enter
                    Call lstList_SelectedIndexChanged(sender, New System.EventArgs)
                Case Keys.Escape
                    Me.txtEdit.Focus()
            End Select
        Catch
        End Try
    End Sub

    Private Sub PopUpList_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles PopUpList.LostFocus
        Try
            ' Starts the delayed hide in tmrUnloadPopUpForm_Tick.
            Me.tmrUnloadPopUpForm.Enabled = True
        Catch

        End Try

    End Sub


#End Region
#End Region

#End Region

End Class
