''' <summary>
''' Holds the details of one user in memory: user code, password, real name, permission level,
''' department, logon flag and organization unit. Each property reads and writes its own private
''' field directly, with no checks or side effects, so values stay exactly as callers assign them.
''' PPDToString turns a permission level into its Chinese label for display.
''' </summary>
Public Class UserInformation

    Private mvarUID As String '用户代码     
    Private mvarPWD As String '密码     
    Private mvarUNM As String '真名     
    Private mvarPPD As UserPopedomEnum '权限代码    

    Private mvarDPM_Caption As String '部门标题     
    Private mvarDPM_Code As String '部门代码

    Private mvarLogOn As Boolean '用户是否已登录

    Private mvarUnitName As String '单位名称     
    Private mvarUnitCode As String '单位代码

    ''' <summary>
    ''' The members after NoPopedom number themselves 1 to 5 in order, so SystemUser is 5. Counts is
    ''' set to 6, one past the highest level, and is not itself a level.
    ''' </summary>
    Enum UserPopedomEnum '权限顺序不可修改，其中0表示“停用”     
        [Counts] = 6 '项目总数
        NoPopedom = 0 '停用,无操作权限
        OnlyReader '只有浏览权限     
        CommonUser '普通用户，可以增加、修改、删除自己的数据，但不可保存编辑过的数据，对于生成报告则可保存。
        AdvancedUser '高级用户，只有增加、修改、删除自己和其他人的数据，可保存修改后的数据，但不可修改权限、人员等基本资料
        SuperUser '超级用户，可以增加、修改、删除所有数据，而且还可修改系统资料、控制权限
        SystemUser '系统用户，可分配高级权限（超级用户），可修改登录密码 
    End Enum

    Public Property UID() As String
        Get
            UID = mvarUID
        End Get
        Set(ByVal vData As String)
            mvarUID = vData
        End Set
    End Property

    Public Property PWD() As String
        Get
            PWD = mvarPWD
        End Get
        Set(ByVal vData As String)
            mvarPWD = vData
        End Set
    End Property

    Public Property UNM() As String
        Get
            UNM = mvarUNM
        End Get
        Set(ByVal vData As String)
            mvarUNM = vData
        End Set
    End Property

    ''' <summary>
    ''' Any integer cast to UserPopedomEnum is stored as given, with no range check.
    ''' </summary>
    Public Property PPD() As UserPopedomEnum
        '' 设置权限
        Get
            PPD = mvarPPD
        End Get
        Set(ByVal vData As UserPopedomEnum)
            mvarPPD = vData
        End Set
    End Property

    Public Property DPM_Caption() As String
        Get
            DPM_Caption = mvarDPM_Caption
        End Get
        Set(ByVal vData As String)
            mvarDPM_Caption = vData
        End Set
    End Property

    Public Property DPM_Code() As String
        Get
            DPM_Code = mvarDPM_Code
        End Get
        Set(ByVal vData As String)
            mvarDPM_Code = vData
        End Set
    End Property

    ''' <summary>
    ''' Only a stored flag; nothing in this class sets or clears it.
    ''' </summary>
    Public Property LogOn() As Boolean
        Get
            LogOn = mvarLogOn
        End Get
        Set(ByVal vData As Boolean)
            mvarLogOn = vData
        End Set
    End Property

    Public Property UnitName() As String
        Get
            UnitName = mvarUnitName
        End Get
        Set(ByVal vData As String)
            mvarUnitName = vData
        End Set
    End Property

    Public Property UnitCode() As String
        Get
            UnitCode = mvarUnitCode
        End Get
        Set(ByVal vData As String)
            mvarUnitCode = vData
        End Set
    End Property

    ''' <summary>
    ''' Uses the level passed in, not this instance's PPD, so labelling this user takes
    ''' PPDToString(user.PPD).
    ''' </summary>
    Public Function PPDToString(ByVal UserPPD As UserPopedomEnum) As String

        Select Case UserPPD

            Case UserPopedomEnum.NoPopedom
                PPDToString = "无操作权限"
            Case UserPopedomEnum.OnlyReader
                PPDToString = "只读权限"
            Case UserPopedomEnum.CommonUser
                PPDToString = "普通用户"
            Case UserPopedomEnum.AdvancedUser
                PPDToString = "高级用户"
            Case UserPopedomEnum.SuperUser
                PPDToString = "超级用户"
            Case UserPopedomEnum.SystemUser
                PPDToString = "系统用户"
            ' Counts (6) and any other value outside 0 to 5 give an empty string.
            Case Else
                PPDToString = ""
        End Select

    End Function

End Class
