Imports 物业收费系统_单机版_

' 计量类费用代收 frmJiLiangFee、其他费用 frmOtherFee、费用公摊 frmFeeGongTan(_MianJI/_ShuLiang/_Other)（小区 FT，业主 9301-9303）。
' 各测试用 2030 年自己的月份：公摊 01-04，计量 06，其他 07。
Public Class FeeTests

    ' 该业主该项目 2030 年某月各行的字段（多个字段以 | 相连，多行以 , 相连）
    Private Shared Function Fee(ByVal Owner As String, ByVal Code As String, ByVal Month As String, Optional ByVal Field As String = "Fee") As String
        ' Runs one query per call for an owner, item and month of the test year. Each row's fields
        ' are joined with "|" and rows with ",". No row gives "", and two lines of one fee give
        ' "a,b".
        Return String.Join(",", Sql("Select " & Field & " From FeeSumTable Where OwnerCode='" & Owner & "' And Code='" & Code & "' And Year='2030' And Month='" & Month & "'").Rows.Cast(Of DataRow).Select(Function(r) String.Join("|", r.ItemArray)))
    End Function

    ' 业主 9301（80 平米，水表上期 100）、9302（120 平米）、9303（80 平米，2030-01 公摊 FT3 与 2030-06 水费已收）；
    ' 水费 FT1 费率 2，其他费用 FT2，公摊 FT3，按用量公摊 FT5 联结计量项目 FT6
    Private Shared Sub Estate()
        ' The harness is restarted on every call. The estate rows are inserted only when no estate
        ' with code FT exists yet, so later tests reuse them.
        ProgramHarness.Start()
        CurrentXiaoQuCode = "FT" : CurrentXiaoQuName = "费用小区"
        If Sql("Select * From XiaoQu_InfoTable Where Code='FT'").Rows.Count > 0 Then Exit Sub
        For Each s In {"XiaoQu_InfoTable (Code,Caption) Values ('FT','费用小区')",
                       "WuYeYongTu (Code,Caption) Values ('FT','住宅')", "OwnerState (Code,Caption) Values ('FT','自住')",
                       "FeeItem (Code,Caption,Type) Values ('FT1','Water','02')", "FeeItem (Code,Caption,Type) Values ('FT2','Repair','03')",
                       "FeeItem (Code,Caption,Type) Values ('FT3','Lift','04')", "FeeItem (Code,Caption,Type) Values ('FT6','Gas','02')",
                       "FeeItem (Code,Caption,Type,ObjectTo) Values ('FT5','Boiler','04','FT6')",
                       "Property_FeeRate (XiaoQuCode,FeeCode,FeeRate) Values ('FT','FT1',2)",
                       "XiaoQu_YeZhuInfo (ID,XiaoQuCode,Code,Name,MianJi,TypeCode,StatCode,ZuangHao,DanYuanHao) Values ('9301','FT','301','张一','80','FT','FT','01','01')",
                       "XiaoQu_YeZhuInfo (ID,XiaoQuCode,Code,Name,MianJi,TypeCode,StatCode,ZuangHao,DanYuanHao) Values ('9302','FT','302','张二','120','FT','FT','01','01')",
                       "XiaoQu_YeZhuInfo (ID,XiaoQuCode,Code,Name,MianJi,TypeCode,StatCode,ZuangHao,DanYuanHao) Values ('9303','FT','303','张三','80','FT','FT','01','01')",
                       "Owner_LastReading (OwnerID,FeeCode,Reading) Values ('9301','FT1',100)",
                       "FeeSumTable (OwnerCode,Code,Fee,XiaoQuCode,Year,Month,IsCharged) Values ('9303','FT3','9','FT','2030','01','1')",
                       "FeeSumTable (OwnerCode,Code,LastReading,ThisReading,Amount,Fee,XiaoQuCode,Year,Month,IsCharged) Values ('9303','FT1',50,80,'30','60','FT','2030','06','1')"}
            AdoNet.CommandTo("Insert Into " & s)
        Next
    End Sub

    ''' <summary>
    ''' One shared Enter-key argument is passed to every KeyDown handler the tests fire.
    ''' </summary>
    Private Shared ReadOnly EnterKey As New KeyEventArgs(Keys.Enter)

    ' 打开页面并让每个控件先画一遍（表格首次绘制时带出当前行），如同用户看到它
    Private Shared Function Open(Of T As Form)(ByVal f As T) As T
        FCL.Show(f, False)
        Paint(f)
        Return f
    End Function

    ''' <summary>
    ''' Refresh paints the control at once, then the call recurses depth-first into every child
    ''' control.
    ''' </summary>
    Private Shared Sub Paint(ByVal c As Control)
        c.Refresh()
        For Each k As Control In c.Controls : Paint(k) : Next
    End Sub

    <Fact>
    Public Sub MeteredFeeIsUsageTimesRateAndTheReadingCarriesOver()
        Estate()
        ' Clearing the stored item parameter lets the next assertion show that choosing the item
        ' writes it back.
        ApCls.Parameter("计量代收费用输入-费用项目编码") = ""
        Dim f As frmJiLiangFee = Open(New frmJiLiangFee)
        f.cboXiaoQu.DataToItem("FT") : f.cboFeeItem.DataToItem("FT1") : f.cboYear.DataToItem("2030") : f.cboMonth.DataToItem("06")
        Assert.Equal("FT1", ApCls.Parameter("计量代收费用输入-费用项目编码"))
        ' Computing before a rate is chosen is refused with exactly one message.
        Answering(Sub() Fire(f, "cmdStart_Click"))
        Assert.Equal({"您必须选择或者输入计算费率！"}, Said.ToArray())
        f.cboFeeRate.DataToItem("2")
        Fire(f, "cmdInPut_Click")
        ' Enter in the ID box looks up the owner, puts the name in the tip and fills the last
        ' reading, which is 100 for this owner.
        f.txtID.Text = "9301" : Fire(f, "txtID_KeyDown", EnterKey)
        Assert.Equal({"业主姓名：张一", "100"}, {Tip.Tip, f.txtLastReading.Text})
        f.txtThisReading.Text = "130" : Fire(f, "cmdIOK_Click")
        f.txtFang.Text = "302" : Fire(f, "txtFang_KeyDown", EnterKey)
        Assert.Equal("业主姓名：张二", Tip.Tip)
        ' The second owner has no carried reading, so the typed 25 is the whole usage.
        f.txtThisReading.Text = "25" : Fire(f, "cmdIOK_Click")
        Fire(f, "cmdICancel_Click") : Fire(f, "cmdStart_Click")
        ' Worked: (130 − 100) × 2 = 60 and 25 × 2 = 50. Adding the 60 already recorded for the
        ' paid owner gives 170.00.
        Assert.Equal("170.00", f.txtFeeTotal.Text)
        ' 计算后又改了读数：要重新计算才能保存
        Fire(f, "cmdInPut_Click")
        f.txtID.Text = "9301" : Fire(f, "txtID_KeyDown", EnterKey)
        f.txtThisReading.Text = "130" : Fire(f, "cmdIOK_Click")
        Fire(f, "cmdICancel_Click")
        ' Entering a reading after computing disables Save until the fee is computed again.
        Assert.False(f.cmdOK.Enabled)
        Fire(f, "cmdStart_Click")
        Answering(Sub() Fire(f, "cmdOK_Click"), DialogResult.Yes)
        ' Said(1) is the second message; it names the paid owner, whose line was not saved.
        Assert.Equal("以下业主的Water已经收过费，所以系统没有保存！" & vbCrLf & "[9303张三]", Said(1))
        ' Worked: the stored line is last reading 100, this reading 130, usage 30, rate 2 and fee
        ' 30 × 2 = 60.
        Assert.Equal("100|130|30|2|60", Fee("9301", "FT1", "06", "LastReading,ThisReading,Amount,FeeRate,Fee"))
        ' 25 × 2 = 50 for the second owner, while the paid owner keeps the earlier fee 60 and its
        ' charged flag.
        Assert.Equal({"50", "60", "1"}, {Fee("9302", "FT1", "06"), Fee("9303", "FT1", "06"), Fee("9303", "FT1", "06", "IsCharged")})
        ' Saving carries this reading forward as the owner's next last reading.
        Assert.Equal("130", CStr(Sql("Select Reading From Owner_LastReading Where OwnerID='9301' And FeeCode='FT1'").Rows(0)(0)))
        ' 下月没录本期读数就保存：结转的读数不变
        f.cboMonth.DataToItem("08")
        Answering(Sub() Fire(f, "cmdOK_Click"), DialogResult.Yes)
        ' Saving another month with no new reading leaves the carried value at 130.
        Assert.Equal("130", CStr(Sql("Select Reading From Owner_LastReading Where OwnerID='9301' And FeeCode='FT1'").Rows(0)(0)))
        f.Close()
    End Sub

    <Fact>
    Public Sub OtherFeeIsChargedDuplicatedOrOverwritten()
        Estate()
        Dim f As frmOtherFee = Open(New frmOtherFee)
        f.cboXiaoQu.DataToItem("FT") : f.cboYear.DataToItem("2030") : f.cboMonth.DataToItem("07")
        ' The file number is blanked so the checks below fail one at a time: first the amount,
        ' then the file number.
        Fire(f, "cmdRefresh_Click") : Fire(f, "cmdAdd_Click")
        f.cboFeeItem.DataToItem("FT2") : f.txtDangHao.Text = ""
        Answering(Sub() Fire(f, "cmdOK_Click"))
        Assert.StartsWith("没有设置发生的金额！", Said.Single())
        f.txtJinE.Text = "35.5"
        Answering(Sub() Fire(f, "cmdOK_Click"))
        Assert.StartsWith("设置的档号不正确！", Said.Single())
        f.txtFang.Text = "302" : Fire(f, "txtFang_KeyDown", EnterKey)
        Assert.Equal({"9302", "张二"}, {f.txtDangHao.Text, f.txtName.Text})
        Answering(Sub() Fire(f, "cmdOK_Click"), DialogResult.Yes)
        ' A one-off fee is stored with amount 1, rate and fee both equal to the typed 35.5, and
        ' not charged.
        Assert.Equal("1|35.5|35.5|0", Fee("9302", "FT2", "07", "Amount,FeeRate,Fee,IsCharged"))
        ' 已有未收费用：是-重复收费，否-覆盖原来的
        Fire(f, "cmdAdd_Click") : f.txtJinE.Text = "20"
        ' Answering Yes twice keeps the earlier unpaid line, so 35.5 and 20 both remain.
        Answering(Sub() Fire(f, "cmdOK_Click"), , , {DialogResult.Yes, DialogResult.Yes})
        Assert.Equal("35.5,20", Fee("9302", "FT2", "07"))
        Fire(f, "cmdAdd_Click") : f.txtJinE.Text = "15"
        ' Answering No to the second question overwrites: both unpaid lines go and only 15
        ' remains.
        Answering(Sub() Fire(f, "cmdOK_Click"), , , {DialogResult.Yes, DialogResult.No})
        Assert.Equal("15", Fee("9302", "FT2", "07"))
        ' 每次查找都在整个小区的业主里找，不受上一次查找的影响
        f.txtDangHao.Text = "9301" : Fire(f, "txtDangHao_KeyDown", EnterKey)
        Assert.Equal({"301", "张一"}, {f.txtFang.Text, f.txtName.Text})
        f.Close()
    End Sub

    ' 公摊页面自己的（基类的）事件处理
    Private Shared Sub Press(ByVal f As frmFeeGongTan, ByVal Handler As String)
        ' Finds the handler on frmFeeGongTan itself, public or not, so the derived share forms run
        ' the base handler. It is invoked with the form as sender and empty event args.
        GetType(frmFeeGongTan).GetMethod(Handler, Reflection.BindingFlags.Instance Or Reflection.BindingFlags.Public Or Reflection.BindingFlags.NonPublic).Invoke(f, {f, EventArgs.Empty})
    End Sub

    ' 打开公摊页面，选小区 FT、项目、2030 年某月和金额，全部选择后计算并保存
    Private Shared Function Apportion(ByVal f As frmFeeGongTan, ByVal Item As String, ByVal Month As String, ByVal Amount As String) As frmFeeGongTan
        ' Opens the form only on first use, so one form can be saved again with changed amounts or
        ' options.
        If Not f.Visible Then Open(f)
        f.cboXiaoQu.DataToItem("FT") : f.cboFeeItem.DataToItem(Item) : f.cboYear.DataToItem("2030") : f.cboMonth.DataToItem(Month)
        f.txtFee.Text = Amount
        ' Every household is marked before computing, and the save's message box gets the default
        ' answer.
        Press(f, "cmdSelectAll_Click") : Press(f, "cmdAccount_Click")
        Answering(Sub() Press(f, "cmdSave_Click"))
        Return f
    End Function

    <Fact>
    Public Sub HouseholdShareReplacesOrAccumulatesAndSkipsPaidHouseholds()
        Estate()
        Dim f As frmFeeGongTan = Apportion(New frmFeeGongTan, "FT3", "01", "90")
        Assert.Equal("以下业主的Lift已经收过费，所以系统没有保存！" & vbCrLf & "[9303张三]", Said.Single())
        ' Worked: 90 over three households is 30.00 each; the paid household keeps its 9.
        Assert.Equal({"30.00", "30.00", "9"}, {Fee("9301", "FT3", "01"), Fee("9302", "FT3", "01"), Fee("9303", "FT3", "01")})
        Apportion(f, "FT3", "01", "60")
        ' Replacing: 60 / 3 = 20.00 overwrites the earlier 30.00.
        Assert.Equal("20.00", Fee("9301", "FT3", "01"))
        f.rboLeiJi.Checked = True : f.rboTiHuan.Checked = False
        Apportion(f, "FT3", "01", "30")
        ' Accumulating adds 30 / 3 = 10 to 20.00, giving 30.00, and the paid household still keeps
        ' 9.
        Assert.Equal({"30.00", "9"}, {Fee("9301", "FT3", "01"), Fee("9303", "FT3", "01")})
        f.Close()
    End Sub

    <Fact>
    Public Sub ShareChecksItemAmountAndChosenHouseholds()
        Estate()
        Dim f As frmFeeGongTan = Open(New frmFeeGongTan)
        f.cboXiaoQu.DataToItem("FT") : f.cboFeeItem.DataToItem("FT3") : f.cboYear.DataToItem("2030") : f.cboMonth.DataToItem("01")
        Answering(Sub() Fire(f, "cmdAccount_Click"))
        Assert.StartsWith("公摊费用不正确！", Said.Single())
        ' A valid amount with no item selected is refused by the item check.
        f.txtFee.Text = "90" : f.cboFeeItem.SelectedIndex = -1
        Answering(Sub() Fire(f, "cmdAccount_Click"))
        Assert.StartsWith("费用项目不正确！", Said.Single())
        f.cboFeeItem.DataToItem("FT3") : Fire(f, "cmdSelectNot_Click") : Fire(f, "cmdAccount_Click")
        Assert.Equal("你没有选择需要进行公摊的业主！", Tip.Tip)
        ' With no household marked, computing only sets the tip, and Save stays disabled.
        Assert.False(f.cmdSave.Enabled)
        ' 空格标记当前行
        f.grd.Row = 1 : f.grd.RowSel = 1
        ' Space on row 1 marks that household, so computing now succeeds and enables Save.
        Fire(f, "grd_KeyDown", New KeyEventArgs(Keys.Space)) : Fire(f, "cmdAccount_Click")
        Assert.True(f.cmdSave.Enabled)
        f.Close()
    End Sub

    <Fact>
    Public Sub AreaShareFollowsFloorArea()
        Estate()
        Apportion(New frmFeeGongTan_MianJI, "FT3", "02", "560").Close()
        ' Worked: 560 over 80 + 120 + 80 = 280 square metres is 2 per square metre, giving 160,
        ' 240 and 160. The earlier payment is for another month, so no household is skipped.
        Assert.Equal({"160.00", "240.00", "160.00"}, {Fee("9301", "FT3", "02"), Fee("9302", "FT3", "02"), Fee("9303", "FT3", "02")})
    End Sub

    <Fact>
    Public Sub UsageShareFollowsTheLinkedMeteredItem()
        Estate()
        ' The month-02 usage of 90 does not affect the month-03 share.
        AdoNet.CommandTo("Insert Into FeeSumTable (OwnerCode,Code,Amount,XiaoQuCode,Year,Month) Values ('9301','FT6','90','FT','2030','02')")
        AdoNet.CommandTo("Insert Into FeeSumTable (OwnerCode,Code,Amount,XiaoQuCode,Year,Month) Values ('9301','FT6','30','FT','2030','03')")
        AdoNet.CommandTo("Insert Into FeeSumTable (OwnerCode,Code,Amount,XiaoQuCode,Year,Month) Values ('9302','FT6','50','FT','2030','03')")
        Apportion(New frmFeeGongTan_ShuLiang, "FT5", "03", "160").Close()
        ' Worked: month-03 usage is 30 + 50 = 80, so 160 / 80 = 2 per unit, giving 60.00 and
        ' 100.00. The owner with no usage gets no line.
        Assert.Equal({"60.00", "100.00", ""}, {Fee("9301", "FT5", "03"), Fee("9302", "FT5", "03"), Fee("9303", "FT5", "03")})
    End Sub

    <Fact>
    Public Sub ManualShareIsKeyedPerHouseholdAndPaidLinesAreLocked()
        Estate()
        Dim f As frmFeeGongTan_Other = Open(New frmFeeGongTan_Other)
        f.cboXiaoQu.DataToItem("FT") : f.cboFeeItem.DataToItem("FT3") : f.cboYear.DataToItem("2030") : f.cboMonth.DataToItem("04")
        f.txtID.Text = "9302" : Fire(f, "txtID_KeyDown", EnterKey)
        f.txtFee.Text = "75.50"
        Answering(Sub() Fire(f, "cmdSave_Click"), DialogResult.Yes)
        ' The typed amount is stored as entered, not charged.
        Assert.Equal({"75.50", "0"}, {Fee("9302", "FT3", "04"), Fee("9302", "FT3", "04", "IsCharged")})
        f.cboMonth.DataToItem("01")
        f.txtID.Text = "9303" : Fire(f, "txtID_KeyDown", EnterKey)
        ' For the paid month the stored 9 is shown, a tip explains, and Save is disabled.
        Assert.Equal({"9", "该业主的公摊费用已经收过费，不能重复公摊收费！"}, {f.txtFee.Text, Tip.Tip})
        Assert.False(f.cmdSave.Enabled)
        f.Close()
    End Sub
End Class
