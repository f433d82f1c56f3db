Option Explicit On 
Imports System.Data.OleDb
Imports System.Windows.Forms

Partial Public Class ADO_Dot_Net

  '事务处理中是否发生了错误
  Private blnHappenErr As Boolean = False

  '数据库连接处理相关变量==============================================================================
  Private cnn As New OleDbConnection '数据库连接
  ''' <summary>
  ''' Holds the text last given to the ConnectString setter or the one-argument constructor. The
  ''' getter returns this field rather than cnn.ConnectionString, so after the one-argument
  ''' constructor the two differ until the setter runs.
  ''' </summary>
  Private vConnectString As String = ""
  ''' <summary>
  ''' Main command object, bound to cnn by both constructors. BeginTrans points it at trsCnn, and
  ''' CommitTrans or RollbackTrans point it back at cnn.
  ''' </summary>
  Private cmm As New OleDbCommand '数据库操作命令

  '事务处理变量
  Private blnTransRunning As Boolean = False
  ''' <summary>
  ''' Current transaction. TransactionBegin creates it on cnn and BeginTrans creates it on trsCnn;
  ''' both write this same field.
  ''' </summary>
  Private trs As OleDbTransaction
  ''' <summary>
  ''' Separate connection used only by the BeginTrans/CommitTrans/RollbackTrans group. It copies
  ''' cnn's connection string on first use, is opened for each transaction and is closed when the
  ''' transaction ends.
  ''' </summary>
  Private trsCnn As New OleDbConnection
  ''' <summary>
  ''' Runs the statements that ExecuteTrans receives while a BeginTrans transaction is running. Its
  ''' connection and transaction are set in BeginTrans.
  ''' </summary>
  Private trsCmm As New OleDbCommand

  '如果ConnectString是可以写的话，当用户写ConnectString时，如果与实例建立时有区
  '别，就应该关闭再创建新的连接，再打开
  Public Property ConnectString() As String
    Get
      Return vConnectString
    End Get
    Set(ByVal Value As String)
      ' The raw value is stored first, so the getter reflects it even if reopening the connection
      ' below fails.
      vConnectString = Value
      ' State 1 is ConnectionState.Open. OleDbConnection does not accept a new ConnectionString
      ' while open, so the connection is closed, changed and reopened, which keeps it open
      ' afterwards.
      If cnn.State = 1 Then '如果连接是打开的
        cnn.Close()
        cnn.ConnectionString = Value
        cnn.Open()
      Else
        cnn.ConnectionString = Value
      End If
      ' Re-binds the command so that statements run against the connection just configured.
      cmm.Connection = cnn
    End Set
  End Property


  '返回当前连接的OleDbConnection 数据连接
  '2009.3.22加约定，如果没有连接信息，就有调用默认的ConnectTo连接
  Public Property Connect() As OleDbConnection
    Get
      ' An empty connection string makes the getter call ConnectTo("") first. Callers of Connect
      ' never have to configure the connection themselves.
      If cnn.ConnectionString = "" Then ConnectTo("")
      ' State 0 is ConnectionState.Closed, so the caller always receives an opened connection.
      If cnn.State = 0 Then cnn.Open()
      Return cnn
    End Get
    Set(ByVal Value As OleDbConnection)
      ' Replaces cnn but does not update vConnectString. After this, the ConnectString getter can
      ' report a different string than the connection uses.
      cnn = Value
      cmm.Connection = cnn
    End Set
  End Property

  '返回命令
  '2009.3.22加约定，如果没有连接信息，就有调用默认的ConnectTo连接
  Property Command() As OleDbCommand
    Get
      ' Unlike Connect, this getter may call ConnectTo("") but never opens the connection.
      If cnn.ConnectionString = "" Then ConnectTo("")
      Return cmm '请注意，2009.3.22之前cmm的连接是建立在实例建立时的，这里更新过，自动处理cmm的连接
    End Get
    Set(ByVal Value As OleDbCommand)
      ' The replacement command keeps whatever connection it already has; cnn is not attached
      ' here.
      cmm = Value '  cmm必须另有其他地方建立连接
    End Set
  End Property

  Public ReadOnly Property CommandString() As String
    Get
      ' Returns the text of whichever command was last assigned to cmm, including text set by the
      ' transaction or query paths.
      Return cmm.CommandText
    End Get
  End Property

  ''' <summary>
  ''' Setting this replaces trs only. It does not attach the transaction to cmm and does not change
  ''' blnTransRunning.
  ''' </summary>
  Property Transaction() As OleDbTransaction
    '事务处理对象的读写
    Get
      Return trs
    End Get
    Set(ByVal Value As OleDbTransaction)
      trs = Value
    End Set
  End Property

  ''' <summary>
  ''' Starts a transaction on the main connection cnn and hands it to the caller. It does not set
  ''' blnTransRunning, so ExecuteTrans, CommitTrans and RollbackTrans treat it as if no transaction
  ''' exists.
  ''' </summary>
  Public Function TransactionBegin() As OleDbTransaction
    ' 功能：开始事务处理,通过返回的值，自己进行事务操作
    '2009.3.22加约定，如果没有连接信息，就有调用默认的ConnectTo连接
    If cnn.ConnectionString = "" Then ConnectTo("")
    If cnn.State = 0 Then cnn.Open()
    ' BeginTransaction needs an open connection, which is why the Open call comes first.
    trs = cnn.BeginTransaction()
    ' Attaching trs to cmm lets commands on cmm take part in it, because OleDb requires the
    ' transaction on each command of a connection with a pending transaction.
    cmm.Transaction = trs
    Return trs
  End Function

  ''' <summary>
  ''' Opens a transaction on the dedicated trsCnn connection for use with ExecuteTrans, CommitTrans
  ''' and RollbackTrans. A second call while one is running returns False and does nothing.
  ''' </summary>
  Public Function BeginTrans() As Boolean
    '此函数开始事务处理，与CommitTrans和RollbackTrans配合完成事务操作
    On Error GoTo Debug
    '如果事务已经开始了就不运行了==================================
    If blnTransRunning Then Exit Function
    ' Clears the error flag left by any earlier transaction. Failures seen by ExecuteTrans,
    ' CommitTrans or RollbackTrans set this flag again, and CommitTrans then rolls back.
    blnHappenErr = False

    '开始前先释放连接池====================================
    OleDbConnection.ReleaseObjectPool()

    '创建事务处理用的连接=================================
    If trsCnn.ConnectionString = "" Then
      ' Runs only the first time, when trsCnn has no connection string yet. Later transactions
      ' reuse the copied string even if cnn's string changes.
      ConnectTo("")
      trsCnn.ConnectionString = cnn.ConnectionString
      trsCmm.Connection = trsCnn
    End If

    '开始事务处理=======================================
    If trsCnn.State = 0 Then trsCnn.Open()
    ' The transaction belongs to trsCnn, so only commands on that connection can take part in it.
    trs = trsCnn.BeginTransaction
    ' cmm is moved to trsCnn together with trs, so statements issued through cmm while the
    ' transaction runs are part of it.
    cmm.Connection = trsCnn
    cmm.Transaction = trs '2005.4.2添加，改进，如果其中有命令执行的话
    trsCmm.Transaction = trs 'trsCmm，通过其自动计算事务状态的ExecuteTrans
    ' This flag is what ExecuteTrans, CommitTrans, RollbackTrans and Transing check;
    ' TransactionBegin never sets it.
    blnTransRunning = True
    BeginTrans = True
    Exit Function
' Any failure above marks the transaction as failed and is rethrown with the error description
' appended.
Debug:
    blnHappenErr = True
    Throw New Exception("事务开始时发生错误！描述：" & Err.Description)
  End Function

  ''' <summary>
  ''' Commits the BeginTrans transaction, or rolls it back instead when an error was recorded since
  ''' BeginTrans. It returns False when no transaction is running or the commit fails.
  ''' </summary>
  Public Function CommitTrans() As Boolean
    '此函数表示事务处理成功，与BeginTrans配合完成事务操作
    '如果以前发生了错误，则不执行确认，而是直接就回滚，即全不要
    On Error GoTo Debug
    ' Any earlier ExecuteTrans failure forces a rollback, so a partly failed unit of work is never
    ' committed.
    If blnHappenErr Then RollbackTrans() : Exit Function
    '如果事务没有开始就不运行了
    If blnTransRunning = False Then Exit Function
    ' blnTransRunning is cleared only after a successful commit. If Commit throws, the handler
    ' sets the error flag and the transaction stays marked as running.
    trs.Commit()
    blnTransRunning = False
    trsCnn.Close()
    ' Restores cmm to the main connection so later commands do not target the closed trsCnn.
    cmm.Connection = cnn
    CommitTrans = True
    Exit Function
Debug:
    blnHappenErr = True
    CommitTrans = False
  End Function

  ''' <summary>
  ''' Undoes the BeginTrans transaction, closes trsCnn and returns cmm to cnn. It returns False when
  ''' nothing is running or the rollback itself fails.
  ''' </summary>
  Public Function RollbackTrans() As Boolean
    '功能：回滚事务处理
    '此函数表示事务处理中出现错误，需要回滚，之前的动作全不算数，与BeginTrans配合完成事务操作
    On Error GoTo Debug
    '如果事务没有开始就不运行了
    If blnTransRunning = False Then Exit Function
    trs.Rollback()
    blnTransRunning = False
    trsCnn.Close()
    cmm.Connection = cnn
    RollbackTrans = True
    Exit Function
Debug:
    blnHappenErr = True
    RollbackTrans = False
  End Function

  ''' <summary>
  ''' Runs a non-query statement either directly or inside the running BeginTrans transaction. Any
  ''' exception sets the error flag before it is rethrown, which makes a later CommitTrans roll
  ''' back.
  ''' </summary>
  Public Function ExecuteTrans(ByVal cmmText As String) As Boolean
    '无论是否开始事务处理（是否用Begin开始事务），直接用此函数执行语句，自己会判断
    Try
      ' Without a BeginTrans transaction, the statement goes through CommandTo, the same route
      ' used by the other non-transactional paths.
      If blnTransRunning = False Then
        '此时没有开始事务处理，直接执行即可，转换成Execute的过程
        CommandTo(cmmText)
      Else
        '此时已经开始了，用事务处理连接来完成，所以要保证事务处理连接处于事务处理中
        trsCmm.CommandText = cmmText
        ' trsCmm already carries trsCnn and trs from BeginTrans, so only its text changes per
        ' statement.
        trsCmm.ExecuteNonQuery()
      End If
      Return True
    Catch
      blnHappenErr = True
      Throw
    End Try
  End Function 'ExecuteTrans

  ''' <summary>
  ''' True only between a successful BeginTrans and the following CommitTrans or RollbackTrans.
  ''' </summary>
  Public ReadOnly Property Transing() As Boolean
    Get
      Return blnTransRunning
    End Get
  End Property

  '数据适配器、数据集、数据表处理相关变量==============================================
  Dim da As New OleDbDataAdapter '数据适配器
  ''' <summary>
  ''' Target of DataSetNew and DataSetTo, and the source for Counts when a table name is given.
  ''' </summary>
  Dim ds As New DataSet '数据集
  ''' <summary>
  ''' The working table. Queries, filtering, sorting, row editing, row lookup and sums all operate
  ''' on it.
  ''' </summary>
  Dim dt As New DataTable '数据表
  ''' <summary>
  ''' Snapshot of a row's values taken before an edit or delete. Update and RemoveData build their
  ''' Where clause from it so that they match the row as it was read.
  ''' </summary>
  Dim ArryWhere() As Object


  ''' <summary>
  ''' FilterDataTable and SortDataTable rebuild their queries from this adapter's SelectCommand
  ''' text, so replacing the adapter changes what they start from.
  ''' </summary>
  Property DataAdapter() As OleDbDataAdapter
    Get
      Return da
    End Get
    Set(ByVal Value As OleDbDataAdapter)
      da = Value
    End Set
  End Property

  ''' <summary>
  ''' Sets the shared adapter's SelectCommand to whatever CommandTo returns for the text. Every fill
  ''' path goes through here, so the adapter always holds the last query filled.
  ''' </summary>
  Function DataAdapterTo(ByVal SelectString As String) As OleDbDataAdapter
    Try
      da.SelectCommand = CommandTo(SelectString)
      Return da
    Catch err As Exception
      Throw New Exception("系统建立数据适配器时发生错误！" & vbCrLf & vbCrLf & "错误描述：" & err.Message & vbCrLf & vbCrLf & "错误命令：" & SelectString)
    End Try
  End Function

  Property DataSet() As DataSet
    Get
      Return ds
    End Get
    Set(ByVal Value As DataSet)
      '2009.4.2时加
      ds = Value
    End Set
  End Property
  ''' <summary>
  ''' Replaces all content of the DataSet with one table filled from the query. Empty arguments show
  ''' an exclamation box (style 48) and return Nothing.
  ''' </summary>
  Function DataSetNew(ByVal TableName As String, ByVal SelectString As String) As DataSet
    '重新建立数据表，即重新填充数据集
    If SelectString = "" Then MsgBox("新建立数据集查询字符串不能空！", 48) : Return Nothing
    If TableName = "" Then MsgBox("新建立数据集的表名不能空！", 48) : Return Nothing

    ' Clear removes the rows and Reset also drops the tables and schema, so the fill below starts
    ' from an empty DataSet.
    ds.Clear()
    ds.Reset()
    DataAdapterTo(SelectString).Fill(ds, TableName)
    Return ds
  End Function
  ''' <summary>
  ''' Adds or appends to a table in the existing DataSet without clearing it. Filling the same table
  ''' name twice merges the rows into that table.
  ''' </summary>
  Function DataSetTo(ByVal TableName As String, ByVal SelectString As String) As DataSet
    '再次向 DataSet填表，不断添加
    '           2009年11月5日 15:36:46 添加
    If SelectString = "" Then MsgBox("填充数据集查询字符串不能空！", 48) : Return Nothing
    If TableName = "" Then MsgBox("填充数据集的表名不能空！", 48) : Return Nothing

    DataAdapterTo(SelectString).Fill(ds, TableName)
    Return ds
  End Function

  Property DataTable() As DataTable
    Get
      Return dt
    End Get
    Set(ByVal Value As DataTable)
      ' Replacing the table also refreshes the view and drops the current row, so dr never points
      ' into the old table.
      dt = Value
      mDataView = dt.DefaultView
      If dr Is Nothing = False Then dr = Nothing
    End Set
  End Property

  ''' <summary>
  ''' Fills the working table from a query and returns it. An empty argument returns the current
  ''' table unchanged. Text without SELECT anywhere, in any case, is executed through CommandTo
  ''' instead, and the table is returned untouched.
  ''' </summary>
  Function DataTableTo(Optional ByVal SelectString As String = "") As DataTable
    Try
      If SelectString <> "" Then
        '命令中没有SELECT，用Execute执行
        If InStr(UCase(SelectString), "SELECT") <= 0 Then CommandTo(SelectString) : Exit Try
        '除非是过滤，否则所有新建立数据表都将设置mReloadString
        If isFilter = False Then mReloadString = SelectString
        ' Reset drops the old columns as well as the rows, so a query with a different shape does
        ' not inherit the previous schema.
        dt.Reset()
        If dr Is Nothing = False Then dr = Nothing
        ' The current row is released above because its table has just been rebuilt.
        DataAdapterTo(SelectString).Fill(dt)
        mDataView = dt.DefaultView
      End If
      Return dt
    Catch err As Exception
      ' On failure the table is left empty and schema-less before the wrapped exception, which
      ' includes the failing text, is thrown.
      dt.Reset()
      Throw New Exception("系统建立数据表时发生错误！" & vbCrLf & vbCrLf & "错误描述：" & err.Message & vbCrLf & vbCrLf & "错误命令：" & SelectString)
    End Try
  End Function

  '数据表的增加功能，可以编辑，可以修改的行，在执行后，要么接收更新，要么拒绝更新
  Private Enum ModifyTypeEnum
    ''' <summary>
    ''' Edit state that drives AcceptChanges. NewRow sets AddNew, EditRow sets EditMode, any Remove
    ''' sets Remove, and AcceptChanges or RejectChanges return it to None.
    ''' </summary>
    None = 0 '非更新状态，此时不能保存
    EditMode = 1 '编辑模式，此时不能增加数据
    AddNew = 2 '新增加模式，此时不能修改
    Remove = 3 '移除
  End Enum
  ''' <summary>
  ''' Edit state of the working table; only the row-editing methods in this class change it.
  ''' </summary>
  Dim ModifyType As ModifyTypeEnum = ModifyTypeEnum.None '此属性不公开

  ''' <summary>
  ''' Commits the pending row change. With ModifyDataBase True and a reload query set, it first
  ''' writes the change to the database through InsertInto, Update or RemoveData, then accepts it in
  ''' memory. Without a reload query, the change is only accepted in memory.
  ''' </summary>
  Sub AcceptChanges(Optional ByVal ModifyDataBase As Boolean = True)
    Dim OperCaption As String = "保存数据到数据库"
    Try
      Select Case ModifyType
        Case ModifyTypeEnum.None
          '非更新状态，此时不能保存
        Case ModifyTypeEnum.AddNew
          '新增加模式，此时不能修改
          OperCaption = "插入数据"
          ' A row from NewRow is detached until here, so it is added to the table before the
          ' Insert statement is built.
          dt.Rows.Add(dr) '插入到表中
          If ModifyDataBase Then
            If mReloadString <> "" Then
              ' The helpers report their own errors and return False; the empty exception only
              ' routes control to the rollback in the Catch.
              If InsertInto() = False Then Throw New Exception("")
            End If
          End If
        Case ModifyTypeEnum.EditMode
          '编辑模式，此时不能增加数据
          OperCaption = "修改数据"
          If ModifyDataBase Then
            If mReloadString <> "" Then
              If Update() = False Then Throw New Exception("")
            End If
          End If
        Case ModifyTypeEnum.Remove
          '移除
          OperCaption = "删除数据"
          If ModifyDataBase Then
            If mReloadString <> "" Then
              If RemoveData() = False Then Throw New Exception("")
            End If
          End If
      End Select
      ' In-memory acceptance happens only after the database write succeeded.
      dt.AcceptChanges() '修改DiffGram，不是从数据库中修改
      ModifyType = ModifyTypeEnum.None
    Catch err As Exception
      ' Undoes all pending in-memory changes, which removes a row just added or restores one
      ' marked deleted, then rethrows with the operation's caption.
      dt.RejectChanges() '再恢复DiffGram的原始状态
      Throw New Exception(OperCaption & "时发生错误！" & vbCrLf & vbCrLf & err.Message)
    Finally
    End Try
  End Sub

  ''' <summary>
  ''' Builds and runs an Insert statement for dr. The table name comes from the reload query. For
  ''' example, "Select A,B From T Where X=1" yields "Insert Into T". The helper returns False on any
  ''' failed precondition or error.
  ''' </summary>
  Private Function InsertInto() As Boolean
    On Error GoTo Error_Debug
    If ModifyType <> ModifyTypeEnum.AddNew Then MsgBox("非插入模式，不能用于数据插入...", 48, "编程期错误") : Return False
    If dr Is Nothing Then MsgBox("当前数据行为空值，不能插入数据...", 48, "编程期错误") : Return False
    If dt.Columns.Count = 0 Then MsgBox("当前数据表的列数为0，不能插入数据...", 48, "编程期错误") : Return False
    If mReloadString = "" Then MsgBox("数据表的查询字符串为空值，不能修改数据..." & vbCrLf & vbCrLf & "建议：用DataTableTo进行数据的查询！", 48, "编程期错误") : Return False

    '1、查询字符串通过算法转换为插入的命令：查询命令的Select部分替换成Insert Into
    Dim CommandString As String = PickUp_Select(mReloadString)  ' 选择部分
    ' Cuts the text from the first FROM onward, using a plain InStr rather than a whole-word
    ' match.
    CommandString = Trim(Mid(CommandString, InStr(UCase(CommandString), "FROM"))) '剔除Select部分
    ' Drops the four letters of FROM plus the following spaces, leaving the table part of the
    ' query.
    CommandString = Trim(Mid(CommandString, 5))  ' 剔除From关键字
    CommandString = "Insert Into " & CommandString

    '1 造表命令Insert Into SheetName(Columns) Values (Values)
    Dim ValueColumns As String = "", ValueString As String = ""
    Dim iCol As Integer
    For iCol = 0 To dt.Columns.Count - 1
      ' Null columns are left out entirely, so the database supplies their defaults.
      If dr(iCol) Is DBNull.Value = False Then
        ValueColumns = ValueColumns & "," & dt.Columns(iCol).ColumnName '每一个字段
        Select Case LCase(dt.Columns(iCol).DataType.Name)
          Case "byte", "decimal", "double", "int16", "int32", "int64", "sbyte", "single", "uint16", "uint32", "uint64"
            ' Numeric columns go in unquoted through Val. For example, an Int32 value 5 becomes
            ' "5"; text that is not numeric becomes 0.
            ValueString = ValueString & "," & Val(dr(iCol) & "") '数字不用加“'”
          Case "boolean"
            ' Booleans are written as 1 or 0.
            ValueString = ValueString & "," & IIf(CBool(dr(iCol)), 1, 0) '布尔类型的
          Case Else
            ' Everything else is quoted, with single quotes doubled. For example, O'K becomes
            ' 'O''K', giving "Insert Into T (A,B) Values (5,'O''K')".
            ValueString = ValueString & ",'" & Replace(dr(iCol) & "", "'", "''") & "'"
        End Select
      End If
    Next iCol
    '组成Insert命令
    CommandString = CommandString & " (" & Mid(ValueColumns, 2) & ") Values (" & Mid(ValueString, 2) & ")"
    CommandTo(CommandString)

    Return True
' Reached only through On Error. It shows the error, puts the description, stack trace and reload
' query on the clipboard, and the function returns its default value of False.
Error_Debug:
    MsgBox("插入数据时发生错误..." & vbCrLf & vbCrLf & Err.Description, 16, "错误信息已经发送到剪贴板")
    Clipboard.SetDataObject(Err.Description & vbCrLf & Err.GetException().StackTrace & vbCrLf & vbCrLf & "查询字符串：" & mReloadString)
  End Function

  ''' <summary>
  ''' Builds and runs an Update statement for dr. Set assigns every column its current value, and
  ''' Where matches every non-null value captured in ArryWhere by EditRow, so the row is found by
  ''' its old contents.
  ''' </summary>
  Private Function Update() As Boolean
    On Error GoTo Error_Debug
    If ModifyType <> ModifyTypeEnum.EditMode Then MsgBox("非修改模式，不能用于数据修改...", 48, "编程期错误") : Return False
    If dr Is Nothing Then MsgBox("当前数据行为空值，不能修改数据...", 48, "编程期错误") : Return False
    If dt.Columns.Count = 0 OrElse dt.Rows.Count = 0 Then MsgBox("当前数据行或者列为空值，不能修改数据...", 48, "编程期错误") : Return False
    If mReloadString = "" Then MsgBox("数据表的查询字符串为空值，不能修改数据..." & vbCrLf & vbCrLf & "建议：用DataTableTo进行数据的查询！", 48, "编程期错误") : Return False

    '1、查询字符串通过算法转换为更新的命令：查询命令的Select部分替换成Update
    Dim CommandString As String = PickUp_Select(mReloadString)
    CommandString = Trim(Mid(CommandString, InStr(UCase(CommandString), "FROM"))) '剔除Select部分
    CommandString = Trim(Mid(CommandString, 5))  ' 剔除From关键字
    CommandString = "Update " & CommandString

    '2、需要建立Where语句
    '修改命令的基础是借助于dr以及ArryWhere这个旧的而修改数据之前的数组中的各个数值，建立依据于行的更新语句，而不是依赖于字段的更新语句
    Dim ValueString As String = "", WhereString As String = ""
    Dim iCol As Integer
    ' Each column contributes to both clauses. Null current values become NULL in Set, while null
    ' old values are left out of Where.
    For iCol = 0 To dt.Columns.Count - 1
      Select Case LCase(dt.Columns(iCol).DataType.Name)
        Case "byte", "decimal", "double", "int16", "int32", "int64", "sbyte", "single", "uint16", "uint32", "uint64"
          '数字不用加'符号
          ValueString = ValueString & "," & dt.Columns(iCol).ColumnName & "=" & If(dr(iCol) Is DBNull.Value, "NULL", CStr(Val(dr(iCol) & "")))
          ' Old numeric values are matched with Val, so they compare as numbers. For example, A=5
          ' becomes " And A=5".
          If ArryWhere(iCol) Is DBNull.Value = False Then
            WhereString = WhereString & " And " & dt.Columns(iCol).ColumnName & "=" & Val(ArryWhere(iCol) & "")
          End If
        Case "boolean"
          '布尔类型的不用加符号，但其值用1和0表示
          If ArryWhere(iCol) Is DBNull.Value = False Then
            WhereString = WhereString & " And " & dt.Columns(iCol).ColumnName & "=" & IIf(CBool(ArryWhere(iCol)), 1, 0)
          End If
          ValueString = ValueString & "," & dt.Columns(iCol).ColumnName & "=" & If(dr(iCol) Is DBNull.Value, "NULL", IIf(CBool(dr(iCol)), 1, 0))
        Case Else
          If ArryWhere(iCol) Is DBNull.Value = False Then
            WhereString = WhereString & " And " & dt.Columns(iCol).ColumnName & "='" & Replace(ArryWhere(iCol) & "", "'", "''") & "'"
          End If
          ValueString = ValueString & "," & dt.Columns(iCol).ColumnName & "=" & If(dr(iCol) Is DBNull.Value, "NULL", "'" & Replace(dr(iCol) & "", "'", "''") & "'")
      End Select
    Next iCol
    ' Mid(...,6) drops the leading " And ". For example, " And A=5 And B='x'" becomes "A=5 And
    ' B='x'".
    CommandString = CommandString & " Set " & Mid(ValueString, 2) & " Where " & Mid(WhereString, 6)
    CommandTo(CommandString)

    Return True
Error_Debug:
    MsgBox("修改数据时发生错误..." & vbCrLf & vbCrLf & Err.Description, 16, "错误信息已经发送到剪贴板")
    Clipboard.SetDataObject(Err.Description & vbCrLf & Err.GetException().StackTrace & vbCrLf & vbCrLf & "查询字符串：" & mReloadString)
  End Function
  ''' <summary>
  ''' Builds and runs "Delete From &lt;table&gt; Where ..." from the reload query and the values
  ''' captured by Remove into ArryWhere. Null old values are left out of the Where clause.
  ''' </summary>
  Private Function RemoveData() As Boolean
    On Error GoTo Error_Debug
    If ModifyType <> ModifyTypeEnum.Remove Then MsgBox("非删除模式，不能进行数据的删除...", 48, "编程期错误") : Return False
    If dt.Columns.Count = 0 Then MsgBox("当前数据表的列数为0，不能删除数据...", 48, "编程期错误") : Return False
    If mReloadString = "" Then MsgBox("数据表的查询字符串为空值，不能删除数据..." & vbCrLf & vbCrLf & "建议：用DataTableTo进行数据的选择查询！", 48, "编程期错误") : Return False

    '1、查询字符串通过算法转换为删除的命令：查询命令的Select部分替换成Delete From
    Dim CommandString As String = PickUp_Select(mReloadString)
    CommandString = Trim(Mid(CommandString, InStr(UCase(CommandString), "FROM"))) '剔除Select部分
    CommandString = Trim(Mid(CommandString, 5))  ' 剔除From
    CommandString = "Delete From " & CommandString

    '2、需要建立Where语句
    '删除命令的基础是借助于ArryWhere这个旧的而删除数据之前的数组中的各个数值，建立依据于行的删除语句，而不是依赖于字段的删除语句
    Dim WhereString As String = ""
    Dim iCol As Integer
    For iCol = 0 To dt.Columns.Count - 1
      ' ArryWhere must be at least as long as the column count, which holds when Remove captured
      ' it from a row of this table.
      If ArryWhere(iCol) Is DBNull.Value = False Then
        Select Case LCase(dt.Columns(iCol).DataType.Name)
          Case "byte", "decimal", "double", "int16", "int32", "int64", "sbyte", "single", "uint16", "uint32", "uint64"
            '数字不用加'符号
            WhereString = WhereString & " And " & dt.Columns(iCol).ColumnName & "=" & Val(ArryWhere(iCol) & "")
          Case "boolean"
            '布尔类型的不用加符号，但其值用1和0表示
            WhereString = WhereString & " And " & dt.Columns(iCol).ColumnName & "=" & IIf(CBool(ArryWhere(iCol)), 1, 0)
          Case Else
            WhereString = WhereString & " And " & dt.Columns(iCol).ColumnName & "='" & Replace(ArryWhere(iCol) & "", "'", "''") & "'"
        End Select
      End If
    Next iCol
    ' Strips the leading " And " in the same way as Update.
    CommandString = CommandString & " Where " & Mid(WhereString, 6)
    CommandTo(CommandString)

    Return True
Error_Debug:
    MsgBox("删除数据时发生错误..." & vbCrLf & vbCrLf & Err.Description, 16, "错误信息已经发送到剪贴板")
    Clipboard.SetDataObject(Err.Description & vbCrLf & Err.GetException().StackTrace & vbCrLf & vbCrLf & "查询字符串：" & mReloadString)
  End Function

  ''' <summary>
  ''' Discards every pending change in the table, not just the current row, and leaves edit mode.
  ''' </summary>
  Sub RejectChanges()
    dt.RejectChanges()
    ModifyType = ModifyTypeEnum.None
  End Sub

  ''' <summary>
  ''' Query used to reload the table and to derive the table name for the Insert, Update and Delete
  ''' statements. DataTableTo sets it unless a filter or sort is running.
  ''' </summary>
  Private mReloadString As String = ""
  Property ReloadString() As String
    Get
      Return mReloadString
    End Get
    Set(ByVal Value As String)
      mReloadString = Value
    End Set
  End Property
  ''' <summary>
  ''' Refills the working table from the given query, or from the stored reload query when none is
  ''' given. With neither, it returns Nothing.
  ''' </summary>
  Function ReLoad(Optional ByVal SelectString As String = "") As DataTable
    '2009.3.21可以接受一个新的查询字符串，不再仅限于用mReloadString
    Try
      If SelectString = "" Then
        Try
          ' Errors on the stored-query path are shown in a message box, after which the function
          ' returns Nothing rather than throwing.
          If mReloadString = "" Then Return Nothing

          Return DataTableTo(mReloadString)
        Catch err As Exception
          MsgBox("发生意外错误！描述：" & err.Message, 48, "编程期错误！")
        End Try
      Else
        Return DataTableTo(SelectString)
      End If
    Catch err As Exception
      ' The error text names the adapter's last command when no query was passed.
      Throw New Exception("系统重新建立数据表时发生错误！" & vbCrLf & vbCrLf & "错误描述：" & err.Message & _
                          vbCrLf & vbCrLf & "错误命令：" & If(SelectString = "", da.SelectCommand.CommandText, SelectString))
    End Try
  End Function

  ''' <summary>
  ''' Row count of the working table, or of the named DataSet table. An unknown name makes ds.Tables
  ''' return Nothing, so reading Rows throws.
  ''' </summary>
  ReadOnly Property Counts(Optional ByVal TableName As String = "") As Integer
    '返回记录总数
    Get
      If TableName = "" Then
        Return dt.Rows.Count
      Else
        Return ds.Tables(TableName).Rows.Count
      End If
    End Get
  End Property


  '过滤表功能============================================================================
  Dim mDataView As New DataView '过滤表
  ''' <summary>
  ''' DataTableTo and the DataTable setter replace this field with the table's DefaultView after
  ''' each fill.
  ''' </summary>
  Property DataView() As DataView
    Get
      Return mDataView
    End Get
    Set(ByVal Value As DataView)
      mDataView = Value
    End Set
  End Property

  ''' <summary>
  ''' Last filter text passed in, recorded even when the filtered query later fails.
  ''' </summary>
  Dim mFilter As String
  ''' <summary>
  ''' The setter swallows every exception. FilterDataTable itself already reports errors in a
  ''' message box.
  ''' </summary>
  Property Filter(Optional ByVal IsReplace As Boolean = False) As String
    Get
      Return mFilter
    End Get
    Set(ByVal Value As String)
      '可选参数IsReplace，如果为 True，表示过滤条件不累加而是替换，默认为False，即累加过滤条件
      '           2009年11月6日 11:49:01 可以读写
      Try
        FilterDataTable(Value, IsReplace)
      Catch
      End Try
    End Set
  End Property
  ''' <summary>
  ''' True only while FilterDataTable or SortDataTable re-query, so DataTableTo keeps mReloadString
  ''' pointing at the unfiltered query.
  ''' </summary>
  Dim isFilter As Boolean = False  '在过滤表的情况下自动保存查询字符串
  ''' <summary>
  ''' Re-queries the database with a changed Where clause built from the adapter's last command.
  ''' Because that command already includes any earlier filter, repeated calls build on each other
  ''' unless IsReplace is True. It returns Nothing when no query has run yet or on error.
  ''' </summary>
  Function FilterDataTable(ByVal FilterString As String, Optional ByVal IsReplace As Boolean = False) As DataTable
    '可选参数IsReplace，如果为 True，表示过滤条件不累加而是替换，默认为False，即累加过滤条件
    '2009.3.22 完全改变算法，考虑了with情况，而不仅仅是Where的情况
    '2009年10月17日 21:34:50 早已实现过滤
    Try
      mFilter = FilterString
      ' No earlier query means there is nothing to rebuild, so nothing is filtered.
      If da.SelectCommand Is Nothing OrElse da.SelectCommand.CommandText = "" Then Return Nothing

      '取出命令中的Where语句，替换成过滤命令，如果没有Where语句就加上，O了，不考虑with
      Dim CommandString As String = da.SelectCommand.CommandText

      Dim SaveCommandString As String = CommandString
      ' The clause pieces are cut by whole-word keyword search; a Having part is not included in
      ' any of them.
      Dim WhereString As String = PickUp_Where(CommandString) '如果没有Where语句返回""
      Dim OrderString As String = PickUp_Order(CommandString) '如果没有Order语句返回""
      Dim SelectString As String = PickUp_Select(CommandString) 'Select部分
      Dim GroupString As String = PickUp_Group(CommandString)  '如果没有Group语句就返回""

      '程序说明：FilterString中不要包涵欲过滤数据集的表名，过滤时会自动根据表变化的，不要手动设置，自动处理，并且不包含排序关键字ORDER BY
      '          命令串的分析算法：
      '          最经典的命令为Select XXXXX From TableName Where XXXXXX Group By XXXX Order By XXXXX，其他命令都不常见
      '程序功能：1、重新设置过滤查询字符串CommandString：将Where语句后的过滤条件重新根据FilterString和IsReplace重新设置Where短语
      '          2、重新设置数据视图的RowFilter过滤条件，2009.4.2改进


      If IsReplace Then
        '不管有无Where语句，将其后的条件替换成新的条件语句
        If FilterString = "" Then
          '加入 GroupString，2009.4.2修改
          CommandString = SelectString & " " & GroupString & " " & OrderString
        Else
          '加入 GroupString，2009.4.2修改
          CommandString = SelectString & " Where " & FilterString & " " & GroupString & " " & OrderString
        End If
      Else
        '将旧的过滤条件拿出来，分析==========================================
        ' 要注意分开：Where在Group 之前，排序之后；Having在GroupBy的后面，排序之前
        CommandString = SelectString & " " & Replace_Where(WhereString, FilterString) & " " & GroupString & " " & OrderString
      End If
      ' Set before the fill and cleared right after, so only this fill leaves mReloadString alone.
      isFilter = True
      DataTableTo(CommandString) '重新填充数据表
      isFilter = False  '马上设置为False
      Return dt
    Catch err As Exception
      ' Cleared again here because an exception skips the reset above. Errors are shown rather
      ' than thrown, and the function then returns Nothing.
      isFilter = False
      MsgBox("执行过滤处理时发生错误！" & vbCrLf & vbCrLf & err.Message, 48)
    End Try
  End Function

  '处理字符串的程序模块，由别的程序得到
  Function PickUp_Select(ByVal SqlString As String) As String
    '2009.3.26 添加，取出命令中的Select部分，SelectString在上面的命令中使用
    Try

      '当 Select 语句为空
      If Trim(SqlString) = "" Then Return ""

      ' Returns the text before the first whole-word clause keyword. Where is tried first, then
      ' Group By, Having and Order By. For example, "Select * From T Where A=1 Order By A" gives
      ' "Select * From T".
      Dim x As Integer
      x = mInstr(UCase(SqlString), "WHERE")
      If x > 0 Then
        Return Trim(Mid(SqlString, 1, x - 1))
      End If

      x = mInstr(UCase(SqlString), "GROUP BY")
      If x > 0 Then
        Return Trim(Mid(SqlString, 1, x - 1))
      End If

      x = mInstr(UCase(SqlString), "HAVING")
      If x > 0 Then
        Return Trim(Mid(SqlString, 1, x - 1))
      End If

      x = mInstr(UCase(SqlString), "ORDER BY")
      If x > 0 Then
        Return Trim(Mid(SqlString, 1, x - 1))
      End If

      ' No clause keyword: the whole query counts as the select part, untrimmed.
      Return SqlString
    Catch
      Return ""
    End Try
  End Function
  ''' <summary>
  ''' Returns the Where clause from the keyword up to Group By, Having or Order By, or "" when there
  ''' is none. For example, "Select * From T Where A=1 Order By A" gives "Where A=1".
  ''' </summary>
  Function PickUp_Where(ByVal SqlString As String) As String
    '如果没有Where语句返回""
    '当 Where 语句为空
    Try
      If Trim(SqlString) = "" Then Return ""

      Dim x As Integer
      x = mInstr(UCase(SqlString), "WHERE")
      If x <= 0 Then Return ""

      '去掉Where之前的
      Dim SqlString_No_Select As String = Mid(SqlString, x)

      ' 要注意分开：Where在Group 之前，排序之后；Having在GroupBy的后面，排序之前
      '如果有 GROUP 语句
      x = mInstr(UCase(SqlString_No_Select), "GROUP BY")
      If x > 0 Then
        Return Trim(Mid(SqlString_No_Select, 1, x - 1))
      End If

      x = mInstr(UCase(SqlString_No_Select), "HAVING")
      If x > 0 Then
        Return Trim(Mid(SqlString_No_Select, 1, x - 1))
      End If

      x = mInstr(UCase(SqlString_No_Select), "ORDER BY")
      If x > 0 Then
        Return Trim(Mid(SqlString_No_Select, 1, x - 1))
      End If

      Return Trim(SqlString_No_Select)
    Catch
      Return ""
    End Try
  End Function
  ''' <summary>
  ''' Returns the Group By clause up to Having or Order By, or "" when there is none. Its check for
  ''' empty input does not trim, unlike the other PickUp functions.
  ''' </summary>
  Function PickUp_Group(ByVal SqlString As String) As String
    '2009.4.2添加，如果没有Group语句就返回""，因为可以分析Group部分，
    '这里的Group部分就是Group By，后面分析Order语句和Where语句就不会包含Group关键词了，所以完整了
    Try
      If SqlString = "" Then Return "" '空字符串
      Dim x As Integer = mInstr(UCase(SqlString), "GROUP BY")
      If x <= 0 Then Return "" '没有Group语句
      Dim SqlString_No_Select As String = Mid(SqlString, x)

      ' 要注意分开：Where在Group 之前，排序之后；Having在GroupBy的后面，排序之前
      x = mInstr(UCase(SqlString_No_Select), "HAVING")
      If x > 0 Then
        Return Trim(Mid(SqlString_No_Select, 1, x - 1))
      End If

      x = mInstr(UCase(SqlString_No_Select), "ORDER BY")
      If x > 0 Then
        Return Trim(Mid(SqlString_No_Select, 1, x - 1))
      End If

      Return Trim(SqlString_No_Select)
    Catch
      Return ""
    End Try
  End Function
  ''' <summary>
  ''' Returns everything from the first whole-word Order By to the end. For example, "... Order By A
  ''' desc" gives "Order By A desc".
  ''' </summary>
  Function PickUp_Order(ByVal SqlString As String) As String
    '如果没有Order语句返回""
    Try
      If Trim(SqlString) = "" Then Return ""

      Dim x As Integer
      x = mInstr(UCase(SqlString), "ORDER BY")
      If x <= 0 Then Return ""

      Return Trim(Mid(SqlString, x))
    Catch
      Return ""
    End Try
  End Function

  ''' <summary>
  ''' Merges sort fields into an Order By clause and returns the new clause; on any exception it
  ''' returns the old one. A field not found as a whole word is appended. For example, "Order By
  ''' A,B" merged with "C" gives "Order By A,B,C". Matched fields are rewritten in place.
  ''' </summary>
  Function Replace_Order(ByVal OrderString As String, ByVal ReplaceString As String) As String
    '排序字符串，ReplaceString是上面的返回，2009年11月6日 11:50:06 添加
    Try
      If Trim(OrderString) = "" Then Return "Order By " & ReplaceString
      If Trim(ReplaceString) = "" Then Return OrderString

      ' Full-width commas are turned into ASCII commas before splitting, so both separators
      ' delimit fields.
      Dim SortString As String = Replace(OrderString, "，", ",") '使用中文逗号会使排序出问题的
      Dim x As Integer, x1 As Integer, SortStringNew As String = "", SortNewStr As String = ""
      Dim arSort() As String = Split(ReplaceString, ",")
      If arSort Is Nothing OrElse arSort.Length <= 0 Then Return OrderString

      For ii As Integer = 0 To arSort.Length - 1
        SortNewStr = Trim(arSort(ii))
        ' Searches the upper-cased clause for the upper-cased field as a whole word.
        x = mInstr(UCase(SortString), UCase(SortNewStr))
        If x > 0 Then
          '已经加入到排序的字段
          x1 = InStrRev(Mid(SortString, 1, x - 1), ",")
          If x1 > 0 Then
            '在中间，则前部分不替换，后边的替换
            Dim xx As Integer = mInstr(x + Len(SortNewStr), SortString, ",")
            If xx > 0 Then
              SortStringNew = Mid(OrderString, 1, x1 - 1) & "," & arSort(ii) & "," & Mid(OrderString, xx + 1)
            Else
              SortStringNew = Mid(OrderString, 1, x1 - 1) & "," & arSort(ii)
            End If
          Else
            '在字段的最前边，没有逗号分隔的
            Dim xx As Integer = mInstr(x + 1, SortString, ",")
            If xx > 0 Then
              '后边还有排序字段
              SortStringNew = "Order By " & arSort(ii) & "," & Trim(Mid(OrderString, xx + 1))
            Else
              SortStringNew = "Order By " & arSort(ii)
            End If
          End If
        Else
          '没有加入到排序
          SortStringNew = SortString & "," & SortNewStr
        End If
        ' Each field's result becomes the input for the next field, and the last result is
        ' returned.
        SortString = SortStringNew

      Next ii
      Return SortStringNew
    Catch
      Return OrderString
    End Try
  End Function

  ''' <summary>
  ''' Returns the text before the comparison operator of one condition. For example, "A&gt;=1" gives
  ''' "A", "B=2" gives "B" and "C Like 'x%'" gives "C". Replace_Where uses this to decide whether
  ''' two conditions refer to the same field. Text with no operator gives "".
  ''' </summary>
  Private Function PickField(ByVal InputString As String) As String
    ' Positions of Like and the two-character operators are added together; any non-zero sum skips
    ' the single-character search below.
    Dim x As Integer = mInstr(UCase(InputString), "LIKE") + InStr(InputString, ">=") + _
                       InStr(InputString, "<=") + InStr(InputString, "<>") + _
                       InStr(InputString, "><")
    If x <= 0 Then
      x = InStr(InputString, "=")
      If x <= 0 Then x = InStr(InputString, ">")
      If x <= 0 Then x = InStr(InputString, "<")
      If x <= 0 Then Return ""
    End If
    Return Trim(Mid(InputString, 1, x - 1))
  End Function
  ''' <summary>
  ''' Splits a condition list into parts on " AND ", removes every WHERE and strips enclosing
  ''' parentheses from each part. The input is upper-cased first, so the parts come back in upper
  ''' case, quoted values included. For example, "Where (A=1) And B=2" gives {"A=1", "B=2"}.
  ''' </summary>
  Private Function SplitWhere(ByVal SplitString As String) As String()
    Dim SplitStringUpDown As String = UCase(SplitString)

    SplitStringUpDown = Trim(Replace(SplitStringUpDown, "WHERE", ""))
    ' Only " AND " surrounded by spaces splits; Or conditions stay inside one part.
    Dim strArrayAnd() As String = Split(SplitStringUpDown, " AND ")
    Dim strArrayOr() As String

    Dim i, k As Integer
    Dim strArray() As String
    Dim strCondition As String
    For i = 0 To strArrayAnd.Length - 1
      strArrayOr = New String() {strArrayAnd(i)} '含OR的条件整体保留：拆开后会以AND连接
      If strArrayOr Is Nothing OrElse strArrayOr.Length = 1 Then
        '没有OR条件
        If strArray Is Nothing Then
          ReDim strArray(0)
        Else
          ReDim Preserve strArray(strArray.Length)
        End If
        strArray(strArray.Length - 1) = strArrayAnd(i)
      Else
        For k = 0 To strArrayOr.Length - 1
          If strArray Is Nothing Then
            ReDim strArray(0)
          Else
            ReDim Preserve strArray(strArray.Length)
          End If
          strArray(strArray.Length - 1) = strArrayOr(k)
        Next k
      End If
    Next
    If Not strArray Is Nothing Then
      Dim l As Integer
      For i = 0 To strArray.Length - 1
        strCondition = Trim(strArray(i))
        ' Strips one matching outer pair per pass until the first and last characters are no
        ' longer "(" and ")".
        For l = 0 To Len(strCondition)
          strCondition = Trim(strCondition)
          If Left(strCondition, 1) = "(" AndAlso Right(strCondition, 1) = ")" Then
            strCondition = Mid(strCondition, 2, Len(strCondition) - 2)
          Else
            Exit For
          End If
        Next l
        strArray(i) = Trim(strCondition)
      Next i
    End If
    Return strArray
  End Function
  
  ''' <summary>
  ''' Merges new filter conditions into an existing Where clause by field. An old condition on a
  ''' field that also appears in the new list is replaced, other old conditions are kept, and new
  ''' conditions on fields not yet present are appended. Every condition is wrapped in parentheses
  ''' and joined with And.
  ''' </summary>
  Function Replace_Where(ByVal WhereString As String, ByVal ReplaceString As String) As String
    Try
      ' With no old clause, the new text is used as is. With no new text, the old clause is
      ' returned unchanged.
      If Trim(WhereString) = "" Then Return "Where " & ReplaceString
      If Trim(ReplaceString) = "" Then Return WhereString

      Dim arStrOld() As String = SplitWhere(WhereString)
      Dim arStrNew() As String = SplitWhere(ReplaceString)
      If arStrNew Is Nothing OrElse arStrNew.Length <= 0 OrElse arStrOld Is Nothing OrElse arStrOld.Length <= 0 Then
        Return WhereString
      End If
      Dim i, ii As Integer
      Dim WhereStringNew As String = "", SingleField As String = ""
      For i = 0 To arStrOld.Length - 1
        SingleField = PickField(arStrOld(i))
        For ii = 0 To arStrNew.Length - 1
          If SingleField = PickField(arStrNew(ii)) Then
            ' The first new condition for the same field takes the old one's place, so the old
            ' position in the order is kept.
            WhereStringNew &= " And (" & arStrNew(ii) & ")"
            GoTo GoOldContinue
          End If
        Next ii
        WhereStringNew &= " And (" & arStrOld(i) & ")"
GoOldContinue:
      Next i
      For i = 0 To arStrNew.Length - 1
        SingleField = PickField(arStrNew(i))
        For ii = 0 To arStrOld.Length - 1
          If SingleField = PickField(arStrOld(ii)) Then GoTo GoNewContinue
        Next ii
        ' Only new conditions whose field does not appear among the old ones are added here, which
        ' avoids duplicates.
        WhereStringNew &= " And (" & arStrNew(i) & ")"
GoNewContinue:
      Next i

      ' Example: old "Where A=1 And B=2" and new "B=3 And C=4" produce " And (A=1) And (B=3) And
      ' (C=4)". Trimming and removing "And" then gives "Where (A=1) And (B=3) And (C=4)".
      If Len(WhereStringNew) >= 5 Then
        WhereStringNew = Trim(WhereStringNew)
        WhereStringNew = Mid(WhereStringNew, 4)
        WhereStringNew = "Where" & " " & Trim(WhereStringNew)
        Return WhereStringNew
      Else
        Return Trim(WhereStringNew)
      End If
    Catch
      Return WhereString
    End Try
  End Function

  ''' <summary>
  ''' Case-sensitive InStr from Start that accepts a hit only when the characters before and after
  ''' it are not ASCII letters. For example, "WHERE" inside "NOWHERE" is skipped. It returns the
  ''' position, or 0 when there is no whole-word hit.
  ''' </summary>
  Private Function mInstr(ByVal Start As Integer, ByVal Str1 As String, ByVal Str2 As String) As Integer
    '从指定位置开始查找字符
    On Error GoTo Debug
    Dim nPosition As Integer, nCorrect As Boolean, nStart As Integer

    nStart = Start
    Do While True
      nPosition = InStr(nStart, Str1, Str2, CompareMethod.Binary)
      nCorrect = True
      If nPosition > 0 Then
        '仅仅检查是不是一个完整的字段，第一个字符前一个不能是字母，后边一个不能是字母
        Dim iAsc As Integer
        ' The character before the hit is checked first; a letter there rejects the hit.
        iAsc = Asc(Mid(Str1, nPosition - 1, 1))
        If iAsc >= 65 AndAlso iAsc <= 90 Then
          '大写
        ElseIf iAsc >= 97 AndAlso iAsc <= 122 Then
          '小写
        Else
          ' A hit at the very end of the string has nothing after it and is accepted.
          If Mid(Str1, nPosition + Len(Str2), 1) <> "" Then
            iAsc = Asc(Mid(Str1, nPosition + Len(Str2), 1))
            If iAsc >= 65 AndAlso iAsc <= 90 Then
              '大写
            ElseIf iAsc >= 97 AndAlso iAsc <= 122 Then
              '小写
            Else
              Exit Do 'Exit while，true
            End If
          Else
            Exit Do
          End If
        End If
        ' A rejected hit resumes the search one character later, so a whole word after a partial
        ' one is still found.
        nStart = nPosition + 1
      Else
        Exit Do 'Exit while，true
      End If
    Loop
    Return nPosition
Debug:
    MsgBox(Err.Description)
    ' The error path shows the message and returns False, which converts to 0 and means "not
    ' found".
    Return False
  End Function
  ''' <summary>
  ''' Searches from the first character. Callers upper-case the text first because the match is
  ''' case-sensitive.
  ''' </summary>
  Private Function mInstr(ByVal str1 As String, ByVal str2 As String) As Integer
    '从开头查找优先，str1是想要查找的字符串，str2是要被查找的字符串，函数求str2串在str1串中的位置
    '手写的，功能与Instr()略有不同，查找更精确，保证str2是一个完整的字段，所以不仅效率低下相对，而且不增加Instr的竞争力
    Return mInstr(1, str1, str2)
  End Function


  ''' <summary>
  ''' Last sort text passed in, stored even when re-querying fails.
  ''' </summary>
  Private mSort As String
  ''' <summary>
  ''' Unlike Filter, the sort replaces the existing Order By by default. The setter swallows all
  ''' exceptions.
  ''' </summary>
  Property Sort(Optional ByVal IsReplace As Boolean = True) As String
    Get
      Return mSort
    End Get
    Set(ByVal Value As String)
      Try
        SortDataTable(Value, IsReplace)
      Catch
      End Try
    End Set
  End Property
  ''' <summary>
  ''' Re-queries with a new Order By, either replacing the old one or merging into it through
  ''' Replace_Order. It keeps the adapter's select, where and group parts, and does not change
  ''' mReloadString. It returns Nothing when no query has run or on error.
  ''' </summary>
  Function SortDataTable(ByVal SortString As String, Optional ByVal IsReplace As Boolean = True) As DataTable
    '"排序应该和通过命令行来排序差不多，应该是命令行的排序和DataView.Sort()一样，  
    '根据其手册，有沉余，不过老用户都知道，其针对命令来排序不用输入排序关键字， 
    '手册多数时候是"Column ASC" 或者Column DESC就可以了，因为排序关键字已
    '经输入过了，这种情况下沉余可以省略，但对于新用户，即首次排序来说，就需要输入排序关键字，进行份沉余。DataView将默认为ASC"
    '因此第二个参数可以省略！
    Try
      mSort = SortString
      '2009.4.9改，过滤时就重新建立新的表，如果表数据太多的话，就会出现问题，因此这样操作有严重的问题，却的好好反思一下
      If (da.SelectCommand Is Nothing _
        OrElse da.SelectCommand.CommandText = "") Then Return Nothing

      Dim CommandString As String = da.SelectCommand.CommandText

      ' Merge mode keeps the existing sort fields and adds or updates the given ones.
      If IsReplace = False Then
        CommandString = PickUp_Select(CommandString) & " " & PickUp_Where(CommandString) & " " & PickUp_Group(CommandString) & " " & _
                        Replace_Order(PickUp_Order(CommandString), SortString)
      Else
        ' Replace mode with empty text removes the ordering altogether.
        If SortString = "" Then
          CommandString = PickUp_Select(CommandString) & " " & PickUp_Where(CommandString) & " " & PickUp_Group(CommandString)
        Else
          CommandString = PickUp_Select(CommandString) & " " & PickUp_Where(CommandString) & " " & PickUp_Group(CommandString) & " Order By " & SortString
        End If
      End If
      isFilter = True
      DataTableTo(CommandString) '重新填充数据表
      isFilter = False  '马上设置为False
      Return dt
    Catch err As Exception
      isFilter = False
      MsgBox("执行排序程序时发生错误！" & vbNewLine & err.Message, 48)
    End Try
  End Function

  ''' <summary>
  ''' The current row. EditRow, Remove, InsertInto, Update, RowItem and the row setters all work on
  ''' it, and several getters change it as a side effect.
  ''' </summary>
  Private dr As DataRow

  Property DataRow() As DataRow
    Get
      Return dr
    End Get
    Set(ByVal Value As DataRow)
      dr = Value
    End Set
  End Property
  ''' <summary>
  ''' Reading this property also makes the indexed row the current row. Out-of-range indexes return
  ''' Nothing and leave dr as it was. The setter ignores Value and only selects the row at RowIndex.
  ''' </summary>
  Property DataRow(ByVal RowIndex As Integer) As DataRow
    Get
      Try
        If RowIndex >= 0 AndAlso RowIndex < dt.Rows.Count Then
          dr = dt.Rows(RowIndex) : Return dr
        Else : Return Nothing
        End If
      Catch : Return Nothing
      End Try
    End Get
    Set(ByVal Value As DataRow)
      If RowIndex >= 0 AndAlso RowIndex < dt.Rows.Count Then
        dr = dt.Rows(RowIndex)
      End If
    End Set
  End Property
  ''' <summary>
  ''' Selects a row by index without changing the edit mode. Out-of-range values are ignored.
  ''' </summary>
  WriteOnly Property RowIndex() As Integer
    '不涉及任何模式的转换
    Set(ByVal Value As Integer)
      Try
        If Value >= 0 AndAlso Value < dt.Rows.Count Then
          dr = dt.Rows(Value)
        End If
      Catch err As Exception

      End Try
    End Set
  End Property


  '与DataRow增删改的三个函数配套使用，三个函数仅仅为编辑状态，转换所需的数组
  Function EditRow(ByVal RowIndex As Integer) As DataRow '通过行的索引进行新建，相当于DataRow(RowIndex)
    '设置编辑模式转换
    If RowIndex >= 0 AndAlso RowIndex < dt.Rows.Count Then
      ' The values are captured before any edit, so Update can match the row as it was stored.
      dr = dt.Rows(RowIndex)
      ArryWhere = dr.ItemArray
      ModifyType = ModifyTypeEnum.EditMode
      Return dr
    End If
  End Function
  ''' <summary>
  ''' Edits the current row, or the first row when none is selected. With an empty table, it returns
  ''' Nothing and the mode is unchanged.
  ''' </summary>
  Function EditRow() As DataRow '不通过行的索引进行新建，一次包含空函数
    '空函数，默认第一行为编辑数据 dr，然后填充数组
    If dr Is Nothing Then
      If dt Is Nothing OrElse dt.Rows.Count = 0 Then Return Nothing
      dr = dt.Rows(0)
    End If
    ModifyType = ModifyTypeEnum.EditMode
    ArryWhere = dr.ItemArray
    Return dr
  End Function

  ''' <summary>
  ''' The row is created from the table's schema but stays detached until AcceptChanges adds it.
  ''' </summary>
  Function NewRow() As DataRow
    '设置插入模式转换，数组不用填充，因为是新插入的
    dr = dt.NewRow
    ModifyType = ModifyTypeEnum.AddNew
    Return dr
  End Function

  ''' <summary>
  ''' Values are captured before Delete because the current values of a deleted row can no longer be
  ''' read. RemoveData needs them for its Where clause.
  ''' </summary>
  Sub Remove()
    '使用表所有模式的公有数组来传递数据，增删改之后的自动匹配
    ArryWhere = dr.ItemArray
    dr.Delete()
    ModifyType = ModifyTypeEnum.Remove
  End Sub
  ''' <summary>
  ''' A Nothing argument falls back to the current row; otherwise the given row is deleted and
  ''' captured.
  ''' </summary>
  Sub Remove(ByVal dr_ As DataRow)
    If dr_ Is Nothing Then
      ArryWhere = dr.ItemArray
      dr.Delete()
    Else
      ArryWhere = dr_.ItemArray
      dr_.Delete()
    End If
    ModifyType = ModifyTypeEnum.Remove
  End Sub
  ''' <summary>
  ''' An out-of-range index cancels any pending mode instead of throwing.
  ''' </summary>
  Sub Remove(ByVal Index As Integer)
    If Index < 0 OrElse Index > dt.Rows.Count - 1 Then
      ModifyType = ModifyTypeEnum.None
    Else
      ArryWhere = dt.Rows(Index).ItemArray
      dt.Rows(Index).Delete()
      ModifyType = ModifyTypeEnum.Remove
    End If
  End Sub


  ''' <summary>
  ''' Optionally refills the table, then makes the row at RowIndex current and returns it. An empty
  ''' table gives Nothing, while an index past the last row throws the wrapped exception.
  ''' </summary>
  Function DataRowTo(Optional ByVal SelectString As String = "", Optional ByVal RowIndex As Integer = 0) As DataRow
    '设置传统模式时调用此方法，查询语句和行索引是非常必要的！
    '2010-10-08 23:25:40 改进，返回 Nothing，而不是抛出错误
    Try
      If SelectString <> "" Then DataTableTo(SelectString)
      If dt.Rows.Count > 0 Then
        ' RowIndex is not range-checked here; an invalid index raises an error that the Catch
        ' wraps.
        dr = dt.Rows(RowIndex)
      Else
        dr = Nothing '2010-10-08 23:25:06 加，数据表为空时才返回 null
      End If
      Return dr
    Catch err As Exception
      Throw New Exception("系统建立数据行时发生错误 ！" & vbCrLf & vbCrLf & "错误描述：" & err.Message & _
                          vbCrLf & vbCrLf & "错误命令：" & SelectString & "。行：" & RowIndex)
    End Try
  End Function
  ''' <summary>
  ''' Returns a field of the current row as text. DBNull becomes "" through the concatenation. An
  ''' unknown field throws.
  ''' </summary>
  ReadOnly Property RowItem(ByVal Fields As String) As String '行值
    Get
      If Fields = "" Then Throw New Exception("使用RowItem属性时设置的字段名称Fields不合法！")
      ' With no current row, reading DataRow(0) selects the first row as a side effect; an empty
      ' table returns "".
      If dr Is Nothing AndAlso DataRow(0) Is Nothing Then Return "" ' 2009.9.8 加
      Return DataRow()(Fields) & ""
    End Get
  End Property
  ReadOnly Property RowItem(ByVal Fields As Integer) As String '行值
    Get
      If Fields < 0 Then Throw New Exception("使用RowItem属性时设置的字段索引Fields不合法！")
      If dr Is Nothing AndAlso DataRow(0) Is Nothing Then Return "" ' 2009.9.8 加
      Return DataRow()(Fields) & ""
    End Get
  End Property

  ''' <summary>
  ''' Reads a field from the row at RowIndex, which also becomes the current row. Any failure, such
  ''' as a bad index or field, returns "".
  ''' </summary>
  ReadOnly Property RowItem(ByVal RowIndex As Integer, ByVal Fields As String) As String
    Get
      If Fields = "" Then Throw New Exception("使用RowItem属性时设置的字段名称Fields不合法！")
      Try
        Return DataRow(RowIndex)(Fields) & ""
      Catch
        Return ""
      End Try
    End Get
  End Property
  ReadOnly Property RowItem(ByVal RowIndex As Integer, ByVal Fields As Integer) As String
    Get
      If Fields < 0 Then Throw New Exception("使用RowItem属性时设置的字段索引Fields不合法！")
      Try
        Return DataRow(RowIndex)(Fields) & ""
      Catch
        Return ""
      End Try
    End Get
  End Property

  ''' <summary>
  ''' Returns the indexes of all rows whose field, compared as text, equals SelectValue. No match
  ''' returns Nothing rather than an empty array.
  ''' </summary>
  Function SelectRows(ByVal ColumnName As String, ByVal SelectValue As String) As Integer()
    '选择字段的值相等的一系列行，返回行的索引集合
    Dim iRow As Integer
    Dim ar() As Integer
    Try
      If Trim(ColumnName) = "" OrElse dt Is Nothing Then Return Nothing
      For iRow = 0 To dt.Rows.Count - 1
        If (dt.Rows(iRow).Item(ColumnName) & "") = SelectValue Then
          ' The array grows by one element per match, keeping earlier indexes.
          If ar Is Nothing Then ReDim ar(0) Else ReDim Preserve ar(ar.Length)
          ar(ar.Length - 1) = iRow
        End If
      Next iRow
      Return ar
    Catch err As Exception
      Return Nothing
    End Try
  End Function
  Function SelectRows(ByVal ColumnIndex As Integer, ByVal SelectValue As String) As Integer()
    '选择字段的值相等的一系列行，返回行的索引集合
    Dim iRow As Integer
    Dim ar() As Integer
    Try
      If dt Is Nothing OrElse ColumnIndex < 0 OrElse ColumnIndex >= dt.Columns.Count Then Return Nothing
      For iRow = 0 To dt.Rows.Count - 1
        If (dt.Rows(iRow).Item(ColumnIndex) & "") = SelectValue Then
          If ar Is Nothing Then ReDim ar(0) Else ReDim Preserve ar(ar.Length)
          ar(ar.Length - 1) = iRow
        End If
      Next iRow
      Return ar
    Catch err As Exception
      Return Nothing
    End Try
  End Function
  ''' <summary>
  ''' Index of the first row whose column text equals SelectValue, or -1 when there is no match, the
  ''' column is invalid or an error occurs.
  ''' </summary>
  Function SelectRow(ByVal ColumnIndex As Integer, ByVal SelectValue As String) As Integer
    '选择字段的值相等的一行，返回行的索引,2010年8月25日 21:41:06 由原来的Return Nothing 修改成-1
    Dim iRow As Integer
    Try
      If dt Is Nothing OrElse ColumnIndex < 0 OrElse ColumnIndex >= dt.Columns.Count Then Return -1
      For iRow = 0 To dt.Rows.Count - 1
        If (dt.Rows(iRow).Item(ColumnIndex) & "") = SelectValue Then
          Return iRow
        End If
      Next iRow
      Return -1
    Catch err As Exception
      Return -1
    End Try
  End Function

  Function SelectRow(ByVal ColumnName As String, ByVal SelectValue As String) As Integer
    '选择字段的值相等的一行，返回行的索引
    Dim iRow As Integer
    Try
      If Trim(ColumnName) = "" OrElse dt Is Nothing Then Return -1
      For iRow = 0 To dt.Rows.Count - 1
        If (dt.Rows(iRow).Item(ColumnName) & "") = SelectValue Then
          Return iRow
        End If
      Next iRow
      Return -1
    Catch err As Exception
      Return -1
    End Try
  End Function

  ''' <summary>
  ''' Adds up a column using Val on each value's text. Null or non-numeric values count as 0, and
  ''' "12abc" counts as 12. Any error, such as an unknown column, returns 0.
  ''' </summary>
  Function SumValue(ByVal ColumnName As String) As Double
    '求和功能
    Dim iRow As Integer
    Dim SumV As Double
    Try
      If dt Is Nothing Then Return 0
      SumV = 0
      For iRow = 0 To dt.Rows.Count - 1
        SumV = SumV + Val(dt.Rows(iRow).Item(ColumnName) & "")
      Next iRow
      Return SumV
    Catch err As Exception
      Return 0
    End Try
  End Function
  Function SumValue(ByVal ColumnIndex As Integer) As Double
    Dim iRow As Integer
    Dim SumV As Double
    Try
      If dt Is Nothing Then Return 0
      SumV = 0
      For iRow = 0 To dt.Rows.Count - 1
        SumV = SumV + Val(dt.Rows(iRow).Item(ColumnIndex) & "")
      Next iRow
      Return SumV
    Catch err As Exception
      Return 0
    End Try
  End Function

  ''' <summary>
  ''' Leaves cnn without a connection string, so the first use of Connect, Command or
  ''' TransactionBegin calls ConnectTo("").
  ''' </summary>
  Public Sub New()
    MyBase.New()
    ''设置数据命令集的数据连接，只操作语句，默认不连接任何数据库
    cmm.Connection = cnn
  End Sub

  ''' <summary>
  ''' Only stores the string. cnn is not configured here, so the lazy ConnectTo("") path still
  ''' applies.
  ''' </summary>
  Public Sub New(ByVal ConnectionString As String)
    MyBase.New()
    vConnectString = ConnectionString ' 保存连接信息
    '设置数据命令集的数据连接，只操作语句，不连接数据库
    cmm.Connection = cnn
  End Sub

  ''' <summary>
  ''' Empties the working table and closes the main connection. Errors are rethrown with the message
  ''' only.
  ''' </summary>
  Sub Closed()
    Try
      dt.Clear()
      cnn.Close()
    Catch err As Exception
      Throw New Exception(err.Message)
    End Try
  End Sub

  ''' <summary>
  ''' Selects between exact and partial matching for WhereLink.
  ''' </summary>
  Public Enum QueryTypeEnum '为了适应所有程序中使用，故保持与枚举类型一致
    Exactness = 1 '精确查找类型
    Matching = 2 '模糊查询类型
  End Enum
  ''' <summary>
  ''' Appends one condition to a Where text. Exact matching gives Field='Value' and partial matching
  ''' gives Field Like '%Value%', with single quotes doubled. For example, an empty Before with Name
  ''' and O'K gives "Name='O''K'". Adding City and X with partial matching then gives "Name='O''K'
  ''' And (City Like '%X%')".
  ''' </summary>
  Public Function WhereLink(ByVal [Before] As String, ByVal Field As String, ByVal Value As String, _
                            Optional ByVal QueryType As QueryTypeEnum = QueryTypeEnum.Exactness) As String
    'Select 布署构造代码，构造Where语句的函数
    Dim LinkString As String = ""
    '如果Value为空值，返回Before
    If Value = "" Or Field = "" Then
      ' An empty value or field adds nothing, so optional search inputs can be chained without
      ' checks.
      Return [Before]
    End If

    If QueryType = QueryTypeEnum.Exactness Then  '精确查找
      LinkString = Field & "='" & Replace(Value, "'", "''") & "'"
    ElseIf QueryType = QueryTypeEnum.Matching Then '模糊查询
      LinkString = Field & " Like '%" & Replace(Value, "'", "''") & "%'"
    End If

    If [Before] = "" Then
      Return LinkString
    Else
      Return [Before] & " And (" & LinkString & ")"
    End If
  End Function
  ''' <summary>
  ''' Same chaining for a ready-made condition. The first condition is left bare and later ones are
  ''' wrapped as "And (...)".
  ''' </summary>
  Public Function WhereLink(ByVal [Before] As String, ByVal LinkString As String) As String
    'Select 布署构造代码，构造Where语句的函数
    If [Before] = "" Then
      Return LinkString
    Else
      Return [Before] & " And (" & LinkString & ")"
    End If
  End Function


End Class
