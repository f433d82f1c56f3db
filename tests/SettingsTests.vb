Imports 物业收费系统_单机版_

' 参数设置 screens, operators, password change and money rounding (estates S38/S40/S43/S46/S49, fee items 7x/88,
' operators S0x/S4x), through each screen's own handlers.
Public Class SettingsTests
    ''' <summary>
    ''' Each row becomes one string of its values joined by "|" in column order, so whole rows
    ''' compare in asserts.
    ''' </summary>
    Private Shared Function Cells(ByVal Sql As String) As String()
        Return New ADO_Dot_Net(ApCls.ConnectString).DataTableTo(Sql).Rows.Cast(Of DataRow)().Select(Function(r) String.Join("|", r.ItemArray)).ToArray()
    End Function

    ' Logs in, works in estate Code and runs the setup SQL
    Private Shared Sub Estate(ByVal Code As String, ByVal ParamArray Sql As String())
        ' Start recreates the database only once per run, so each test uses its own estate code to
        ' keep its rows apart from the others'.
        ProgramHarness.Start()
        CurrentXiaoQuCode = Code : CurrentXiaoQuName = Code
        For Each s In {"Insert Into XiaoQu_InfoTable (Code,Caption) Values ('" & Code & "','" & Code & "')"}.Concat(Sql)
            AdoNet.CommandTo(s)
        Next
    End Sub

    ''' <summary>
    ''' DoEvents lets the form's load-time work finish before the test drives its controls.
    ''' </summary>
    Private Shared Function Opened(Of T As Form)(ByVal f As T) As T
        FCL.Show(f, False)
        Application.DoEvents()
        Return f
    End Function

    <Fact>
    Public Sub BuildingsAreAddedEditedAndDeleted()
        Estate("S38")
        Dim f = Opened(New frmDongZuangSet)
        Fire(f, "cmdAdd_Click")
        Assert.True(f.txtCode.Enabled AndAlso f.cmdOK.Enabled)
        f.txtCode.Text = "01" : f.txtCaption.Text = "一幢"
        Fire(f, "cmdOK_Click")
        ' Edit after OK works on the row just added, renaming building 01.
        Fire(f, "cmdEdit_Click")
        f.txtCaption.Text = "壹幢"
        Fire(f, "cmdOK_Click")
        Assert.Equal({"01|壹幢|S38"}, Cells("Select * From Property_ZhuangDongInfo Where XiaoQuCode='S38'"))
        Fire(f, "cmdAdd_Click")
        f.txtCode.Text = "01"
        ' A second building coded 01 in the same estate is refused with a message box.
        Answering(Sub() Fire(f, "cmdOK_Click"))
        Assert.Equal({"编码重复！"}, Said.ToArray())
        ' Cancel leaves add mode; delete then asks for confirmation, answered Yes, and removes the
        ' only building.
        Fire(f, "cmdCancel_Click")
        Answering(Sub() Fire(f, "cmdDelete_Click"), DialogResult.Yes)
        Assert.Empty(Cells("Select * From Property_ZhuangDongInfo Where XiaoQuCode='S38'"))
        f.Close()
    End Sub

    ' Units and floors are kept per building; the grid lists the chosen building's, also when the screen reopens on
    ' the building chosen last.
    <Fact>
    Public Sub UnitsAndFloorsArePerBuilding()
        Estate("S40", "Insert Into Property_ZhuangDongInfo (XiaoQuCode,Code,Caption) Values ('S40','01','一幢'),('S40','02','二幢')")
        For Each t In {"Property_DanYuanInfo", "Property_Floor"}
            ' One screen per table is opened through this lambda, so the same steps run for units
            ' and for floors.
            Dim Open As Func(Of Form) = Function() Opened(If(t = "Property_Floor", CType(New frmFloorSet, Form), New frmDanYuanSet))
            Dim f As Form = Open()
            ' Controls are found by name through nested containers and used late-bound, since the
            ' two screen types differ.
            Dim C As Func(Of String, Object) = Function(n) f.Controls.Find(n, True)(0)
            ' Code 01 is added under building 02 and then 01, so the same code must be allowed
            ' once per building.
            For Each b In {"02", "01"}
                C("cboZhuang").DataToItem(b)
                Fire(f, "cmdAdd_Click")
                C("txtCode").Text = "01" : C("txtCaption").Text = "甲" & b
                Fire(f, "cmdOK_Click")
            Next
            ' The edit applies to building 01's row, the one chosen last.
            Fire(f, "cmdEdit_Click")
            C("txtCaption").Text = "乙"
            Fire(f, "cmdOK_Click")
            f.Close()
            ' On reopening, the combo is back on building 01 and the grid has a header plus one
            ' row captioned 乙.
            f = Open()
            Assert.Equal({"01", "2", "乙"}, {C("cboZhuang").ItemData(-1), CStr(C("grd").Rows), C("grd").CellText(1, 2)})
            Answering(Sub() Fire(f, "cmdDelete_Click"), DialogResult.Yes)
            ' Only building 01's row is deleted; the remaining row is code, caption, estate,
            ' building for 02.
            Assert.Equal({"01|甲02|S40|02"}, Cells("Select * From " & t & " Where XiaoQuCode='S40'"))
            f.Close()
        Next
    End Sub

    <Fact>
    Public Sub SharedItemIsTypedAndLinkedToAMeteredItem()
        ProgramHarness.Start()
        AdoNet.CommandTo("Insert Into FeeItem (Code,Caption,Type) Values ('71','水','02'),('72','公摊水',Null)")
        Dim f = Opened(New frmGongTanConfig)
        ' Selects the grid row whose 编码 column holds 72.
        f.grd.Row = f.grd.SelectRow(f.grd.ToCol("编码"), "72")
        ' Type 04 shows the combo that links the shared item to a metered item.
        f.cboType.DataToItem("04")
        Assert.True(f.cboLinkTo.Visible)
        f.cboLinkTo.DataToItem("71")
        Fire(f, "cmdOK_Click")
        ' ObjectTo stores the code of the linked metered item, 71.
        Assert.Equal({"72|公摊水|04|71"}, Cells("Select Code,Caption,Type,ObjectTo From FeeItem Where Code='72'"))
        f.cboType.SelectedIndex = -1
        Answering(Sub() Fire(f, "cmdOK_Click"))
        Assert.Equal({"必须正确设置费用类型"}, Said.ToArray())
        f.Close()
    End Sub

    <Fact>
    Public Sub OpeningReadingReplacesTheOwnersLastReading()
        Estate("S43", "Insert Into FeeItem (Code,Caption,Type) Values ('73','电','02')",
               "Insert Into XiaoQu_YeZhuInfo (ID,XiaoQuCode,Code,Name) Values ('S4301','S43','101','赵')")
        ' The parameter name is the user ID followed by the screen and setting name; it picks item
        ' 73 as the screen's metered item.
        ApCls.Parameter(UserInfo.UID & "frmJiLiangJianZhang计量类费用项目") = "73"
        Dim f = Opened(New frmJiLiangJianZhang)
        For Each r In {"12.5", "20"}
            Fire(f, "cmdStart_Click")
            f.txtID.Text = "S4301"
            ' Enter in the ID box looks up the owner, filling the name.
            Fire(f, "txtID_KeyDown", New KeyEventArgs(Keys.Enter))
            Assert.Equal("赵", f.txtName.Text)
            f.txtReading.Text = r
            Fire(f, "cmdOK_Click")
        Next
        ' Two readings for one owner and item leave a single Owner_LastReading row holding the
        ' later one, 20.
        Assert.Equal({"S4301|73|20"}, Cells("Select * From Owner_LastReading Where OwnerID='S4301'"))
        Assert.Equal("20", f.grd.CellText(1, f.grd.ToCol("上期读数")))
        f.Close()
    End Sub

    ' A new operator logs in with the password and level set here; a deleted one leaves the list in step.
    <Fact>
    Public Sub OperatorsAreAddedEditedAndDeleted()
        ProgramHarness.Start()
        Dim f = Opened(New FrmUser)
        For Each u In {"S44", "S45"}
            Fire(f, "cmdAdd_Click")
            f.txtUser.Text = u : f.txtName.Text = "员" & u : f.TxtPassword.Text = "p" : f.cboPope.DataToItem(2)
            Fire(f, "cmdOK_Click")
        Next
        Fire(f, "cmdAdd_Click")
        ' A repeated operator code is refused through the tip bar, not a message box.
        f.txtUser.Text = "S45" : f.txtName.Text = "x" : f.TxtPassword.Text = "p" : f.cboPope.DataToItem(2)
        Fire(f, "cmdOK_Click")
        Assert.Equal("编码不能重复！", Tip.Tip)
        Fire(f, "cmdCancel_Click")
        f.cboUser.DataToItem("S45")
        Fire(f, "cmdEdit_Click")
        f.TxtPassword.Text = "新码" : f.cboPope.DataToItem(3)
        Fire(f, "cmdOK_Click")
        ' The password is stored as Xor_Encrypt's output and the level changes to 3.
        Assert.Equal({"S45|员S45|" & New Xor_Encrypt().Encrypt("新码") & "|3|00"}, Cells("Select UID,UNM,PWD,Pope,Dept From Operator Where UID='S45'"))
        f.cboUser.DataToItem("S44")
        ' Delete is answered with the default OK.
        Answering(Sub() Fire(f, "cmdDelete_Click"))
        Assert.Empty(Cells("Select * From Operator Where UID='S44'"))
        ' After S44 is removed, the last combo entry is S45, which fills the text box.
        f.cboUser.SelectedIndex = f.cboUser.ItemCounts - 1
        Assert.Equal("S45", f.txtUser.Text)
        f.Close()
        Dim l As New frmLogin
        l.Show()
        LogIn(l, "S45", "新码")
        Assert.True(l.LogIn)
        ' The level set to 3 above logs in as AdvancedUser.
        Assert.Equal(UserInformation.UserPopedomEnum.AdvancedUser, l.Popedom)
        l.Dispose()
    End Sub

    ' 物业类型 and 收费项目 through frmCode's own checks
    <Fact>
    Public Sub CodeTablesAddEditAndDeleteWithTheirChecks()
        ProgramHarness.Start()
        ' Both screens are frmCode; each pair holds the table that screen writes.
        For Each c In {({"WuYeYongTu", CObj(New frmYongTu)}), ({"FeeItem", CObj(New frmShouFeiXiangMu)})}
            Dim f As frmCode = Opened(CType(c(1), frmCode))
            ' Cases in order: empty code, empty caption, a valid add, then the same code again.
            ' Each triple gives the tip expected after OK.
            For Each k In {({"", "甲", "编码不是有效数字"}), ({"88", "", "名称不能空缺！"}), ({"88", "甲", "新增数据成功！"}), ({"88", "甲", "编码重复！"})}
                ' Add is clicked only when enabled, so a case may continue in the add mode that
                ' the previous case left open.
                If f.cmdAdd.Enabled Then Fire(f, "cmdAdd_Click")
                f.txtCode.Text = k(0) : f.txtCaption.Text = k(1)
                Fire(f, "cmdOK_Click")
                Assert.Equal(k(2), Tip.Tip)
            Next
            Fire(f, "cmdCancel_Click")
            ' After cancel, modify edits row 88, the row just added.
            Fire(f, "cmdModify_Click")
            f.txtCaption.Text = "乙" : f.txtDescription.Text = "说明"
            Fire(f, "cmdOK_Click")
            Assert.Equal({"88|乙|说明"}, Cells("Select Code,Caption,Description From " & c(0) & " Where Code='88'"))
            ' the delete handler is frmCode's own, private
            Answering(Sub() GetType(frmCode).GetMethod("cmdDelete_Click", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(f, {f, EventArgs.Empty}), DialogResult.Yes)
            Assert.Empty(Cells("Select * From " & c(0) & " Where Code='88'"))
            f.Close()
        Next
    End Sub

    ' Rows are written back through ADO_Dot_Net.AcceptChanges; an edit after an add changes the added row.
    <Fact>
    Public Sub FeeRatesAreAddedEditedAndDeletedForTheEstate()
        Estate("S46", "Insert Into FeeItem (Code,Caption) Values ('74','甲费'),('75','乙费')")
        Dim f = Opened(New frmFeeRate)
        For Each c In {({"74", "1.5"}), ({"75", "2.8"})}
            Fire(f, "cmdAdd_Click")
            f.cboFeeItem.DataToItem(c(0)) : f.txtFeeRate.Text = c(1)
            Fire(f, "cmdOK_Click")
        Next
        ' The edit changes the last added row, item 75, from 2.8 to 2.9.
        Fire(f, "cmdEdit_Click")
        f.txtFeeRate.Text = "2.9"
        Fire(f, "cmdOK_Click")
        Assert.Equal({"74|1.5", "75|2.9"}, Cells("Select FeeCode,FeeRate From Property_FeeRate Where XiaoQuCode='S46' Order By FeeCode"))
        Assert.Equal({"甲费", "乙费|2.9"}, {f.grd.CellText(1, 1), f.grd.CellText(2, 1) & "|" & f.grd.CellText(2, 2)})
        Fire(f, "cmdAdd_Click")
        f.cboFeeItem.DataToItem("74") : f.txtFeeRate.Text = "3"
        ' A second rate for item 74 asks whether to continue; answering No adds nothing.
        Answering(Sub() Fire(f, "cmdOK_Click"), DialogResult.No)
        Assert.Equal({"当前小区相对应的费用项目费率已经存在！" & vbCrLf & vbCrLf & "您需要继续添加吗？"}, Said.ToArray())
        ' With Yes the zero rate is still refused, this time through the tip bar.
        f.txtFeeRate.Text = "0"
        Answering(Sub() Fire(f, "cmdOK_Click"), DialogResult.Yes)
        Assert.Equal("费率不能为0值！", Tip.Tip)
        Fire(f, "cmdCancel_Click")
        ' Delete asks nothing and removes item 75's row, leaving 74 at 1.5.
        Fire(f, "cmdDelete_Click")
        Assert.Equal({"74|1.5"}, Cells("Select FeeCode,FeeRate From Property_FeeRate Where XiaoQuCode='S46'"))
        f.Close()
    End Sub

    <Fact>
    Public Sub InitialisationClearsTheTransactionTablesOnly()
        Estate("S49", "Insert Into XiaoQu_YeZhuInfo (ID,XiaoQuCode) Values ('S4901','S49')",
               "Insert Into Owner_LastReading (OwnerID,FeeCode,Reading) Values ('S4901','01',5)")
        Dim f = Opened(New xitongshujuchushihua)
        Answering(Sub() Fire(f, "Button1_Click"))
        Assert.Equal({" 系统数据初始化清零完毕！"}, Said.ToArray())
        For Each t In {"def_FeeItem_Statistc_Result", "def_LowFee_Statistc_Result", "FeeSumTable", "FeeSumTable_Last", "FeeSumTable_PRI",
                       "FeeSumTable_PRI_Return", "FeeSumTable_Return", "GongPai", "InDepot", "InDepotMX", "KaoQin_Info", "OperatorJieZhang",
                       "Owner_Account", "Owner_LastReading", "PersonnelManage", "RenShi_Change", "SeedTable", "XingZheng_FaKuanDan",
                       "XingZheng_PaiGongDan", "XingZheng_ShouFei"}
            ' Every listed table must be empty after initialisation, while the owner row checked
            ' next survives.
            Assert.Equal({"0"}, Cells("Select Count(*) From " & t))
        Next
        Assert.Single(Cells("Select * From XiaoQu_YeZhuInfo Where ID='S4901'"))
        f.Close()
    End Sub

    ' The rule is stored as Main reads it into MoneyDispose at the next start, and Functions.Money applies it.
    <Fact>
    Public Sub MoneyRoundingRuleIsStoredAndApplied()
        ProgramHarness.Start()
        Dim f = Opened(New frmMoneyDispose)
        f.cbo.SelectedIndex = -1
        Answering(Sub() Fire(f, "cmdOK_Click"))
        Assert.Equal({"您必须正确选择处理方式！"}, Said.ToArray())
        ' List entry 8 selects the rule 分位四舍五入, which is stored as "5".
        f.lst.SelectedIndex = 8
        Assert.Equal("分位四舍五入", f.cbo.Text)
        Fire(f, "cmdOK_Click")
        ' A new AppConfig reads the stored parameter, as the program does at start.
        Dim Rule As String = New AppConfig().Parameter("货币角分位处理方式")
        Assert.Equal("5", Rule)
        ' With rule 5, 15.39 rounds its fen digit 9 up to 15.4, formatted as "15.40".
        Assert.Equal("15.40", Fun.Money(15.39, CType(CInt(Rule), Functions.MoneyDisposeEnum)))
        Assert.Equal("分位四舍五入", Opened(New frmMoneyDispose).cbo.Text)
        ' Unloads both frmMoneyDispose windows left open.
        FCL.UnloadAllChildren()
    End Sub

    <Fact>
    Public Sub ChangedPasswordLogsIn()
        ProgramHarness.Start()
        AdoNet.CommandTo("Insert Into Operator (UID,UNM,PWD,Pope,Dept) Values ('S07','七','" & New Xor_Encrypt().Encrypt("旧") & "',2,'00')")
        Dim u As New UserInformation With {.UID = "S07", .PWD = "旧", .UNM = "七"}
        Dim f As New frmPassWordChange(u)
        f.Show()
        Assert.Equal("七", f.txtUNM.Text)
        ' Cases in order: wrong old password, empty new one, mismatched confirmation, success.
        ' Each case also sets the name to 柒.
        For Each c In {({"错", "新", "新", "输入的原来密码错误！请重新输入 . . ."}), ({"旧", "", "", "您输入的变更密码不能空！"}),
                       ({"旧", "新", "新新", "您输入的变更密码错误！"}), ({"旧", "新", "新", "变更密码成功！"})}
            f.txtOldPWD.Text = c(0) : f.txtPWDone.Text = c(1) : f.txtPWDtwo.Text = c(2) : f.txtUNM.Text = "柒"
            Answering(Sub() Fire(f, "cmdOK_Click"))
            Assert.Equal({c(3)}, Said.ToArray())
        Next
        ' The successful change updates the UserInformation passed in, both its name and its
        ' password.
        Assert.Equal({"柒", "新"}, {u.UNM, u.PWD})
        Dim l As New frmLogin
        l.Show()
        LogIn(l, "S07", "新")
        Assert.True(l.LogIn)
        Assert.Equal("柒", l.UserName)
        l.Dispose()
    End Sub

    ' frmFind builds its caller's condition: exact or partial on the chosen field, or cancels
    <Fact>
    Public Sub FindReturnsTheConditionForTheChosenField()
        ' frmFind needs neither the database nor the main window, so Start is not called.
        Dim f As New frmFind
        f.NewItem("房间编号", "qci.roomcode")
        f.NewItem("业主姓名", "qci.name")
        f.lstItem.SelectedIndex = 1
        ' OK stays disabled until text is entered.
        Assert.False(f.cmdOK.Enabled)
        ' The quote is doubled in the condition, and the partial-match option wraps the text in %
        ' on both sides.
        f.txtInPut.Text = "O'N"
        f.rbtMH.Checked = True
        Fire(f, "cmdOK_Click")
        Assert.Equal(frmFind.Type.OK, f.ReturnType)
        Assert.Equal("qci.name Like '%O''N%'", f.ReturnValue)
        Fire(f, "cmdCancel_Click")
        Assert.Equal(frmFind.Type.Cancel, f.ReturnType)
        f.Dispose()
    End Sub

    ' FormsCollect: a child opens once, lists among the MDI children, comes back where it was unloaded and is centred
    ' when that place does not fit
    <Fact>
    Public Sub FormsCollectShowsCentresListsAndUnloads()
        ProgramHarness.Start()
        CurrentXiaoQuCode = "0000"
        Dim f = Opened(New frmDongZuangSet)
        ' Showing a second instance returns True but adds no second child window.
        Assert.True(FCL.Show(New frmDongZuangSet, False))
        Assert.Equal(1, MDIMainForm.MdiChildren.Count(Function(c) TypeOf c Is frmDongZuangSet))
        ' At left 5000 the stored place does not fit, so the reopened form is centred; at 7 it
        ' returns to 7.
        For Each x In {5000, 7}
            f.Left = x
            Assert.True(FCL.UnloadAllChildren())
            Assert.True(f.IsDisposed)
            f = Opened(New frmDongZuangSet)
            ' The centred left is half the client width minus half the form width.
            Assert.Equal(If(x = 7, 7, CInt(MDIMainForm.ClientSize.Width / 2 - f.Width / 2)), f.Left)
        Next
        FCL.UnloadAllChildren()
    End Sub

    ' The splash runs on its own thread, fills its progress bar and closes itself
    <Fact>
    Public Sub SplashFillsItsBarAndCloses()
        Dim s As frmSplash = Nothing, Last As Long
        ' WinForms needs an STA thread; Application.Run returns once the splash closes itself, and
        ' Closed captures the bar's final value.
        Dim t As New Threading.Thread(Sub()
                                          s = New frmSplash
                                          AddHandler s.Closed, Sub() Last = s.pgb.Value
                                          Application.Run(s)
                                      End Sub)
        t.SetApartmentState(Threading.ApartmentState.STA)
        t.Start()
        ' The join fails the test if the splash has not closed within 10 seconds.
        Assert.True(t.Join(10000))
        Assert.Equal(s.pgb.Maximum, Last)
    End Sub
End Class
