' Wraps an inner list control (ListView1) in a container that draws its own one-pixel border and
' exposes the list's main members as its own. The border is normally drawn in BorderColor_Normal
' and switched to BorderColor_LastFocus while the pointer is over the control or the inner list.
' Inner-list events are caught here and raised again with this control as sender, so form code
' subscribes to the wrapper only. Properties and methods pass straight through to ListView1. An
' optional EnterSendTab mode turns Enter into a Tab keystroke after KeyDown subscribers have had
' their turn.
Imports System.ComponentModel

Public Class ListView

    ''' <summary>
    ''' The border colors are built with RGB, which packs red, green and blue into a Win32 integer.
    ''' FromWin32 reads that integer back, so the channels end up as written.
    ''' </summary>
    Dim BorderColor_Normal As Color = ColorTranslator.FromWin32(RGB(127, 157, 185))
    Dim BorderColor_MouseMove As Color = ColorTranslator.FromWin32(RGB(253, 216, 137))
    Dim BorderColor_LastFocus As Color = ColorTranslator.FromWin32(RGB(169, 197, 239))


    ''' <summary>
    ''' Draws the resting border on every repaint. Because it always uses BorderColor_Normal, a
    ''' repaint while the pointer is inside brings the border back to the normal color.
    ''' </summary>
    Private Sub ListView_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        Using g As Graphics = Me.CreateGraphics(), p As New Pen(BorderColor_Normal)
            ' Width and Height are reduced by one because a one-pixel pen on DrawRectangle covers
            ' width+1 pixels. With Width 200 the lines span x 0 to 199, keeping the right and
            ' bottom edges visible.
            g.DrawRectangle(p, 0, 0, Me.Width - 1, Me.Height - 1)
        End Using
    End Sub
    '进入边框颜色
    Private Sub ListView_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.MouseEnter
        ' The hover color is drawn straight onto the surface outside Paint. It lasts only until
        ' the next repaint or MouseLeave.
        Using g As Graphics = Me.CreateGraphics(), p As New Pen(BorderColor_LastFocus)
            g.DrawRectangle(p, 0, 0, Me.Width - 1, Me.Height - 1)
        End Using
    End Sub
    '离开边框颜色
    Private Sub ListView_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.MouseLeave
        Using g As Graphics = Me.CreateGraphics(), p As New Pen(BorderColor_Normal)
            g.DrawRectangle(p, 0, 0, Me.Width - 1, Me.Height - 1)
        End Using
    End Sub

    ''' <summary>
    ''' Pointer movement over the inner list raises MouseEnter and MouseLeave on ListView1, not on
    ''' this control. Forwarding them keeps the border highlight in step while the pointer is over
    ''' the list.
    ''' </summary>
    Private Sub ListView1_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView1.MouseEnter
        ListView_MouseEnter(Me, e)
    End Sub
    Private Sub ListView1_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView1.MouseLeave
        ListView_MouseLeave(Me, e)
    End Sub

    ''' <summary>
    ''' Each Shadows event below hides the inherited event of the same name. Handlers attached to
    ''' this control therefore receive the inner list's event, with this control as sender and the
    ''' original event arguments unchanged.
    ''' </summary>
    Public Shadows Event Click(ByVal sender As Object, ByVal e As System.EventArgs)
    Private Sub ListView1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView1.Click
        RaiseEvent Click(Me, e)
    End Sub

    Public Shadows Event ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs)
    Private Sub ListView1_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles ListView1.ColumnClick
        RaiseEvent ColumnClick(Me, e)
    End Sub

    Public Shadows Event DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs)
    Private Sub ListView1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView1.DoubleClick
        RaiseEvent DoubleClick(Me, e)
    End Sub

    Public Shadows Event ItemActivate(ByVal sender As Object, ByVal e As System.EventArgs)
    Private Sub ListView1_ItemActivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView1.ItemActivate
        RaiseEvent ItemActivate(Me, e)
    End Sub

    Public Shadows Event ItemCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemCheckEventArgs)
    Private Sub ListView1_ItemCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemCheckEventArgs) Handles ListView1.ItemCheck
        RaiseEvent ItemCheck(Me, e)
    End Sub

    ''' <summary>
    ''' Backing field for EnterSendTab. It is false by default, so Enter is passed on without change
    ''' unless the option is enabled.
    ''' </summary>
    Dim mEnterSendTab As Boolean = False
    <Description("回车自动发送Tab键")> _
    Public Property EnterSendTab() As Boolean
        Get
            Return mEnterSendTab
        End Get
        Set(ByVal value As Boolean)
            mEnterSendTab = value
        End Set
    End Property


    Public Shadows Event KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
    Private Sub ListView1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ListView1.KeyDown
        ' The event is raised before the Enter check so a subscriber can set e.Handled and stop
        ' the Tab from being sent.
        RaiseEvent KeyDown(Me, e)
        If e.Handled Then Exit Sub
        ' This only applies when EnterSendTab is on and the key is Enter. Other keys, and Enter
        ' with the option off, go no further than the event.
        If mEnterSendTab AndAlso e.KeyCode = Keys.Enter Then SendKeys()
    End Sub
    ''' <summary>
    ''' Public so callers can also trigger the Tab move themselves. Because its name is the same as
    ''' the framework SendKeys class, calls inside it use the fully qualified name.
    ''' </summary>
    Public Sub SendKeys()
        ' Flush processes pending Windows messages first, so earlier queued input is handled
        ' before the Tab. SendWait then returns only after the Tab has been processed, which
        ' usually moves focus to the next control in tab order.
        System.Windows.Forms.SendKeys.Flush()
        System.Windows.Forms.SendKeys.SendWait("{Tab}")
    End Sub

    Public Shadows Event KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
    Private Sub ListView1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles ListView1.KeyPress
        RaiseEvent KeyPress(Me, e)
    End Sub

    Public Shadows Event KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
    Private Sub ListView1_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ListView1.KeyUp
        RaiseEvent KeyUp(Me, e)
    End Sub
    Public Shadows Event SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs)
    Private Sub ListView1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView1.SelectedIndexChanged
        RaiseEvent SelectedIndexChanged(Me, e)
    End Sub
    Public Shadows Event TextChanged(ByVal sender As Object, ByVal e As System.EventArgs)
    Private Sub ListView1_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView1.TextChanged
        RaiseEvent TextChanged(Me, e)
    End Sub
    ''' <summary>
    ''' Passes the alignment to the inner list, where arranging applies to the icon views.
    ''' </summary>
    Public Sub ArrangeIcons(ByVal Value As System.Windows.Forms.ListViewAlignment)
        ListView1.ArrangeIcons(Value)
    End Sub

    ''' <summary>
    ''' DefaultValue tells the designer which value not to write into form code. Values that differ
    ''' are written out and shown in bold in the property grid.
    ''' </summary>
    <DefaultValue(True)> _
    Public Property AutoArrange() As Boolean
        Get
            Return ListView1.AutoArrange
        End Get
        Set(ByVal Value As Boolean)
            ListView1.AutoArrange = Value
        End Set
    End Property

    <DefaultValue(False)> _
    Public Property CheckBoxes() As Boolean
        Get
            Return ListView1.CheckBoxes
        End Get
        Set(ByVal Value As Boolean)
            ListView1.CheckBoxes = Value
        End Set
    End Property

    ''' <summary>
    ''' Browsable(False) keeps the property out of the property grid. Hidden stops the designer from
    ''' writing it to form code, since it only reflects state at run time.
    ''' </summary>
    <BrowsableAttribute(False), _
   DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property CheckedIndices() As System.Windows.Forms.ListView.CheckedIndexCollection
        Get
            Return ListView1.CheckedIndices
        End Get
    End Property

    <BrowsableAttribute(False), _
   DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property CheckedItems() As System.Windows.Forms.ListView.CheckedListViewItemCollection
        Get
            Return ListView1.CheckedItems
        End Get
    End Property

    ''' <summary>
    ''' Forwarded to ListView.Clear, which removes both the items and the columns.
    ''' </summary>
    Public Sub Clear()
        ListView1.Clear()
    End Sub
    ''' <summary>
    ''' Content makes the designer write out the columns inside the collection, not a new
    ''' collection. Localizable lets the headers go into resources, and MergableProperty(False)
    ''' hides the property when several controls are selected together.
    ''' </summary>
    <DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Content), _
      LocalizableAttribute(True), _
      MergablePropertyAttribute(False)> _
    Public ReadOnly Property Columns() As System.Windows.Forms.ListView.ColumnHeaderCollection
        Get
            Return ListView1.Columns
        End Get
    End Property

    <BrowsableAttribute(False), _
    DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property FocusedItem() As System.Windows.Forms.ListViewItem
        Get
            Return ListView1.FocusedItem
        End Get
    End Property

    <DefaultValue(False)> _
    Public Property FullRowSelect() As Boolean
        Get
            Return ListView1.FullRowSelect
        End Get
        Set(ByVal Value As Boolean)
            ListView1.FullRowSelect = Value
        End Set
    End Property

    <DefaultValue(False)> _
   Public Property GridLines() As Boolean
        Get
            Return ListView1.GridLines
        End Get
        Set(ByVal Value As Boolean)
            ListView1.GridLines = Value
        End Set
    End Property


    ''' <summary>
    ''' Without a DefaultValue attribute, the designer always writes HeaderStyle into form code,
    ''' whatever its value.
    ''' </summary>
    Public Property HeaderStyle() As System.Windows.Forms.ColumnHeaderStyle
        Get
            Return ListView1.HeaderStyle
        End Get
        Set(ByVal Value As System.Windows.Forms.ColumnHeaderStyle)
            ListView1.HeaderStyle = Value
        End Set
    End Property

    <DefaultValue(True)> _
    Public Property HideSelection() As Boolean
        Get
            Return ListView1.HideSelection
        End Get
        Set(ByVal Value As Boolean)
            ListView1.HideSelection = Value
        End Set
    End Property

    <DefaultValue(False)> _
    Public Property HoverSelection() As Boolean
        Get
            Return ListView1.HoverSelection
        End Get
        Set(ByVal Value As Boolean)
            ListView1.HoverSelection = Value
        End Set
    End Property

    ''' <summary>
    ''' Items uses the same designer settings as Columns, so items added at design time are written
    ''' out one by one.
    ''' </summary>
    <DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Content), _
    LocalizableAttribute(True), _
    MergablePropertyAttribute(False)> _
    Public ReadOnly Property Items() As System.Windows.Forms.ListView.ListViewItemCollection
        Get
            Return ListView1.Items
        End Get
    End Property

    ''' <summary>
    ''' Gives the same number as Items.Count and is hidden from the property grid. It is 0 for an
    ''' empty list.
    ''' </summary>
    <BrowsableAttribute(False)> _
    Public ReadOnly Property Counts() As Integer
        Get
            Return ListView1.Items.Count
        End Get
    End Property


    <DefaultValue(False)> _
    Public Property LabelEdit() As Boolean

        Get
            Return ListView1.LabelEdit
        End Get
        Set(ByVal Value As Boolean)
            ListView1.LabelEdit = Value
        End Set
    End Property

    <DefaultValue(True), _
    LocalizableAttribute(True)> _
    Public Property LabelWrap() As Boolean
        Get
            Return ListView1.LabelWrap
        End Get
        Set(ByVal Value As Boolean)
            ListView1.LabelWrap = Value
        End Set
    End Property

    ''' <summary>
    ''' A comparer set here is used by the inner list when it sorts. Sort below re-applies it to the
    ''' current items.
    ''' </summary>
    <DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden), _
    BrowsableAttribute(False)> _
    Public Property ListViewItemSorter() As System.Collections.IComparer
        Get
            Return ListView1.ListViewItemSorter
        End Get
        Set(ByVal Value As System.Collections.IComparer)
            ListView1.ListViewItemSorter = Value
        End Set
    End Property

    <DefaultValue(True)> _
    Public Property MultiSelect() As Boolean
        Get
            Return ListView1.MultiSelect
        End Get
        Set(ByVal Value As Boolean)
            ListView1.MultiSelect = Value
        End Set
    End Property

    <BrowsableAttribute(False), _
   DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property SelectedIndices() As System.Windows.Forms.ListView.SelectedIndexCollection
        Get
            Return ListView1.SelectedIndices
        End Get
    End Property

    <BrowsableAttribute(False), _
    DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property SelectedItems() As System.Windows.Forms.ListView.SelectedListViewItemCollection
        Get
            Return ListView1.SelectedItems
        End Get
    End Property

    ''' <summary>
    ''' Sorts the inner list's items again, using ListViewItemSorter if one is set and otherwise the
    ''' Sorting order.
    ''' </summary>
    Public Sub Sort()
        ListView1.Sort()
    End Sub

    ''' <summary>
    ''' Setting Sorting passes the order to the inner list. The designer writes it out on every
    ''' save, because no DefaultValue is given.
    ''' </summary>
    Public Property Sorting() As System.Windows.Forms.SortOrder
        Get
            Return ListView1.Sorting
        End Get
        Set(ByVal value As System.Windows.Forms.SortOrder)
            ListView1.Sorting = value
        End Set
    End Property

    ''' <summary>
    ''' The first item visible in the inner list, read at run time only.
    ''' </summary>
    <BrowsableAttribute(False), _
    DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property TopItem() As System.Windows.Forms.ListViewItem
        Get
            Return ListView1.TopItem
        End Get
    End Property

    ''' <summary>
    ''' Switching the view here changes how the inner list lays out its items. ArrangeIcons and
    ''' AutoArrange matter only in the icon views.
    ''' </summary>
    Public Property View() As System.Windows.Forms.View
        Get
            Return ListView1.View
        End Get
        Set(ByVal value As System.Windows.Forms.View)
            ListView1.View = value
        End Set
    End Property

End Class
