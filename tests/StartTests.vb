Imports 物业收费系统_单机版_

Public Class StartTests
    <Fact>
    Public Sub AdminLogsInThroughTheMainWindowAndMenusFollowTheLevel()
        ' After startup, the admin is logged on and the menu that needs 超级用户 or higher is enabled.
        ' Left takes six characters, which is exactly the length of [默认小区].
        ProgramHarness.Start()
        Assert.True(UserInfo.LogOn)
        Assert.Equal("系统管理员", Tip.Operator)
        Assert.True(MDIMainForm.MenuItem13.Enabled)
        Assert.Equal("[默认小区]", Left(MDIMainForm.Text, 6))

        Dim MenuSet As New MainMenuSet
        ' After logout, the main menus are off and re-login is the way back in.
        MenuSet.LogOut()
        Assert.False(MDIMainForm.mnuMZSF.Enabled)
        Assert.True(MDIMainForm.mnuReLogIn.Enabled)
        ' The test relies on AdvancedUser ranking below SuperUser, so LogIn turns MenuItem13 off.
        UserInfo.PPD = UserInformation.UserPopedomEnum.AdvancedUser
        MenuSet.LogIn()
        Assert.False(MDIMainForm.MenuItem13.Enabled)
        Assert.False(MDIMainForm.mnuReLogIn.Enabled)
        ' This puts back the system-user level and the full menus, because the globals are shared
        ' with the other tests.
        UserInfo.PPD = UserInformation.UserPopedomEnum.SystemUser
        MenuSet.LogIn()
    End Sub

    <Fact>
    Public Sub LoginRefusesEmptyFieldsUnknownUsersAndWrongPasswords()
        ProgramHarness.Start()
        Dim f As New App_Class_Library.frmLogin
        f.Show()
        ' Each case holds a user name, a password and the one prompt expected for it.
        For Each c In {({"", "x", "用户名不能空！"}), ({"admin", "", "用户密码不能空！"}),
                       ({"nobody", "x", "您输入的用户名不正确！请重新输入 . . . "}), ({"admin", "bad", "您输入的用户密码不正确！请重新输入 . . . "})}
            Answering(Sub() LogIn(f, c(0), c(1)))
            Assert.Equal({c(2)}, Said.ToArray())
        Next
        ' This is the third rejected name or password. It brings the illegal-user prompt instead,
        ' and f.LogIn stays False.
        Answering(Sub() LogIn(f, "admin", "bad"))
        Assert.Equal({"您不是合法的登录用户 . . ."}, Said.ToArray())
        Assert.False(f.LogIn)
        f.Dispose()
    End Sub

    <Fact>
    Public Sub CancelAtTheLoginEndsTheProgramWithoutErrorBoxes()
        ProgramHarness.Start()
        ' Main replaces these globals, so they are saved here and restored after the thread ends.
        Dim Saved As Object() = {ApCls, AdoNet, UserInfo, Fun, FCL, Err, Tip, MDIMainForm}
        Dim Cancelled As Boolean
        ' Main runs on its own STA thread. Yes confirms the cancel prompt, and the Cancelled flag
        ' makes the cancel click fire only once, queued onto the form's own thread by BeginInvoke.
        Dim Program As New Threading.Thread(Sub() Answering(AddressOf MainSub.Main, DialogResult.Yes,
                                                            Sub(f)
                                                                If Cancelled Then Exit Sub
                                                                Cancelled = True
                                                                f.BeginInvoke(New Action(Sub() Fire(f, "picCancel_Click")))
                                                            End Sub))
        Program.SetApartmentState(Threading.ApartmentState.STA)
        Program.Start()
        Program.Join()
        ' 启动画面在它自己的线程上走完进度条后关闭
        Do While Application.OpenForms.OfType(Of App_Class_Library.frmSplash)().Any()
            Threading.Thread.Sleep(50) : Application.DoEvents()
        Loop
        ' This is read before MDIMainForm is pointed back at the saved window.
        Dim Ended As Boolean = MDIMainForm.IsDisposed
        ApCls = Saved(0) : AdoNet = Saved(1) : UserInfo = Saved(2) : Fun = Saved(3)
        FCL = Saved(4) : Err = Saved(5) : Tip = Saved(6) : MDIMainForm = Saved(7)
        ' 登录对话框禁用了本进程里的其它窗口，程序就此结束，不再启用它们
        MDIMainForm.Enabled = True
        Assert.True(Ended)
        ' The cancel question is the only prompt seen, so Main's catch showed no error box.
        Assert.Equal({"您真的要取消登录吗？"}, Said.ToArray())
    End Sub

    <Fact>
    Public Sub SavedSlideMenuShowsAtLoginAndAboutOpensFromMenuAndSlideMenu()
        ProgramHarness.Start()
        ' With admin's slide-menu state stored as True, loading the window and logging in shows
        ' the menu inside Panel6.
        ApCls.Parameter("滑动菜单状态-admin") = "True"
        Answering(Sub() Fire(MDIMainForm, "MDIfrmMain_Load"), , Sub(f) LogIn(f, "admin", "admin"))
        Assert.True(MDIMainForm.Panel6.Visible)
        Assert.Same(MDIMainForm.Panel6, MDIMainForm.sldMenu.Parent)
        MDIMainForm.mnuAbout.PerformClick()
        MDIMainForm.MdiChildren.Single(Function(c) TypeOf c Is frmAbout).Close()
        ' Item 1 with IsClicked set makes the slide menu's timer tick open About a second time.
        MDIMainForm.pnlTech.ItemIndex = 1
        MDIMainForm.pnlTech.IsClicked = True
        Fire(MDIMainForm.sldMenu, "tmrTest_Tick")
        MDIMainForm.MdiChildren.Single(Function(c) TypeOf c Is frmAbout).Close()
    End Sub

    <Fact>
    Public Sub ReLoginAfterLogoutBringsBackMenusAndSlideMenu()
        ProgramHarness.Start()
        ' Logging out hides Panel6, and re-login must bring back both the menus and the slide
        ' menu.
        MDIMainForm.mnuLogOut.PerformClick()
        Assert.False(UserInfo.LogOn)
        Assert.False(MDIMainForm.Panel6.Visible)
        Assert.False(MDIMainForm.mnuMZSF.Enabled)
        Answering(Sub() MDIMainForm.mnuReLogIn.PerformClick(), , Sub(f) LogIn(f, "admin", "admin"))
        Assert.True(UserInfo.LogOn)
        Assert.True(MDIMainForm.mnuMZSF.Enabled)
        Assert.True(MDIMainForm.Panel6.Visible)
        Assert.Equal("系统管理员", Tip.Operator)
    End Sub
End Class
