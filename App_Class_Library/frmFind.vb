''' <summary>
''' Collects a search criterion from the user and turns it into a SQL WHERE fragment for the caller.
''' The caller registers searchable columns with NewItem, giving each a caption, a column expression
''' and a data type, kept in three parallel arrays with the same index as the list entries. The user
''' picks a column, types a value and presses OK, Cancel or All. Each button handler stores a result
''' kind and a string, then closes the form. The caller reads ReturnType and ReturnValue afterwards,
''' and Clear resets everything so the form can be reused.
''' </summary>
Public Class frmFind
 
    Dim mvarItem() As String
    Dim mvarFields() As String
    ''' <summary>
    ''' Kept parallel to mvarItem and mvarFields and exposed by DataType, but the OK handler builds
    ''' text comparisons without reading it.
    ''' </summary>
    Dim mvarFieldsType() As FieldsType

    Enum FieldsType
        Other = 0
        Numberic = 1
        Strings = 2
        Dates = 3
    End Enum

    '检索定义
    Public mvarReturnType As Type
    Enum Type
        Cancel = 0
        OK = 1
        All = 2
    End Enum

    '检索到之后，向用户返回 Sql 命令
    Dim mvarReturnValue As String

    '类的创建
    Public Sub New()

        MyBase.New()

        '此调用是 Windows 窗体设计器所必需的。
        InitializeComponent()

        '清除文本
        txtInPut.Text = ""

    End Sub

    ''' <summary>
    ''' If the form is closed without a button, this keeps its last assigned value, which is Cancel
    ''' (0) if it was never set.
    ''' </summary>
    Public ReadOnly Property ReturnType() As Type
        Get
            Return mvarReturnType
        End Get
    End Property

    Public ReadOnly Property ReturnValue() As String
        Get
            Return mvarReturnValue
        End Get
    End Property

    ''' <summary>
    ''' Index is shared with Fields and DataType. Before any NewItem the arrays are Nothing or
    ''' empty, so any index throws.
    ''' </summary>
    Default Public Property Item(ByVal Index As Integer) As String
        Get
            Return mvarItem(Index)
        End Get
        Set(ByVal Value As String)
            mvarItem(Index) = Value
        End Set
    End Property

    Public Property Fields(ByVal Index As Integer) As String
        Get
            Fields = mvarFields(Index)
        End Get
        Set(ByVal Value As String)
            mvarFields(Index) = Value
        End Set
    End Property

    Public Property DataType(ByVal Index As Integer) As FieldsType
        Get
            DataType = mvarFieldsType(Index)
        End Get
        Set(ByVal Value As FieldsType)
            mvarFieldsType(Index) = Value
        End Set
    End Property

    Public Sub NewItem(ByVal ItemName As String, ByVal Fields As String, Optional ByVal FieldsType As FieldsType = FieldsType.Strings)

        ' Clear leaves the arrays with Length 0, so that case restarts them like Nothing does.
        ' Otherwise the arrays are enlarged with earlier entries kept, and the new entry is
        ' written at index mvarItem.Length - 1.
        If mvarItem Is Nothing OrElse mvarItem.Length <= 0 Then
            ReDim mvarItem(0)
            ReDim mvarFields(0)
            ReDim mvarFieldsType(0)
        Else
            ReDim Preserve mvarItem(mvarItem.Length)
            ReDim Preserve mvarFields(mvarItem.Length)
            ReDim Preserve mvarFieldsType(mvarItem.Length)
        End If

        '添加到 ListBox
        lstItem.Item(-1) = ItemName

        '添加缓冲
        mvarItem(mvarItem.Length - 1) = ItemName

        '添加标题字段
        mvarFields(mvarItem.Length - 1) = Fields

        '添加字段类型
        mvarFieldsType(mvarItem.Length - 1) = FieldsType

    End Sub

    Public Sub Clear()

        '清空数据
        txtInPut.Text = ""

        'ListBox 清空
        lstItem.Items.Clear()

        '清除缓冲
        ReDim mvarItem(-1)

        '清空标题字段
        ReDim mvarFields(-1)

        '添加字段类型
        ReDim mvarFieldsType(-1)

    End Sub

    Private Sub frmFind_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        '定位窗口屏幕中央
        Me.Left = (System.Windows.Forms.Screen.PrimaryScreen.Bounds.Width / 2) - (Me.Width / 2)
        ' For a 1080-pixel screen and a 300-pixel form, Top = 540 - 150 = 390. The line above
        ' applies the same formula to Left.
        Me.Top = (System.Windows.Forms.Screen.PrimaryScreen.Bounds.Height / 2) - (Me.Height / 2)

        ' Preselects the first column when there are entries but no selection, so OK has a field
        ' to use.
        If lstItem.ItemCounts > 0 AndAlso lstItem.SelectedIndex < 0 Then lstItem.SelectedIndex = 0

    End Sub

    Private Sub frmFind_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated

        cmdOK.Focus()

    End Sub

    Private Sub cmdOK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdOK.Click

        Dim index As Integer

        index = lstItem.SelectedIndex
        ' With no selection, the first column is used.
        If index < 0 Then index = 0

        Dim Where As String = ""
        ' Doubling single quotes keeps the value inside the SQL literal, e.g. O'Neil becomes
        ' O''Neil.
        Dim Value As String = Replace(txtInPut.Text, "'", "''")

        ' For column Name, exact mode gives Name = 'O''Neil'. Any other mode gives Name Like
        ' '%O''Neil%', a substring match.
        If rbtJQ.Checked Then
            Where = mvarFields(index) & " = '" & Value & "'"
        ElseIf rbtMH.Checked Then
            Where = mvarFields(index) & " Like '%" & Value & "%'"
        Else
            Where = mvarFields(index) & " Like '%" & Value & "%'"
        End If

        mvarReturnValue = Where

        '返回成功
        mvarReturnType = Type.OK

        Me.Close()

    End Sub

    Private Sub cmdCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdCancel.Click

        '返回取消
        mvarReturnType = Type.Cancel

        '返回
        mvarReturnValue = ""

        Me.Close()

    End Sub

    Private Sub cmdAll_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdAll.Click
        '返回成功
        mvarReturnType = Type.All
        ' Returns the literal text All instead of a WHERE clause, so callers must check ReturnType
        ' before using ReturnValue as SQL.
        mvarReturnValue = "All"
        Me.Close()
    End Sub

    Private Sub txtInPut_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtInPut.TextChanged

        ' OK is enabled only when there is text and a column is selected. The list's selection
        ' handler reruns this check.
        cmdOK.Enabled = (txtInPut.Text <> "" AndAlso lstItem.SelectedIndex >= 0)

    End Sub

    Private Sub lstItem_SelectIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstItem.SelectIndexChanged
        Call txtInPut_TextChanged(sender, e)
        Call txtInPut.Focus()
    End Sub

    Private Sub txtInPut_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtInPut.Enter
        ' Selecting all the text on entry lets a newly typed value replace the previous one.
        Call txtInPut.SelectAll()
    End Sub

End Class
