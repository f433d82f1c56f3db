Imports 物业收费系统_单机版_

' 业主：信息录入 frmYeZuInfo_InPut、信息查询 frmYeZuInfo_Search、业主信息汇总 frmYeZhuInfo；物业管理费 frmWuYeFei（小区 OB，业主 OBxx）。
Public Class OwnerBillingTests

    ' 小区 OB 的幢、单元、楼层、户型、物业类型与状态、物业管理费项目及费率，和业主 OB01（80 平米）、OB02（60 平米）
    Private Shared Sub Estate()
        ProgramHarness.Start()
        CurrentXiaoQuCode = "OB" : CurrentXiaoQuName = "业主小区"
        ' The estate rows are inserted only on the first call. Later calls just restart the
        ' harness and set the current estate.
        If Sql("Select * From XiaoQu_InfoTable Where Code='OB'").Rows.Count > 0 Then Exit Sub
        For Each s In {"XiaoQu_InfoTable (Code,Caption) Values ('OB','业主小区')",
                       "Property_ZhuangDongInfo (XiaoQuCode,Code,Caption) Values ('OB','01','一幢')",
                       "Property_DanYuanInfo (XiaoQuCode,Zhuang,Code,Caption) Values ('OB','01','01','一单元')",
                       "Property_Floor (XiaoQuCode,Zhuang,Code,Caption) Values ('OB','01','03','三层')",
                       "XiaoQu_JianZhuMianJi (XiaoQuCode,Code,Caption,MianJi) Values ('OB','A','甲型','80')",
                       "WuYeYongTu (Code,Caption) Values ('OB','住宅')", "OwnerState (Code,Caption,FeeRate) Values ('OB','自住',1)",
                       "FeeItem (Code,Caption,Type) Values ('OB','物业管理费','01')",
                       "Property_FeeRate (XiaoQuCode,FeeCode,FeeRate) Values ('OB','OB',1.5)",
                       "XiaoQu_YeZhuInfo (ID,XiaoQuCode,Code,Name,HuXing,MianJi,TypeCode,StatCode,ZuangHao,DanYuanHao,Floor) Values ('OB01','OB','301','王一','A','80','OB','OB','01','01','03')",
                       "XiaoQu_YeZhuInfo (ID,XiaoQuCode,Code,Name,HuXing,MianJi,TypeCode,StatCode,ZuangHao,DanYuanHao,Floor) Values ('OB02','OB','302','王二','A','60','OB','OB','01','01','03')"}
            AdoNet.CommandTo("Insert Into " & s)
        Next
    End Sub

    <Fact>
    Public Sub OwnerIsRecordedEditedAndDeletedInTheCurrentEstate()
        Estate()
        Dim f As New frmYeZuInfo_InPut
        FCL.Show(f, False)
        Fire(f, "btnAdd_Click")
        f.cboZuangHao.DataToItem("01") : f.cbodanyuanhao.DataToItem("01") : f.cboFloor.DataToItem("03")
        f.cboHuXing.DataToItem("A") : f.cboType.DataToItem("OB") : f.cboStat.DataToItem("OB")
        f.txtName.Text = "张三"
        Fire(f, "btnOK_Click")
        ' Saving gives the new owner an ID, shown in the number box and used as the key below.
        Dim ID As String = f.txtNo.Text
        Dim r As DataRow = Sql("Select * From XiaoQu_YeZhuInfo Where ID='" & ID & "'").Rows(0)
        ' The area 80 matches house type A, although no area was typed.
        Assert.Equal({"OB", "01", "01", "03", "A", "80", "OB", "OB", "张三"},
                     {r!XiaoQuCode, r!ZuangHao, r!DanYuanHao, r!Floor, r!HuXing, r!MianJi, r!TypeCode, r!StatCode, r!Name})

        ' 刚录入的业主可以马上修改
        f.tv.SelectedNode = f.tv.FindNode(ID)
        Fire(f, "btnEdit_Click")
        f.txtName.Text = "李四"
        Answering(Sub() Fire(f, "btnOK_Click"))
        ' Owners nest under floor, unit and building, so three Parent steps reach the building
        ' node. The owner node shows the edited name.
        Dim n As TreeNode = f.tv.FindNode(ID)
        Assert.Equal({"一幢", "一单元", "三层", "李四"}, {n.Parent.Parent.Parent.Text, n.Parent.Parent.Text, n.Parent.Text, n.Text})
        Assert.Equal("李四", Sql("Select Name From XiaoQu_YeZhuInfo Where ID='" & ID & "'").Rows(0)(0))
        f.Close()

        ' 重新打开：树里是当前小区的业主，选中后删除
        Dim g As New frmYeZuInfo_InPut
        FCL.Show(g, False)
        g.tv.SelectedNode = g.tv.FindNode(ID)
        ' Selecting the node loads the owner into the input fields.
        Assert.Equal("李四", g.txtName.Text)
        Answering(Sub() Fire(g, "btnDelete_Click"), DialogResult.Yes)
        Assert.Equal(0, Sql("Select * From XiaoQu_YeZhuInfo Where ID='" & ID & "'").Rows.Count)
        g.Close()
    End Sub

    ' 二幢：一单元一层 9101、二层 9102，二单元一层 9103。删楼层、单元、幢节点，只删其下的业主
    <Fact>
    Public Sub DeletingABuildingUnitOrFloorNodeDeletesTheOwnersUnderIt()
        Estate()
        For Each s In {"Property_ZhuangDongInfo (XiaoQuCode,Code,Caption) Values ('OB','02','二幢')",
                       "Property_DanYuanInfo (XiaoQuCode,Zhuang,Code,Caption) Values ('OB','02','01','一单元'),('OB','02','02','二单元')",
                       "Property_Floor (XiaoQuCode,Zhuang,Code,Caption) Values ('OB','02','01','一层'),('OB','02','02','二层')",
                       "XiaoQu_YeZhuInfo (ID,XiaoQuCode,Code,Name,ZuangHao,DanYuanHao,Floor) Values ('9101','OB','101','赵一','02','01','01'),('9102','OB','102','赵二','02','01','02'),('9103','OB','201','赵三','02','02','01')"}
            AdoNet.CommandTo("Insert Into " & s)
        Next
        ' Lists the remaining IDs in building 02, sorted and joined with spaces, after each
        ' delete.
        Dim Owners As Func(Of String) = Function() String.Join(" ", Sql("Select ID From XiaoQu_YeZhuInfo Where XiaoQuCode='OB' And ZuangHao='02' Order By ID").Rows.Cast(Of DataRow).Select(Function(r) r(0)))
        Dim f As New frmYeZuInfo_InPut
        FCL.Show(f, False)
        ' The floor-2 node of unit 1 holds only 9102.
        f.tv.SelectedNode = f.tv.FindNode("9102").Parent
        Answering(Sub() Fire(f, "btnDelete_Click"), DialogResult.Yes)
        Assert.Equal("9101 9103", Owners())
        ' The unit-2 node holds only 9103.
        f.tv.SelectedNode = f.tv.FindNode("9103").Parent.Parent
        Answering(Sub() Fire(f, "btnDelete_Click"), DialogResult.Yes)
        Assert.Equal("9101", Owners())
        ' The building node takes the last owner under it.
        f.tv.SelectedNode = f.tv.FindNode("9101").Parent.Parent.Parent
        Answering(Sub() Fire(f, "btnDelete_Click"), DialogResult.Yes)
        Assert.Equal("", Owners())
        f.Close()
    End Sub

    <Fact>
    Public Sub OwnerWithoutPropertyTypeIsNotSaved()
        Estate()
        Dim f As New frmYeZuInfo_InPut
        FCL.Show(f, False)
        Fire(f, "btnAdd_Click")
        f.txtName.Text = "无类型"
        ' With no property type, the save stops with a tip and writes no row.
        Fire(f, "btnOK_Click")
        Assert.Equal("设置物业类型！", Tip.Tip)
        Assert.Equal(0, Sql("Select * From XiaoQu_YeZhuInfo Where Name='无类型'").Rows.Count)
        f.Close()
    End Sub

    <Fact>
    Public Sub SearchFindsOwnersOfTheCurrentEstateByName()
        Estate()
        Dim f As New frmYeZuInfo_Search
        FCL.Show(f, False)
        f.txtName.Text = "王二"
        Fire(f, "cmbSearch_Click")
        ' The title row plus the one matching owner.
        Assert.Equal(2, f.grd.Rows)
        Assert.Equal("OB02", f.grd.CellText(1, f.grd.ToCol("档案号")))
        f.Close()
    End Sub

    <Fact>
    Public Sub OwnerSummaryListsTheEstateAndPrints()
        Estate()
        Dim f As New frmYeZhuInfo
        FCL.Show(f, False)
        Fire(f, "cmdRefresh_Click")
        ' The title row plus the estate's two owners.
        Assert.Equal(3, f.grd.Rows)
        Dim report As String = Printed("cptYeZhu_Collect", Sub() Fire(f, "cmdPrint_Click"))
        For Each s In {"业主小区 业主信息档案汇总报表", "王一", "王二", "一幢", "三层", "甲型", "301", "80"}
            Assert.Contains(s, report)
        Next
        f.Close()
    End Sub

    ' 打开物业管理费，选项目、费率 1.5、2030 年 6 月，刷新并计算
    Private Shared Function Compute(ByVal Rate As String) As frmWuYeFei
        Dim f As New frmWuYeFei
        FCL.Show(f, False)
        f.cboFeeItem.DataToItem("OB") : f.cboYear.DataToItem("2030") : f.cboMonth.DataToItem("06")
        ' The rate is set as text, so "" exercises the missing-rate check.
        f.cboFeeRate.Text = Rate
        Fire(f, "cmdRefresh_Click")
        ' Any message from computing gets the default answer.
        Answering(Sub() Fire(f, "cmdStart_Click"))
        Return f
    End Function

    <Fact>
    Public Sub ManagementFeeIsAreaTimesRateAndKeepsPaidLines()
        Estate()
        AdoNet.CommandTo("Insert Into FeeSumTable (OwnerCode,Code,Fee,XiaoQuCode,Year,Month,IsCharged) Values ('OB01','OB','50','OB','2030','06','0')")
        AdoNet.CommandTo("Insert Into FeeSumTable (OwnerCode,Code,Fee,XiaoQuCode,Year,Month,IsCharged) Values ('OB02','OB','99','OB','2030','06','1')")
        Dim f As frmWuYeFei = Compute("1.5")
        ' Worked: 80 square metres × 1.5 = 120.00.
        Assert.Equal("120.00", f.grd.CellText(1, f.grd.ToCol("费用")))
        ' Worked: 120 + 60 × 1.5 = 120 + 90 = 210.00.
        Assert.Equal("210.00", f.txtFeeTotal.Text)
        Answering(Sub() Fire(f, "cmdOK_Click"), DialogResult.Yes)
        ' Said.Last() is the report that the paid owner's line was not saved.
        Assert.Equal("以下业主的物业管理费已经收过费，所以系统没有保存！" & vbCrLf & "[302王二]", Said.Last())
        Dim t As DataTable = Sql("Select OwnerCode,Amount,FeeRate,Fee,IsCharged From FeeSumTable Where XiaoQuCode='OB' And Code='OB' Order By OwnerCode")
        ' The unpaid 50 line is replaced by one with area 80, rate 1.5, fee 120 and no charged
        ' flag. The paid line keeps 99 and flag 1.
        Assert.Equal({"OB01|80|1.5|120|", "OB02|||99|1"}, t.Rows.Cast(Of DataRow).Select(Function(r) String.Join("|", r.ItemArray)).ToArray())
        f.Close()
    End Sub

    <Fact>
    Public Sub ManagementFeeNeedsARate()
        Estate()
        Dim f As frmWuYeFei = Compute("")
        Assert.Equal({"您必须选择或者输入计算费率！"}, Said.ToArray())
        ' Computing was refused, so Save stays disabled.
        Assert.False(f.cmdOK.Enabled)
        f.Close()
    End Sub
End Class
