Public Class INI_ReadWrite
    Private mKeyValue As String = ""
    Private mKeyWord As String = ""
    Private mKeyWords() As String

    Private mLastSection As String
    Private mLastKeyFile As String
    Private mSection As String = ""
    Private mSections() As String

    Private mLastFile As String
    Private mFileName As String = ""

    '=======================================================
    '以下是系统自动用Win32函数实现，不用改动
    'GetPrivateProfileString 为 Win32 API 函数
    '=======================================================
    Private Declare Function GetPrivateProfileString Lib "kernel32" _
     Alias "GetPrivateProfileStringA" _
     (ByVal lpApplicationName As String, _
     ByVal lpKeyName As String, ByVal lpDefault As String, _
     ByVal lpReturnedString As String, ByVal nSize As Int32, _
     ByVal lpFileName As String) As Int32
    '=======================================================
    '以下是系统自动用Win32函数实现，不用改动
    'WritePrivateProfileString 为 Win32 API 函数
    '=======================================================
    Private Declare Function WritePrivateProfileString Lib "kernel32" _
     Alias "WritePrivateProfileStringA" _
     (ByVal lpApplicationName As String, _
     ByVal lpKeyName As String, <Runtime.InteropServices.MarshalAs(Runtime.InteropServices.UnmanagedType.LPStr)> ByVal lpString As String, _
     ByVal lpFileName As String) As Int32

    '=======================================================
    ' 以下是系统自动用Win32函数实现，不用改动
    ' GetPrivateProfileSection 为 Win32 API 函数
    '=======================================================
    Private Declare Function GetPrivateProfileSection Lib "kernel32" _
     Alias "GetPrivateProfileSectionA" _
     (ByVal lpAppName As String, _
     ByVal lpReturnedString As String, _
     ByVal nSize As Int32, _
     ByVal lpFileName As String) As Int32
    '=======================================================
    ' 以下是系统自动用Win32函数实现，不用改动
    ' WritePrivateProfileSection 为 Win32 API 函数
    '=======================================================
    Private Declare Function WritePrivateProfileSection Lib "kernel32" _
     Alias "WritePrivateProfileSectionA" _
     (ByVal lpAppName As String, _
     ByVal lpString As String, _
     ByVal lpFileName As String) As Int32

    '=======================================================
    ' 以下是系统自动用Win32函数实现，不用改动
    ' GetPrivateProfileSectionNames 为 Win32 API 函数
    '=======================================================
    Private Declare Function GetPrivateProfileSectionNames Lib "kernel32" _
     Alias "GetPrivateProfileSectionNamesA" _
     (ByVal lpszReturnBuffer As String, _
     ByVal nSize As Int32, _
     ByVal lpFileName As String) As Int32
    '=====================================================
    ' 此类（Class）是用来读写 .INI 文件，用法如下：
    ' 1. 首先使用 Section 设定要访问 INI 的那个节
    '=====================================================
    Public Property CurrentKeyValue() As String
        Set(ByVal Value As String)
            ' Only the section name "Encrypt", in any letter case, is refused, and nothing is
            ' written or cached for it.
            If String.Equals(mSection, "Encrypt", StringComparison.OrdinalIgnoreCase) Then
                MsgBox("加密、解密相关字段已经被系统锁定，不允许设置！", 48)
                Exit Property
            End If
            mKeyValue = Value
            Try
                ' The cache holds the plain text; only the copy written to the file is encoded.
                mKeyValue = Value
                ' Encrypt reads the marker from the file on every call, so the file decides
                ' whether this write is encoded.
                If Encrypt Then
                    Dim xorCipher As New Xor_Encrypt()
                    Value = xorCipher.Encrypt(Value)
                End If

                Dim m_FileName, m_KeyWord, m_Section As String
                m_FileName = mFileName
                m_Section = mSection
                m_KeyWord = mKeyWord

                WritePrivateProfileString(m_Section, m_KeyWord, Value, m_FileName)
                ' Written keys and sections are read again on the next listing.
                mLastKeyFile = Nothing
                mLastFile = Nothing

            Catch ex As Exception
                Throw New Exception("设置主键值[" & mKeyWord & "=" & mKeyValue & "]时发生错误！" & _
                                    "描述：" & ex.Message)
            End Try
        End Set
        Get
            CurrentKeyValue = mKeyValue
        End Get
    End Property
    '*************************************************************************
    ' 添加索引器属性，用法如：
    ' m_INI = New INI_ReadWrite("d:\My.INI")
    ' strTemp = m_INI("UserName")
    '*************************************************************************
    Default Public Property KeyValue(ByVal m_KeyWord As String) As String
    ' 赋值给 KeyValue(m_KeyWord)
    ' strTemp = m_INI("UserName")
    ' 在某节下
    ' strTemp = m_INI("Environment", "UserName")
        Get
            ' Assigning KeyWord is what reads the file. Its setter looks up the key and caches the
            ' decoded value in mKeyValue.
            KeyWord = m_KeyWord
            ' Inside this Get, KeyValue on the left is the return value, while Me.CurrentKeyValue calls
            ' the parameterless property. The file was already read when KeyWord was assigned
            ' above.
            KeyValue = Me.CurrentKeyValue
        End Get
        Set(ByVal Value As String)
            ' The key is read from the file before the new value is written.
            KeyWord = m_KeyWord
            Me.CurrentKeyValue = Value
        End Set
    End Property
    Default Public Property KeyValue(ByVal m_Section As String, ByVal m_KeyWord As String) As String
        Get
            ' The section is set first, then the key, whose setter triggers the read.
            KeyWord(m_Section) = m_KeyWord
            KeyValue = Me.CurrentKeyValue
        End Get
        Set(ByVal Value As String)
            KeyWord(m_Section) = m_KeyWord
            Me.CurrentKeyValue = Value
        End Set
    End Property
    ' =========================================================
    ' 作用: 设定主键并读取主键值
    ' 参数: 
    ' =========================================================
    Public Property KeyWord() As String
        Set(ByVal Value As String)
            ' This setter performs the read. When the section, key or file is missing it exits
            ' early with mKeyValue cleared.
            mKeyWord = Value
            Dim lngLen As Long
            Try
                ' GetPrivateProfileString 使用 C 语法实现
                ' 即字符串以 CHR(0) 作为结尾
                ' 默认情况, VB 读/写至第一个 CHR(0), 而忽略之后的字符串
                ' VB 中使用 StringBuilder 或 String(1024, CHR(0)) 初始化
                ' 1024 个字符可能已足够, 但增加之存放结尾的 CHR(0)
                Dim KeyNameValue As String = (New String(ControlChars.NullChar, 1024))

                mKeyValue = ""
                If Trim(mSection) = "" Or Trim(mKeyWord) = "" Or Dir(mFileName) = "" Then Exit Property


                Dim m_FileName, m_KeyWord, m_Section As String

                m_FileName = mFileName
                m_KeyWord = mKeyWord
                m_Section = mSection

                ' With nSize at 1024, at most 1023 characters come back, and longer values are cut
                ' off.
                lngLen = GetPrivateProfileString(m_Section, m_KeyWord, "", KeyNameValue, 1024, m_FileName)

                ' 未找到合适值, 返回空串
                If lngLen <= 0 OrElse KeyNameValue Is Nothing Then
                    mKeyValue = ""
                Else
                    Dim xorCipher As New Xor_Encrypt()
                    ' lngLen 返回的结果不精确，Hi，no trust it again.

                    ' KeyNameValue may be contain some characters is ZeroWidthSpace(Unicode),
                    ' Is not able to work with the Trim() function normal.
                    ' In order to set the INI file is not man picking up interference,
                    ' We can clearly read INI Value directly without trim, like :
                    ' 1234567890
                    '        
                    ' In fact, string At the end of this would be after Chr(0).
                    ' KeyNameValue contains many spaces and Chr(0). 
                    mKeyValue = xorCipher.RemoveInvalidCharacter(Trim(KeyNameValue))

                    If Encrypt Then
                        mKeyValue = xorCipher.Decrypt(mKeyValue)
                    End If
                End If

            Catch ex As Exception
                Throw New Exception("读取主键值[" & mKeyWord & "]时发生错误！" & _
                                    "描述：" & ex.Message)
            End Try
        End Set
        Get
            ' Assigning to the property name inside Get only sets the return value. It does not
            ' run the setter, so no file read happens.
            KeyWord = mKeyWord
        End Get
    End Property


    Public Property KeyWord(ByVal m_Section As String) As String
        Set(ByVal Value As String)
            Section = m_Section
            Me.KeyWord = Value
        End Set
        Get
            ' Reading this property also switches the current section, which later reads and
            ' writes then use.
            Section = m_Section
            KeyWord = mKeyWord
        End Get
    End Property
    ' =========================================================
    ' 作用: 读取所有键名
    ' 参数:  m_Section  节
    '       各键名存入返回的字符串数组中
    ' =========================================================
    Public Function KeyWords(Optional ByVal m_Section As String = "") As String()
        Dim lngLen, lngLen2 As Int32
        ' =========================================================
        '当未指定节时，使用目前节
        ' =========================================================
        If Not m_Section = "" Then
            ' A given section becomes the current one for later KeyValue calls too. When none is
            ' given, the current section is listed.
            Section = m_Section
        Else
            m_Section = Section
        End If
        ' The key list is cached by section and file name, and a write makes it read again.
        Try
            ' 只有节变后，才重新读取, 降低系统负荷
            If mSection <> mLastSection OrElse mLastKeyFile Is Nothing OrElse mLastKeyFile <> mFileName Then
                ' 节名保存在返回的字符串数组中
                Erase mKeyWords
                ' =========================================================
                ' GetPrivateProfileSection 使用 C 语法实现多行一维数组
                ' 即在实体 A 之后, 以 CHR(0) 作分隔符, 即 "A1" & CHR(0) & "A2" & CHR(0)...
                ' 即 ANSI 字符串 A1<NULL>A2...
                ' 默认情况, VB 读/写至第一个 CHR(0), 而忽略之后的字符串
                ' VB 中使用 StringBuilder 或 String$(1024, CHR(0)) 等函数初始化
                ' =========================================================
                Dim ArraySize As Int32 = 1024
                Dim StringBuilder As String = (New String(ControlChars.NullChar, ArraySize))

                Dim lpszReturnBuffer, m_FileName As String
                lpszReturnBuffer = ""
                m_FileName = mFileName
                ' GetPrivateProfileSection returns the buffer size minus 2 when the data does not
                ' fit, so the loop retries with 1024 more characters. For example, a 1024 buffer
                ' that comes back as 1022 meets 1022 + 2 = 2048 - 1024, so it is read again with
                ' 2048.
                Do
                    StringBuilder = New String(ControlChars.NullChar, ArraySize)
                    lngLen = GetPrivateProfileSection(m_Section, StringBuilder, ArraySize, m_FileName)
                    ArraySize += 1024
                Loop While lngLen + 2 = ArraySize - 1024

                ' Zero means the section is empty or absent. The list was erased above, so the
                ' caller gets Nothing rather than an empty array.
                If lngLen Then
                    lngLen2 = 1
                    ' 步长为 1, 避免读取额外的 CHR(0)                        
                    Dim i As Integer = 1

                    While i < lngLen
                        lngLen2 = InStr(i, StringBuilder, ControlChars.NullChar)
                        lpszReturnBuffer = Mid(StringBuilder, i, lngLen2 - i)
                        ' An entry is kept only when "=" appears after its first character, and
                        ' only the text before the first "=" is taken. So "Name=Tom" gives "Name",
                        ' "Name=" still counts, and text without "=" is dropped.
                        If Not lpszReturnBuffer = "" Then
                            ' 排除空白字符串, 仅添加每行非空格内容
                            ' 键值对以 = 分隔，只要其右边有内容即可
                            If (InStr(1, lpszReturnBuffer, "=") > 1) Then
                                ' 前缀, 直至第一个 = 前, 不含 =
                                lpszReturnBuffer = Mid(lpszReturnBuffer, 1, InStr(1, lpszReturnBuffer, "=") - 1)
                                If Not lpszReturnBuffer = "" Then
                                    ' =========================================================
                                    ' '如果默认不定义键名，则要新建数组
                                    ' =========================================================
                                    If mKeyWords Is Nothing Then
                                        ReDim mKeyWords(0)
                                    Else
                                        ReDim Preserve mKeyWords(UBound(mKeyWords) + 1)
                                    End If

                                    '添加主键
                                    mKeyWords(UBound(mKeyWords)) = lpszReturnBuffer
                                End If
                            End If
                        End If

                        ' 步长为 1, 避免读取额外的 CHR(0)   
                        i = lngLen2 + 1
                    End While

                End If
                ' =========================================================
                '更新记忆节
                mLastSection = mSection
                mLastKeyFile = mFileName
            End If

        Catch ex As Exception
            ' Errors here are shown in a message box and not rethrown, unlike in KeyValue and
            ' KeyWord. Whatever part of the list was built is still returned.
            MsgBox("系统读取(节：" & mSection & ")中所有键名时发生错误！" & vbCrLf & vbCrLf & _
                   "错误描述：" & ex.Message, 16, "INI ReadWrite")
        End Try
        ' This returns the cached array itself, so changes made by the caller alter what later
        ' calls return.
        KeyWords = mKeyWords
    End Function

    ' =========================================================
    ' 作用: 设定或读取当前节
    ' 参数: 
    ' =========================================================
    Public Property Section() As String
        Set(ByVal Value As String)
            mSection = Value
        End Set
        Get
            Section = mSection
        End Get
    End Property

    Public Function Sections(Optional ByVal m_FileName As String = "") As String()
        ' =========================================================
        ' 作用: 读取所有节名
        ' 参数: 
        ' =========================================================
        Dim lngLen, lngLen2 As Int32
        If Not m_FileName = "" Then
            FileName = m_FileName
        Else
            m_FileName = FileName
        End If
        ' Section names are cached by file name; a missing file or a write makes them read again.
        Try
            '只有文件变化后，才重新读取, 降低系统负荷
            If mLastFile Is Nothing OrElse mLastFile <> m_FileName OrElse Dir(m_FileName) = "" Then
                ' 节名保存在返回的字符串数组中
                Erase mSections
                ' GetPrivateProfileSectionNames 使用 C 语法实现一维数组
                ' 即在实体 A 后以 CHR(0) 作分隔符, 即 "A1" & CHR(0) & "A2" & CHR(0)...
                ' 即 A1<NULL>A2...
                ' 默认情况, VB 读/写至第一个 CHR(0), 而忽略之后的字符串
                ' VB 中使用 StringBuilder 或 String$(1024, CHR(0)) 等函数初始化
                ' 若 lpszReturnBuffer 精确计算会比较复杂, 可增加长度, 后面会排除 Null 结尾符
                ' 并且 ANSI 系统不支持 ZeroWidthSpace(Unicode)或者汉字
                Dim ArraySize As Int32 = 1024
                Dim StringBuilder As String = (New String(ControlChars.NullChar, ArraySize))

                Dim lpszReturnBuffer As String

                ' 当文件名包含中文名时，可能返回的 ANSI 字符长度超过创建大小，从而丢失后半段 CHR(0)
                lpszReturnBuffer = ""
                ' This loop uses the same growth rule as the key list: a return of the size minus
                ' 2 means the names were cut off.
                Do
                    StringBuilder = New String(ControlChars.NullChar, ArraySize)
                    lngLen = GetPrivateProfileSectionNames(StringBuilder, ArraySize, m_FileName)
                    ArraySize += 1024
                Loop While lngLen + 2 = ArraySize - 1024
                If lngLen Then

                    lngLen2 = 1

                    ' 步长为 1, 避免读取额外的 CHR(0)
                    Dim i As Integer = 1
                    While i < lngLen
                        lngLen2 = InStr(i, StringBuilder, ControlChars.NullChar)
                        lpszReturnBuffer = Mid(StringBuilder, i, lngLen2 - i)
                        ' Empty entries are skipped. Names arrive without their brackets.
                        If Not lpszReturnBuffer = "" Then
                            '这里只是增加了去除空行的功能
                            ' '如果默认不定义节名，则要新建数组
                            If mSections Is Nothing Then
                                ReDim mSections(0)
                            Else
                                ReDim Preserve mSections(UBound(mSections) + 1)
                            End If

                            '添加节名
                            mSections(UBound(mSections)) = lpszReturnBuffer
                        End If

                        ' 步长为 1, 避免读取额外的 CHR(0)
                        i = lngLen2 + 1
                    End While
                End If
                ' =========================================================
                '更新记忆的文件
                mLastFile = m_FileName
            End If

        Catch ex As Exception
            MsgBox("系统读取所有节名时发生错误！" & vbCrLf & vbCrLf & _
                   "错误描述：" & ex.Message, 16, "INI ReadWrite")
        End Try
        Sections = mSections
    End Function


    Public Property FileName() As String
        Set(ByVal Value As String)
            ' A bare or relative name is made full against the current folder, where Dir looks;
            ' the profile functions would look for it in the Windows folder.
            If Value <> "" Then Value = IO.Path.GetFullPath(Value)
            mFileName = Value
        End Set
        Get
            FileName = mFileName
        End Get
    End Property
    Public Property Encrypt() As Boolean
        Get
            Try
                Dim m_FileName As String
                Dim KeyNameValue As String = (New String(ControlChars.NullChar, 1024))
                m_FileName = FileName
                Dim lngLen As Int32
                lngLen = GetPrivateProfileString("Encrypt", "State", "", KeyNameValue, 1024, m_FileName)


                Dim xorCipher As New Xor_Encrypt()
                Dim Value As String = xorCipher.Decrypt(xorCipher.RemoveInvalidCharacter(KeyNameValue))

                ' Val returns 0 for text that does not start with a number, so the off marker
                ' reads as False and "1234567890" as True. A missing file or key gives lngLen 0
                ' and also False.
                If (lngLen > 0) AndAlso Val(Value) > 0 Then
                    ' It is Encrypt mode only to read and write data.
                    Encrypt = True
                Else
                    Encrypt = False
                End If

            Catch
                ' Any failure while reading the marker counts as not encrypted.
                Encrypt = False
            End Try
        End Get
        Set(ByVal Value As Boolean)
            ' A marker that could not be written is reported to the caller as an exception.
            Try
                Dim xorCipher As New Xor_Encrypt()

                Dim m_FileName As String
                m_FileName = mFileName
                ' Only the marker changes here; values already in the file are not re-encoded, so
                ' switching modes changes how those values are read back. The marker is written
                ' straight through the API, outside the reserved-section check in KeyValue.
                Dim lngLen As Int32
                If Value Then
                    ' set the flag of Encrypt which is under the Encrypt section
                    lngLen = WritePrivateProfileString("Encrypt", "State", xorCipher.Encrypt("1234567890"), m_FileName)
                Else
                    ' set the flag of Encrypt which is under the Encrypt section
                    lngLen = WritePrivateProfileString("Encrypt", "State", xorCipher.Encrypt("Aldenia"), m_FileName)
                End If
                mLastKeyFile = Nothing
                mLastFile = Nothing
                If lngLen = 0 Then Throw New Exception("写入加密标志失败！")

            Catch ex As Exception
                Throw New Exception("设置加密标志时发生错误！" & "描述：" & ex.Message)
            End Try
        End Set
    End Property
    Public Sub New()
        ' 默认构造函数
    End Sub
    Public Sub New(ByVal m_FileName As String)
        Try
            Me.FileName = m_FileName
        Catch
        End Try
    End Sub
    Public Sub New(ByVal m_Encrypt As Boolean)
        Try
            Me.Encrypt = m_Encrypt
        Catch
        End Try
    End Sub
    Public Sub New(ByVal m_FileName As String, ByVal m_Encrypt As Boolean)
        Try
            Me.FileName = m_FileName
            ' FileName must be set before Encrypt, because the Encrypt setter writes the marker to
            ' the current file name.
            Me.Encrypt = m_Encrypt
        Catch
        End Try
    End Sub
    Public Sub New(ByVal m_FileName As String, ByVal m_Section As String)
        Try
            Me.FileName = m_FileName
            Me.Section = m_Section
        Catch
        End Try
    End Sub
    Public Sub New(ByVal m_FileName As String, ByVal m_Section As String, ByVal m_Encrypt As Boolean)
        Try
            Me.FileName = m_FileName
            Me.Section = m_Section
            ' Same order as above: the marker goes to the file set first.
            Me.Encrypt = m_Encrypt
        Catch
        End Try
    End Sub
End Class
