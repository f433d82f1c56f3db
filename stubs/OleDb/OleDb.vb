'Stand-in for System.Data.OleDb (the Jet/Access OLE DB provider), with only the types and members that the
'project calls. The work is handed on to SQLite through Mono.Data.Sqlite: the database is the file named by
'"Data Source=" in the connection string, created from the schema script PropertyFee.sql when it is missing.
'Of Jet SQL only what SQLite cannot read is translated: #date# literals, and CCur/CDbl as SQLite functions.
Imports System.Data.Common
Imports System.Globalization
Imports System.IO
Imports Mono.Data.Sqlite

Namespace Global.System.Data.OleDb

  Public Class OleDbConnection
    Friend Sqlite As SqliteConnection
    Public Property ConnectionString As String = ""

    Public Sub New()
    End Sub

    Public Sub New(ByVal ConnectionString As String)
      Me.ConnectionString = ConnectionString
    End Sub

    Public ReadOnly Property State As ConnectionState
      Get
        If Sqlite Is Nothing Then Return ConnectionState.Closed
        Return Sqlite.State
      End Get
    End Property

    '相对路径以程序目录为准，反斜杠作路径分隔符；文件不存在时用程序目录中的PropertyFee.sql建库
    Public Sub Open()
      Dim Builder As New DbConnectionStringBuilder With {.ConnectionString = ConnectionString}
      Dim Base As String = AppDomain.CurrentDomain.BaseDirectory
      Dim FileName As String = Path.Combine(Base, CStr(Builder("Data Source")).Replace("\"c, Path.DirectorySeparatorChar))
      Dim IsNew As Boolean = Not File.Exists(FileName)
      Sqlite = New SqliteConnection("Data Source=" & FileName & ";Journal Mode=WAL;Default Timeout=30")
      Sqlite.Open()
      If Not IsNew Then Exit Sub
      Try
        Using Trans As SqliteTransaction = Sqlite.BeginTransaction(), Cmd As New SqliteCommand(File.ReadAllText(Path.Combine(Base, "PropertyFee.sql")), Sqlite)
          Cmd.ExecuteNonQuery()
          Trans.Commit()
        End Using
      Catch
        Close()
        File.Delete(FileName)
        Throw
      End Try
    End Sub

    Public Sub Close()
      If Sqlite IsNot Nothing Then Sqlite.Dispose() : Sqlite = Nothing
    End Sub

    '延迟事务（BEGIN）：开始时不占写锁，其他连接照常读写
    Public Function BeginTransaction() As OleDbTransaction
      Return New OleDbTransaction(Sqlite.BeginTransaction(True))
    End Function

    Public Shared Sub ReleaseObjectPool()
      SqliteConnection.ClearAllPools()
    End Sub
  End Class

  Public Class OleDbTransaction
    Private ReadOnly Sqlite As SqliteTransaction

    Friend Sub New(ByVal Sqlite As SqliteTransaction)
      Me.Sqlite = Sqlite
    End Sub

    Public Sub Commit()
      Sqlite.Commit()
    End Sub

    Public Sub Rollback()
      Sqlite.Rollback()
    End Sub
  End Class

  Public Class OleDbParameter
    Public Property Value As Object

    Public Sub New()
    End Sub

    '与OLE DB相同，参数按位置对应SQL中的“?”，名称不参与绑定
    Public Sub New(ByVal Name As String, ByVal Value As Object)
      Me.Value = Value
    End Sub
  End Class

  Public Class OleDbCommand
    Public Property CommandText As String = ""
    Public Property Connection As OleDbConnection
    '同一SQLite连接上的语句都在其事务中，Transaction仅保存
    Public Property Transaction As OleDbTransaction
    Public ReadOnly Property Parameters As New List(Of OleDbParameter)

    Public Sub New()
    End Sub

    Public Sub New(ByVal CommandText As String)
      Me.CommandText = CommandText
    End Sub

    Public Sub New(ByVal CommandText As String, ByVal Connection As OleDbConnection)
      Me.CommandText = CommandText
      Me.Connection = Connection
    End Sub

    Public Function CreateParameter() As OleDbParameter
      Return New OleDbParameter
    End Function

    Public Function ExecuteNonQuery() As Integer
      Using Cmd As SqliteCommand = ToSqlite()
        Return Cmd.ExecuteNonQuery()
      End Using
    End Function

    Public Function ExecuteReader(ByVal Behavior As CommandBehavior) As OleDbDataReader
      Return New OleDbDataReader(ToSqlite().ExecuteReader(Behavior))
    End Function

    Public Sub Dispose()
      Parameters.Clear()
    End Sub

    Friend Function ToSqlite() As SqliteCommand
      If Connection Is Nothing OrElse Connection.State <> ConnectionState.Open Then
        Throw New InvalidOperationException("命令的连接不存在或者没有打开。")
      End If
      Dim Cmd As New SqliteCommand(JetSql(CommandText), Connection.Sqlite)
      For Each Parameter As OleDbParameter In Parameters
        Cmd.Parameters.Add(New SqliteParameter With {.Value = Parameter.Value})
      Next
      Return Cmd
    End Function

    '引号外的#日期#（按当前区域设置书写）改为'yyyy-MM-dd HH:mm:ss'，其余原样
    Private Shared Function JetSql(ByVal Sql As String) As String
      ' Jet reads a #...# literal as month/day/year in every locale, while TryParse here follows
      ' the current culture, so the same literal can be read as a different day.
      Dim Text As New Text.StringBuilder, Quoted As Boolean, i As Integer, Day As Date
      Do While i < Sql.Length
        Dim Ending As Integer = Sql.IndexOf("#"c, i + 1)
        If Sql(i) = "'"c Then Quoted = Not Quoted
        If Sql(i) = "#"c AndAlso Not Quoted AndAlso Ending > 0 AndAlso Date.TryParse(Sql.Substring(i + 1, Ending - i - 1), Day) Then
          Text.Append("'" & Day.ToString("yyyy-MM-dd HH:mm:ss", CultureInfo.InvariantCulture) & "'")
          i = Ending + 1
        Else
          Text.Append(Sql(i))
          i += 1
        End If
      Loop
      Return Text.ToString
    End Function
  End Class

  Public Class OleDbDataReader
    Private ReadOnly Sqlite As SqliteDataReader

    Friend Sub New(ByVal Sqlite As SqliteDataReader)
      Me.Sqlite = Sqlite
    End Sub

    Default Public ReadOnly Property Item(ByVal Name As String) As Object
      Get
        Return Sqlite(Name)
      End Get
    End Property

    Public Function Read() As Boolean
      Return Sqlite.Read()
    End Function
  End Class

  Public Class OleDbDataAdapter
    Public Property SelectCommand As OleDbCommand

    Public Function Fill(ByVal DataSet As DataSet, ByVal SrcTable As String) As Integer
      Using Cmd As SqliteCommand = SelectCommand.ToSqlite(), Adapter As New SqliteDataAdapter(Cmd)
        Fill = Adapter.Fill(DataSet, SrcTable)
      End Using
      JetNames(DataSet.Tables(SrcTable))
    End Function

    Public Function Fill(ByVal DataTable As DataTable) As Integer
      Using Cmd As SqliteCommand = SelectCommand.ToSqlite(), Adapter As New SqliteDataAdapter(Cmd)
        Fill = Adapter.Fill(DataTable)
      End Using
      JetNames(DataTable)
    End Function

    '嵌套联接里未起别名的列，SQLite名为“Code:1”，Jet名为列名本身（Code）；报表按列名取字段
    Private Shared Sub JetNames(ByVal Table As DataTable)
      For Each Column As DataColumn In Table.Columns
        Dim Name As String = Text.RegularExpressions.Regex.Replace(Column.ColumnName, ":\d+$", "")
        If Name <> Column.ColumnName AndAlso Not Table.Columns.Contains(Name) Then Column.ColumnName = Name
      Next
    End Sub

    Public Sub Dispose()
      SelectCommand = Nothing
    End Sub
  End Class

  'Jet的CCur/CDbl注册为SQLite函数：文本按Val取数，NULL仍为NULL（函数内不能抛出异常）
  <SqliteFunction(Name:="CDBL", Arguments:=1, FuncType:=FunctionType.Scalar)>
  Friend Class JetCDbl
    Inherits SqliteFunction
    Public Overrides Function Invoke(ByVal Args() As Object) As Object
      If IsDBNull(Args(0)) Then Return Args(0)
      Return Val(Args(0) & "")
    End Function
  End Class

  ''' <summary>
  ''' Here CCUR returns the same unrounded Val result as CDBL, while Jet's CCur yields a Currency
  ''' value rounded to four decimal places.
  ''' </summary>
  <SqliteFunction(Name:="CCUR", Arguments:=1, FuncType:=FunctionType.Scalar)>
  Friend Class JetCCur
    Inherits JetCDbl
  End Class

End Namespace
