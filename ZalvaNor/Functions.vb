' Converts loosely typed values into 1/0 flags and Booleans, truncates, rounds and pads numbers by
' working on their decimal strings, formats dates and numbers to patterns, applies money rounding
' rules, and writes amounts in Chinese capital numerals. It also sets the local clock from a
' database server and slices and checks strings. Int, Round, Format, Left and Right share names
' with Visual Basic runtime functions, and unqualified calls inside the class reach these members.
' So Money relies on Int and Format, Format relies on Round and CarryOne, and most string work
' goes through the class's own Left and Right. The only state is mTimer, which ToServerDayTime
' fills before each clock update.
Imports System.Data.OleDb

Public Class Functions
#Region "私有成员"
    Private Declare Function SetSystemTime Lib "kernel32" (ByRef lpSystemTime As SYSTEMTIME) As Long
    ''' <summary>
    ''' SetLocalTime takes the time in the local zone, which is the form that SQL Server's GETDATE
    ''' returns, so ToServerDayTime can pass the server's value straight through.
    ''' </summary>
    Private Declare Function SetLocalTime Lib "kernel32" (ByRef lpSystemTime As SYSTEMTIME) As Long
        '必须用WIN32 API确定UNICODE系统时间
    Private Structure SYSTEMTIME
        Friend wYear As Int16
        Friend wMonth As Int16
        Friend wDayOfWeek As Int16
        Friend wDay As Int16
        Friend wHour As Int16
        Friend wMinute As Int16
        Friend wSecond As Int16
        Friend wMilliseconds As Int16
    End Structure
    ''' <summary>
    ''' Kept between calls, so wDayOfWeek and wMilliseconds hold whatever they held before;
    ''' ToServerDayTime overwrites only year to second.
    ''' </summary>
    Private mTimer As SYSTEMTIME
#End Region

    ''' <summary>
    ''' Chooses what DayTime returns; CurrentDays and CurrentTimes ignore the date passed in, though
    ''' it must still parse as a date.
    ''' </summary>
    Public Enum DayTimeEnum
        Other
        Morning '上午零时: Today 00:00:00 
        Night  '当日终时: Today 23:59:59
        LongFormat  '长日期格式  "yyyy-MM-dd HH:mm:ss"
        ShortFormat  '短日期格式  "yyyy-MM-dd"
        CurrentDays  '长日期格式
        CurrentTimes  '当前时间格式
        ToCurrentTimes   '长日期格式,时间时计算机时间,为准确时间,函数跑慢不断纠偏
    End Enum

    ''' <summary>
    ''' The first two names share 0 and both reach Money's default half-up cent rounding; the
    ''' members after 进厘位 count on from 2, so 舍分位 is 3 and 角位进位五 is 10.
    ''' </summary>
    Public Enum MoneyDisposeEnum
        格式化为财务分 = 0
        厘位四舍五入 = 0
        '财务常用处理方法
        舍厘位 = 1  '主要用于金额
        进厘位 = 2  '主要用于加权
        舍分位
        进分位
        分位四舍五入
        分位进位五 '0.01+0.04=0.1。10后进一
        '主要用于格式化后
        舍角位
        进角位
        角位四舍五入
        角位进位五  '0.5+0.5=1。2后进一，不够5取0.5
    End Enum

    ''' <summary>
    ''' Returns 1 for positive numbers, for "TRUE" in any case and for True, and 0 for zero,
    ''' negatives and "FALSE". Types not listed, such as Nothing, a Date or a Decimal, give -1.
    ''' </summary>
    Function Bit(ByVal Value As Object) As Long
        'Access用  True反转后得-1 
        'sql用    True为1只能和Access互用
        Select Case VarType(Value)
            Case VariantType.Double, VariantType.Integer, VariantType.Long, VariantType.Single, VariantType.Currency
                Return IIf(Value > 0, 1, 0)
            Case VariantType.String
                If UCase(Value) = "TRUE" Then
                    Return 1
                ElseIf UCase(Value) = "FALSE" Then
                    Return 0
                Else
                    ' Other strings are read by Val up to the first non-numeric character, so
                    ' "3abc" gives 1 and "abc" gives 0.
                    Return IIf(Val(Value) > 0, 1, 0)
                End If
            Case VariantType.Boolean
                Return IIf(CBool(Value), 1, 0)
            Case Else
                Return -1
        End Select

    End Function

    ''' <summary>
    ''' Follows the same rules as Bit, but types not listed end in the Else branch, whose 0 converts
    ''' to False.
    ''' </summary>
    Function Bool(ByVal Value As Object) As Boolean
        'Access用  True反转后得-1 
        'sql用    True为1只能和Access互用
        Select Case VarType(Value)
            Case VariantType.Double, VariantType.Integer, VariantType.Long, VariantType.Single, VariantType.Currency
                Return IIf(Value > 0, True, False)
            Case VariantType.String
                If UCase(Value) = "TRUE" Then
                    Return True
                ElseIf UCase(Value) = "FALSE" Then
                    Return False
                Else
                    Return IIf(Val(Value) > 0, True, False)
                End If
            Case VariantType.Boolean
                Return Value
            Case Else
                Return 0
        End Select
    End Function

    ''' <summary>
    ''' Truncates toward zero by cutting the decimal string at its point, so 12.9 gives 12 and -1.5
    ''' gives -1. Money relies on this for all its rounding.
    ''' </summary>
    Function Int(ByVal Value As Object) As Long
        Try
            Dim sdblongNew As String = CStr(Value)
            Dim ilocLong As Integer = InStr(1, sdblongNew, ".")
            If ilocLong > 0 Then
                Return Val(Left(sdblongNew, ilocLong - 1))
            Else
                Return Val(sdblongNew)
            End If
        Catch ex As Exception
            ' Rethrows with the Int32 range prefixed to the runtime's message, for example when
            ' the text is too large for the conversion.
            Throw New Exception("Int有效数值范围：(-2147483648 ～ 2147483647) " & ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' Cuts the decimal string after DecimalDigit places, then moves one unit away from zero if the
    ''' next digit is 5 or more. For example, 2.345 to 2 places gives 2.34 + 0.01 = 2.35, and -2.345
    ''' gives -2.35. If an exception occurs, it is swallowed and 0 is returned.
    ''' </summary>
    Function Round(ByVal Value As Double, ByVal DecimalDigit As Integer) As Double
        Try
            Dim strValue As String = CStr(Value)
            ' Values that CStr would print in exponent form are written out as plain decimals
            ' first, so the point search below finds real digits.
            If InStr(1, strValue, "E") > 0 Then strValue = Value.ToString("0." & New String("#"c, 340))
            Dim ilocPoint1 As Single = InStr(1, strValue, ".")
            Dim sstrValue As String = Right(strValue, Len(strValue) - ilocPoint1)
            Dim dblValue As Double
            ' Whole numbers, and values that already have DecimalDigit or fewer decimals, are
            ' returned unchanged.
            If Len(sstrValue) > DecimalDigit AndAlso ilocPoint1 > 0 Then
                dblValue = Val(Left(strValue, ilocPoint1 - 1) & "." & Left(sstrValue, DecimalDigit))
                If Val(Mid(sstrValue, DecimalDigit + 1, 1)) >= 5 Then
                    If Value < 0 Then
                        dblValue = dblValue - 1 / (10 ^ DecimalDigit)
                    Else
                        dblValue = dblValue + 1 / (10 ^ DecimalDigit)
                    End If
                End If  '进位
            Else
                dblValue = Value
            End If
            Return dblValue
        Catch ex As Exception
        End Try
    End Function


    ''' <summary>
    ''' Date values are formatted by the runtime after their pattern is normalised. Other values are
    ''' split at the point and rebuilt by hand, so long amounts are rounded on their digits rather
    ''' than by the runtime's formatter.
    ''' </summary>
    Function Format(ByVal Value As Object, ByVal FormatString As String) As String
        Try
            ' Normalises pattern case: "YYYY-mm-DD hh:MM:SS" becomes "yyyy-MM-dd HH:mm:ss", with
            ' hours in 24-hour form.
            If IsDate(Value) Then
                FormatString = Replace(FormatString, "YY", "yy")
                FormatString = Replace(FormatString, "-mm", "-MM") 'DB2需要大写,\xxx\mm时,替换为"-MM"错误
                FormatString = Replace(FormatString, "D", "d")
                FormatString = Replace(FormatString, "hh", "HH")
                FormatString = Replace(FormatString, ":MM", ":mm")
                FormatString = Replace(FormatString, ":SS", ":ss")
                ' Only when no minute field follows a colon are all lowercase m treated as months,
                ' so "yyyy/mm/dd" becomes "yyyy/MM/dd".
                If InStr(FormatString, ":m") <= 0 Then
                    FormatString = Replace(FormatString, "m", "M")
                End If
                Return Strings.Format(CDate(Value), FormatString)
            End If
            Dim strValue As String = CStr(Value) '多用于金额类的过长位四舍五入,
            Dim ilocPoint As Single = InStr(1, FormatString, ".")
            Dim strFormat As String, strFormatPoint As String
            If ilocPoint > 0 Then   '先处理格式后固定小数,格式化大于小数时less不行,等于正好,小于需补齐
                strFormat = Mid(FormatString, 1, ilocPoint - 1)
                strFormatPoint = Mid(FormatString, ilocPoint + 1)
            Else
                strFormat = FormatString
                strFormatPoint = ""
            End If
            Dim strValuePre As String, strValuePost As String
            ' If the value has more integer digits than the format, they are kept as they are,
            ' with no grouping.
            ilocPoint = InStr(1, strValue, ".")
            '截留小数四类截断：大于截取四舍五入,只有相等时相互交换,小于时截后补齐格式,小于而没带小数时，无小数补齐区是空，合并后补齐
            If ilocPoint > 0 Then
                strValuePre = Mid(strValue, 1, ilocPoint - 1)    '取小数前面部份再格式
                strValuePost = Mid(strValue, ilocPoint + 1)
            Else
                strValuePre = strValue
                strValuePost = ""
            End If
            ' The sign is set aside, so padding and carrying work on the digits alone.
            Dim strSign As String = IIf(Left(strValuePre, 1) = "-", "-", "")
            strValuePre = Mid(strValuePre, Len(strSign) + 1)
            If Len(strValuePre) < Len(strFormat) Then '先填整数
                ' The format's own "0" characters pad the digits; a "#" place pads nothing.
                ' Format(5, "000.00") gives "005.00", and Format(-5, "000.00") gives "-005.00".
                strValuePre = Replace(Mid(strFormat, 1, Len(strFormat) - Len(strValuePre)), "#", "") & strValuePre
            End If
            If Len(strFormatPoint) > 0 Then  '补整数大于沟通=留大于交换，小于后面加格式串
                ' The fraction is rounded with this class's Round to the number of decimal places
                ' in the format. For example, 1.996 with "0.00" rounds .996 to 1, which prints as
                ' "1".
                strValuePost = Round(Val("." & strValuePost), Len(strFormatPoint)).ToString("0." & New String("#"c, Len(strFormatPoint)))
                ' When rounding reaches a whole unit, the integer digits are incremented, so 1.996
                ' becomes 2. Mid from position 3 then keeps only the digits after "0.".
                If Left(strValuePost, 1) <> "0" Then strValuePre = CarryOne(strValuePre)
                strValuePost = Mid(strValuePost, 3)
                If Len(strValuePost) < Len(strFormatPoint) Then
                    ' Short fractions are filled from the format's own "0" decimal places: "0.00"
                    ' with no fraction gives "00", "0.##" gives nothing.
                    strValuePost = strValuePost & Replace(Mid(strFormatPoint, Len(strValuePost) + 1), "#", "")
                End If
            End If
            ' The point is written only when fraction digits remain, so Format(3, "0.##") gives
            ' "3" and Format(1.996, "0.00") gives "2.00".
            Return (strSign & strValuePre & IIf(Len(strValuePost) > 0 AndAlso Len(strFormatPoint) > 0, "." & strValuePost, ""))
        Catch ex As Exception
            ' On any exception the value is returned as its trimmed string, unformatted.
            Return Trim(CStr(Value))
        End Try
    End Function

    ''' <summary>
    ''' Adds one to a string of decimal digits, turning trailing 9s into 0s: "199" becomes "200".
    ''' When every digit is 9, a leading 1 is inserted, so "99" becomes "100".
    ''' </summary>
    Private Function CarryOne(ByVal Digits As String) As String
        Dim i As Integer = Len(Digits)
        Do While i > 0 AndAlso Mid(Digits, i, 1) = "9"
            Mid(Digits, i, 1) = "0"
            i -= 1
        Loop
        If i > 0 AndAlso IsNumeric(Mid(Digits, i, 1)) Then
            Mid(Digits, i, 1) = CStr(CInt(Mid(Digits, i, 1)) + 1)
        Else
            ' Also covers a non-digit before the 9s: the 1 is placed right after that character.
            Digits = Left(Digits, i) & "1" & Mid(Digits, i + 1)
        End If
        Return Digits
    End Function

    '财务金额有效数值处理
    Function Money(ByVal Value As Object, _
                   Optional ByVal ChangeType As MoneyDisposeEnum = MoneyDisposeEnum.格式化为财务分) As String
        'VB中没有ROUNG4/5,只有Binker,没有进、截位的取整，舍厘进厘 
        'http://www.freevbcode.com/ShowCode.Asp?ID=270
        Value = Val(Value)
        If Value <> 0 Then
            Select Case ChangeType
                Case MoneyDisposeEnum.舍厘位
                    ' The cases work with this class's Int, which truncates toward zero. The
                    ' examples use 0.125, for which this rule gives 0.12.
                    Value = Int(Value * 100) / 100
                Case MoneyDisposeEnum.进厘位
                    ' Raised a cent when any digit in the third decimal place remains, so 0.125
                    ' gives 0.12 + 0.01 = 0.13.
                    Value = Int(Value * 100) / 100 + IIf(Int(Value * 1000) / 10 > Int(Value * 100), 0.01, 0)
                Case MoneyDisposeEnum.舍分位
                    Value = Int(Value * 10) / 10
                Case MoneyDisposeEnum.进分位
                    ' Only the hundredths digit is tested, so 0.125 gives 0.2, while the
                    ' thousandths alone never raise the value.
                    Value = Int(Value * 10) / 10 + IIf(Int(Value * 100) / 10 > Int(Value * 10), 0.1, 0)
                Case MoneyDisposeEnum.分位四舍五入
                    ' The hundredths digit decides: 0.25 gives 0.2 + 0.1 = 0.3.
                    Value = Int(Value * 10) / 10 + IIf(Int(Value * 100) / 10 >= Int(Value * 10) + 0.5, 0.1, 0)
                Case MoneyDisposeEnum.分位进位五
                    ' Moves up to the next multiple of 0.05 once the amount exceeds one by 0.01 or
                    ' more: 0.125 gives Int(3.3) × 0.05 = 0.15.
                    Value = Int((Value + 0.04) / 0.05) * 0.05
                Case MoneyDisposeEnum.舍角位
                    Value = Int(Value)
                Case MoneyDisposeEnum.进角位
                    ' Raised to the next whole unit only if the tenths digit is non-zero: 1.25
                    ' gives 2.
                    Value = Int(Value) + IIf(Int(Value * 10) / 10 > Int(Value), 1, 0)
                Case MoneyDisposeEnum.角位四舍五入
                    ' The tenths digit alone decides: 1.5 gives 2, and 1.25 gives 1.
                    Value = Int(Value) + IIf(Int(Value * 10) / 10 >= Int(Value) + 0.5, 1, 0)
                Case MoneyDisposeEnum.角位进位五
                    ' Uses the same step-up scheme as 分位进位五, but in halves: 1.25 gives Int(3.3) ×
                    ' 0.5 = 1.5.
                    Value = Int((Value + 0.4) / 0.5) * 0.5
                Case Else
                    ' Half-up at the cent, reached by both zero-valued members and any value not
                    ' listed: 0.125 gives 0.13, and 1.237 gives 1.24.
                    Value = Int(Value * 100) / 100 + IIf(Value * 100 >= Int(Value * 100) + 0.5, 0.01, 0)
            End Select
        End If
        ' The result always carries two decimals, because this class's Format pads "0.00".
        Return Format(Value, "0.00")
    End Function

    '数字金额大写转换
    Public Function UCaseMoney(ByVal Value As String) As String
        Dim DJE As String
        Dim Str1 As String
        Dim Str2 As String
        Dim i, j, iPoint As Int16
        Dim ch1, ch2, ch4 As String
        Dim Fj As String = ""
        Dim ch3 As String
        ' Blank input returns the zero form directly, and negative input is prefixed with Fj and
        ' converted as its absolute value.
        If Trim(Value) = "" Then
            Return "零元"
        Else
            If Val(Value) < 0 Then
                Fj = "负"
                Value = Trim(Math.Abs(Val(Value)))
            End If
            j = Len(Trim(Value))
            iPoint = InStr(1, Trim(Value), ".")
            If iPoint = 0 Then
                For i = 1 To j
                    Str2 = Right(Trim(Value), i)
                    Str2 = Left(Str2, 1)
                    Str2 = Converts(Str2)
                    ' Positions above 9 reuse the units for 2 to 9, so digit 10 takes 拾, digit 13
                    ' takes 万 and digit 17 takes 亿.
                    Select Case If(i > 9, (i - 2) Mod 8 + 2, i)
                        Case 1
                            ' At the 元, 万 and 亿 places a zero becomes the bare unit, while at the
                            ' other places it becomes 零.
                            If Str2 = "零" Then
                                Str2 = "元"
                            Else
                                Str2 = Str2 + "元"
                            End If
                        Case 2
                            If Str2 = "零" Then
                                Str2 = "零"
                            Else
                                Str2 = Str2 + "拾"
                            End If
                        Case 3
                            If Str2 = "零" Then
                                Str2 = "零"
                            Else
                                Str2 = Str2 + "佰"
                            End If
                        Case 4
                            If Str2 = "零" Then
                                Str2 = "零"
                            Else
                                Str2 = Str2 + "仟"
                            End If
                        Case 5
                            If Str2 = "零" Then
                                Str2 = "万"
                            Else
                                Str2 = Str2 + "万"
                            End If
                        Case 6
                            If Str2 = "零" Then
                                Str2 = "零"
                            Else
                                Str2 = Str2 + "拾"
                            End If
                        Case 7
                            If Str2 = "零" Then
                                Str2 = "零"
                            Else
                                Str2 = Str2 + "佰"
                            End If
                        Case 8
                            If Str2 = "零" Then
                                Str2 = "零"
                            Else
                                Str2 = Str2 + "仟"
                            End If
                        Case 9
                            If Str2 = "零" Then
                                Str2 = "亿"
                            Else
                                Str2 = Str2 + "亿"
                            End If
                    End Select
                    ch3 = Left(Trim(DJE), 1)
                    ' A zero is prepended only when DJE does not already start with 零 or a unit,
                    ' so runs of zeros collapse. For example, "1005" builds 伍元, then 零伍元, skips
                    ' the second zero, and ends as 壹仟零伍元.
                    If Str2 = "零" Then
                        Select Case ch3
                            Case "零"
                                DJE = DJE
                            Case "元"
                                DJE = DJE
                            Case "万"
                                DJE = DJE
                            Case "亿"
                                DJE = DJE
                            Case Else
                                DJE = Str2 + DJE
                        End Select
                    Else
                        DJE = Str2 + DJE
                    End If
                Next i
            Else
                For i = 1 To iPoint - 1
                    ' Indexes each integer digit from the right past the point and fraction. For
                    ' "12.5", i = 1 reads "2" and i = 2 reads "1", giving 壹拾贰元.
                    Str2 = Right(Trim(Value), i + (j - iPoint + 1))
                    Str2 = Left(Str2, 1)
                    Str2 = Converts(Str2)
                    Select Case If(i > 9, (i - 2) Mod 8 + 2, i)
                        Case 1
                            If Str2 = "零" Then
                                Str2 = "元"
                            Else
                                Str2 = Str2 + "元"
                            End If
                        Case 2
                            If Str2 = "零" Then
                                Str2 = "零"
                            Else
                                Str2 = Str2 + "拾"
                            End If
                        Case 3
                            If Str2 = "零" Then
                                Str2 = "零"
                            Else
                                Str2 = Str2 + "佰"
                            End If
                        Case 4
                            If Str2 = "零" Then
                                Str2 = "零"
                            Else
                                Str2 = Str2 + "仟"
                            End If
                        Case 5
                            If Str2 = "零" Then
                                Str2 = "万"
                            Else
                                Str2 = Str2 + "万"
                            End If
                        Case 6
                            If Str2 = "零" Then
                                Str2 = "零"
                            Else
                                Str2 = Str2 + "拾"
                            End If
                        Case 7
                            If Str2 = "零" Then
                                Str2 = "零"
                            Else
                                Str2 = Str2 + "佰"
                            End If
                        Case 8
                            If Str2 = "零" Then
                                Str2 = "零"
                            Else
                                Str2 = Str2 + "仟"
                            End If
                        Case 9
                            If Str2 = "零" Then
                                Str2 = "亿"
                            Else
                                Str2 = Str2 + "亿"
                            End If
                        Case Else
                            Str2 = ""
                    End Select
                    ch3 = Left(Trim(DJE), 1)
                    If Str2 = "零" Then
                        Select Case ch3
                            Case "零"
                                DJE = DJE
                            Case "元"
                                DJE = DJE
                            Case "万"
                                DJE = DJE
                            Case "亿"
                                DJE = DJE
                            Case Else
                                DJE = Str2 + DJE
                        End Select
                    Else
                        DJE = Str2 + DJE
                    End If
                Next i
                ' ch1 holds every digit after the point; for "12.5" it is "5", which adds 伍角.
                ch1 = Right(Trim(Value), j - iPoint)
                For i = 1 To j - iPoint
                    Str2 = Left(ch1, i)
                    Str2 = Right(Str2, 1)
                    Str2 = Converts(Str2) '将数字转换为汉字
                    ' Zero tenths or hundredths add nothing, so "3.05" gives 叁元伍分.
                    Select Case i
                        Case 1
                            If Str2 = "零" Then
                                Str2 = ""
                            Else
                                Str2 = Str2 + "角"
                            End If
                        Case 2
                            If Str2 = "零" Then
                                Str2 = ""
                            Else
                                Str2 = Str2 + "分"

                            End If
                        Case Else
                            Str2 = ""
                    End Select
                    ch2 = ch2 + Str2
                Next i
                DJE = DJE + ch2
            End If
            UCaseMoney = Fj & DJE
        End If
    End Function

    '值类型转为汉字释义
    Private Function Converts(ByRef NumStr As String) As String
        Dim NumValue As Double
        NumValue = Val(NumStr)
        If NumValue = 0 Then
            Converts = "零"
        End If
        If NumValue = 1 Then
            Converts = "壹"
        End If
        If NumValue = 2 Then
            Converts = "贰"
        End If
        If NumValue = 3 Then
            Converts = "叁"
        End If
        If NumValue = 4 Then
            Converts = "肆"
        End If
        If NumValue = 5 Then
            Converts = "伍"
        End If
        If NumValue = 6 Then
            Converts = "陆"
        End If
        If NumValue = 7 Then
            Converts = "柒"
        End If
        If NumValue = 8 Then
            Converts = "捌"
        End If
        If NumValue = 9 Then
            Converts = "玖"
        End If
    End Function
 
    ''' <summary>
    ''' Reads the server's current time, sets the local clock to it and returns it truncated to
    ''' whole seconds. Whether SetLocalTime succeeds is not checked.
    ''' </summary>
    Function ToServerDayTime(ByVal ConnectString As String) As Date    '必须用WIN32 API确定系统时间
        Try    '从服务器取时间
            ' GETDATE is SQL Server's function, so this needs a provider that passes the statement
            ' to SQL Server.
            Dim sql As String = "Select Getdate() as strDateTime"
            Dim ServerConnection As New OleDbConnection(ConnectString)
            Dim MyCommand As New OleDb.OleDbCommand(sql, ServerConnection)
            ServerConnection.Open()
            ' CloseConnection ties the connection's life to the reader; only the first row is
            ' read.
            Dim RstData As OleDbDataReader = MyCommand.ExecuteReader(CommandBehavior.CloseConnection)
            RstData.Read()
            '转换输出格式
            Dim dblDateTime As DateTime = DateTime.Parse(RstData.Item("strDateTime") & "")
            ' The string round trip through "yyyy-MM-dd HH:mm:ss" drops fractions of a second, so
            ' the returned value and the clock both get whole seconds.
            Dim dblDateTimeToString As Date = CDate(Strings.Format(RstData.Item("strDateTime") & "", "yyyy-MM-dd HH:mm:ss"))
            mTimer.wYear = CInt(Format(dblDateTimeToString, "yyyy"))
            mTimer.wMonth = CInt(Format(dblDateTimeToString, "MM"))
            mTimer.wDay = CInt(Format(dblDateTimeToString, "dd"))
            mTimer.wHour = CInt(Format(dblDateTimeToString, "HH"))
            mTimer.wMinute = dblDateTimeToString.Minute
            mTimer.wSecond = CInt(Format(dblDateTimeToString, "ss"))
            SetLocalTime(mTimer)
            Return dblDateTimeToString
        Catch ex As Exception
            ' On any failure, such as a bad connection string or a refused open, the local time is
            ' returned with whole seconds and the clock is left unchanged.
            Return CDate(Format(Now(), "yyyy-MM-dd HH:mm:ss"))
        End Try
    End Function

    ''' <summary>
    ''' Returns "" for Nothing, for blank values and for anything IsDate rejects. Otherwise it
    ''' returns the date as "yyyy-MM-dd", with a time part chosen by DayTimeType.
    ''' </summary>
    Function DayTime(ByVal Value As Object, _
                     Optional ByVal DayTimeType As DayTimeEnum = DayTimeEnum.Other) As String
        Dim strValue As String
        Try
            If Value Is Nothing OrElse Trim(CStr(Value)) = "" Then
                Return ""
            ElseIf IsDate(Value) Then
            Else
                Return ""
            End If
            strValue = Strings.Format(CDate(Value), "yyyy-MM-dd")
            Select Case DayTimeType
                Case DayTimeEnum.Other, DayTimeEnum.ShortFormat
                    Return strValue
                Case DayTimeEnum.Morning    '上午零时:
                    ' Morning and Night give the first and last second of the value's day, the
                    ' bounds of a whole-day range.
                    Return strValue & " 00:00:00"
                Case DayTimeEnum.Night  '当日终时
                    Return strValue & " 23:59:59"
                Case DayTimeEnum.CurrentDays
                    Return Strings.Format(Now, "yyyy-MM-dd")
                Case DayTimeEnum.CurrentTimes
                    Return Strings.Format(Now, "HH:mm:ss")
                Case DayTimeEnum.LongFormat
                    Return strValue & " " & Strings.Format(CDate(Value), "HH:mm:ss")
                Case DayTimeEnum.ToCurrentTimes
                    ' Joins the value's date with the current clock time rather than the value's
                    ' own time.
                    Return strValue & " " & Strings.Format(Now, "HH:mm:ss")
                Case Else
                    Return Trim(CStr(Value))
            End Select
        Catch ex As Exception
            Return Trim(CStr(Value))
        End Try
    End Function

    '左右截取,太长时返回本串
    Function Left(ByVal Value As String, ByVal Length As Int32) As String
        Try
            If Length >= Len(Value) Then
                Return Value
            Else
                Return Mid(Value, 1, Length)
            End If
        Catch ex As Exception
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' A Length at or past the string's length returns it whole. Otherwise Mid starts Length
    ''' characters from the end, so Right("abcd", 2) gives "cd".
    ''' </summary>
    Function Right(ByVal Value As String, ByVal Length As Int32) As String
        Try
            If Length >= Len(Value) Then
                Return Value
            Else
                Return Mid(Value, Len(Value) - Length + 1)
            End If
        Catch ex As Exception
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' Returns True as soon as one character's Asc value lies outside 0 to 127; an empty string
    ''' gives False.
    ''' </summary>
    Function IsCChar(ByVal InputString As String) As Boolean
        Dim iError, i As Integer
        For i = 1 To Len(InputString)
            ' Asc can return negative values for double-byte characters under some code pages, so
            ' both bounds are tested.
            If Asc(Mid(InputString, i, 1)) < 0 Or Asc(Mid(InputString, i, 1)) > 127 Then
                iError = True
                Exit For
            End If
        Next
        Return iError
    End Function

    '不判数字(and/*)
    Function IsNumberAll(ByVal InputString As String) As Boolean
        Dim i, ci As Integer
        For i = 1 To Len(InputString)
            ci = Asc(Mid(InputString, i, 1))
            If ci <= Asc("9") AndAlso (ci >= Asc("0") OrElse (ci = Asc(".") OrElse ci = Asc("-"))) Then
            Else
                Return False
            End If
        Next
        ' An empty string contains no rejected character, so it returns True.
        Return True
    End Function
End Class
