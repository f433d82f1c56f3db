' A user control that wraps the inner TreeView1, draws its own one-pixel border whose colour
' changes as the pointer enters and leaves, and passes tree members and events through with itself
' as sender. Nodes are built from string paths, one value per level, coming from AddItem or from
' the rows of a DataTable given to DataSource. LoopFindNode reuses existing nodes whose text
' matches, creates the rest, and stores an optional key in the leaf's Tag. FindNode, RemoveNode,
' EditItem and Key all find nodes through that Tag with a depth-first search of TreeView1.Nodes,
' the state every member shares.
Imports System.ComponentModel

Public Class TreeView

    Public Sub New()
        MyBase.New()

        '该调用是 Windows 窗体设计器所必需的。
        InitializeComponent()

        '在 InitializeComponent() 调用之后添加任何初始化
    End Sub

#Region " 属性、方法、事件与事情 "

    ''' <summary>
    ''' RGB puts red in the low byte, the Win32 colour order that ColorTranslator.FromWin32 reads
    ''' back. The normal colour is used on paint and on leave, the LastFocus colour on mouse enter.
    ''' </summary>
    Dim BorderColor_Normal As System.Drawing.Color = System.Drawing.ColorTranslator.FromWin32(RGB(127, 157, 185))
    Dim BorderColor_MouseMove As System.Drawing.Color = System.Drawing.ColorTranslator.FromWin32(RGB(253, 216, 137))
    Dim BorderColor_LastFocus As System.Drawing.Color = System.Drawing.ColorTranslator.FromWin32(RGB(169, 197, 239))

    ''' <summary>
    ''' Draws on a fresh Graphics from CreateGraphics, not e.Graphics, and always in the normal
    ''' colour, so a repaint while the pointer is inside puts the border back to normal.
    ''' </summary>
    Private Sub TreeView_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles MyBase.Paint
        Using g As System.Drawing.Graphics = Me.CreateGraphics, p As New System.Drawing.Pen(BorderColor_Normal)
            ' The minus one keeps the outline inside the control, because DrawRectangle covers
            ' width + 1 pixels. On a control 100 pixels wide the outline spans x 0 to 99.
            g.DrawRectangle(p, 0, 0, Me.Width - 1, Me.Height - 1)
        End Using
    End Sub

    Private Sub TreeView_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.MouseEnter
        ' The hover colour is painted at once, without invalidating, so it lasts only until the
        ' next Paint.
        Using g As System.Drawing.Graphics = Me.CreateGraphics, p As New System.Drawing.Pen(BorderColor_LastFocus)
            g.DrawRectangle(p, 0, 0, Me.Width - 1, Me.Height - 1)
        End Using
    End Sub

    Private Sub TreeView_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Leave
        Using g As System.Drawing.Graphics = Me.CreateGraphics, p As New System.Drawing.Pen(BorderColor_Normal)
            g.DrawRectangle(p, 0, 0, Me.Width - 1, Me.Height - 1)
        End Using
    End Sub

    ''' <summary>
    ''' Forwarding the inner tree's MouseEnter lets the border react while the pointer is over
    ''' TreeView1 itself.
    ''' </summary>
    Private Sub TreeView1_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles TreeView1.MouseEnter
        TreeView_MouseEnter(Me, New System.EventArgs)
    End Sub

    Private Sub TreeView1_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TreeView1.MouseLeave
        ' The inner tree's MouseLeave is sent to the wrapper's Leave handler, which redraws the
        ' normal border.
        TreeView_Leave(Me, New System.EventArgs)
    End Sub

    ''' <summary>
    ''' Content serialization makes the designer write out the nodes inside the collection. The
    ''' property is read-only because it hands out TreeView1's own collection.
    ''' </summary>
    <Description("树视图控件中的跟节点"), Localizable(True), MergableProperty(False), _
    DesignerSerializationVisibility(DesignerSerializationVisibility.Content)> _
    Public ReadOnly Property Nodes() As TreeNodeCollection
        Get
            Return TreeView1.Nodes
        End Get
    End Property

    '获取树中包含的节点数。
    Public Function Counts(ByVal includeSubTrees As Boolean) As Integer
        ' True counts every descendant, False counts only the root nodes.
        Return TreeView1.GetNodeCount(includeSubTrees)
    End Function

    '折叠所有分支节点
    Public Sub CollapseAll()
        TreeView1.CollapseAll()
    End Sub

    '展开所有节点
    Public Sub ExpandAll()
        TreeView1.ExpandAll()
    End Sub

    '移除所有子节点
    Public Sub Clear()
        TreeView1.Nodes.Clear()
    End Sub

    <DefaultValue(False)> _
    Public Property CheckBoxes() As Boolean
        Get
            Return TreeView1.CheckBoxes
        End Get
        Set(ByVal Value As Boolean)
            TreeView1.CheckBoxes = Value
        End Set
    End Property

    '获取或设置选定的节点。
    <BrowsableAttribute(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public Property SelectedNode() As TreeNode
        Get
            Return TreeView1.SelectedNode
        End Get
        Set(ByVal Value As TreeNode)
            TreeView1.SelectedNode = Value
        End Set
    End Property

    <DefaultValue(True)> _
    Public Property ShowLines() As Boolean
        Get
            Return TreeView1.ShowLines
        End Get
        Set(ByVal Value As Boolean)
            TreeView1.ShowLines = Value
        End Set
    End Property

    <DefaultValue(True)> _
    Public Property ShowRootLines() As Boolean
        Get
            Return TreeView1.ShowRootLines
        End Get
        Set(ByVal Value As Boolean)
            TreeView1.ShowRootLines = Value
        End Set
    End Property

    <Bindable(False), Browsable(False), EditorBrowsable(EditorBrowsableState.Never)> _
    Public Overrides Property Text() As String
        Get
            Return TreeView1.Text
        End Get
        Set(ByVal Value As String)
            TreeView1.Text = Value
        End Set
    End Property

    <BrowsableAttribute(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property TopNode() As TreeNode
        Get
            Return TreeView1.TopNode
        End Get
    End Property

    <BrowsableAttribute(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property VisibleCount() As Integer
        Get
            Return TreeView1.VisibleCount
        End Get
    End Property
#End Region

#Region "------------------------------ 数据源 ----------------------------------------"

    ''' <summary>
    ''' Keeps the last table given to DataSource. It is typed Object, and the getter casts it back
    ''' to DataTable.
    ''' </summary>
    Private mDataSource As Object

    ''' <summary>获取或设置数据绑定的数据源</summary>
    '' <param name="FieldsArray">显示的关键字段组</param>
    '' <remarks>需要用循环去判断，稍慢。感觉以后SQL写复杂点，前端可以将全部关键字段拼起来成为辅键值，这样就会简单很多，速度也会提升</remarks>
    Default Public Property DataSource(ByVal FieldsArray() As String, Optional ByVal KeyValueFields As String = "") As System.Data.DataTable
        Get
            Dim myDatatable As System.Data.DataTable = mDataSource
            Return myDatatable
        End Get
        Set(ByVal NewValue As System.Data.DataTable)
            ' The table is stored before the Nothing check, so the getter returns it even when no
            ' fields were given and the nodes were left alone.
            mDataSource = NewValue
            If FieldsArray Is Nothing OrElse NewValue Is Nothing Then Return
            With TreeView1
                ' A rebuild clears every node, including ones added through AddItem.
                .Nodes.Clear()
                Dim Index2 As Integer, Index3 As Integer
                ' One buffer is reused for every row, which works because LoopFindNode only reads
                ' it during the call.
                Dim myString(FieldsArray.Length - 1) As String
                For Index2 = 0 To NewValue.Rows.Count - 1
                    For Index3 = 0 To FieldsArray.Length - 1
                        ' The & "" turns each field into a String. A field name missing from the
                        ' table throws out of the setter after the nodes were cleared and earlier
                        ' rows were added.
                        myString(Index3) = NewValue.Rows(Index2).Item(FieldsArray(Index3)) & ""
                    Next
                    ' Without a key column the leaves get no Tag. With one, each row's leaf is
                    ' tagged with that column's value, which FindNode, RemoveNode and EditItem
                    ' later match.
                    If KeyValueFields = "" Then
                        LoopFindNode(FirstRoot(), myString, 0, "")
                    Else
                        LoopFindNode(FirstRoot(), myString, 0, NewValue.Rows(Index2).Item(KeyValueFields) & "")
                    End If
                Next
            End With
        End Set
    End Property

#End Region

#Region "------------------------------ 增删改 -----------------------------------------"

    ''' <summary>
    ''' Returning Nothing for an empty tree tells LoopFindNode to create the whole path from the
    ''' root.
    ''' </summary>
    Private Function FirstRoot() As TreeNode
        If TreeView1.Nodes.Count = 0 Then Return Nothing
        Return TreeView1.Nodes(0)
    End Function

    ''' <summary>
    ''' Empty tree, adding {"A","B","C"}: A is added as a root, B under A, and C under B with the
    ''' key. Adding {"A","B","D"} next reuses A and B and puts D beside C.
    ''' </summary>
    Public Sub AddItem(ByVal InputArray() As String, Optional ByVal KeyValue As String = "")
        Try
            LoopFindNode(FirstRoot(), InputArray, 0, KeyValue) '寻找节点
        Catch '这里希望外部判断
            ' LoopFindNode already catches its own exceptions, so a failed or Nothing path just
            ' adds nothing here.
            Return
        End Try
    End Sub
    Public Sub AddItem(ByVal InputValue As String, Optional ByVal KeyValue As String = "")
        ' The pipe separates levels, so "A|B|C" becomes the three-level path {"A","B","C"}.
        AddItem(Split(InputValue, "|"), KeyValue)
    End Sub

    ''' <summary>
    ''' It is raised after each node is created or removed. The value passed is VisibleCount, the
    ''' number of rows that fit in the view, not the total node count.
    ''' </summary>
    Public Event CountsChanged(ByVal NodeCounts As Integer)

    '''<summary>删除一个节点</summary>
    Public Sub RemoveNode(ByVal Node As System.Windows.Forms.TreeNode)
        ' A Nothing node throws inside the Try and is ignored, so nothing is removed and no event
        ' is raised.
        Try
            ' Root nodes have no Parent, so they must be removed from TreeView1.Nodes itself.
            If Node.Parent Is Nothing Then
                TreeView1.Nodes.Remove(Node)
            Else
                Node.Parent.Nodes.Remove(Node)
            End If
            RaiseEvent CountsChanged(VisibleCount) '2006年7月14日修复
        Catch
            Return
        End Try
    End Sub

    '''<summary>删除一个节点</summary>
    '''<param name="Key">删除节点的标识键值</param>
    Public Sub RemoveNode(ByVal Key As String)
        ' When the key is not found FindNode returns Nothing, which the overload above turns into
        ' a no-op.
        RemoveNode(FindNode(Key))
    End Sub

    '''<summary>删除一个节点</summary>
    Public Sub RemoveNode()
        ' With nothing selected this does nothing.
        RemoveNode(TreeView1.SelectedNode)
    End Sub

    '''<summary>修改一个节点</summary>
    Public Sub EditItem(ByVal KeyIndex As String, ByVal ReplaceText As String, Optional ByVal ReplaceKey As String = "")
        EditItem(FindNode(KeyIndex), ReplaceText, ReplaceKey)
    End Sub

    '''<summary>修改某个节点的文本</summary>
    '''<param name="Node">需要修改的节点</param>
    '''<param name="RepalceText">新的内容</param>
    Public Sub EditItem(ByVal Node As TreeNode, ByVal RepalceText As String, Optional ByVal ReplaceKey As String = "")
        If Node Is Nothing Then Return
        Node.Text = RepalceText
        ' An empty ReplaceKey leaves the old Tag, so this call cannot set a Tag to the empty
        ' string.
        If ReplaceKey <> "" Then Node.Tag = ReplaceKey
    End Sub

#End Region

#Region "------------------------------ 寻找节点 --------------------------------------"

    '''<summary>寻找一个节点</summary>
    '''<param name="KeyIndex">需要寻找的节点标识</param>
    Public Function FindNode(ByVal KeyIndex As String) As TreeNode
        Dim subNode As New TreeNode
        Dim treeNodeL As New TreeNode

        ' The roots are searched in order, and each root's subtree is searched before the next
        ' root, so with duplicate keys the first match in that order wins.
        Dim tempNodes As TreeNodeCollection = TreeView1.Nodes
        For Each treeNodeL In tempNodes
            subNode = FindNextNode(treeNodeL, KeyIndex)
            If Not subNode Is Nothing Then
                FindNode = subNode
                Exit Function
            End If
        Next
        Return Nothing
    End Function

    '''<summary>寻找下一个节点</summary>
    '''<param name="KeyIndex">需要寻找的节点标识</param>
    Private Function FindNextNode(ByVal Node As TreeNode, ByVal KeyIndex As String) As TreeNode
        ' Each child's Tag is tested in the loop and again as Node in the recursive call, which
        ' then searches that child's own children.
        If Node.Tag = KeyIndex Then Return Node

        Dim subNode As New System.Windows.Forms.TreeNode
        Dim tempNodes As TreeNodeCollection = Node.Nodes
        For Each subNode In tempNodes
            ' Every visited child's text goes to the console, and the matched node's text is
            ' written inside brackets.
            System.Console.WriteLine(subNode.Text)
            If subNode.Tag = KeyIndex Then
                System.Console.WriteLine("【" & subNode.Text & "】")
                Return subNode
            End If
            Dim subNodeNext As System.Windows.Forms.TreeNode = FindNextNode(subNode, KeyIndex)
            If Not subNodeNext Is Nothing Then Return subNodeNext
        Next
        Return Nothing
    End Function

    '''<summary>循环处理节点，创建不存在节点，赋值节点</summary>
    '''<param name="Values">要插入的数据值</param>
    '''<param name="StartIndex">开始数组的索引值</param>
    '''<param name="KeyValue">关键字值(是一种识别值)</param>
    Private Function LoopFindNode(ByVal m_Nodes As TreeNode, ByVal Values As String(), ByVal StartIndex As Integer, ByVal KeyValue As String) As TreeNode
        ' Walks Values from StartIndex. Each value except the last is looked for under the current
        ' node (or among the roots at level 0); a match makes it recurse one level deeper and
        ' return. At the first miss it creates the remaining values as a chain of new nodes. Every
        ' exception is swallowed, leaving any nodes already created in place.
        Dim Index As Integer
        Dim Str_Node As TreeNode
        Dim subNode As TreeNode
        Try
            Dim myNewNode As Boolean = False
            '如果到达了最深的一层，那么直接返回
            If Values.Length = StartIndex Then Return Nothing

            '如果没有指定父节点，那么就是根节点
            If m_Nodes Is Nothing Then myNewNode = True
            Str_Node = New TreeNode

            For Index = StartIndex To Values.Length - 1
                Dim SearchValue As String = Values(Index)
                ' The last value is never searched, so adding "A|B|C" twice leaves two C leaves
                ' under B. A one-value path always adds a new root node.
                If (Not myNewNode) _
                    AndAlso Index <> Values.Length - 1 Then
                    ' On the first call m_Nodes is the first root. A path starting with its text
                    ' recurses with that same node and the next index, and that call then finds
                    ' the matching child below it.
                    If m_Nodes.Text = SearchValue Then
                        '相等的情况下：如果下一层的搜索符合条件，就调用自己下一层
                        LoopFindNode(m_Nodes, Values, Index + 1, KeyValue)
                        Return Nothing
                    Else
                        '①首先在下一层搜索
                        If Index > 0 Then
                        ' From level 1 on, only the current node's direct children are compared,
                        ' by Text.
                        For Each subNode In m_Nodes.Nodes
                            Str_Node = subNode
                            If Str_Node.Text = SearchValue Then
                                '相等的情况下：如果下一层的搜索符合条件，就调用自己下一层
                                LoopFindNode(Str_Node, Values, Index + 1, KeyValue)
                                Return Nothing
                            End If
                        Next
                        End If
                        '②在同一层搜索
                        If Index = 0 Then '父级是根节点,套根节点
                            ' Root nodes are searched only for the first value. A
                            ' deeper level with no match falls through and is created under
                            ' m_Nodes.
                            For Each subNode In TreeView1.Nodes
                                Str_Node = subNode
                                If Str_Node.Text = SearchValue Then
                                    '相等的情况下：如果下一层的搜索符合条件，就调用自己下一层
                                    LoopFindNode(Str_Node, Values, Index + 1, KeyValue)
                                    Return Nothing
                                End If
                            Next
                        Else
                            '不搜索
                        End If
                    End If

                End If
                ' Reached on a miss or at the last value. From here on each remaining value
                ' becomes a new node chained under the one before it.
                Str_Node = New TreeNode(SearchValue)
                If KeyValue <> "" Then
                    ' Only the leaf gets the key, so FindNode locates whole paths by their final
                    ' node.
                    If Index = Values.Length - 1 Then '只有最后一个节点添加了关键值
                        Str_Node.Tag = KeyValue
                    End If
                End If

                '第一个节点加入的集合是不一样的，它没有父节点，第二次开始才有父节点
                If Index = 0 Then
                    ' Level 0 has no parent node, so the new node goes into the root collection.
                    TreeView1.Nodes.Add(Str_Node)
                Else
                    m_Nodes.Nodes.Add(Str_Node)
                End If
                ' Raised once for each node created, so a path of three new levels raises it three
                ' times.
                RaiseEvent CountsChanged(VisibleCount) '2006年7月14日修复
                ' Moving down to the new node means the next value is compared against a node with
                ' no children, so it is created as well.
                m_Nodes = Str_Node
                myNewNode = False
            Next

        Catch ex As System.Exception
        End Try
    End Function

#End Region

#Region "------------------------------ WithEvents 节点操作 ---------------------------------"


#Region "------------------------------ 共用属性（前做辅值） --------------------------------"

    '''<summary>获取树节点值参数</summary> 
    '''<param name="Node">树节点名</param>
    '''<remarks>有个缺陷，当更换节点之后，是Key属性始终是存在，但是值currentnode</remarks>
    <EditorBrowsable(EditorBrowsableState.Never), Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public Property Key(Optional ByVal Node As System.Windows.Forms.TreeNode = Nothing) As String
        Get
            If Node Is Nothing Then
                ' With no node passed and nothing selected, SelectedNode is Nothing and reading
                ' its Tag throws.
                Return CType(TreeView1.SelectedNode.Tag, String)
            Else
                Return Node.Tag
            End If
        End Get
        Set(ByVal Value As String)
            If Node Is Nothing Then
                ' Setting with no node and no selection throws in the same way.
                TreeView1.SelectedNode.Tag = Value
            Else
                Node.Tag = Value
            End If
        End Set
    End Property

#End Region

#Region " WithEvents TreeView1. "

    ''' <summary>
    ''' These events are re-raised with Me as sender, so handlers see the wrapper and not TreeView1.
    ''' </summary>
    Public Event AfterCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs)

    Public Event AfterExpand(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs)

    '该属性在选定节点时发生。
    Public Event AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs)

    ''' <summary>
    ''' The Before events pass on the inner tree's own TreeViewCancelEventArgs, so setting e.Cancel
    ''' in a handler here cancels the check, expand or select.
    ''' </summary>
    Public Event BeforeCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewCancelEventArgs)
    Public Event BeforeExpand(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewCancelEventArgs)
    Public Event BeforeSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewCancelEventArgs)

    Public Event Click(ByVal sender As Object, ByVal e As System.EventArgs)


    Private Sub TreeView1_AfterCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles TreeView1.AfterCheck
        RaiseEvent AfterCheck(Me, e)
    End Sub

    Private Sub TreeView1_AfterExpand(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles TreeView1.AfterExpand
        RaiseEvent AfterExpand(Me, e)
    End Sub

    Private Sub TreeView1_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles TreeView1.AfterSelect
        RaiseEvent AfterSelect(Me, e)
    End Sub

    Private Sub TreeView1_BeforeCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewCancelEventArgs) Handles TreeView1.BeforeCheck
        RaiseEvent BeforeCheck(Me, e)
    End Sub

    Private Sub TreeView1_BeforeExpand(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewCancelEventArgs) Handles TreeView1.BeforeExpand
        RaiseEvent BeforeExpand(Me, e)
    End Sub

    Private Sub TreeView1_BeforeSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewCancelEventArgs) Handles TreeView1.BeforeSelect
        RaiseEvent BeforeSelect(Me, e)
    End Sub

    Private Sub TreeView1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TreeView1.Click
        RaiseEvent Click(Me, e)
    End Sub

#End Region

#Region "------------------------------ WithEvents 其它 -------------------------------------"

    Public Event DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs)
    Private Sub TreeView1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TreeView1.DoubleClick
        RaiseEvent DoubleClick(Me, e)
    End Sub


#Region " WithEvents 回车发TAB  "

    <Description("回车自动发送Tab键")> _
    Public Property EnterSendTab() As Boolean
        Get
            Return mEnterSendTab
        End Get
        Set(ByVal Value As Boolean)
            mEnterSendTab = Value
        End Set
    End Property

    Public Event KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
    Private Sub TreeView1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TreeView1.KeyDown
        ' The event is raised first so a handler can set e.Handled and stop the Enter-to-Tab step
        ' below.
        RaiseEvent KeyDown(Me, e)

        If e.Handled Then Exit Sub
        If Not mEnterSendTab Then Exit Sub

        ' Only Enter moves focus, and only when EnterSendTab is on.
        If e.KeyCode = Keys.Enter Then
            SendKeys()
        End If
    End Sub

    Public Sub SendKeys()
        ' Flush first processes the messages already queued, so earlier keys are handled before
        ' the Tab. SendWait then sends Tab to the active window and waits until it is processed,
        ' moving focus as a real Tab key would.
        System.Windows.Forms.SendKeys.Flush()
        System.Windows.Forms.SendKeys.SendWait("{Tab}")
    End Sub

#End Region

    Public Event KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
    Public Event KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
    ''' <summary>
    ''' The backing field for EnterSendTab, off until set.
    ''' </summary>
    Private mEnterSendTab As Boolean = False

    Private Sub TreeView1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TreeView1.KeyPress
        RaiseEvent KeyPress(Me, e)
    End Sub

    Private Sub TreeView1_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TreeView1.KeyUp
        RaiseEvent KeyUp(Me, e)
    End Sub


    '该属性在树节点中的文本发生更改时发生。
    Public Event TextChanged(ByVal sender As Object, ByVal e As System.EventArgs)
    Private Sub TreeView1_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TreeView1.TextChanged
        ' The sender is replaced with the wrapper here too, matching the other forwarded events.
        RaiseEvent TextChanged(Me, e)
    End Sub

#End Region

#End Region

End Class
