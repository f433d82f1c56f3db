' Main MDI window of the property-fee program: it runs the login dialog on load, records the
' signed-in user in the shared Variable object, and opens every function form through Variable.FCL
' from the menus, the toolbar and a slide-out menu. After a successful login it reads the
' residential-area code and name from the application parameters; if either is empty, tmrDelayLoad
' keeps reopening the area setup form until both are set. The slide menu lives in Panel6, which a
' hover timer toggles and various clicks hide. Its visibility is saved per user ID in apSlideMenu
' when the window closes and restored at the next login.
Imports System.io
Imports App_Class_Library

Public Class MDIfrmMain

    ''' <summary>
    ''' Base window caption taken from the product name; later titles are built by adding the area
    ''' name in front of it or a warning after it, so it must be set before any login code runs.
    ''' </summary>
    Public MeCaption As String

    Public Sub New()
        MyBase.New()

        '该调用是 Windows 窗体设计器所必需的。
        InitializeComponent()
        Me.Text = Variable.ApCls.Product
        ' Captured after the caption is set, so logout and the timer can restore or rebuild the
        ' title without stacking earlier prefixes.
        MeCaption = Me.Text
        '在 InitializeComponent() 调用之后添加任何初始化
    End Sub

#Region " 业主信息录入添加 "

    Private Sub MenuItem11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem11.Click
        ' Each click builds a new form instance and passes it to Variable.FCL with False as the
        ' second argument; the area-setup timer is the only caller in this class that passes True.
        Variable.FCL.Show(New frmYeZuInfo_InPut, False)
    End Sub

    Private Sub MenuItem12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem12.Click
        Variable.FCL.Show(New frmYeZuInfo_Search, False)
    End Sub

    Private Sub MenuItem14_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem14.Click
        Variable.FCL.Show(New frmHuXingSet, False)
    End Sub

#End Region

#Region " 工具条处理==========================================================================="

    Private Sub tbrToolBar_ButtonClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles tbrToolBar.ButtonClick
        ' Dispatch is by the button's visible text, so a button whose caption is changed in the
        ' designer silently stops doing anything.
        Select Case e.Button.Text
            Case "关闭系统"
                mnuSystemExit_Click(mnuSystemExit, New System.EventArgs)
            Case "业主信息"
                Variable.FCL.Show(New frmYeZuInfo_InPut, False)
            Case "帐户预存"
                Variable.FCL.Show(New frmZhangHuYuChun, False)
            Case "项目收费"
                Variable.FCL.Show(New frmZongHe, False)
        End Select
    End Sub
#End Region

#Region " 关闭系统=========================================================================================="

    Private Sub mnuSystemExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSystemExit.Click
        Me.Close()
    End Sub

    Private Sub MDIfrmMain_Closed(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Closed
        ' The slide-menu state is saved under a key that includes the user ID, e.g. UID "admin"
        ' stores "True" or "False" under "滑动菜单状态-admin"; the load handler reads the same key back.
        apSlideMenu.Parameter("滑动菜单状态-" & Variable.UserInfo.UID) = CStr(Panel6.Visible)
        ' Child forms are unloaded before ExitThread ends the message loop.
        Variable.FCL.UnloadAllChildren()
        Application.ExitThread()
    End Sub

#End Region

#Region "参数设置== 小区信息设置========================================================================"

    Private Sub MenuItem15_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem15.Click
        Variable.FCL.Show(New frmPropertySet, False)
    End Sub
#End Region

#Region "参数设置== 栋幢设置========================================================================"

    Private Sub MenuItem16_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem16.Click
        Variable.FCL.Show(New frmDongZuangSet, False)
    End Sub
#End Region

#Region "参数设置== 单元设置========================================================================"

    Private Sub MenuItem17_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem17.Click
        Variable.FCL.Show(New frmDanYuanSet, False)
    End Sub
#End Region
#Region "收费管理== 物业管理费========================================================================"

    Private Sub mnuGongZhiBiao_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuGongZhiBiao.Click
        Variable.FCL.Show(New frmWuYeFei, False)
    End Sub
#End Region
#Region " 登录机制=============================================================================================="

    Private Sub MDIfrmMain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Any error in the rest of this handler is skipped and execution continues with the next
        ' statement, so the window still opens even if a parameter or config read fails.
        On Error Resume Next
        Variable.Tip.Tip(0, 0) = "未登录"
        Me.Activate()
        Dim LogInFm As frmLogin = New frmLogin
        With LogInFm
            .ProduceName = Variable.ApCls.Product
            .Company = ":: " & Variable.ApCls.Company & " :: " & Variable.ApCls.Address & "  " & Variable.ApCls.Tel

            ' The dialog allows three attempts; here LogInFalseToEnd is True, while the re-login
            ' handler sets it to False.
            .MaxLogInCounts = 3
            .LogInFalseToEnd = True
            .ShowDialog()
            ' LogOn is copied whether or not the login succeeded, so a failed login leaves it
            ' False and the slide-menu timer will keep Panel6 hidden.
            Variable.UserInfo.LogOn = .LogIn
            If .LogIn Then
                Variable.UserInfo.UID = .UID
                Variable.UserInfo.PWD = .PWD
                Variable.UserInfo.UNM = .UserName
                Variable.UserInfo.PPD = .Popedom
                ' The dialog's Other value is stored as the department code.
                Variable.UserInfo.DPM_Code = .Other
            End If
        End With
        LogInFm = Nothing
        If Variable.UserInfo.LogOn Then
            Dim MenuSet As MainMenuSet = New MainMenuSet
            ' MainMenuSet.LogIn runs before the area check, so the menus are set up for the user
            ' even when the area information is missing.
            MenuSet.LogIn()
            Variable.Tip.Tip(1, 5) = "登录成功！"
            Variable.Tip.Operator = Variable.UserInfo.UNM
            ' The current area code and name are shared through Variable and drive both the
            ' caption and the setup timer below.
            Variable.CurrentXiaoQuCode = Variable.ApCls.Parameter("小区编码")
            Variable.CurrentXiaoQuName = Variable.ApCls.Parameter("小区名称")


            ' If either value is empty, the timer is armed so that frmPropertySet opens after Load
            ' has finished, and the caption carries a warning in place of the area name.
            If Variable.CurrentXiaoQuCode = "" OrElse Variable.CurrentXiaoQuName = "" Then
                Me.tmrDelayLoad.Enabled = True
                Me.Text = MeCaption & "【当前用户没有适应的小区信息，一定要设置 ...】"
            Else
                Me.Text = "[" & Variable.CurrentXiaoQuName & "]" & MeCaption
            End If
            ' The saved per-user string is converted back to a Boolean to restore the slide menu
            ' as the user last left it.
            Panel6.Visible = Variable.Fun.Bool(apSlideMenu.Parameter("滑动菜单状态-" & Variable.UserInfo.UID))
        Else
            Variable.Tip.Operator = "没有登录！"
            Variable.Tip.Tip(1, 0) = "登录失败"
        End If
    End Sub

    Private Sub mnuLogOut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuLogOut.Click
        Dim MenuSet As MainMenuSet = New MainMenuSet
        ' Logging out reverses MainMenuSet.LogIn, resets the caption to the bare product name,
        ' clears LogOn and hides the slide menu; the failed re-login path relies on all of these
        ' steps.
        MenuSet.LogOut()
        Variable.Tip.Tip(0, 5) = "用户已经注销"
        Variable.Tip.Operator = "已注销"
        Me.Text = MeCaption
        Variable.UserInfo.LogOn = False
        If Panel6.Visible = True Then Panel6.Visible = False
    End Sub

    ''' <summary>
    ''' Same sequence as the load handler, with three differences: a failed login does not end the
    ''' program, Popedom goes through Val before it is stored, and the slide menu is always shown
    ''' after success instead of being restored from the saved state.
    ''' </summary>
    Private Sub mnuReLogIn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuReLogIn.Click
        Dim LogInFm As frmLogin = New frmLogin
        With LogInFm
            .ProduceName = Variable.ApCls.Product
            .Company = ":: " & Variable.ApCls.Company & " :: " & Variable.ApCls.Address & "  " & Variable.ApCls.Tel
            .MaxLogInCounts = 3
            .LogInFalseToEnd = False
            .ShowDialog()
            Variable.UserInfo.LogOn = .LogIn
            If .LogIn Then
                Variable.UserInfo.UID = .UID
                Variable.UserInfo.PWD = .PWD
                Variable.UserInfo.UNM = .UserName
                Variable.UserInfo.PPD = Val(.Popedom)
                Variable.UserInfo.DPM_Code = .Other
            Else
                ' On failure the logout handler resets menus, caption, LogOn and the panel; the
                ' two lines after it then overwrite the logout's own status messages with re-login
                ' failure text.
                mnuLogOut_Click(e, New System.EventArgs)
                Variable.Tip.Operator = "没有登录！"
                Variable.Tip.Tip(1, 5) = "重新登录失败！"
                ' Leaving here skips the LogOn block below, which would otherwise report a failed
                ' login a second time.
                Exit Sub
            End If
        End With
        LogInFm = Nothing
        If Variable.UserInfo.LogOn Then
            Dim MenuSet As MainMenuSet = New MainMenuSet
            MenuSet.LogIn()
            Variable.Tip.Tip(1, 5) = "登录成功！"
            Variable.Tip.Operator = Variable.UserInfo.UNM
            Variable.CurrentXiaoQuCode = Variable.ApCls.Parameter("小区编码")
            Variable.CurrentXiaoQuName = Variable.ApCls.Parameter("小区名称")


            If Variable.CurrentXiaoQuCode = "" OrElse Variable.CurrentXiaoQuName = "" Then
                Me.tmrDelayLoad.Enabled = True
                Me.Text = MeCaption & "【当前用户没有适应的小区信息，一定要设置 ...】"
            Else
                Me.Text = "[" & Variable.CurrentXiaoQuName & "]" & MeCaption
            End If

            ' The slide menu is opened unconditionally after a successful re-login.
            If Panel6.Visible = False Then Panel6.Visible = True
        Else
            Variable.Tip.Operator = "没有登录！"
            Variable.Tip.Tip(1, 0) = "登录失败"
        End If
    End Sub
#End Region

#Region "登录时小区信息不存在则进行小区信息设置"

    ''' <summary>
    ''' A WinForms timer, so Tick runs on the UI thread; its Interval is left at the default of 100
    ''' ms. It is enabled only by the two login paths and by its own Tick handler.
    ''' </summary>
    Private WithEvents tmrDelayLoad As New System.Windows.Forms.Timer
    Private Sub tmrDelayLoad_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrDelayLoad.Tick
        ' Disabling first stops further ticks from opening more setup forms; the timer is re-armed
        ' only when the check below still finds an empty code or name.
        tmrDelayLoad.Enabled = False
        Variable.FCL.Show(New frmPropertySet, True)
        ' The shared area values are checked again after the setup form call; if either is still
        ' empty, the cycle repeats and the setup form comes back.
        If Variable.CurrentXiaoQuCode = "" OrElse Variable.CurrentXiaoQuName = "" Then
            Me.tmrDelayLoad.Enabled = True
            Me.Text = MeCaption & "【当前用户没有适应的小区信息，一定要设置 ...】"
        Else
            Me.Text = "[" & Variable.CurrentXiaoQuName & "]" & MeCaption
        End If
    End Sub

#End Region

#Region " 收费管理====================================================================="

    Private Sub MenuItem18_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem18.Click
        Variable.FCL.Show(New frmJiLiangFee, False)
    End Sub

    Private Sub MenuItem19_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem19.Click
        Variable.FCL.Show(New frmZongHe, False)
    End Sub

#End Region

#Region " 资金帐户"

    Private Sub MenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem1.Click
        ' The currency-handling form comes from App_Class_Library, not from this project.
        Variable.FCL.Show(New App_Class_Library.frmMoneyDispose, False)
    End Sub

    Private Sub MenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem2.Click
        Variable.FCL.Show(New frmZhangHuYuChun, False)
    End Sub

#End Region

#Region "  报表打印 项目收费收据     预交款收据 "

    Private Sub MenuItem4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem4.Click
        Variable.FCL.Show(New frmItemChargePrint, False)
    End Sub

    Private Sub MenuItem5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem5.Click
        Variable.FCL.Show(New frmYuJiaoKuanPrint, False)
    End Sub

#End Region

#Region "系统设置== 变更密码========================================================================"

    Private Sub mnuChangePWD_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuChangePWD.Click
        Dim frmShow As frmPassWordChange = New frmPassWordChange(Variable.UserInfo)
        ' The dialog receives the shared UserInfo object itself.
        frmShow.ShowDialog()
        ' Refreshes the operator label after the dialog closes, in the form "name(UID)", e.g.
        ' "Zhang(admin)".
        Variable.Tip.Operator = Variable.UserInfo.UNM & "(" & Variable.UserInfo.UID & ")"
    End Sub
#End Region
    '按户公摊
    Private Sub MenuItem9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem9.Click
        Variable.FCL.Show(New frmFeeGongTan, False)
    End Sub
    '按面积公摊
    Private Sub MenuItem10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem10.Click
        Variable.FCL.Show(New frmFeeGongTan_MianJI, False)
    End Sub
    '按用量公摊
    Private Sub MenuItem20_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem20.Click
        Variable.FCL.Show(New frmFeeGongTan_ShuLiang, False)
    End Sub
    '其他按用量公摊配置参数
    Private Sub MenuItem21_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem21.Click
        Variable.FCL.Show(New frmGongTanConfig, False)
    End Sub
    '其他费用

    Private Sub MenuItem23_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem23.Click
        Variable.FCL.Show(New frmOtherFee, False)
    End Sub
    '帐户查询

    Private Sub MenuItem25_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem25.Click
        Variable.FCL.Show(New frmQuery_ZhangHu, False)
    End Sub
    '帐户统计

    Private Sub MenuItem26_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem26.Click
        Variable.FCL.Show(New frmTJzhanghu, False)
    End Sub
    '关于

    Private Sub mnuAbout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuAbout.Click
        Variable.FCL.Show(New App_Class_Library.frmAbout, False)
    End Sub
    '帮助

    Private Sub mnuHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuHelp.Click
        Try
            ' The help file is expected as help.CHM in the application folder; any exception from
            ' opening it is shown in the status tip and not raised.
            Help.ShowHelp(Me, Variable.ApCls.AppPath & "\help.CHM")
        Catch ex As Exception
            Variable.Tip.Tip(0, 5) = ex.Message
        End Try
    End Sub
    '报表打印   业主信息汇总

    Private Sub MenuItem28_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem28.Click
        Variable.FCL.Show(New frmYeZhuInfo, False)
    End Sub
    '报表打印    收费明细汇总

    Private Sub MenuItem29_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem29.Click
        Variable.FCL.Show(New frmFee_Collect, False)
    End Sub
    '楼层设置

    Private Sub MenuItem33_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem33.Click
        Variable.FCL.Show(New frmFloorSet, False)
    End Sub
    '报表打印   收费统计

    Private Sub MenuItem30_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem30.Click
        Variable.FCL.Show(New frmFeeStatistic, False)
    End Sub
    '报表打印  帐户汇总

    Private Sub MenuItem32_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem32.Click
        Variable.FCL.Show(New frmAccount_Collect, False)
    End Sub
    '收费管理   计量类上期读数建帐

    Private Sub MenuItem34_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem34.Click
        Variable.FCL.Show(New frmJiLiangJianZhang, False)
    End Sub
    '计算器

    Private Sub mnuCal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuCal.Click
        ' Shell starts the calculator and returns without waiting for it to close.
        Shell("calc.exe", AppWinStyle.NormalFocus)
    End Sub
    '账目转存

    Private Sub MenuItem38_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem38.Click
        Variable.FCL.Show(New frmZhangMuZhuanChun, False)
    End Sub
    '操作员结账

    Private Sub MenuItem37_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem37.Click
        Variable.FCL.Show(New frmJieZhang, False)
    End Sub
    '按其他方式公摊

    Private Sub MenuItem36_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem36.Click
        Variable.FCL.Show(New frmFeeGongTan_Other, False)
    End Sub
    '欠费管理

    Private Sub MenuItem41_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem41.Click
        Variable.FCL.Show(New frmQianFeiHuiZhong, False)
    End Sub
    '收费管理   项目退费

    Private Sub MenuItem42_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem42.Click
        Variable.FCL.Show(New frmWithDrawl, False)
    End Sub
    '浮动条的鼠标进入事件处理程序

    Private Sub pnlMouseMove_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pnlMouseMove.MouseEnter
        ' Hovering over the strip only arms tmrDelay; the panel toggles when the timer ticks, so a
        ' quick pass of the mouse does nothing.
        tmrDelay.Enabled = True
    End Sub
    '滑动菜单的离开事件

    Private Sub sldMenu_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles sldMenu.Leave
        ' The slide menu closes when it loses focus.
        If Panel6.Visible = True Then Panel6.Visible = False
    End Sub
    '滑动菜单的选择项单击事件处理程序

    Private Sub sldMenu_ItemClick(ByVal pnl As XP_Style_Control_Library.SlideMenu.Panel, ByVal pnlIndex As Integer, ByVal Item As System.Windows.Forms.ListViewItem, ByVal ItemIndex As Integer) Handles sldMenu.ItemClick
        ' Two-level dispatch: first by the slide-menu panel's Name, then by the clicked item's
        ' text. Names or texts that do not match exactly fall through with no effect.
        Select Case pnl.Name
            Case "pnlSystemSet"
                Select Case Item.Text
                    Case "重新登录"
                        ' Routed through the menu handlers so slide-menu and main-menu re-login
                        ' and logout behave the same.
                        mnuReLogIn_Click(mnuReLogIn, New System.EventArgs())
                    Case "用户注消"
                        mnuLogOut_Click(mnuLogOut, New System.EventArgs())
                    Case "货币处理"
                        Variable.FCL.Show(New App_Class_Library.frmMoneyDispose, False)
                    Case "计 算 器"
                        Shell("calc.exe", AppWinStyle.NormalFocus)
                    Case "变更密码"
                        Dim frmxx As frmPassWordChange = New frmPassWordChange(Variable.UserInfo)
                        frmxx.ShowDialog()
                        Variable.Tip.Operator = Variable.UserInfo.UNM & "(" & Variable.UserInfo.UID & ")"
                    Case "退出系统"
                        Me.Close()
                End Select
            Case "pnlLittleAreaInfo"
                Select Case Item.Text
                    Case "业主信息录入"
                        Variable.FCL.Show(New frmYeZuInfo_InPut, False)
                    Case "业主信息查询"
                        Variable.FCL.Show(New frmYeZuInfo_Search, False)
                End Select
            Case "pnlChargeManage"
                Select Case Item.Text
                    Case "项目收费"
                        Variable.FCL.Show(New frmZongHe, False)
                    Case "物业管理费"
                        Variable.FCL.Show(New frmWuYeFei, False)
                    Case "计量类费用代收"
                        Variable.FCL.Show(New frmJiLiangFee, False)
                    Case "其他费用"
                        Variable.FCL.Show(New frmOtherFee, False)
                    Case "项目退费"
                        Variable.FCL.Show(New frmWithDrawl, False)
                End Select
            Case "pnlMoneyAccount"
                Select Case Item.Text
                    Case "账户预存"
                        Variable.FCL.Show(New frmZhangHuYuChun, False)
                    Case "账户查询"
                        Variable.FCL.Show(New frmQuery_ZhangHu, False)
                    Case "账户统计"
                        Variable.FCL.Show(New frmTJzhanghu, False)
                End Select
            Case "pnlPrints"
                Select Case Item.Text
                    Case "项目收费收据"
                        Variable.FCL.Show(New frmItemChargePrint, False)
                    Case "预交款收据"
                        Variable.FCL.Show(New frmYuJiaoKuanPrint, False)
                    Case "业主信息汇总"
                        Variable.FCL.Show(New frmYeZhuInfo, False)
                    Case "收费明细汇总"
                        Variable.FCL.Show(New frmFee_Collect, False)
                    Case "收费统计"
                        Variable.FCL.Show(New frmFeeStatistic, False)
                    Case "欠费汇总单"
                        Variable.FCL.Show(New frmQianFeiHuiZhong, False)
                End Select
            Case "pnlTurnTo"
                Select Case Item.Text
                    Case "操作员结帐"
                        Variable.FCL.Show(New frmJieZhang, False)
                    Case "结帐单补打"
                        ' Reuses the handlers of MenuItem46 (settlement reprint) and MenuItem38
                        ' (ledger transfer) rather than opening the forms directly.
                        MenuItem46_Click(MenuItem46, New System.EventArgs())
                    Case "结帐单转存"
                        MenuItem38_Click(MenuItem38, New System.EventArgs())
                End Select
            Case "pnlTech"
                Select Case Item.Text
                    Case "帮  助"
                        mnuHelp_Click(mnuHelp, New System.EventArgs)
                    Case "关  于"
                        Variable.FCL.Show(New App_Class_Library.frmAbout, False)
                End Select
        End Select
    End Sub
    '主窗体上的面板的单击事件处理程序

    Private Sub Panel6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Panel6.Click
        ' Clicking the panel background closes the slide menu.
        If Panel6.Visible = True Then Panel6.Visible = False
    End Sub
    '函数处理的帐目公摊

    Private Sub MenuItem44_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem44.Click
        Variable.FCL.Show(New frmJiSuanGongTan, False)
    End Sub

    '滑动菜单浮动条的离开事件

    Private Sub pnlMouseMove_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pnlMouseMove.MouseLeave
        ' Leaving the strip before the timer fires cancels the pending toggle.
        If tmrDelay.Enabled Then tmrDelay.Enabled = False
    End Sub

    Private Sub tmrDelay_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrDelay.Tick
        tmrDelay.Enabled = False
        ' Not binds tighter than And, so this is (Not Visible) And LogOn: hidden and logged on
        ' gives True, visible gives False, and when not logged on the result is always False.
        Panel6.Visible = Not Panel6.Visible And Variable.UserInfo.LogOn
    End Sub

    Private Sub MenuItem46_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem46.Click
        Variable.FCL.Show(New frmJieZhangPrint, False)
    End Sub

    Private Sub MenuItem47_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem47.Click
        Variable.FCL.Show(New frmYearGraph, False)
    End Sub
    '设备登记

    Private Sub MenuItem50_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem50.Click
        Variable.FCL.Show(New frmEquipment_BookIn, False)
    End Sub
    '设备维修

    Private Sub MenuItem51_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem51.Click
        Variable.FCL.Show(New frmEquipment_Maintain, False)
    End Sub
    '设备保养

    Private Sub MenuItem52_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem52.Click
        Variable.FCL.Show(New frmEquipment_BaoYang, False)
    End Sub

    Private Sub pnlMouseMove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pnlMouseMove.Click
        ' Clicking the strip runs the tick at once, toggling the panel without the hover delay.
        tmrDelay_Tick(tmrDelay, New System.EventArgs)
    End Sub
    '年度报表

    Private Sub MenuItem53_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem53.Click
        Variable.FCL.Show(New frmYearReport, False)
    End Sub

    Private Sub MDIfrmMain_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Click
        ' A click on the MDI background is forwarded to the panel click handler, which hides the
        ' slide menu.
        Panel6_Click(Panel6, New System.EventArgs)
    End Sub

    Private Sub MenuItem55_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem55.Click
        Variable.FCL.Show(New FrmUser, False)
    End Sub

    '用途

    Private Sub MenuItem56_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem56.Click
        Variable.FCL.Show(New frmYongTu, False)
    End Sub
    '业主状态

    Private Sub MenuItem57_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem57.Click
        Variable.FCL.Show(New frmOwnerStat, False)
    End Sub
    '费用项目费率设置

    Private Sub MenuItem58_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem58.Click
        Variable.FCL.Show(New frmFeeRate, False)
    End Sub
    '收费项目设置

    Private Sub MenuItem59_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem59.Click
        Variable.FCL.Show(New frmShouFeiXiangMu, False)
    End Sub
    '系统数据初始化

    Private Sub MenuItem61_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem61.Click
        Variable.FCL.Show(New xitongshujuchushihua, False)
    End Sub

    Private Sub mnuHorizontalTile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuHorizontalTile.Click
        ' These four handlers arrange the open child windows with the standard MdiLayout modes.
        Me.LayoutMdi(MdiLayout.TileHorizontal)
    End Sub

    Private Sub mnuVerticalTile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuVerticalTile.Click
        Me.LayoutMdi(MdiLayout.TileVertical)
    End Sub

    Private Sub mnuCascade_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuCascade.Click
        Me.LayoutMdi(MdiLayout.Cascade)
    End Sub

    Private Sub mnuArrangeIcon_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuArrangeIcon.Click
        Me.LayoutMdi(MdiLayout.ArrangeIcons)
    End Sub

#Region "菜单配置数据"

    ''' <summary>
    ''' Config store used only for the per-user slide-menu visibility, read in the load handler and
    ''' written in the Closed handler.
    ''' </summary>
    Private apSlideMenu As New AppConfig

#End Region

End Class
