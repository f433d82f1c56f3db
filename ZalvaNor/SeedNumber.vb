''' <summary>
''' Issues non-repeating numbers for named sequences, keeping their state in a SeedTable database
''' table whose [Primary] column holds the sequence name and whose Slave column holds either the
''' next value to issue or a value handed back for reuse. GetSeed builds a start value and prefix
''' from SeedType and the format string, then reads the rows for the name. No row starts the
''' sequence, one row is advanced in place, and several rows mean the lowest is a returned number to
''' hand out first. ResetSeed adds a value back as such a row, ReplaceSeed overwrites the sequence
''' with one value, and DeleteSeed removes it. Updates that can race with other clients go through
''' Changed, and a lost race makes GetSeed read the rows again; the last issued value stays in Seed
''' for ResetSeed.
''' </summary>
Public Class SeedNumber

    '连接字符串参数(保存了与数据库的联接)
    Private mFormatString As String
    Private mConnectString As String
    Public Property ConnectString() As String
        Get
            Return mConnectString
        End Get
        Set(ByVal Value As String)
            mConnectString = Value
        End Set
    End Property

    '种子数类型的枚举
    Public Enum SeedTypeEnum
        ''' <summary>
        ''' Serial needs no format string; the other four types need one that contains a 0, and
        ''' GetSeed shows a message and returns "" without one.
        ''' </summary>
        Serial = 1
        Prefix = 2
        Days = 3
        Years = 4
        Months = 5
    End Enum

    '私有字段:种子数类型
    Private mSeedType As SeedTypeEnum = SeedTypeEnum.Serial
    Public Property SeedType() As SeedTypeEnum
        Get
            Return mSeedType
        End Get
        Set(ByVal Value As SeedTypeEnum)
            mSeedType = Value
        End Set
    End Property

    '私有字段:种子数名称
    Private mSeedName As String
    Public Property SeedName() As String
        Get
            Return mSeedName
        End Get
        Set(ByVal Value As String)
            mSeedName = Value
        End Set
    End Property

    '私有字段:种子数值
    Private mSeed As String
    Public Property Seed() As String
        Get
            Return mSeed
        End Get
        Set(ByVal Value As String)
            mSeed = Value
        End Set
    End Property

    '私有字段:前缀
    Private mPrefix As String = ""
    ''' <summary>
    ''' GetSeed recomputes these for the date and Prefix types; mPrefixLength is the number of
    ''' counter digits after the prefix, and both keep their last values between calls.
    ''' </summary>
    Private mPrefixLength As Integer = 0

    '各种构造函数:产生各种SeedNumber类型的对象
    Public Sub New(ByVal m_SeedType As SeedTypeEnum)
        SeedType = m_SeedType
    End Sub

    Public Sub New(ByVal m_ConnectString As String)
        ConnectString = m_ConnectString
    End Sub

    Public Sub New(ByVal m_ConnectString As String, ByVal m_SeedType As SeedTypeEnum)
        ConnectString = m_ConnectString
        SeedType = m_SeedType
    End Sub

    Public Sub New(ByVal ItemName As String, ByVal m_ConnectString As String, Optional ByVal m_SeedType As SeedTypeEnum = SeedTypeEnum.Serial)
        SeedName = ItemName
        ConnectString = m_ConnectString
        SeedType = m_SeedType
    End Sub

    ''' <summary>
    ''' Only this constructor sets the format string; with the others it stays Nothing, which VB
    ''' compares equal to "", so GetSeed then works only for the Serial type.
    ''' </summary>
    Public Sub New(ByVal ItemName As String, ByVal m_ConnectString As String, ByVal m_SeedType As SeedTypeEnum, ByVal m_FormatString As String)
        SeedName = ItemName
        ConnectString = m_ConnectString
        SeedType = m_SeedType
        mFormatString = m_FormatString
    End Sub


    '获取不会被重复的种子
    Public Function GetSeed(ByVal TableName As String, ByVal FieldName As String) As Long
        ' Draws seeds until one is absent from FieldName in TableName, so the result is unused
        ' both in SeedTable and in that table; candidates found there are consumed and never
        ' handed back.
        Dim SQL As New ADO_Dot_Net(ConnectString)
        Dim SeedNumber As Long
        Dim temp As Long = GetSeed()
        Try
            Do
                Try
                    ' Compares as text first; if that query throws, the value is compared
                    ' unquoted, as for a numeric column.
                    SQL.DataTableTo("Select " & FieldName & " From " & TableName & " Where " & FieldName & "='" & CStr(temp) & "'")
                Catch
                    SQL.DataTableTo("Select " & FieldName & " From " & TableName & " Where " & FieldName & "=" & CStr(temp))

                End Try
                ' SQL("") is read as the row count of the last query, so zero or less means the
                ' candidate is free.
                If SQL("") <= 0 Then
                    SeedNumber = temp
                    Exit Do
                Else
                    temp = GetSeed()
                End If

            Loop
            Return SeedNumber
        Catch
            ' On any failure the current candidate goes back to the pool through ResetSeed, and
            ' the function ends without a Return, so it yields 0.
            ResetSeed(CStr(temp))
        Finally
            SQL.Closed()
        End Try
    End Function

    '由种子的名称获取种子号
    Public Function GetSeed(Optional ByVal ItemName As String = "") As String

        ' SQL runs the reads and mSQL runs the writes inside transactions.
        Dim SQL As New ADO_Dot_Net(ConnectString)
        Dim mSQL As New ADO_Dot_Net(ConnectString)

        'ItemName为空时候默认用mSeedName
        ItemName = IIf(ItemName = "", SeedName, ItemName)

        Dim i As Integer
        Dim mStartValue As String = ""
        Dim i1, i2, i3, i4 As Integer
        '根据不同的类型来设置各自不同的初始值:mPrefix和mPrefixLength,这两个量是结果的基础
        Select Case SeedType
            Case SeedTypeEnum.Years
                If mFormatString = "" Then
                    MsgBox("年度类型的种子号必须正确设置格式化字符串！" & vbCrLf & vbCrLf & "例如：(20050001) m_FormatString='0000'", vbExclamation, "编程期错误")
                    Return ""
                Else
                    i1 = InStr(mFormatString, "0")
                    If i1 <= 0 Then
                        MsgBox("年度类型的种子号正确格式化字符串中必须包含0！" & vbCrLf & vbCrLf & "例如：(20050001) m_FormatString='0000'", vbExclamation, "编程期错误")
                        Return ""
                    End If
                    ' With format "0000", mPrefixLength is 4 and three zeros follow the four-digit
                    ' year, so for year Y the start value is Y000 and the first seed is Y0001.
                    mPrefixLength = Len(mFormatString)
                    For i = 1 To mPrefixLength - 1
                        mStartValue = mStartValue & "0"
                    Next
                    mPrefix = Format(Now, "yyyy")
                    mStartValue = mPrefix & mStartValue
                End If

            Case SeedTypeEnum.Months
                If mFormatString = "" Then
                    MsgBox("月份类型的种子号必须正确设置格式化字符串！" & vbCrLf & vbCrLf & "例如：(2005050001) m_FormatString='0000'", vbExclamation, "编程期错误")
                    Return ""
                Else
                    i2 = InStr(mFormatString, "0")
                    If i2 <= 0 Then
                        MsgBox("月份类型的种子号正确格式化字符串中必须包含0！" & vbCrLf & vbCrLf & "例如：(2005050001) m_FormatString='0000'", vbExclamation, "编程期错误")
                        Return ""
                    End If
                    mPrefixLength = Len(mFormatString)
                    For i = 1 To mPrefixLength - 1
                        mStartValue = mStartValue & "0"
                    Next
                    ' Same scheme as Years with a yyyyMM prefix; a stored value from an earlier
                    ' month no longer carries this prefix, so the counter restarts.
                    mPrefix = Format(Now, "yyyyMM")
                    mStartValue = mPrefix & mStartValue
                End If

            Case SeedTypeEnum.Days
                If mFormatString = "" Then
                    MsgBox("日期类型的种子号必须正确设置格式化字符串！" & vbCrLf & vbCrLf & "例如：(200505050001) m_FormatString='0000'", vbExclamation, "编程期错误")
                    Return ""
                Else
                    i3 = InStr(mFormatString, "0")
                    If i3 <= 0 Then
                        MsgBox("日期类型的种子号正确格式化字符串中必须包含0！" & vbCrLf & vbCrLf & "例如：(200505050001) m_FormatString='0000'", vbExclamation, "编程期错误")
                        Return ""
                    End If
                    mPrefixLength = Len(mFormatString)
                    For i = 1 To mPrefixLength - 1
                        mStartValue = mStartValue & "0"
                    Next
                    ' Same scheme with a yyyyMMdd prefix, so the counter restarts each day.
                    mPrefix = Format(Now, "yyyyMMdd")
                    mStartValue = mPrefix & mStartValue
                End If

            Case SeedTypeEnum.Prefix
                If mFormatString = "" Then
                    MsgBox("带前缀的种子号必须正确设置格式化字符串！" & vbCrLf & vbCrLf & "例如：(00005) m_FormatString='00000'", vbExclamation, "编程期错误")
                    Return ""
                Else
                    i4 = InStr(mFormatString, "0")
                    If i4 <= 0 Then
                        MsgBox("带前缀的种子号正确格式化字符串中必须包含0！" & vbCrLf & vbCrLf & "例如：(00005) m_FormatString='00000'", vbExclamation, "编程期错误")

                        Return ""
                    End If
                    ' Format "00000" gives an empty prefix, mPrefixLength 5 and start value
                    ' "0000", so the first seed is "00001"; format "AB000" gives prefix "AB",
                    ' mPrefixLength 3 and start value "AB00", so the first seed is "AB001".
                    If i4 = 1 Then
                        mPrefix = ""
                        mPrefixLength = Len(mFormatString)
                        mStartValue = Mid(mFormatString, 1, mPrefixLength - 1)
                    Else
                        mPrefix = Mid(mFormatString, 1, i4 - 1)
                        mPrefixLength = Len(mFormatString) - i4 + 1
                        For i = 1 To mPrefixLength - 1
                            mStartValue = mStartValue & "0"
                        Next
                        mStartValue = mPrefix & mStartValue
                    End If
                End If
        End Select

        '进入连接
        Try
            Try
                ' Creates SeedTable when it is missing; an error here is swallowed, and a missing
                ' table then fails the first select and reaches the outer Catch.
                SQL.CommandTo("IF Not (Exists (select * from dbo.sysobjects where id = object_id(N'[dbo].[SeedTable]')    And OBJECTPROPERTY(id, N'IsUserTable') = 1)) CREATE TABLE [dbo].[SeedTable] (    [Primary] [varchar] (50) COLLATE Chinese_PRC_CI_AS NULL ,    [Slave] [varchar] (50) COLLATE Chinese_PRC_CI_AS NULL ) ON [PRIMARY]")
            Catch
            End Try

            Do
                Dim MyIf As Integer

                ' Rows are read again on each pass, and every GoTo ArrangeOnce returns here after
                ' a delete or a lost race.
                SQL.DataTableTo("Select * From SeedTable Where [Primary]='" & SqlText(ItemName) & "' Order By Slave")
                MyIf = SQL("")
                If MyIf <= 0 Then

                    '没有数据的时候，插入新的初始数据，获取当前mStartValue+1的结果。
                    Try
                        mSQL.BeginTrans()
                        ' Stores start value plus "2" as the next value and issues start value
                        ' plus "1"; for Serial the start value is empty, so this stores "2" and
                        ' returns "1".
                        mSQL.CommandTo("Insert Into SeedTable ([Primary],Slave) Values ('" & SqlText(ItemName) & "','" & mStartValue & "2')")
                        mSQL.CommitTrans()
                        Seed = mStartValue & "1"
                        Exit Do
                    Catch ex As Exception
                        Throw New Exception(ex.Message)
                    End Try

                ElseIf MyIf = 1 Then
                    '非序列型的种子数,测试当前种子在本月是否是当月是否已经生成数据.如果已经生成数据则＋1,否则测试是否是第一次有记录数据的月份,如果不是则重置以mStartValue打头+n1
                    Seed = SQL.RowItem("Slave")
                    ' The counter is read after the prefix, so a letter prefix such as "AB" still
                    ' gives its number. A counter that reads as 0 restarts the sequence from
                    ' mStartValue.
                    If Val(Mid(Seed, Len(mPrefix) + 1)) <> 0 Then
                        If ((mStartValue <> "") And (mPrefixLength > 0)) Then  '除了序列号以外的情况
                            ' A stored value is advanced only if it has the current length,
                            ' carries the current prefix and has a nonzero counter; a value from
                            ' an earlier year, month or day, or from another format, fails this
                            ' and the sequence restarts at the new start value.
                            If Not (Len(Seed) = Len(mStartValue) + 1 And Left(Seed, Len(mPrefix)) = mPrefix And Val(Right(Seed, mPrefixLength)) <> 0) Then

                                Try
                                    mSQL.BeginTrans()
                                    mSQL.CommandTo("Delete From SeedTable Where [Primary]='" & SqlText(ItemName) & "' And Slave='" & SqlText(Seed) & "'")
                                    mSQL.CommandTo("Insert Into SeedTable ([Primary],Slave) Values ('" & SqlText(ItemName) & "','" & mStartValue & "2')")
                                    mSQL.CommitTrans()
                                    Seed = mStartValue & "1"
                                Catch ex As Exception
                                    mSQL.RollbackTrans()
                                    Throw New Exception(ex.Message)
                                End Try

                                Exit Do
                            End If
                        End If
                        '获取当前mStartValue+1的结果。更新字段
                        Try
                            ' Val drops leading zeros and reads a letter prefix as 0. For example,
                            ' "00005" + 1 gives "6", so the lines below rebuild the width and prefix.
                            Dim newMax As String = CStr(Val(Seed) + 1)
                            'if mFormatString不等于序列号
                            If SeedType <> SeedTypeEnum.Serial Then
                                ' A counter of zero restarts at the start value: it issues start
                                ' value plus "1" and stores start value plus "2".
                                If Val(Right(Seed, mPrefixLength)) = 0 Then
                                    Seed = mStartValue & "1"
                                    newMax = mStartValue & "2"
                                ElseIf Len(Trim(Str(Val(Seed)))) < Len(Seed) Then
                                    ' Reached when Val loses characters, for example "AB005": Val
                                    ' gives 0, whose text is shorter than the stored value, so
                                    ' Seed is rebuilt as "AB" plus Format(5, "000") = "AB005" and
                                    ' newMax as "AB006".
                                    Seed = mPrefix & Format(Val(Right(Seed, mPrefixLength)), Right(mFormatString, mPrefixLength))
                                    newMax = mPrefix & Format(Val(Right(Seed, mPrefixLength)) + 1, Right(mFormatString, mPrefixLength))
                                End If
                            End If

                            ' The value returned is the old stored value, and the row now holds
                            ' newMax; for Serial, a stored "5" returns "5" and leaves "6".
                            mSQL.BeginTrans()
                            ' Matches on the old Slave value, so Seed must equal the stored text
                            ' exactly. When another client moved the value first, no row changes
                            ' and the rows are read again.
                            If Not Changed(mSQL, "Update SeedTable Set Slave='" & newMax & "' Where [Primary]='" & SqlText(ItemName) & "' And Slave='" & SqlText(Seed) & "'") Then mSQL.RollbackTrans() : GoTo ArrangeOnce
                            mSQL.CommitTrans()

                        Catch ex As Exception
                            mSQL.RollbackTrans()
                            Throw New Exception(ex.Message)
                        End Try
                        Exit Do
                    Else
                        Try
                            mSQL.BeginTrans()
                            mSQL.CommandTo("Delete From SeedTable Where [Primary]='" & SqlText(ItemName) & "' And Slave='" & SqlText(Seed) & "'")
                            mSQL.CommandTo("Insert Into SeedTable ([Primary],Slave) Values ('" & SqlText(ItemName) & "','" & mStartValue & "2')")
                            mSQL.CommitTrans()
                            Seed = mStartValue & "1"
                        Catch ex As Exception
                            mSQL.RollbackTrans()
                            Throw New Exception(ex.Message)
                        End Try

                        Exit Do
                    End If
                Else
                    ' With more than one row, the numerically lowest row is a returned number
                    ' and is issued before the stored next value.
                    Seed = SQL.RowItem("Slave")
                    ' Row 0 is the first candidate, and the loop keeps whichever row has the
                    ' smallest Val.
                    For i = 1 To MyIf - 1
                        If Val(SQL.RowItem(i, "Slave")) < Val(Seed) Then Seed = SQL.RowItem(i, "Slave")
                    Next
                    If Val(Seed) <> 0 Then
                        If ((mStartValue <> "") And (mPrefixLength > 0)) Then  '除了序列号以外的情况
                            If Not (Len(Seed) = Len(mStartValue) + 1 And Left(Seed, Len(mPrefix)) = mPrefix And Val(Right(Seed, mPrefixLength)) <> 0) Then
                                ' A returned number that no longer fits the current prefix or
                                ' length is dropped, and the rows are read again.
                                mSQL.BeginTrans()
                                mSQL.CommandTo("Delete From SeedTable Where [Primary]='" & SqlText(ItemName) & "' And Slave='" & SqlText(Seed) & "'")
                                mSQL.CommitTrans()
                                GoTo ArrangeOnce
                            End If
                        End If
                        ' Checks whether the chosen returned number is stored more than once under
                        ' this name.
                        SQL.DataTableTo("Select * From SeedTable Where [Primary]='" & SqlText(ItemName) & "' And Slave='" & SqlText(Seed) & "' Order By Slave")
                        If SQL("") > 1 Then

                            Try
                                mSQL.BeginTrans()
                                ' Deletes every copy of the duplicated number at once rather than
                                ' one row.
                                mSQL.CommandTo("Delete From SeedTable Where [Primary]='" & SqlText(ItemName) & "' And Slave='" & SqlText(Seed) & "'")
                                mSQL.CommitTrans()
                            Catch ex As Exception
                                mSQL.RollbackTrans()
                                Throw New Exception(ex.Message)
                            End Try
                            SQL.DataTableTo("Select * From SeedTable Where [Primary]='" & SqlText(ItemName) & "' Order By Slave")

                            If SQL("") <= 0 Then
                                Try
                                    mSQL.BeginTrans()
                                    ' If no rows remain, the next number is stored so the sequence
                                    ' continues; CDbl(Val(Seed)) + 1 drops padding and prefix, so
                                    ' "00007" is stored as "8".
                                    SQL.CommandTo("Insert Into SeedTable ([Primary],Slave) Values ('" & SqlText(ItemName) & "','" & CDbl(Val(Seed)) + 1 & "')")
                                    mSQL.CommitTrans()
                                Catch ex As Exception
                                    mSQL.RollbackTrans()
                                    Throw New Exception(ex.Message)
                                End Try
                            End If
                        Else

                            ' A single returned number is consumed by deleting its row. If another
                            ' client consumed it first, the rows are read again.
                            Try
                                mSQL.BeginTrans()
                                If Not Changed(mSQL, "Delete From SeedTable Where [Primary]='" & SqlText(ItemName) & "' And Slave='" & SqlText(Seed) & "'") Then mSQL.RollbackTrans() : GoTo ArrangeOnce
                                mSQL.CommitTrans()
                            Catch ex As Exception
                                mSQL.RollbackTrans()
                                Throw New Exception(ex.Message)
                            End Try

                        End If

                        ' The number is issued only when it is nonzero and, for types with a
                        ' prefix, its counter digits are nonzero; otherwise the loop reads the
                        ' rows again.
                        If (Val(Seed) <> 0) And ((mPrefixLength <= 0) Or (Val(Right(Seed, mPrefixLength)) <> 0)) Then

                            Exit Do
                        End If
                    Else
                        ' A lowest value that Val reads as 0, such as one that starts with
                        ' letters, is deleted and the rows are read again.
                        mSQL.BeginTrans()
                        mSQL.CommandTo("Delete From SeedTable Where [Primary]='" & SqlText(ItemName) & "' And Slave='" & SqlText(Seed) & "'")
                        mSQL.CommitTrans()
                        GoTo ArrangeOnce
                    End If
                End If
ArrangeOnce:
            Loop
            Return Seed
        Catch ex As Exception
            ' Any failure rolls back the write connection, shows the error, clears Seed and
            ' returns "".
            mSQL.RollbackTrans()
            MsgBox("系统提取【" & ItemName & "】的种子时发生错误！" & vbCrLf & vbCrLf & "错误描述：" & ex.Message, vbCritical)
            Seed = ""
            Return ""
        Finally
            ' Both connections are closed on every exit path, including Exit Do returns and
            ' errors.
            SQL.Closed()
            mSQL.Closed()
            SQL = Nothing
            mSQL = Nothing
        End Try
    End Function

    '重置种子数,并作为函数的返回值(Boolean型)
    Public Function ResetSeed() As Boolean
        ' With no arguments, falls back to SeedName and to the last value GetSeed issued.
        Return ResetSeed("")
    End Function

    Public Function ResetSeed(ByVal SeedValue As String) As Boolean
        Return ResetSeed("", SeedValue)
    End Function

    Public Function ResetSeed(ByVal ItemName As String, ByVal SeedValue As String) As Boolean

        Dim SQL As New ADO_Dot_Net(ConnectString)


        ItemName = IIf(ItemName = "", SeedName, ItemName)
        ' A blank SeedValue means the last issued Seed; if that is blank too, the function returns
        ' False.
        SeedValue = IIf(Trim(SeedValue) = "", Seed, SeedValue)

        Try
            If Trim(SeedValue) = "" Then
                Return False
            End If

            Dim i As Integer
            SQL.DataTableTo("Select * From SeedTable Where [Primary]='" & SqlText(ItemName) & "' Order By Slave")
            If SQL("") > 0 Then
                ' A value already present under this name returns True without a second insert, so
                ' the pool holds no duplicate from this path.
                For i = 0 To SQL("") - 1
                    If (SeedValue = Trim(SQL.RowItem(i, "Slave"))) Then
                        Return True
                    End If
                Next
            End If
            SQL.BeginTrans()
            ' The added row makes GetSeed take its several-rows path and issue this value before
            ' the stored next value.
            SQL.CommandTo("Insert Into SeedTable ([Primary],Slave) Values ('" & SqlText(ItemName) & "','" & SqlText(SeedValue) & "')")
            SQL.CommitTrans()
            Return True
        Catch
            SQL.RollbackTrans()
            MsgBox("系统释放【" & ItemName & "】的种子(" & SeedValue & ")时发生错误！", vbCritical)
            Return False
        Finally
            SQL.Closed()
            SQL = Nothing
        End Try

    End Function

    '删除所有与种子名相同的种子数
    Public Function DeleteSeed() As Boolean
        Return DeleteSeed("")
    End Function

    ''' <summary>
    ''' Removes every row of the name, so the next GetSeed starts again at the start value.
    ''' </summary>
    Public Function DeleteSeed(ByVal ItemName As String) As Boolean
        Dim SQL As New ADO_Dot_Net(ConnectString)
        'ItemName为空时候默认用mSeedName
        ItemName = IIf(ItemName = "", SeedName, ItemName)

        Try
            SQL.BeginTrans()
            SQL.CommandTo("Delete From SeedTable Where [Primary]='" & SqlText(ItemName) & "'")
            SQL.CommitTrans()
            Return True
        Catch
            SQL.RollbackTrans()
            MsgBox("系统删除【" & ItemName & "】的种子时发生错误！", vbCritical)
            Return False
        Finally
            SQL.Closed()
            SQL = Nothing
        End Try
    End Function

    '重置替换种子
    Public Function ReplaceSeed() As Boolean
        Return ReplaceSeed("")

    End Function

    Public Function ReplaceSeed(ByVal ReplaceValue As String) As Boolean
        Return ReplaceSeed("", ReplaceValue)

    End Function

    Public Function ReplaceSeed(ByVal ItemName As String, ByVal ReplaceValue As String) As Boolean
        Dim SQL As New ADO_Dot_Net(ConnectString)

        ItemName = IIf(ItemName = "", SeedName, ItemName)

        Try
            If Trim(ReplaceValue) = "" Then
                Return False
            End If
            ' Delete and insert share one transaction, leaving a single row that GetSeed then
            ' treats as the next value; a blank value returns False with no change.
            SQL.BeginTrans()
            SQL.CommandTo("Delete From SeedTable Where [Primary]='" & SqlText(ItemName) & "'")
            SQL.CommandTo("Insert Into SeedTable ([Primary],Slave) Values ('" & SqlText(ItemName) & "','" & SqlText(ReplaceValue) & "')")
            SQL.CommitTrans()
            Return True
        Catch ex As Exception
            SQL.RollbackTrans()
            MsgBox("系统重新置换【" & ItemName & "】的种子(" & ReplaceValue & ")时发生错误！", vbCritical)
            Return False
        Finally
            SQL.Closed()
            SQL = Nothing
        End Try
    End Function

    '在事务中执行命令，返回是否改动了行（另一客户端先改动时为False）
    Private Function Changed(ByVal Ado As ADO_Dot_Net, ByVal CommandString As String) As Boolean
        ' Callers begin the transaction on Ado first and roll it back when this returns False,
        ' which happens when no row matched, for example after another client changed it.
        Ado.Command.CommandText = CommandString
        Return Ado.Command.ExecuteNonQuery() > 0
    End Function

    '转义SQL字符串中的单引号
    Private Function SqlText(ByVal Value As String) As String
        ' Doubling each single quote keeps a value such as it's inside the SQL string literal.
        Return Replace(Value, "'", "''")
    End Function
End Class
