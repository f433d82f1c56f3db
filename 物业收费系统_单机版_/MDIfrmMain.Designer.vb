Partial Class MDIfrmMain
    Inherits System.Windows.Forms.Form

    '窗体重写 dispose 以清理组件列表。
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Windows 窗体设计器所必需的
    Private components As System.ComponentModel.IContainer

    'Windows 窗体设计器
    '注意: 以下过程是 Windows 窗体设计器
    '所必需的。可以用 Windows 窗体设计器修改它。
    '不要用代码编辑器修改它。
    Friend Panel1 As XP_Style_Control_Library.StatusBar.Panel
    Friend Panel2 As XP_Style_Control_Library.StatusBar.Panel
    Friend Panel3 As XP_Style_Control_Library.StatusBar.Panel
    Friend Panel4 As XP_Style_Control_Library.StatusBar.Panel
    Friend Panel5 As XP_Style_Control_Library.StatusBar.Panel
    Friend pnlSystemSet As XP_Style_Control_Library.SlideMenu.Panel
    Friend pnlLittleAreaInfo As XP_Style_Control_Library.SlideMenu.Panel
    Friend pnlChargeManage As XP_Style_Control_Library.SlideMenu.Panel
    Friend pnlMoneyAccount As XP_Style_Control_Library.SlideMenu.Panel
    Friend pnlPrints As XP_Style_Control_Library.SlideMenu.Panel
    Friend pnlTurnTo As XP_Style_Control_Library.SlideMenu.Panel
    Friend pnlTech As XP_Style_Control_Library.SlideMenu.Panel
    Public WithEvents MainMenu1 As XP_Style_Control_Library.MainMenu
    Public WithEvents MnuSystemSet As XP_Style_Control_Library.MenuItem
    Public WithEvents mnuReLogIn As XP_Style_Control_Library.MenuItem
    Public WithEvents mnuLogOut As XP_Style_Control_Library.MenuItem
    Public WithEvents sp11 As XP_Style_Control_Library.MenuItem
    Public WithEvents mnuSystemPageSetup As XP_Style_Control_Library.MenuItem
    Public WithEvents mnuInputMethod As XP_Style_Control_Library.MenuItem
    Public WithEvents asd As XP_Style_Control_Library.MenuItem
    Public WithEvents mnuCal As XP_Style_Control_Library.MenuItem
    Public WithEvents mnuChangePWD As XP_Style_Control_Library.MenuItem
    Public WithEvents sp12 As XP_Style_Control_Library.MenuItem
    Public WithEvents mnuSystemExit As XP_Style_Control_Library.MenuItem
    Public WithEvents mnuMZSF As XP_Style_Control_Library.MenuItem
    Public WithEvents mnuGongZhiBiao As XP_Style_Control_Library.MenuItem
    Friend WithEvents MenuItem8 As XP_Style_Control_Library.MenuItem
    Public WithEvents mnuWindows As XP_Style_Control_Library.MenuItem
    Public WithEvents mnuHorizontalTile As XP_Style_Control_Library.MenuItem
    Public WithEvents mnuVerticalTile As XP_Style_Control_Library.MenuItem
    Public WithEvents mnuCascade As XP_Style_Control_Library.MenuItem
    Public WithEvents mnuArrangeIcon As XP_Style_Control_Library.MenuItem
    Public WithEvents mnuTechnicSupport As XP_Style_Control_Library.MenuItem
    Public WithEvents mnuHelp As XP_Style_Control_Library.MenuItem
    Public WithEvents sp61 As XP_Style_Control_Library.MenuItem
    Public WithEvents mnuAbout As XP_Style_Control_Library.MenuItem
    Friend WithEvents ImageList As System.Windows.Forms.ImageList
    Friend WithEvents tbrToolBar As System.Windows.Forms.ToolBar
    Friend WithEvents tbrExitSystem As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton5 As System.Windows.Forms.ToolBarButton
    Friend WithEvents mnuXiaoQuXinXi As XP_Style_Control_Library.MenuItem
    Friend WithEvents mnuYeZhuXinXi As XP_Style_Control_Library.MenuItem
    Friend WithEvents MenuItem11 As XP_Style_Control_Library.MenuItem
    Friend WithEvents MenuItem12 As XP_Style_Control_Library.MenuItem
    Friend WithEvents MenuItem13 As XP_Style_Control_Library.MenuItem
    Friend WithEvents MenuItem14 As XP_Style_Control_Library.MenuItem
    Friend WithEvents MenuItem15 As XP_Style_Control_Library.MenuItem
    Friend WithEvents MenuItem16 As XP_Style_Control_Library.MenuItem
    Friend WithEvents MenuItem17 As XP_Style_Control_Library.MenuItem
    Friend WithEvents MenuItem18 As XP_Style_Control_Library.MenuItem
    Friend WithEvents MenuItem19 As XP_Style_Control_Library.MenuItem
    Friend WithEvents MenuItem1 As XP_Style_Control_Library.MenuItem
    Friend WithEvents MenuItem2 As XP_Style_Control_Library.MenuItem
    Friend WithEvents MenuItem3 As XP_Style_Control_Library.MenuItem
    Friend WithEvents MenuItem4 As XP_Style_Control_Library.MenuItem
    Friend WithEvents MenuItem5 As XP_Style_Control_Library.MenuItem
    Friend WithEvents MenuItem6 As XP_Style_Control_Library.MenuItem
    Friend WithEvents MenuItem7 As XP_Style_Control_Library.MenuItem
    Friend WithEvents MenuItem9 As XP_Style_Control_Library.MenuItem
    Friend WithEvents MenuItem10 As XP_Style_Control_Library.MenuItem
    Friend WithEvents MenuItem20 As XP_Style_Control_Library.MenuItem
    Friend WithEvents MenuItem21 As XP_Style_Control_Library.MenuItem
    Friend WithEvents MenuItem22 As XP_Style_Control_Library.MenuItem
    Friend WithEvents MenuItem23 As XP_Style_Control_Library.MenuItem
    Friend WithEvents MenuItem24 As XP_Style_Control_Library.MenuItem
    Friend WithEvents MenuItem25 As XP_Style_Control_Library.MenuItem
    Friend WithEvents MenuItem26 As XP_Style_Control_Library.MenuItem
    Friend WithEvents MenuItem27 As XP_Style_Control_Library.MenuItem
    Friend WithEvents MenuItem28 As XP_Style_Control_Library.MenuItem
    Friend WithEvents MenuItem29 As XP_Style_Control_Library.MenuItem
    Friend WithEvents MenuItem30 As XP_Style_Control_Library.MenuItem
    Friend WithEvents MenuItem31 As XP_Style_Control_Library.MenuItem
    Friend WithEvents MenuItem32 As XP_Style_Control_Library.MenuItem
    Friend WithEvents MenuItem33 As XP_Style_Control_Library.MenuItem
    Friend WithEvents MenuItem34 As XP_Style_Control_Library.MenuItem
    Friend WithEvents MenuItem35 As XP_Style_Control_Library.MenuItem
    Friend WithEvents MenuItem37 As XP_Style_Control_Library.MenuItem
    Friend WithEvents MenuItem38 As XP_Style_Control_Library.MenuItem
    Friend WithEvents MenuItem36 As XP_Style_Control_Library.MenuItem
    Friend WithEvents MenuItem39 As XP_Style_Control_Library.MenuItem
    Friend WithEvents MenuItem40 As XP_Style_Control_Library.MenuItem
    Friend WithEvents MenuItem41 As XP_Style_Control_Library.MenuItem
    Friend WithEvents MenuItem42 As XP_Style_Control_Library.MenuItem
    Friend WithEvents MenuItem43 As XP_Style_Control_Library.MenuItem
    Friend WithEvents ToolBarButton1 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton2 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton3 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton4 As System.Windows.Forms.ToolBarButton
    Friend WithEvents pnlMouseMove As System.Windows.Forms.Panel
    Friend WithEvents sldMenu As XP_Style_Control_Library.SlideMenu
    Friend WithEvents Panel6 As System.Windows.Forms.Panel
    Friend WithEvents MenuItem44 As XP_Style_Control_Library.MenuItem
    Friend WithEvents tmrDelay As System.Windows.Forms.Timer
    Friend WithEvents MenuItem45 As XP_Style_Control_Library.MenuItem
    Friend WithEvents MenuItem46 As XP_Style_Control_Library.MenuItem
    Friend WithEvents ToolBarButton6 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton7 As System.Windows.Forms.ToolBarButton
    Friend WithEvents Panel7 As System.Windows.Forms.Panel
    Friend WithEvents MenuItem47 As XP_Style_Control_Library.MenuItem
    Friend WithEvents TipBar1 As App_Class_Library.TipBar
    Friend WithEvents MenuItem49 As XP_Style_Control_Library.MenuItem
    Friend WithEvents MenuItem50 As XP_Style_Control_Library.MenuItem
    Friend WithEvents MenuItem51 As XP_Style_Control_Library.MenuItem
    Friend WithEvents MenuItem52 As XP_Style_Control_Library.MenuItem
    Friend WithEvents MenuItem53 As XP_Style_Control_Library.MenuItem
    Friend WithEvents MenuItem54 As XP_Style_Control_Library.MenuItem
    Friend WithEvents MenuItem48 As XP_Style_Control_Library.MenuItem
    Friend WithEvents MenuItem55 As XP_Style_Control_Library.MenuItem
    Friend WithEvents MenuItem56 As XP_Style_Control_Library.MenuItem
    Friend WithEvents MenuItem57 As XP_Style_Control_Library.MenuItem
    Friend WithEvents MenuItem58 As XP_Style_Control_Library.MenuItem
    Friend WithEvents MenuItem59 As XP_Style_Control_Library.MenuItem
    Friend WithEvents MenuItem60 As XP_Style_Control_Library.MenuItem
    Friend WithEvents MenuItem61 As XP_Style_Control_Library.MenuItem

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim ListViewItem1 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(New String() {"重新登录"}, 3, System.Drawing.Color.Empty, System.Drawing.Color.FromArgb(CType(113, Byte), CType(144, Byte), CType(224, Byte)), Nothing)
        Dim ListViewItem2 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(New String() {"用户注消"}, 4, System.Drawing.Color.Empty, System.Drawing.Color.FromArgb(CType(113, Byte), CType(144, Byte), CType(224, Byte)), Nothing)
        Dim ListViewItem3 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(New String() {"货币处理"}, 9, System.Drawing.Color.Empty, System.Drawing.Color.FromArgb(CType(113, Byte), CType(144, Byte), CType(224, Byte)), Nothing)
        Dim ListViewItem4 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(New String() {"计 算 器"}, 5, System.Drawing.Color.Empty, System.Drawing.Color.FromArgb(CType(113, Byte), CType(144, Byte), CType(224, Byte)), Nothing)
        Dim ListViewItem5 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(New String() {"变更密码"}, 7, System.Drawing.Color.Empty, System.Drawing.Color.FromArgb(CType(113, Byte), CType(144, Byte), CType(224, Byte)), Nothing)
        Dim ListViewItem6 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(New String() {"退出系统"}, 6, System.Drawing.Color.Empty, System.Drawing.Color.FromArgb(CType(113, Byte), CType(144, Byte), CType(224, Byte)), Nothing)
        Dim ListViewItem7 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(New String() {"业主信息录入"}, 3, System.Drawing.Color.Empty, System.Drawing.Color.FromArgb(CType(113, Byte), CType(144, Byte), CType(224, Byte)), Nothing)
        Dim ListViewItem8 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(New String() {"业主信息查询"}, 8, System.Drawing.Color.Empty, System.Drawing.Color.FromArgb(CType(113, Byte), CType(144, Byte), CType(224, Byte)), Nothing)
        Dim ListViewItem9 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(New String() {"项目收费"}, 2, System.Drawing.Color.Empty, System.Drawing.Color.FromArgb(CType(113, Byte), CType(144, Byte), CType(224, Byte)), Nothing)
        Dim ListViewItem10 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(New String() {"物业管理费"}, 16, System.Drawing.Color.Empty, System.Drawing.Color.FromArgb(CType(113, Byte), CType(144, Byte), CType(224, Byte)), Nothing)
        Dim ListViewItem11 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(New String() {"计量类费用代收"}, 17, System.Drawing.Color.Empty, System.Drawing.Color.FromArgb(CType(113, Byte), CType(144, Byte), CType(224, Byte)), Nothing)
        Dim ListViewItem12 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(New String() {"其他费用"}, 15, System.Drawing.Color.Empty, System.Drawing.Color.FromArgb(CType(113, Byte), CType(144, Byte), CType(224, Byte)), Nothing)
        Dim ListViewItem13 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(New String() {"项目退费"}, 13, System.Drawing.Color.Empty, System.Drawing.Color.FromArgb(CType(113, Byte), CType(144, Byte), CType(224, Byte)), Nothing)
        Dim ListViewItem14 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(New String() {"账户预存"}, 12, System.Drawing.Color.Empty, System.Drawing.Color.FromArgb(CType(113, Byte), CType(144, Byte), CType(224, Byte)), Nothing)
        Dim ListViewItem15 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(New String() {"账户查询"}, 11, System.Drawing.Color.Empty, System.Drawing.Color.FromArgb(CType(113, Byte), CType(144, Byte), CType(224, Byte)), Nothing)
        Dim ListViewItem16 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(New String() {"账户统计"}, 10, System.Drawing.Color.Empty, System.Drawing.Color.FromArgb(CType(113, Byte), CType(144, Byte), CType(224, Byte)), Nothing)
        Dim ListViewItem17 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(New String() {"项目收费收据"}, 2, System.Drawing.Color.Empty, System.Drawing.Color.FromArgb(CType(113, Byte), CType(144, Byte), CType(224, Byte)), Nothing)
        Dim ListViewItem18 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(New String() {"预交款收据"}, 18, System.Drawing.Color.Empty, System.Drawing.Color.FromArgb(CType(113, Byte), CType(144, Byte), CType(224, Byte)), Nothing)
        Dim ListViewItem19 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(New String() {"业主信息汇总"}, 19, System.Drawing.Color.Empty, System.Drawing.Color.FromArgb(CType(113, Byte), CType(144, Byte), CType(224, Byte)), Nothing)
        Dim ListViewItem20 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(New String() {"收费明细汇总"}, 20, System.Drawing.Color.Empty, System.Drawing.Color.FromArgb(CType(113, Byte), CType(144, Byte), CType(224, Byte)), Nothing)
        Dim ListViewItem21 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(New String() {"收费统计"}, 10, System.Drawing.Color.Empty, System.Drawing.Color.FromArgb(CType(113, Byte), CType(144, Byte), CType(224, Byte)), Nothing)
        Dim ListViewItem22 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(New String() {"欠费汇总单"}, 21, System.Drawing.Color.Empty, System.Drawing.Color.FromArgb(CType(113, Byte), CType(144, Byte), CType(224, Byte)), Nothing)
        Dim ListViewItem23 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(New String() {"操作员结帐"}, 14, System.Drawing.Color.Empty, System.Drawing.Color.FromArgb(CType(113, Byte), CType(144, Byte), CType(224, Byte)), Nothing)
        Dim ListViewItem24 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(New String() {"结帐单转存"}, 22, System.Drawing.Color.Empty, System.Drawing.Color.FromArgb(CType(113, Byte), CType(144, Byte), CType(224, Byte)), Nothing)
        Dim ListViewItem25 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(New String() {"结帐单补打"}, 23, System.Drawing.Color.Empty, System.Drawing.Color.FromArgb(CType(113, Byte), CType(144, Byte), CType(224, Byte)), Nothing)
        Dim ListViewItem26 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(New String() {"帮  助"}, 0, System.Drawing.Color.Empty, System.Drawing.Color.FromArgb(CType(113, Byte), CType(144, Byte), CType(224, Byte)), Nothing)
        Dim ListViewItem27 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(New String() {"关  于"}, 1, System.Drawing.Color.Empty, System.Drawing.Color.FromArgb(CType(113, Byte), CType(144, Byte), CType(224, Byte)), Nothing)
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(MDIfrmMain))
        Me.MainMenu1 = New XP_Style_Control_Library.MainMenu
        Me.MnuSystemSet = New XP_Style_Control_Library.MenuItem
        Me.mnuReLogIn = New XP_Style_Control_Library.MenuItem
        Me.mnuLogOut = New XP_Style_Control_Library.MenuItem
        Me.sp11 = New XP_Style_Control_Library.MenuItem
        Me.mnuSystemPageSetup = New XP_Style_Control_Library.MenuItem
        Me.mnuInputMethod = New XP_Style_Control_Library.MenuItem
        Me.MenuItem1 = New XP_Style_Control_Library.MenuItem
        Me.asd = New XP_Style_Control_Library.MenuItem
        Me.mnuCal = New XP_Style_Control_Library.MenuItem
        Me.mnuChangePWD = New XP_Style_Control_Library.MenuItem
        Me.sp12 = New XP_Style_Control_Library.MenuItem
        Me.mnuSystemExit = New XP_Style_Control_Library.MenuItem
        Me.mnuXiaoQuXinXi = New XP_Style_Control_Library.MenuItem
        Me.mnuYeZhuXinXi = New XP_Style_Control_Library.MenuItem
        Me.MenuItem11 = New XP_Style_Control_Library.MenuItem
        Me.MenuItem12 = New XP_Style_Control_Library.MenuItem
        Me.mnuMZSF = New XP_Style_Control_Library.MenuItem
        Me.MenuItem19 = New XP_Style_Control_Library.MenuItem
        Me.MenuItem8 = New XP_Style_Control_Library.MenuItem
        Me.mnuGongZhiBiao = New XP_Style_Control_Library.MenuItem
        Me.MenuItem18 = New XP_Style_Control_Library.MenuItem
        Me.MenuItem6 = New XP_Style_Control_Library.MenuItem
        Me.MenuItem23 = New XP_Style_Control_Library.MenuItem
        Me.MenuItem7 = New XP_Style_Control_Library.MenuItem
        Me.MenuItem9 = New XP_Style_Control_Library.MenuItem
        Me.MenuItem10 = New XP_Style_Control_Library.MenuItem
        Me.MenuItem20 = New XP_Style_Control_Library.MenuItem
        Me.MenuItem39 = New XP_Style_Control_Library.MenuItem
        Me.MenuItem36 = New XP_Style_Control_Library.MenuItem
        Me.MenuItem44 = New XP_Style_Control_Library.MenuItem
        Me.MenuItem43 = New XP_Style_Control_Library.MenuItem
        Me.MenuItem42 = New XP_Style_Control_Library.MenuItem
        Me.MenuItem24 = New XP_Style_Control_Library.MenuItem
        Me.MenuItem2 = New XP_Style_Control_Library.MenuItem
        Me.MenuItem25 = New XP_Style_Control_Library.MenuItem
        Me.MenuItem26 = New XP_Style_Control_Library.MenuItem
        Me.MenuItem49 = New XP_Style_Control_Library.MenuItem
        Me.MenuItem50 = New XP_Style_Control_Library.MenuItem
        Me.MenuItem51 = New XP_Style_Control_Library.MenuItem
        Me.MenuItem52 = New XP_Style_Control_Library.MenuItem
        Me.MenuItem3 = New XP_Style_Control_Library.MenuItem
        Me.MenuItem4 = New XP_Style_Control_Library.MenuItem
        Me.MenuItem5 = New XP_Style_Control_Library.MenuItem
        Me.MenuItem27 = New XP_Style_Control_Library.MenuItem
        Me.MenuItem28 = New XP_Style_Control_Library.MenuItem
        Me.MenuItem31 = New XP_Style_Control_Library.MenuItem
        Me.MenuItem29 = New XP_Style_Control_Library.MenuItem
        Me.MenuItem32 = New XP_Style_Control_Library.MenuItem
        Me.MenuItem30 = New XP_Style_Control_Library.MenuItem
        Me.MenuItem41 = New XP_Style_Control_Library.MenuItem
        Me.MenuItem40 = New XP_Style_Control_Library.MenuItem
        Me.MenuItem53 = New XP_Style_Control_Library.MenuItem
        Me.MenuItem54 = New XP_Style_Control_Library.MenuItem
        Me.MenuItem47 = New XP_Style_Control_Library.MenuItem
        Me.MenuItem35 = New XP_Style_Control_Library.MenuItem
        Me.MenuItem37 = New XP_Style_Control_Library.MenuItem
        Me.MenuItem38 = New XP_Style_Control_Library.MenuItem
        Me.MenuItem45 = New XP_Style_Control_Library.MenuItem
        Me.MenuItem46 = New XP_Style_Control_Library.MenuItem
        Me.MenuItem13 = New XP_Style_Control_Library.MenuItem
        Me.MenuItem15 = New XP_Style_Control_Library.MenuItem
        Me.MenuItem16 = New XP_Style_Control_Library.MenuItem
        Me.MenuItem14 = New XP_Style_Control_Library.MenuItem
        Me.MenuItem17 = New XP_Style_Control_Library.MenuItem
        Me.MenuItem33 = New XP_Style_Control_Library.MenuItem
        Me.MenuItem22 = New XP_Style_Control_Library.MenuItem
        Me.MenuItem21 = New XP_Style_Control_Library.MenuItem
        Me.MenuItem34 = New XP_Style_Control_Library.MenuItem
        Me.MenuItem48 = New XP_Style_Control_Library.MenuItem
        Me.MenuItem55 = New XP_Style_Control_Library.MenuItem
        Me.MenuItem56 = New XP_Style_Control_Library.MenuItem
        Me.MenuItem58 = New XP_Style_Control_Library.MenuItem
        Me.MenuItem57 = New XP_Style_Control_Library.MenuItem
        Me.MenuItem59 = New XP_Style_Control_Library.MenuItem
        Me.MenuItem60 = New XP_Style_Control_Library.MenuItem
        Me.MenuItem61 = New XP_Style_Control_Library.MenuItem
        Me.mnuWindows = New XP_Style_Control_Library.MenuItem
        Me.mnuHorizontalTile = New XP_Style_Control_Library.MenuItem
        Me.mnuVerticalTile = New XP_Style_Control_Library.MenuItem
        Me.mnuCascade = New XP_Style_Control_Library.MenuItem
        Me.mnuArrangeIcon = New XP_Style_Control_Library.MenuItem
        Me.mnuTechnicSupport = New XP_Style_Control_Library.MenuItem
        Me.mnuHelp = New XP_Style_Control_Library.MenuItem
        Me.sp61 = New XP_Style_Control_Library.MenuItem
        Me.mnuAbout = New XP_Style_Control_Library.MenuItem
        Me.ImageList = New System.Windows.Forms.ImageList(Me.components)
        Me.tbrToolBar = New System.Windows.Forms.ToolBar
        Me.ToolBarButton6 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton7 = New System.Windows.Forms.ToolBarButton
        Me.tbrExitSystem = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton5 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton1 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton3 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton4 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton2 = New System.Windows.Forms.ToolBarButton
        Me.Panel1 = New XP_Style_Control_Library.StatusBar.Panel
        Me.Panel2 = New XP_Style_Control_Library.StatusBar.Panel
        Me.Panel3 = New XP_Style_Control_Library.StatusBar.Panel
        Me.Panel4 = New XP_Style_Control_Library.StatusBar.Panel
        Me.Panel5 = New XP_Style_Control_Library.StatusBar.Panel
        Me.sldMenu = New XP_Style_Control_Library.SlideMenu
        Me.pnlSystemSet = New XP_Style_Control_Library.SlideMenu.Panel
        Me.pnlLittleAreaInfo = New XP_Style_Control_Library.SlideMenu.Panel
        Me.pnlChargeManage = New XP_Style_Control_Library.SlideMenu.Panel
        Me.pnlMoneyAccount = New XP_Style_Control_Library.SlideMenu.Panel
        Me.pnlPrints = New XP_Style_Control_Library.SlideMenu.Panel
        Me.pnlTurnTo = New XP_Style_Control_Library.SlideMenu.Panel
        Me.pnlTech = New XP_Style_Control_Library.SlideMenu.Panel
        Me.pnlMouseMove = New System.Windows.Forms.Panel
        Me.Panel6 = New System.Windows.Forms.Panel
        Me.tmrDelay = New System.Windows.Forms.Timer(Me.components)
        Me.Panel7 = New System.Windows.Forms.Panel
        Me.TipBar1 = New App_Class_Library.TipBar
        Me.sldMenu.SuspendLayout()
        Me.Panel6.SuspendLayout()
        Me.Panel7.SuspendLayout()
        Me.SuspendLayout()
        '
        'MainMenu1
        '
        Me.MainMenu1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MnuSystemSet, Me.mnuXiaoQuXinXi, Me.mnuMZSF, Me.MenuItem24, Me.MenuItem49, Me.MenuItem3, Me.MenuItem35, Me.MenuItem13, Me.mnuWindows, Me.mnuTechnicSupport})
        '
        'MnuSystemSet
        '
        Me.MnuSystemSet.Index = 0
        Me.MnuSystemSet.MenuItemIcon = Nothing
        Me.MnuSystemSet.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuReLogIn, Me.mnuLogOut, Me.sp11, Me.mnuSystemPageSetup, Me.mnuInputMethod, Me.MenuItem1, Me.asd, Me.mnuCal, Me.mnuChangePWD, Me.sp12, Me.mnuSystemExit})
        Me.MnuSystemSet.OwnerDraw = True
        Me.MnuSystemSet.Text = "系    统(&S)"
        '
        'mnuReLogIn
        '
        Me.mnuReLogIn.Index = 0
        Me.mnuReLogIn.MenuItemIcon = Nothing
        Me.mnuReLogIn.MergeType = System.Windows.Forms.MenuMerge.Remove
        Me.mnuReLogIn.OwnerDraw = True
        Me.mnuReLogIn.Shortcut = System.Windows.Forms.Shortcut.CtrlR
        Me.mnuReLogIn.Text = "重新登录(&R)"
        '
        'mnuLogOut
        '
        Me.mnuLogOut.Index = 1
        Me.mnuLogOut.MenuItemIcon = Nothing
        Me.mnuLogOut.MergeType = System.Windows.Forms.MenuMerge.Remove
        Me.mnuLogOut.OwnerDraw = True
        Me.mnuLogOut.Shortcut = System.Windows.Forms.Shortcut.CtrlU
        Me.mnuLogOut.Text = "用户注销(&U)"
        '
        'sp11
        '
        Me.sp11.Index = 2
        Me.sp11.MenuItemIcon = Nothing
        Me.sp11.MergeType = System.Windows.Forms.MenuMerge.Remove
        Me.sp11.OwnerDraw = True
        Me.sp11.Text = "-"
        '
        'mnuSystemPageSetup
        '
        Me.mnuSystemPageSetup.Index = 3
        Me.mnuSystemPageSetup.MenuItemIcon = Nothing
        Me.mnuSystemPageSetup.MergeType = System.Windows.Forms.MenuMerge.Remove
        Me.mnuSystemPageSetup.OwnerDraw = True
        Me.mnuSystemPageSetup.Text = "打印设置(&P)"
        Me.mnuSystemPageSetup.Visible = False
        '
        'mnuInputMethod
        '
        Me.mnuInputMethod.Index = 4
        Me.mnuInputMethod.MenuItemIcon = Nothing
        Me.mnuInputMethod.MergeType = System.Windows.Forms.MenuMerge.Remove
        Me.mnuInputMethod.OwnerDraw = True
        Me.mnuInputMethod.Shortcut = System.Windows.Forms.Shortcut.F12
        Me.mnuInputMethod.Text = "输 入 法(&T)"
        Me.mnuInputMethod.Visible = False
        '
        'MenuItem1
        '
        Me.MenuItem1.Index = 5
        Me.MenuItem1.MenuItemIcon = Nothing
        Me.MenuItem1.OwnerDraw = True
        Me.MenuItem1.Text = "货币处理方式"
        '
        'asd
        '
        Me.asd.Index = 6
        Me.asd.MenuItemIcon = Nothing
        Me.asd.MergeType = System.Windows.Forms.MenuMerge.Remove
        Me.asd.OwnerDraw = True
        Me.asd.Text = "-"
        '
        'mnuCal
        '
        Me.mnuCal.Index = 7
        Me.mnuCal.MenuItemIcon = Nothing
        Me.mnuCal.MergeType = System.Windows.Forms.MenuMerge.Remove
        Me.mnuCal.OwnerDraw = True
        Me.mnuCal.Shortcut = System.Windows.Forms.Shortcut.CtrlF2
        Me.mnuCal.Text = "计 算 器"
        '
        'mnuChangePWD
        '
        Me.mnuChangePWD.Index = 8
        Me.mnuChangePWD.MenuItemIcon = Nothing
        Me.mnuChangePWD.MergeType = System.Windows.Forms.MenuMerge.Remove
        Me.mnuChangePWD.OwnerDraw = True
        Me.mnuChangePWD.Text = "变更密码(&G)"
        '
        'sp12
        '
        Me.sp12.Index = 9
        Me.sp12.MenuItemIcon = Nothing
        Me.sp12.MergeType = System.Windows.Forms.MenuMerge.Remove
        Me.sp12.OwnerDraw = True
        Me.sp12.Text = "-"
        '
        'mnuSystemExit
        '
        Me.mnuSystemExit.Index = 10
        Me.mnuSystemExit.MenuItemIcon = Nothing
        Me.mnuSystemExit.MergeType = System.Windows.Forms.MenuMerge.Remove
        Me.mnuSystemExit.OwnerDraw = True
        Me.mnuSystemExit.Shortcut = System.Windows.Forms.Shortcut.CtrlE
        Me.mnuSystemExit.Text = "退出系统(&C)"
        '
        'mnuXiaoQuXinXi
        '
        Me.mnuXiaoQuXinXi.Index = 1
        Me.mnuXiaoQuXinXi.MenuItemIcon = Nothing
        Me.mnuXiaoQuXinXi.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuYeZhuXinXi, Me.MenuItem11, Me.MenuItem12})
        Me.mnuXiaoQuXinXi.OwnerDraw = True
        Me.mnuXiaoQuXinXi.Text = "小区信息"
        '
        'mnuYeZhuXinXi
        '
        Me.mnuYeZhuXinXi.Index = 0
        Me.mnuYeZhuXinXi.MenuItemIcon = Nothing
        Me.mnuYeZhuXinXi.OwnerDraw = True
        Me.mnuYeZhuXinXi.Text = "业主信息"
        Me.mnuYeZhuXinXi.Visible = False
        '
        'MenuItem11
        '
        Me.MenuItem11.Index = 1
        Me.MenuItem11.MenuItemIcon = Nothing
        Me.MenuItem11.OwnerDraw = True
        Me.MenuItem11.Text = "信息录入"
        '
        'MenuItem12
        '
        Me.MenuItem12.Index = 2
        Me.MenuItem12.MenuItemIcon = Nothing
        Me.MenuItem12.OwnerDraw = True
        Me.MenuItem12.Text = "信息查询"
        '
        'mnuMZSF
        '
        Me.mnuMZSF.Index = 2
        Me.mnuMZSF.MenuItemIcon = Nothing
        Me.mnuMZSF.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem19, Me.MenuItem8, Me.mnuGongZhiBiao, Me.MenuItem18, Me.MenuItem6, Me.MenuItem23, Me.MenuItem7, Me.MenuItem44, Me.MenuItem43, Me.MenuItem42})
        Me.mnuMZSF.OwnerDraw = True
        Me.mnuMZSF.Shortcut = System.Windows.Forms.Shortcut.CtrlG
        Me.mnuMZSF.Text = "收费管理(&G)"
        '
        'MenuItem19
        '
        Me.MenuItem19.Index = 0
        Me.MenuItem19.MenuItemIcon = Nothing
        Me.MenuItem19.OwnerDraw = True
        Me.MenuItem19.Shortcut = System.Windows.Forms.Shortcut.F5
        Me.MenuItem19.Text = "项目收费"
        '
        'MenuItem8
        '
        Me.MenuItem8.Index = 1
        Me.MenuItem8.MenuItemIcon = Nothing
        Me.MenuItem8.OwnerDraw = True
        Me.MenuItem8.Text = "-"
        '
        'mnuGongZhiBiao
        '
        Me.mnuGongZhiBiao.Index = 2
        Me.mnuGongZhiBiao.MenuItemIcon = Nothing
        Me.mnuGongZhiBiao.MergeType = System.Windows.Forms.MenuMerge.Remove
        Me.mnuGongZhiBiao.OwnerDraw = True
        Me.mnuGongZhiBiao.Text = "物业管理费"
        '
        'MenuItem18
        '
        Me.MenuItem18.Index = 3
        Me.MenuItem18.MenuItemIcon = Nothing
        Me.MenuItem18.OwnerDraw = True
        Me.MenuItem18.Text = "计量类费用代收"
        '
        'MenuItem6
        '
        Me.MenuItem6.Index = 4
        Me.MenuItem6.MenuItemIcon = Nothing
        Me.MenuItem6.OwnerDraw = True
        Me.MenuItem6.Text = "-"
        '
        'MenuItem23
        '
        Me.MenuItem23.Index = 5
        Me.MenuItem23.MenuItemIcon = Nothing
        Me.MenuItem23.OwnerDraw = True
        Me.MenuItem23.Text = "其他费用"
        '
        'MenuItem7
        '
        Me.MenuItem7.Index = 6
        Me.MenuItem7.MenuItemIcon = Nothing
        Me.MenuItem7.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem9, Me.MenuItem10, Me.MenuItem20, Me.MenuItem39, Me.MenuItem36})
        Me.MenuItem7.OwnerDraw = True
        Me.MenuItem7.Text = "费用公摊"
        '
        'MenuItem9
        '
        Me.MenuItem9.Index = 0
        Me.MenuItem9.MenuItemIcon = Nothing
        Me.MenuItem9.OwnerDraw = True
        Me.MenuItem9.Text = "按户公摊"
        '
        'MenuItem10
        '
        Me.MenuItem10.Index = 1
        Me.MenuItem10.MenuItemIcon = Nothing
        Me.MenuItem10.OwnerDraw = True
        Me.MenuItem10.Text = "按面积公摊"
        '
        'MenuItem20
        '
        Me.MenuItem20.Index = 2
        Me.MenuItem20.MenuItemIcon = Nothing
        Me.MenuItem20.OwnerDraw = True
        Me.MenuItem20.Text = "按用量公摊"
        '
        'MenuItem39
        '
        Me.MenuItem39.Index = 3
        Me.MenuItem39.MenuItemIcon = Nothing
        Me.MenuItem39.OwnerDraw = True
        Me.MenuItem39.Text = "-"
        '
        'MenuItem36
        '
        Me.MenuItem36.Index = 4
        Me.MenuItem36.MenuItemIcon = Nothing
        Me.MenuItem36.OwnerDraw = True
        Me.MenuItem36.Text = "手工方式公摊"
        '
        'MenuItem44
        '
        Me.MenuItem44.Index = 7
        Me.MenuItem44.MenuItemIcon = Nothing
        Me.MenuItem44.OwnerDraw = True
        Me.MenuItem44.Text = "公摊汇总计算"
        Me.MenuItem44.Visible = False
        '
        'MenuItem43
        '
        Me.MenuItem43.Index = 8
        Me.MenuItem43.MenuItemIcon = Nothing
        Me.MenuItem43.OwnerDraw = True
        Me.MenuItem43.Text = "-"
        '
        'MenuItem42
        '
        Me.MenuItem42.Index = 9
        Me.MenuItem42.MenuItemIcon = Nothing
        Me.MenuItem42.OwnerDraw = True
        Me.MenuItem42.Text = "项目退费"
        '
        'MenuItem24
        '
        Me.MenuItem24.Index = 3
        Me.MenuItem24.MenuItemIcon = Nothing
        Me.MenuItem24.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem2, Me.MenuItem25, Me.MenuItem26})
        Me.MenuItem24.OwnerDraw = True
        Me.MenuItem24.Text = "资金帐户"
        '
        'MenuItem2
        '
        Me.MenuItem2.Index = 0
        Me.MenuItem2.MenuItemIcon = Nothing
        Me.MenuItem2.OwnerDraw = True
        Me.MenuItem2.Text = "帐户预存"
        '
        'MenuItem25
        '
        Me.MenuItem25.Index = 1
        Me.MenuItem25.MenuItemIcon = Nothing
        Me.MenuItem25.OwnerDraw = True
        Me.MenuItem25.Text = "帐户查询"
        '
        'MenuItem26
        '
        Me.MenuItem26.Index = 2
        Me.MenuItem26.MenuItemIcon = Nothing
        Me.MenuItem26.OwnerDraw = True
        Me.MenuItem26.Text = "帐户统计"
        '
        'MenuItem49
        '
        Me.MenuItem49.Index = 4
        Me.MenuItem49.MenuItemIcon = Nothing
        Me.MenuItem49.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem50, Me.MenuItem51, Me.MenuItem52})
        Me.MenuItem49.OwnerDraw = True
        Me.MenuItem49.Text = "设备管理"
        Me.MenuItem49.Visible = False
        '
        'MenuItem50
        '
        Me.MenuItem50.Index = 0
        Me.MenuItem50.MenuItemIcon = Nothing
        Me.MenuItem50.OwnerDraw = True
        Me.MenuItem50.Text = "设备登记"
        '
        'MenuItem51
        '
        Me.MenuItem51.Index = 1
        Me.MenuItem51.MenuItemIcon = Nothing
        Me.MenuItem51.OwnerDraw = True
        Me.MenuItem51.Text = "设备维修"
        '
        'MenuItem52
        '
        Me.MenuItem52.Index = 2
        Me.MenuItem52.MenuItemIcon = Nothing
        Me.MenuItem52.OwnerDraw = True
        Me.MenuItem52.Text = "设备保养"
        '
        'MenuItem3
        '
        Me.MenuItem3.Index = 5
        Me.MenuItem3.MenuItemIcon = Nothing
        Me.MenuItem3.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem4, Me.MenuItem5, Me.MenuItem27, Me.MenuItem28, Me.MenuItem31, Me.MenuItem29, Me.MenuItem32, Me.MenuItem30, Me.MenuItem41, Me.MenuItem40, Me.MenuItem53, Me.MenuItem54, Me.MenuItem47})
        Me.MenuItem3.OwnerDraw = True
        Me.MenuItem3.Text = "报表打印"
        '
        'MenuItem4
        '
        Me.MenuItem4.Index = 0
        Me.MenuItem4.MenuItemIcon = Nothing
        Me.MenuItem4.OwnerDraw = True
        Me.MenuItem4.Text = "项目收费收据"
        '
        'MenuItem5
        '
        Me.MenuItem5.Index = 1
        Me.MenuItem5.MenuItemIcon = Nothing
        Me.MenuItem5.OwnerDraw = True
        Me.MenuItem5.Text = "预交款收据"
        '
        'MenuItem27
        '
        Me.MenuItem27.Index = 2
        Me.MenuItem27.MenuItemIcon = Nothing
        Me.MenuItem27.OwnerDraw = True
        Me.MenuItem27.Text = "-"
        '
        'MenuItem28
        '
        Me.MenuItem28.Index = 3
        Me.MenuItem28.MenuItemIcon = Nothing
        Me.MenuItem28.OwnerDraw = True
        Me.MenuItem28.Text = "业主信息汇总"
        '
        'MenuItem31
        '
        Me.MenuItem31.Index = 4
        Me.MenuItem31.MenuItemIcon = Nothing
        Me.MenuItem31.OwnerDraw = True
        Me.MenuItem31.Text = "-"
        '
        'MenuItem29
        '
        Me.MenuItem29.Index = 5
        Me.MenuItem29.MenuItemIcon = Nothing
        Me.MenuItem29.OwnerDraw = True
        Me.MenuItem29.Text = "收费明细汇总"
        '
        'MenuItem32
        '
        Me.MenuItem32.Index = 6
        Me.MenuItem32.MenuItemIcon = Nothing
        Me.MenuItem32.OwnerDraw = True
        Me.MenuItem32.Text = "帐户汇总"
        Me.MenuItem32.Visible = False
        '
        'MenuItem30
        '
        Me.MenuItem30.Index = 7
        Me.MenuItem30.MenuItemIcon = Nothing
        Me.MenuItem30.OwnerDraw = True
        Me.MenuItem30.Text = "收费统计"
        '
        'MenuItem41
        '
        Me.MenuItem41.Index = 8
        Me.MenuItem41.MenuItemIcon = Nothing
        Me.MenuItem41.OwnerDraw = True
        Me.MenuItem41.Text = "欠费汇总单"
        '
        'MenuItem40
        '
        Me.MenuItem40.Index = 9
        Me.MenuItem40.MenuItemIcon = Nothing
        Me.MenuItem40.OwnerDraw = True
        Me.MenuItem40.Text = "-"
        '
        'MenuItem53
        '
        Me.MenuItem53.Index = 10
        Me.MenuItem53.MenuItemIcon = Nothing
        Me.MenuItem53.OwnerDraw = True
        Me.MenuItem53.Text = "年度报表"
        '
        'MenuItem54
        '
        Me.MenuItem54.Index = 11
        Me.MenuItem54.MenuItemIcon = Nothing
        Me.MenuItem54.OwnerDraw = True
        Me.MenuItem54.Text = "-"
        '
        'MenuItem47
        '
        Me.MenuItem47.Index = 12
        Me.MenuItem47.MenuItemIcon = Nothing
        Me.MenuItem47.OwnerDraw = True
        Me.MenuItem47.Text = "年度曲线图"
        '
        'MenuItem35
        '
        Me.MenuItem35.Index = 6
        Me.MenuItem35.MenuItemIcon = Nothing
        Me.MenuItem35.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem37, Me.MenuItem38, Me.MenuItem45, Me.MenuItem46})
        Me.MenuItem35.OwnerDraw = True
        Me.MenuItem35.Text = "结帐转存"
        '
        'MenuItem37
        '
        Me.MenuItem37.Index = 0
        Me.MenuItem37.MenuItemIcon = Nothing
        Me.MenuItem37.OwnerDraw = True
        Me.MenuItem37.Text = "操作员结帐"
        '
        'MenuItem38
        '
        Me.MenuItem38.Index = 1
        Me.MenuItem38.MenuItemIcon = Nothing
        Me.MenuItem38.OwnerDraw = True
        Me.MenuItem38.Text = "结帐单转存"
        Me.MenuItem38.Visible = False
        '
        'MenuItem45
        '
        Me.MenuItem45.Index = 2
        Me.MenuItem45.MenuItemIcon = Nothing
        Me.MenuItem45.OwnerDraw = True
        Me.MenuItem45.Text = "-"
        '
        'MenuItem46
        '
        Me.MenuItem46.Index = 3
        Me.MenuItem46.MenuItemIcon = Nothing
        Me.MenuItem46.OwnerDraw = True
        Me.MenuItem46.Text = "结帐单补打"
        '
        'MenuItem13
        '
        Me.MenuItem13.Index = 7
        Me.MenuItem13.MenuItemIcon = Nothing
        Me.MenuItem13.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem15, Me.MenuItem16, Me.MenuItem14, Me.MenuItem17, Me.MenuItem33, Me.MenuItem22, Me.MenuItem21, Me.MenuItem34, Me.MenuItem48, Me.MenuItem55, Me.MenuItem56, Me.MenuItem58, Me.MenuItem57, Me.MenuItem59, Me.MenuItem60, Me.MenuItem61})
        Me.MenuItem13.OwnerDraw = True
        Me.MenuItem13.Text = "参数设置"
        '
        'MenuItem15
        '
        Me.MenuItem15.Index = 0
        Me.MenuItem15.MenuItemIcon = Nothing
        Me.MenuItem15.OwnerDraw = True
        Me.MenuItem15.Text = "小区信息设置"
        '
        'MenuItem16
        '
        Me.MenuItem16.Index = 1
        Me.MenuItem16.MenuItemIcon = Nothing
        Me.MenuItem16.OwnerDraw = True
        Me.MenuItem16.Text = "栋、幢设置"
        '
        'MenuItem14
        '
        Me.MenuItem14.Index = 2
        Me.MenuItem14.MenuItemIcon = Nothing
        Me.MenuItem14.OwnerDraw = True
        Me.MenuItem14.Text = "户型设置"
        '
        'MenuItem17
        '
        Me.MenuItem17.Index = 3
        Me.MenuItem17.MenuItemIcon = Nothing
        Me.MenuItem17.OwnerDraw = True
        Me.MenuItem17.Text = "单元设置"
        '
        'MenuItem33
        '
        Me.MenuItem33.Index = 4
        Me.MenuItem33.MenuItemIcon = Nothing
        Me.MenuItem33.OwnerDraw = True
        Me.MenuItem33.Text = "楼层设置"
        '
        'MenuItem22
        '
        Me.MenuItem22.Index = 5
        Me.MenuItem22.MenuItemIcon = Nothing
        Me.MenuItem22.OwnerDraw = True
        Me.MenuItem22.Text = "-"
        '
        'MenuItem21
        '
        Me.MenuItem21.Index = 6
        Me.MenuItem21.MenuItemIcon = Nothing
        Me.MenuItem21.OwnerDraw = True
        Me.MenuItem21.Text = "按用量公摊配置"
        '
        'MenuItem34
        '
        Me.MenuItem34.Index = 7
        Me.MenuItem34.MenuItemIcon = Nothing
        Me.MenuItem34.OwnerDraw = True
        Me.MenuItem34.Text = "计量类上期读数建帐"
        '
        'MenuItem48
        '
        Me.MenuItem48.Index = 8
        Me.MenuItem48.MenuItemIcon = Nothing
        Me.MenuItem48.OwnerDraw = True
        Me.MenuItem48.Text = "-"
        '
        'MenuItem55
        '
        Me.MenuItem55.Index = 9
        Me.MenuItem55.MenuItemIcon = Nothing
        Me.MenuItem55.OwnerDraw = True
        Me.MenuItem55.Text = "操作员管理"
        '
        'MenuItem56
        '
        Me.MenuItem56.Index = 10
        Me.MenuItem56.MenuItemIcon = Nothing
        Me.MenuItem56.OwnerDraw = True
        Me.MenuItem56.Text = "物业类型参数设置"
        '
        'MenuItem58
        '
        Me.MenuItem58.Index = 11
        Me.MenuItem58.MenuItemIcon = Nothing
        Me.MenuItem58.OwnerDraw = True
        Me.MenuItem58.Text = "费用项目费率设置"
        '
        'MenuItem57
        '
        Me.MenuItem57.Index = 12
        Me.MenuItem57.MenuItemIcon = Nothing
        Me.MenuItem57.OwnerDraw = True
        Me.MenuItem57.Text = "物业状态参数设置"
        '
        'MenuItem59
        '
        Me.MenuItem59.Index = 13
        Me.MenuItem59.MenuItemIcon = Nothing
        Me.MenuItem59.OwnerDraw = True
        Me.MenuItem59.Text = "收费项目参数设置"
        '
        'MenuItem60
        '
        Me.MenuItem60.Index = 14
        Me.MenuItem60.MenuItemIcon = Nothing
        Me.MenuItem60.OwnerDraw = True
        Me.MenuItem60.Text = "-"
        '
        'MenuItem61
        '
        Me.MenuItem61.Index = 15
        Me.MenuItem61.MenuItemIcon = Nothing
        Me.MenuItem61.OwnerDraw = True
        Me.MenuItem61.Text = "系统数据初始化"
        '
        'mnuWindows
        '
        Me.mnuWindows.Index = 8
        Me.mnuWindows.MdiList = True
        Me.mnuWindows.MenuItemIcon = Nothing
        Me.mnuWindows.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuHorizontalTile, Me.mnuVerticalTile, Me.mnuCascade, Me.mnuArrangeIcon})
        Me.mnuWindows.OwnerDraw = True
        Me.mnuWindows.Text = "窗  口(&W)"
        '
        'mnuHorizontalTile
        '
        Me.mnuHorizontalTile.Index = 0
        Me.mnuHorizontalTile.MenuItemIcon = Nothing
        Me.mnuHorizontalTile.MergeType = System.Windows.Forms.MenuMerge.Remove
        Me.mnuHorizontalTile.OwnerDraw = True
        Me.mnuHorizontalTile.Text = "水平平铺(&H)"
        '
        'mnuVerticalTile
        '
        Me.mnuVerticalTile.Index = 1
        Me.mnuVerticalTile.MenuItemIcon = Nothing
        Me.mnuVerticalTile.MergeType = System.Windows.Forms.MenuMerge.Remove
        Me.mnuVerticalTile.OwnerDraw = True
        Me.mnuVerticalTile.Text = "垂直平铺(&V)"
        '
        'mnuCascade
        '
        Me.mnuCascade.Index = 2
        Me.mnuCascade.MenuItemIcon = Nothing
        Me.mnuCascade.MergeType = System.Windows.Forms.MenuMerge.Remove
        Me.mnuCascade.OwnerDraw = True
        Me.mnuCascade.Text = "层    叠(&C)"
        '
        'mnuArrangeIcon
        '
        Me.mnuArrangeIcon.Index = 3
        Me.mnuArrangeIcon.MenuItemIcon = Nothing
        Me.mnuArrangeIcon.MergeType = System.Windows.Forms.MenuMerge.Remove
        Me.mnuArrangeIcon.OwnerDraw = True
        Me.mnuArrangeIcon.Text = "排列图标(&A)"
        '
        'mnuTechnicSupport
        '
        Me.mnuTechnicSupport.Index = 9
        Me.mnuTechnicSupport.MenuItemIcon = Nothing
        Me.mnuTechnicSupport.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuHelp, Me.sp61, Me.mnuAbout})
        Me.mnuTechnicSupport.OwnerDraw = True
        Me.mnuTechnicSupport.Text = "技术支持(&R)"
        '
        'mnuHelp
        '
        Me.mnuHelp.Index = 0
        Me.mnuHelp.MenuItemIcon = CType(resources.GetObject("mnuHelp.MenuItemIcon"), System.Drawing.Image)
        Me.mnuHelp.MergeType = System.Windows.Forms.MenuMerge.Remove
        Me.mnuHelp.OwnerDraw = True
        Me.mnuHelp.Text = "帮    助(&E)"
        '
        'sp61
        '
        Me.sp61.Index = 1
        Me.sp61.MenuItemIcon = Nothing
        Me.sp61.MergeType = System.Windows.Forms.MenuMerge.Remove
        Me.sp61.OwnerDraw = True
        Me.sp61.Text = "-"
        '
        'mnuAbout
        '
        Me.mnuAbout.Index = 2
        Me.mnuAbout.MenuItemIcon = CType(resources.GetObject("mnuAbout.MenuItemIcon"), System.Drawing.Image)
        Me.mnuAbout.MergeType = System.Windows.Forms.MenuMerge.Remove
        Me.mnuAbout.OwnerDraw = True
        Me.mnuAbout.Text = "关    于(&A)"
        '
        'ImageList
        '
        Me.ImageList.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        Me.ImageList.ImageSize = New System.Drawing.Size(32, 32)
        Me.ImageList.ImageStream = CType(resources.GetObject("ImageList.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList.TransparentColor = System.Drawing.Color.Transparent
        '
        'tbrToolBar
        '
        Me.tbrToolBar.Appearance = System.Windows.Forms.ToolBarAppearance.Flat
        Me.tbrToolBar.Buttons.AddRange(New System.Windows.Forms.ToolBarButton() {Me.ToolBarButton6, Me.ToolBarButton7, Me.tbrExitSystem, Me.ToolBarButton5, Me.ToolBarButton1, Me.ToolBarButton3, Me.ToolBarButton4, Me.ToolBarButton2})
        Me.tbrToolBar.DropDownArrows = True
        Me.tbrToolBar.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.tbrToolBar.ImageList = Me.ImageList
        Me.tbrToolBar.Location = New System.Drawing.Point(0, 0)
        Me.tbrToolBar.Name = "tbrToolBar"
        Me.tbrToolBar.ShowToolTips = True
        Me.tbrToolBar.Size = New System.Drawing.Size(993, 44)
        Me.tbrToolBar.TabIndex = 17
        Me.tbrToolBar.TextAlign = System.Windows.Forms.ToolBarTextAlign.Right
        '
        'ToolBarButton6
        '
        Me.ToolBarButton6.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'ToolBarButton7
        '
        Me.ToolBarButton7.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'tbrExitSystem
        '
        Me.tbrExitSystem.ImageIndex = 0
        Me.tbrExitSystem.Text = "关闭系统"
        '
        'ToolBarButton5
        '
        Me.ToolBarButton5.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'ToolBarButton1
        '
        Me.ToolBarButton1.ImageIndex = 1
        Me.ToolBarButton1.Text = "业主信息"
        '
        'ToolBarButton3
        '
        Me.ToolBarButton3.ImageIndex = 3
        Me.ToolBarButton3.Text = "帐户预存"
        '
        'ToolBarButton4
        '
        Me.ToolBarButton4.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'ToolBarButton2
        '
        Me.ToolBarButton2.ImageIndex = 2
        Me.ToolBarButton2.Text = "项目收费"
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.SystemColors.Control
        Me.Panel1.Enabled = False
        Me.Panel1.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Panel1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Panel1.Height = 22
        Me.Panel1.Icon = Nothing
        Me.Panel1.IconAlignment = XP_Style_Control_Library.StatusBar.Panel.AlignmentEnum.Left
        Me.Panel1.IconSize = New System.Drawing.Size(16, 16)
        Me.Panel1.Left = 1
        Me.Panel1.Picture = Nothing
        Me.Panel1.Tag = Nothing
        Me.Panel1.Text = "Panel1"
        Me.Panel1.TextAlignment = XP_Style_Control_Library.StatusBar.Panel.AlignmentEnum.Center
        Me.Panel1.Tip = Nothing
        Me.Panel1.Top = 0
        Me.Panel1.Type = XP_Style_Control_Library.StatusBar.Panel.PanelTypeEnum.Fixed
        Me.Panel1.Visible = True
        Me.Panel1.Width = 46
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.SystemColors.Control
        Me.Panel2.Enabled = False
        Me.Panel2.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Panel2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Panel2.Height = 22
        Me.Panel2.Icon = Nothing
        Me.Panel2.IconAlignment = XP_Style_Control_Library.StatusBar.Panel.AlignmentEnum.Left
        Me.Panel2.IconSize = New System.Drawing.Size(16, 16)
        Me.Panel2.Left = 47
        Me.Panel2.Picture = Nothing
        Me.Panel2.Tag = Nothing
        Me.Panel2.Text = "Panel2"
        Me.Panel2.TextAlignment = XP_Style_Control_Library.StatusBar.Panel.AlignmentEnum.Center
        Me.Panel2.Tip = Nothing
        Me.Panel2.Top = 0
        Me.Panel2.Type = XP_Style_Control_Library.StatusBar.Panel.PanelTypeEnum.Fixed
        Me.Panel2.Visible = True
        Me.Panel2.Width = 46
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.SystemColors.Control
        Me.Panel3.Enabled = False
        Me.Panel3.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Panel3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Panel3.Height = 22
        Me.Panel3.Icon = Nothing
        Me.Panel3.IconAlignment = XP_Style_Control_Library.StatusBar.Panel.AlignmentEnum.Left
        Me.Panel3.IconSize = New System.Drawing.Size(16, 16)
        Me.Panel3.Left = 93
        Me.Panel3.Picture = Nothing
        Me.Panel3.Tag = Nothing
        Me.Panel3.Text = "Panel3"
        Me.Panel3.TextAlignment = XP_Style_Control_Library.StatusBar.Panel.AlignmentEnum.Center
        Me.Panel3.Tip = Nothing
        Me.Panel3.Top = 0
        Me.Panel3.Type = XP_Style_Control_Library.StatusBar.Panel.PanelTypeEnum.Spring
        Me.Panel3.Visible = True
        Me.Panel3.Width = 490
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.SystemColors.Control
        Me.Panel4.Enabled = False
        Me.Panel4.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Panel4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Panel4.Height = 22
        Me.Panel4.Icon = Nothing
        Me.Panel4.IconAlignment = XP_Style_Control_Library.StatusBar.Panel.AlignmentEnum.Left
        Me.Panel4.IconSize = New System.Drawing.Size(16, 16)
        Me.Panel4.Left = 583
        Me.Panel4.Picture = Nothing
        Me.Panel4.Tag = Nothing
        Me.Panel4.Text = "Panel4"
        Me.Panel4.TextAlignment = XP_Style_Control_Library.StatusBar.Panel.AlignmentEnum.Center
        Me.Panel4.Tip = Nothing
        Me.Panel4.Top = 0
        Me.Panel4.Type = XP_Style_Control_Library.StatusBar.Panel.PanelTypeEnum.Fixed
        Me.Panel4.Visible = True
        Me.Panel4.Width = 46
        '
        'Panel5
        '
        Me.Panel5.BackColor = System.Drawing.SystemColors.Control
        Me.Panel5.Enabled = False
        Me.Panel5.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Panel5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Panel5.Height = 22
        Me.Panel5.Icon = Nothing
        Me.Panel5.IconAlignment = XP_Style_Control_Library.StatusBar.Panel.AlignmentEnum.Left
        Me.Panel5.IconSize = New System.Drawing.Size(16, 16)
        Me.Panel5.Left = 629
        Me.Panel5.Picture = Nothing
        Me.Panel5.Tag = Nothing
        Me.Panel5.Text = "Panel5"
        Me.Panel5.TextAlignment = XP_Style_Control_Library.StatusBar.Panel.AlignmentEnum.Center
        Me.Panel5.Tip = Nothing
        Me.Panel5.Top = 0
        Me.Panel5.Type = XP_Style_Control_Library.StatusBar.Panel.PanelTypeEnum.Fixed
        Me.Panel5.Visible = True
        Me.Panel5.Width = 46
        '
        'sldMenu
        '
        Me.sldMenu.BackColor = System.Drawing.Color.FromArgb(CType(CType(113, Byte), Integer), CType(CType(144, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.sldMenu.Controls.Add(Me.pnlSystemSet)
        Me.sldMenu.Controls.Add(Me.pnlLittleAreaInfo)
        Me.sldMenu.Controls.Add(Me.pnlChargeManage)
        Me.sldMenu.Controls.Add(Me.pnlMoneyAccount)
        Me.sldMenu.Controls.Add(Me.pnlPrints)
        Me.sldMenu.Controls.Add(Me.pnlTurnTo)
        Me.sldMenu.Controls.Add(Me.pnlTech)
        Me.sldMenu.CurrentPanel = 0
        Me.sldMenu.Dock = System.Windows.Forms.DockStyle.Left
        Me.sldMenu.ImageList.Add(CType(resources.GetObject("resource"), System.Drawing.Image))
        Me.sldMenu.ImageList.Add(CType(resources.GetObject("resource1"), System.Drawing.Image))
        Me.sldMenu.ImageList.Add(CType(resources.GetObject("resource2"), System.Drawing.Image))
        Me.sldMenu.ImageList.Add(CType(resources.GetObject("resource3"), System.Drawing.Image))
        Me.sldMenu.ImageList.Add(CType(resources.GetObject("resource4"), System.Drawing.Image))
        Me.sldMenu.ImageList.Add(CType(resources.GetObject("resource5"), System.Drawing.Image))
        Me.sldMenu.ImageList.Add(CType(resources.GetObject("resource6"), System.Drawing.Image))
        Me.sldMenu.ImageList.Add(CType(resources.GetObject("resource7"), System.Drawing.Image))
        Me.sldMenu.ImageList.Add(CType(resources.GetObject("resource8"), System.Drawing.Image))
        Me.sldMenu.ImageList.Add(CType(resources.GetObject("resource9"), System.Drawing.Image))
        Me.sldMenu.ImageList.Add(CType(resources.GetObject("resource10"), System.Drawing.Image))
        Me.sldMenu.ImageList.Add(CType(resources.GetObject("resource11"), System.Drawing.Image))
        Me.sldMenu.ImageList.Add(CType(resources.GetObject("resource12"), System.Drawing.Image))
        Me.sldMenu.ImageList.Add(CType(resources.GetObject("resource13"), System.Drawing.Image))
        Me.sldMenu.ImageList.Add(CType(resources.GetObject("resource14"), System.Drawing.Image))
        Me.sldMenu.ImageList.Add(CType(resources.GetObject("resource15"), System.Drawing.Image))
        Me.sldMenu.ImageList.Add(CType(resources.GetObject("resource16"), System.Drawing.Image))
        Me.sldMenu.ImageList.Add(CType(resources.GetObject("resource17"), System.Drawing.Image))
        Me.sldMenu.ImageList.Add(CType(resources.GetObject("resource18"), System.Drawing.Image))
        Me.sldMenu.ImageList.Add(CType(resources.GetObject("resource19"), System.Drawing.Image))
        Me.sldMenu.ImageList.Add(CType(resources.GetObject("resource20"), System.Drawing.Image))
        Me.sldMenu.ImageList.Add(CType(resources.GetObject("resource21"), System.Drawing.Image))
        Me.sldMenu.ImageList.Add(CType(resources.GetObject("resource22"), System.Drawing.Image))
        Me.sldMenu.ImageList.Add(CType(resources.GetObject("resource23"), System.Drawing.Image))
        Me.sldMenu.Location = New System.Drawing.Point(0, 0)
        Me.sldMenu.Menus.AddRange(New XP_Style_Control_Library.SlideMenu.Panel() {Me.pnlSystemSet, Me.pnlLittleAreaInfo, Me.pnlChargeManage, Me.pnlMoneyAccount, Me.pnlPrints, Me.pnlTurnTo, Me.pnlTech})
        Me.sldMenu.Name = "sldMenu"
        Me.sldMenu.ScrollSpeed = 0.3!
        Me.sldMenu.Size = New System.Drawing.Size(195, 314)
        Me.sldMenu.TabIndex = 21
        Me.sldMenu.TitleForeColor = System.Drawing.Color.FromArgb(CType(CType(33, Byte), Integer), CType(CType(93, Byte), Integer), CType(CType(198, Byte), Integer))
        Me.sldMenu.TitleForeColor_MouseMove = System.Drawing.Color.FromArgb(CType(CType(66, Byte), Integer), CType(CType(142, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.sldMenu.ZHUIHOUJIAZHAI = "最后加载的属性，为了控制自定义控件属性加载的顺序！"
        '
        'pnlSystemSet
        '
        Me.pnlSystemSet.BackColor = System.Drawing.Color.FromArgb(CType(CType(113, Byte), Integer), CType(CType(144, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.pnlSystemSet.BackImage = CType(resources.GetObject("pnlSystemSet.BackImage"), System.Drawing.Image)
        Me.pnlSystemSet.Items.AddRange(New System.Windows.Forms.ListViewItem() {ListViewItem1, ListViewItem2, ListViewItem3, ListViewItem4, ListViewItem5, ListViewItem6})
        Me.pnlSystemSet.Location = New System.Drawing.Point(5, 5)
        Me.pnlSystemSet.Name = "pnlSystemSet"
        Me.pnlSystemSet.Size = New System.Drawing.Size(185, 124)
        Me.pnlSystemSet.TabIndex = 8
        Me.pnlSystemSet.Text = "系统设置"
        Me.pnlSystemSet.Title = "系统设置"
        Me.pnlSystemSet.TitleAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.pnlSystemSet.TitleFont = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.pnlSystemSet.TitleForeColor = System.Drawing.Color.FromArgb(CType(CType(33, Byte), Integer), CType(CType(93, Byte), Integer), CType(CType(198, Byte), Integer))
        '
        'pnlLittleAreaInfo
        '
        Me.pnlLittleAreaInfo.BackColor = System.Drawing.Color.FromArgb(CType(CType(113, Byte), Integer), CType(CType(144, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.pnlLittleAreaInfo.BackImage = CType(resources.GetObject("pnlLittleAreaInfo.BackImage"), System.Drawing.Image)
        Me.pnlLittleAreaInfo.Items.AddRange(New System.Windows.Forms.ListViewItem() {ListViewItem7, ListViewItem8})
        Me.pnlLittleAreaInfo.Location = New System.Drawing.Point(5, 134)
        Me.pnlLittleAreaInfo.Name = "pnlLittleAreaInfo"
        Me.pnlLittleAreaInfo.Size = New System.Drawing.Size(185, 25)
        Me.pnlLittleAreaInfo.TabIndex = 9
        Me.pnlLittleAreaInfo.Text = "小区信息"
        Me.pnlLittleAreaInfo.Title = "小区信息"
        Me.pnlLittleAreaInfo.TitleAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.pnlLittleAreaInfo.TitleFont = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.pnlLittleAreaInfo.TitleForeColor = System.Drawing.Color.FromArgb(CType(CType(33, Byte), Integer), CType(CType(93, Byte), Integer), CType(CType(198, Byte), Integer))
        '
        'pnlChargeManage
        '
        Me.pnlChargeManage.BackColor = System.Drawing.Color.FromArgb(CType(CType(113, Byte), Integer), CType(CType(144, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.pnlChargeManage.BackImage = CType(resources.GetObject("pnlChargeManage.BackImage"), System.Drawing.Image)
        Me.pnlChargeManage.Items.AddRange(New System.Windows.Forms.ListViewItem() {ListViewItem9, ListViewItem10, ListViewItem11, ListViewItem12, ListViewItem13})
        Me.pnlChargeManage.Location = New System.Drawing.Point(5, 164)
        Me.pnlChargeManage.Name = "pnlChargeManage"
        Me.pnlChargeManage.Size = New System.Drawing.Size(185, 25)
        Me.pnlChargeManage.TabIndex = 10
        Me.pnlChargeManage.Text = "收费管理"
        Me.pnlChargeManage.Title = "收费管理"
        Me.pnlChargeManage.TitleAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.pnlChargeManage.TitleFont = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.pnlChargeManage.TitleForeColor = System.Drawing.Color.FromArgb(CType(CType(33, Byte), Integer), CType(CType(93, Byte), Integer), CType(CType(198, Byte), Integer))
        '
        'pnlMoneyAccount
        '
        Me.pnlMoneyAccount.BackColor = System.Drawing.Color.FromArgb(CType(CType(113, Byte), Integer), CType(CType(144, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.pnlMoneyAccount.BackImage = CType(resources.GetObject("pnlMoneyAccount.BackImage"), System.Drawing.Image)
        Me.pnlMoneyAccount.Items.AddRange(New System.Windows.Forms.ListViewItem() {ListViewItem14, ListViewItem15, ListViewItem16})
        Me.pnlMoneyAccount.Location = New System.Drawing.Point(5, 194)
        Me.pnlMoneyAccount.Name = "pnlMoneyAccount"
        Me.pnlMoneyAccount.Size = New System.Drawing.Size(185, 25)
        Me.pnlMoneyAccount.TabIndex = 11
        Me.pnlMoneyAccount.Text = "资金帐户"
        Me.pnlMoneyAccount.Title = "资金帐户"
        Me.pnlMoneyAccount.TitleAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.pnlMoneyAccount.TitleFont = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.pnlMoneyAccount.TitleForeColor = System.Drawing.Color.FromArgb(CType(CType(33, Byte), Integer), CType(CType(93, Byte), Integer), CType(CType(198, Byte), Integer))
        '
        'pnlPrints
        '
        Me.pnlPrints.BackColor = System.Drawing.Color.FromArgb(CType(CType(113, Byte), Integer), CType(CType(144, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.pnlPrints.BackImage = CType(resources.GetObject("pnlPrints.BackImage"), System.Drawing.Image)
        Me.pnlPrints.Items.AddRange(New System.Windows.Forms.ListViewItem() {ListViewItem17, ListViewItem18, ListViewItem19, ListViewItem20, ListViewItem21, ListViewItem22})
        Me.pnlPrints.Location = New System.Drawing.Point(5, 224)
        Me.pnlPrints.Name = "pnlPrints"
        Me.pnlPrints.Size = New System.Drawing.Size(185, 25)
        Me.pnlPrints.TabIndex = 12
        Me.pnlPrints.Text = "打印汇总"
        Me.pnlPrints.Title = "打印汇总"
        Me.pnlPrints.TitleAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.pnlPrints.TitleFont = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.pnlPrints.TitleForeColor = System.Drawing.Color.FromArgb(CType(CType(33, Byte), Integer), CType(CType(93, Byte), Integer), CType(CType(198, Byte), Integer))
        '
        'pnlTurnTo
        '
        Me.pnlTurnTo.BackColor = System.Drawing.Color.FromArgb(CType(CType(113, Byte), Integer), CType(CType(144, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.pnlTurnTo.BackImage = CType(resources.GetObject("pnlTurnTo.BackImage"), System.Drawing.Image)
        Me.pnlTurnTo.Items.AddRange(New System.Windows.Forms.ListViewItem() {ListViewItem23, ListViewItem24, ListViewItem25})
        Me.pnlTurnTo.Location = New System.Drawing.Point(5, 254)
        Me.pnlTurnTo.Name = "pnlTurnTo"
        Me.pnlTurnTo.Size = New System.Drawing.Size(185, 25)
        Me.pnlTurnTo.TabIndex = 13
        Me.pnlTurnTo.Text = "结帐转存"
        Me.pnlTurnTo.Title = "结帐转存"
        Me.pnlTurnTo.TitleAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.pnlTurnTo.TitleFont = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.pnlTurnTo.TitleForeColor = System.Drawing.Color.FromArgb(CType(CType(33, Byte), Integer), CType(CType(93, Byte), Integer), CType(CType(198, Byte), Integer))
        '
        'pnlTech
        '
        Me.pnlTech.BackColor = System.Drawing.Color.FromArgb(CType(CType(113, Byte), Integer), CType(CType(144, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.pnlTech.BackImage = CType(resources.GetObject("pnlTech.BackImage"), System.Drawing.Image)
        Me.pnlTech.Items.AddRange(New System.Windows.Forms.ListViewItem() {ListViewItem26, ListViewItem27})
        Me.pnlTech.Location = New System.Drawing.Point(5, 284)
        Me.pnlTech.Name = "pnlTech"
        Me.pnlTech.Size = New System.Drawing.Size(185, 25)
        Me.pnlTech.TabIndex = 14
        Me.pnlTech.Text = "技术支持"
        Me.pnlTech.Title = "技术支持"
        Me.pnlTech.TitleAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.pnlTech.TitleFont = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.pnlTech.TitleForeColor = System.Drawing.Color.FromArgb(CType(CType(33, Byte), Integer), CType(CType(93, Byte), Integer), CType(CType(198, Byte), Integer))
        '
        'pnlMouseMove
        '
        Me.pnlMouseMove.BackColor = System.Drawing.SystemColors.AppWorkspace
        Me.pnlMouseMove.Cursor = System.Windows.Forms.Cursors.PanEast
        Me.pnlMouseMove.Dock = System.Windows.Forms.DockStyle.Left
        Me.pnlMouseMove.Location = New System.Drawing.Point(0, 0)
        Me.pnlMouseMove.Name = "pnlMouseMove"
        Me.pnlMouseMove.Size = New System.Drawing.Size(1, 647)
        Me.pnlMouseMove.TabIndex = 22
        '
        'Panel6
        '
        Me.Panel6.Anchor = ((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left)
        Me.Panel6.BackColor = System.Drawing.Color.FromArgb(CType(CType(169, Byte), Integer), CType(CType(197, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.Panel6.Controls.Add(Me.sldMenu)
        Me.Panel6.Cursor = System.Windows.Forms.Cursors.PanWest
        Me.Panel6.Location = New System.Drawing.Point(0, 42)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(194, 314)
        Me.Panel6.TabIndex = 24
        Me.Panel6.Visible = False
        '
        'tmrDelay
        '
        Me.tmrDelay.Interval = 500
        '
        'Panel7
        '
        Me.Panel7.BackColor = System.Drawing.Color.FromArgb(CType(CType(169, Byte), Integer), CType(CType(197, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.Panel7.Controls.Add(Me.tbrToolBar)
        Me.Panel7.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel7.Location = New System.Drawing.Point(1, 0)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(993, 40)
        Me.Panel7.TabIndex = 26
        '
        'TipBar1
        '
        Me.TipBar1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.TipBar1.InputMethod = ""
        Me.TipBar1.Location = New System.Drawing.Point(1, 623)
        Me.TipBar1.Name = "TipBar1"
        Me.TipBar1.Operator = ""
        Me.TipBar1.RollCaption = "YCL物业公司未注册帐目合计随机出错"
        Me.TipBar1.Size = New System.Drawing.Size(993, 24)
        Me.TipBar1.TabIndex = 28
        '
        'MDIfrmMain
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 14)
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.ClientSize = New System.Drawing.Size(994, 647)
        Me.Controls.Add(Me.TipBar1)
        Me.Controls.Add(Me.Panel7)
        Me.Controls.Add(Me.pnlMouseMove)
        Me.Controls.Add(Me.Panel6)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.IsMdiContainer = True
        Me.Menu = Me.MainMenu1
        Me.Name = "MDIfrmMain"
        Me.Text = "物业收费系统(单机版)"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.sldMenu.ResumeLayout(False)
        Me.Panel6.ResumeLayout(False)
        Me.Panel7.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
