Imports System.Security.Cryptography

''' <summary>
''' Encrypt pads each hex code with AddSpecialCharacter, and Decrypt parses the codes back with
''' Hex2Dec and undoes the XOR with the same length.
''' </summary>
Public Class Xor_Encrypt
    '简单字符串扰乱加密函数
    '原理是把源数据的Ascii码与串长度异或后，再转换为Hex即得密文
    '最后对串的长度进行校正，全部加密后串的长度都相等，固定为原串的4倍
    '优点与缺点：加密所用时间很低，但极易破解，可用于保存密码在配置文件中用。
    '缺点：64个字符以下的串容易被破解，连长度也可以根据下面的算法校正后破解。
    '使用方法：在密码表中使用时，对于使用者前4位不可用，一般流传的版本中根本没有。
    '          凡取串的函数都要留意实际的左边位置值。

    Public Function Encrypt(ByVal strSource As String) As String
        Dim Ascll As Integer
        Dim strReturn As String
        Dim SingleChr As String
        Dim intLen As Integer
        Dim SingleHex As String
        Dim AllMixHex As String
        Dim I As Long

        ' For "AB" the length is 2. 'A' is 65 Xor 2 = 67, written "43" and padded to "0043", and
        ' 'B' is 66 Xor 2 = 64, giving "0040". Prepending yields "00400043", with the characters
        ' in reverse order. An empty input returns "".
        intLen = Len(strSource)           '取串的长度

        AllMixHex = ""
        For I = 1 To intLen               '取得串中的每一个字符
            SingleChr = Mid(strSource, I, 1)
            Ascll = AscW(SingleChr)      '取得字符的Ascll码
            Ascll = Ascll Xor intLen     '与串长度异或
            SingleHex = Hex(Ascll)      '转换用Hex表示的串
            ' A hex code longer than four digits would give a negative pad count, and
            ' AddSpecialCharacter would throw.
            SingleChr = AddSpecialCharacter(SingleHex, 4)  '校正串的长度，保证全部加密后的串都是4的倍数
            AllMixHex = SingleChr & AllMixHex           '保存到密码数据
        Next I

        Encrypt = AllMixHex       '返回密码
    End Function

    ''' <summary>
    ''' Reads four-character groups from left to right, XORs each decoded code with the group count,
    ''' and prepends each character, which undoes Encrypt's reversal. For "00400043", "0040" is 64
    ''' Xor 2 = 66 'B', then "0043" is 67 Xor 2 = 65 'A' put in front, giving "AB".
    ''' </summary>
    Public Function Decrypt(ByVal strSource As String) As String
        Dim Ascll As Long
        Dim strReturn As String
        Dim SingleChr As String
        Dim intLen As Integer
        Dim SingleHex As String
        Dim AllMixChr As String
        Dim I As Integer

        ' / divides as Double and \ truncates, so the two differ only when the length is not a
        ' multiple of 4 (6 gives 1.5 against 1). The function then returns Nothing.
        If (Len(strSource) / 4 <> Len(strSource) \ 4) Then      '已知全部解密后的串都是4的倍数，若不是倍数就是密码被破坏了。
            MsgBox("您的密文已经损坏,系统不能正常解密！", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "密文错误")
            Exit Function
        End If

        intLen = Len(strSource) / 4              '取得原串的长度，因为加密时转换到Hex已经增加了4倍的长度，所以还原解密时要处于4
        AllMixChr = ""                           '预设解密后的字符串为空
        For I = 1 To Len(strSource) Step 4       '续取密码的当前位置，因为要依次取串中的每一个字符，同时密码串的又用Hex表示,长度为4倍的原长度
            SingleHex = Mid(strSource, I, 4)     '取得密码串中的一个密码，密码是用Hex表示。
            ' Hex2Dec returns 0 for a group containing a rejected character, so that group decodes
            ' to the code equal to intLen. The Double goes through a String and back through Val.
            strReturn = Hex2Dec(SingleHex)       '把Hex字符串转换为Decimal串
            Ascll = Val(strReturn)               '把串转换为数字,以下的与XOR还原时，转换为数值时或丢失精度,故不能用Integer变量，而是用Long
            Ascll = Ascll Xor intLen             '与串的长度异或，还原实际数字
            SingleChr = ChrW(Ascll)                '还原为字符
            AllMixChr = SingleChr & AllMixChr  '保存还原的串到解密串中。
        Next I

        Decrypt = AllMixChr               '返回明文
    End Function

    ''' <summary>
    ''' Returns 0 if any character fails the check below. Otherwise it adds digits from the
    ''' rightmost with place values 1, 16, 256 and so on, because K starts at 0 and is set to 1 on
    ''' the first pass. For example, "12F3" gives 3 + 15×16 + 2×256 + 1×4096 = 4851.
    ''' </summary>
    Private Function Hex2Dec(ByVal InputData As String) As Double
        '函数功能十六进制转换为十进制数值,使用代码:Decimal = Hex2Dec("12F3")
        Dim Length As Integer
        Dim I As Integer
        Dim K As Double
        Dim sValue As String
        Dim DecValue As Double
        DecValue = 0
        InputData = UCase(InputData)

        Length = Len(InputData)
        For I = 1 To Length
            sValue = Mid(InputData, I, 1)
            If IsNumeric(sValue) = False _
            And sValue <> "A" _
            And sValue <> "B" _
            And sValue <> "C" _
            And sValue <> "D" _
            And sValue <> "E" _
            And sValue <> "F" Then
                Exit Function
            End If
        Next I

        K = 0
        For I = Length To 1 Step -1
            K = K * 16
            If K = 0 Then K = 1
            sValue = Mid(InputData, I, 1)
            If sValue = "0" Then
                DecValue = DecValue + 0 * K
            ElseIf sValue = "1" Then
                DecValue = DecValue + 1 * K
            ElseIf sValue = "2" Then
                DecValue = DecValue + 2 * K
            ElseIf sValue = "3" Then
                DecValue = DecValue + 3 * K
            ElseIf sValue = "4" Then
                DecValue = DecValue + 4 * K
            ElseIf sValue = "5" Then
                DecValue = DecValue + 5 * K
            ElseIf sValue = "6" Then
                DecValue = DecValue + 6 * K
            ElseIf sValue = "7" Then
                DecValue = DecValue + 7 * K
            ElseIf sValue = "8" Then
                DecValue = DecValue + 8 * K
            ElseIf sValue = "9" Then
                DecValue = DecValue + 9 * K
            ElseIf sValue = "A" Then
                DecValue = DecValue + 10 * K
            ElseIf sValue = "B" Then
                DecValue = DecValue + 11 * K
            ElseIf sValue = "C" Then
                DecValue = DecValue + 12 * K
            ElseIf sValue = "D" Then
                DecValue = DecValue + 13 * K
            ElseIf sValue = "E" Then
                DecValue = DecValue + 14 * K
            ElseIf sValue = "F" Then
                DecValue = DecValue + 15 * K
            End If

        Next I

        Hex2Dec = DecValue
    End Function

    ''' <summary>
    ''' Trims the value's text and pads it to Length characters with the first character of
    ''' SpecialChar, in front or behind: "43" with Length 4 gives "0043", or "4300" when AddToFront
    ''' is False. Length must not be less than the trimmed length, because the String constructor
    ''' throws on a negative count.
    ''' </summary>
    Public Function AddSpecialCharacter(ByVal Variable As Object, ByVal Length As Integer, Optional ByVal SpecialChar As String = "0", Optional ByVal AddToFront As Boolean = True) As String
        '补齐longth位字符串add to front
        Dim strLength As Integer
        Dim UseString As String

        UseString = Trim(Variable)

        If SpecialChar = "" Then SpecialChar = "0"     '补齐时使用的字符，对于数字不可用0以外的字符
        strLength = Len(UseString)

        If AddToFront = True Then
            UseString = New String(SpecialChar, Length - strLength) & UseString
        Else
            UseString = UseString & New String(SpecialChar, Length - strLength)
        End If
        AddSpecialCharacter = UseString
    End Function


    ''' <summary>
    ''' Asc codes 30 to 255 are kept and code 0 ends the scan, dropping the rest. Other non-negative
    ''' codes are dropped, while a negative code fails both tests and is kept. The result is
    ''' returned as Object because no return type is declared.
    ''' </summary>
    Public Function RemoveInvalidCharacter(ByVal Character As String)
        '去除字符串中的非法字符
        Dim I As Integer
        Dim AscValue As Integer
        Dim NewCharacter As String
        Dim OldCharacter As String

        NewCharacter = ""
        OldCharacter = ""

        For I = 1 To Len(Character)
            OldCharacter = Mid(Character, I, 1)
            AscValue = Asc(OldCharacter)
            ' The empty Then branch sends a kept character straight to the append below.
            If AscValue >= 30 And AscValue <= 255 Then ''有效字符表为30-255,如果是无效字符则跳过去
            ElseIf AscValue >= 0 Then
                If AscValue = 0 Then Exit For '在字符串结尾时退出
                Continue For
            End If
            NewCharacter = NewCharacter & OldCharacter
        Next I

        RemoveInvalidCharacter = NewCharacter
    End Function

End Class
