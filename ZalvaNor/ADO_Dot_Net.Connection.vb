Option Explicit On
Imports System.Data.OleDb

Partial Public Class ADO_Dot_Net

  '默认连接：ConnectionString为空时用实例建立时保存的连接信息
  Public Function ConnectTo(ByVal ConnectionString As String) As OleDbConnection
    Try
      ' A non-empty argument replaces the stored connection text, so later ConnectTo("") calls
      ' reuse it.
      If ConnectionString <> "" Then vConnectString = ConnectionString
      ' The connection is reassigned only when the text differs, because an open OleDbConnection
      ' rejects a ConnectionString change; 0 is ConnectionState.Closed.
      If cnn.ConnectionString <> vConnectString Then
        If cnn.State <> 0 Then cnn.Close()
        cnn.ConnectionString = vConnectString
      End If
      ' The shared command is bound to the connection on every call, so CommandTo can execute it
      ' directly.
      cmm.Connection = cnn
      If cnn.State = 0 Then cnn.Open()
      Return cnn
    Catch err As Exception
      ' Only the inner exception's message survives, as text inside the new exception.
      Throw New Exception("系统连接数据库时发生错误！" & vbCrLf & vbCrLf & "错误描述：" & err.Message)
    End Try
  End Function

  '命令：SELECT只建立命令交给数据适配器，其它语句直接执行；事务进行中时在事务连接上执行
  Public Function CommandTo(ByVal CommandString As String) As OleDbCommand
    Try
      ' An unset connection is filled from the stored text through ConnectTo("").
      If cnn.ConnectionString = "" Then ConnectTo("")
      If cnn.State = 0 Then cnn.Open()
      cmm.CommandText = CommandString
      ' Leading spaces are trimmed and case is ignored. A SELECT gets a new command that is
      ' returned without being executed.
      If UCase(LTrim(CommandString)).StartsWith("SELECT") Then
        Dim SelectCmm As New OleDbCommand(CommandString, cnn)
        ' During a transaction, the SELECT command is moved onto trsCnn and enlisted in trs.
        If blnTransRunning Then SelectCmm.Connection = trsCnn : SelectCmm.Transaction = trs
        Return SelectCmm
      End If
      If blnTransRunning Then
        trsCmm.CommandText = CommandString
        trsCmm.ExecuteNonQuery()
      Else
        cmm.Transaction = Nothing
        cmm.ExecuteNonQuery()
      End If
      Return cmm
    Catch err As Exception
      ' Failures inside a transaction also set blnHappenErr before the error is rethrown.
      If blnTransRunning Then blnHappenErr = True
      Throw New Exception("系统执行命令时发生错误！" & vbCrLf & vbCrLf & "错误描述：" & err.Message & vbCrLf & vbCrLf & "错误命令：" & CommandString)
    End Try
  End Function

  '默认属性：SQL("")为上一次查询的行数，否则先查询再返回行数
  Default Public ReadOnly Property SQL(ByVal SelectString As String) As Integer
    Get
      ' A non-empty text refills dt through DataTableTo before the count is read.
      If SelectString <> "" Then DataTableTo(SelectString)
      Return dt.Rows.Count
    End Get
  End Property

End Class
