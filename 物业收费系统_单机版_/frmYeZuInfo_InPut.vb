' Maintains owner records for the current community on one form: a tree of building, unit, floor
' and owner name sits beside an edit panel. Load fills the lookup combos and the tree. Add or Edit
' unlocks the panel, and OK or Cancel locks it again. isAdd chooses between Insert and Update on
' OK. Add draws an ID and a door number from two SeedNumber counters, and Cancel, closing unsaved
' and Delete hand those numbers back. Each save or delete also changes the matching tree nodes in
' place, so the tree is not reloaded.
Imports XP_Style_Control_Library
Imports ZalvaNor
Imports App_Class_Library
Imports System.Windows.Forms
Imports System.Drawing  '因为TreeNode的Icon属性
Public Class frmYeZuInfo_InPut
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Supplies the record ID column. A number drawn in btnAdd_Click is returned by ResetSeed if
    ''' the record is never saved or is deleted later.
    ''' </summary>
    Private seed As New ZalvaNor.SeedNumber("业主信息档案号", ApCls.ConnectString, CType(1, ZalvaNor.SeedNumber.SeedTypeEnum)) '自动编号
    ''' <summary>
    ''' Supplies the door number shown in txtCode. btnOK_Click moves it forward with ReplaceSeed
    ''' when the user types a different number.
    ''' </summary>
    Private seedDoorNo As New ZalvaNor.SeedNumber("业主门牌编号", ApCls.ConnectString, CType(1, ZalvaNor.SeedNumber.SeedTypeEnum)) '自动编号
    ''' <summary>
    ''' True from btnAdd_Click and False from btnEdit_Click. OK, Cancel and Closed read it to choose
    ''' between insert and update and to decide whether to return drawn seeds.
    ''' </summary>
    Dim isAdd As Boolean = False

    Public Sub New()
        MyBase.New()

        '该调用是 Windows 窗体设计器所必需的。
        InitializeComponent()

        '在 InitializeComponent() 调用之后添加任何初始化
    End Sub

    Private Sub frmYeZuInfo_InPut_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim fieldNames() As String

        '加载数据
        Try

            '初始化控件
            InitCtrl()

            '设置当前小区名称
            lblXiaoQuName.Text = CurrentXiaoQuName

            ' Showing the form and pumping messages first lets the window paint before the queries
            ' below run.
            Me.Show()
            Application.DoEvents()

            ' The layout combo's data key is the code column of the community's area table.
            cboHuXing.DataSource("Caption", "code", " ", "", True) = AdoNet.DataTableTo("Select * From XiaoQu_JianZhuMianJi where xiaoqucode='" & CurrentXiaoQuCode & "' Order By Code")
            ' Binds AdoNet.DataTable, which is read right after the query on the previous line, so
            ' both combos come from the same rows. A query placed between the two lines would
            ' change what cboMianJI lists.
            cboMianJI.DataSource("MianJi", "code", "", "", True) = AdoNet.DataTable
            cboFolk.DataSource("Caption", "Code", " ", "", True) = AdoNet.DataTableTo("Select Code,Caption From Folk Order By Code")
            cboZuangHao.DataSource("Caption", "Code", " ", "", True) = AdoNet.DataTableTo("Select * From Property_ZhuangDongInfo Where XiaoQuCode='" & CurrentXiaoQuCode & "' Order By code")
            cboType.DataSource("Caption", "code", " ", "", True) = AdoNet.DataTableTo("select * from wuyeyongtu order by code")
            cboStat.DataSource("caption", "code", " ", "", True) = AdoNet.DataTableTo("select * from ownerstate order by code")
            With cboSex
                .Clear()
                ' Sex is a fixed two-item list. Its Text, not its data value, is what gets saved
                ' and reloaded.
                .NewItem("女", 0, " ", "", True)
                .NewItem("男", 1, " ", "", True)
            End With

            '加载数据，本小区的业主人员信息
            Tip.Tip(0, 0) = "加载数据..."
            AdoNet.DataTableTo("SELECT ID,Name,Building,Cell,Floor FROM Query_CommunityInfo WHERE CommunityCode='" & CurrentXiaoQuCode & "' ORDER BY BuildingCode,CellCode,FloorCode,RoomCode")
            ' The order of these fields gives the tree levels building, unit, floor and owner
            ' name, with each owner keyed on ID. The Parent walks in btnOK_Click and the Level
            ' test in btnDelete_Click depend on this depth.
            fieldNames = New String() {"Building", "Cell", "Floor", "Name"}
            tv.DataSource(fieldNames, "ID") = AdoNet.DataTable
            ' Counts the owners just loaded for the tree, so an empty community gets the entry
            ' prompt.
            If AdoNet.Counts("") <= 0 Then
                Tip.Tip(1, 5) = "当前小区没有业主信息，请您录入业主信息！"
            End If
            Tip.Tip(0, 5) = "加载数据完毕！"

        Catch err As Exception
            Tip.Tip(1, 5) = "加载页面时发生错误！" & err.Message
            MsgBox(err.Message)
        End Try
    End Sub

    Private Sub InitCtrl()
        '初始化控件
        Texts("", txtNo, txtCode, cboHuXing, cboMianJI, cboType, cboStat, txtName, cboSex, cboFolk, txtTel, txtWorkUnit, cboZuangHao, cbodanyuanhao, cboFloor)
        Values("", dtpBirthDay, dtpInDay)

    End Sub

    ''' <summary>
    ''' Doubles each single quote so typed text can sit inside the quoted SQL literals built below.
    ''' For example, O'Neil becomes O''Neil.
    ''' </summary>
    Private Function SqlText(ByVal value As String) As String
        Return Replace(value, "'", "''")
    End Function

    ''' <summary>
    ''' Both combos carry the same code values, so choosing a layout selects the area row with that
    ''' code.
    ''' </summary>
    Private Sub cboHuXing_SelectedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboHuXing.SelectedChanged
        '选择户型，面积同时选择与户型对应的，其它面积自动回车掠过
        cboMianJI.DataToItem(cboHuXing.ItemData(-1), Nothing, True)
    End Sub

    Private Sub btnReturn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReturn.Click
        Me.Close()
    End Sub

    Private Sub frmYeZuInfo_InPut_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Closed
        ' OK is still enabled only while an add is unsaved, because a save disables it. In that
        ' case the seeds drawn in btnAdd_Click are handed back. The door seed gets the numeric
        ' part of txtCode, so "12A" returns 12.
        If btnOK.Enabled AndAlso isAdd = True Then
            '恢复序列号，以免被占用了序号
            seed.ResetSeed()

            '恢复序列号，以免被占用了序号
            seedDoorNo.ResetSeed(CStr(Val(txtCode.Text)))
        End If
        Fcl.UnLoad(Me)
    End Sub

    Private Sub btnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd.Click
        ' The edit fields and OK/Cancel are switched on and the browse buttons and tv are switched
        ' off, so the user has to finish with OK or Cancel.
        Enableds(True, txtCode, cboHuXing, cboMianJI, cboType, cboStat, cboZuangHao, cbodanyuanhao, dtpInDay, cboFloor)
        Enableds(True, txtName, cboSex, cboFolk, dtpBirthDay, txtTel, txtWorkUnit)
        Enableds(True, btnOK, btnCancel, False, btnDelete, btnEdit, btnAdd, btnReturn, tv)


        '初始化控件
        InitCtrl()

        '在此处获取自动序列号比较合理，因为要加入同一账户下的并发事件
        txtNo.Text = CStr(seed.GetSeed("xiaoqu_yezhuinfo", "ID"))

        ' The suggested door number stays editable. btnOK_Click compares it with the seed again.
        txtCode.Text = seedDoorNo.GetSeed("").ToString

        Focusing(cboZuangHao, 0)
        ' Set after the seeds are drawn, so Cancel and Closed know there are numbers to return.
        isAdd = True
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        '确定
        Try
            ' If either parameter table is empty, no valid type or state code can be chosen, so
            ' saving stops.
            If cboType.ItemCounts <= 0 OrElse cboStat.ItemCounts <= 0 Then
                MsgBox("请系统管理员设置[物业类型]和[物业状态]参数表！", MsgBoxStyle.Exclamation)
                Exit Sub
            End If

            If cboType.SelectedIndex < 0 Then
                Tip.Tip(0, 5) = "设置物业类型！"
                Focusing(cboType, 0)

                Exit Sub
            ElseIf cboStat.SelectedIndex < 0 Then
                Tip.Tip(0, 5) = "设置物业状态！"
                Focusing(cboStat, 0)

                Exit Sub
            End If


            Dim tvText() As String

            Tip.Tip(0, 0) = "保存数据进行中..."

            '保存数据，可以是添加或是修改！故分开处理！
            If isAdd Then

                '首先判断是否发生重号的情况，因为系统是单机版，所以重号的情况很少发生！
                If AdoNet.DataTableTo("Select ID From XiaoQu_YeZhuInfo Where ID='" & Val(txtNo.Text) & "'").Rows.Count > 0 Then
                    Tip.Tip(1, 5) = "系统发生重号！不过已经自动更正！"
                    txtNo.Text = CStr(seed.GetSeed("xiaoqu_yezhuinfo", "ID"))
                End If


                '判断门牌号码是否发生重号的错误
                '在事务未完成之前未完成保存序列号的
                If seedDoorNo.Seed.ToString <> txtCode.Text Then
                    If seedDoorNo.ReplaceSeed(CStr(Val(txtCode.Text) + 1)) = False Then
                        '设置保存序列号失败
                        Tip.Tip(1, 5) = "重置门牌编号时发生错误！"
                        Exit Sub
                    End If
                End If


                ' Combos store their ItemData codes, except area, sex and nation, which store
                ' their displayed text. Tree selection loads records back the same way.
                AdoNet.CommandTo("Insert Into XiaoQu_YeZhuInfo (ID,xiaoqucode,code,huxing,mianji,typecode,statcode,zuanghao,danyuanhao,name,sex,folk,birthday,tel,workunit,ruzhuday,floor) " & _
                                "Values ('" & Val(txtNo.Text) & "','" & CurrentXiaoQuCode & "','" & SqlText(txtCode.Text) & "','" & cboHuXing.ItemData(-1) & "','" & _
                                        SqlText(cboMianJI.Text) & "','" & cboType.ItemData(-1) & "','" & _
                                        cboStat.ItemData(-1) & "','" & cboZuangHao.ItemData(-1) & "','" & cbodanyuanhao.ItemData(-1) & "','" & _
                                        SqlText(txtName.Text) & "','" & SqlText(cboSex.Text) & "','" & SqlText(cboFolk.Text) & "','" & dtpBirthDay.Value(DatePicker.FormatEnum.Short) & "','" & _
                                        SqlText(txtTel.Text) & "','" & SqlText(txtWorkUnit.Text) & "','" & dtpInDay.Value(DatePicker.FormatEnum.Short) & "','" & cboFloor.ItemData(-1) & "')")

                ' The captions follow the tree's level order, so the new leaf is placed under its
                ' building, unit and floor and keyed on the new ID.
                tvText = New String() {cboZuangHao.Text, cbodanyuanhao.Text, cboFloor.Text, txtName.Text}
                tv.AddItem(tvText, txtNo.Text)
            Else
                '修改数据
                AdoNet.CommandTo("Update XiaoQu_YeZhuInfo " & _
                            "Set xiaoqucode='" & CurrentXiaoQuCode & "',code='" & SqlText(txtCode.Text) & "',huxing='" & cboHuXing.ItemData(-1) & _
                            "',mianji='" & SqlText(cboMianJI.Text) & "',typecode='" & cboType.ItemData(-1) & _
                            "',statcode='" & cboStat.ItemData(-1) & "',zuanghao='" & cboZuangHao.ItemData(-1) & "',danyuanhao='" & cbodanyuanhao.ItemData(-1) & "',name='" & SqlText(txtName.Text) & "',sex='" & SqlText(cboSex.Text) & _
                            "',folk='" & SqlText(cboFolk.Text) & "',birthday='" & dtpBirthDay.Value(DatePicker.FormatEnum.Short) & _
                            "',tel='" & SqlText(txtTel.Text) & _
                            "',ruzhuday='" & dtpInDay.Value(DatePicker.FormatEnum.Short) & "',floor='" & cboFloor.ItemData(-1) & _
                            "',workunit='" & SqlText(txtWorkUnit.Text) & _
                            "' Where ID='" & SqlText(txtNo.Text) & "'")

                ' The leaf is found by ID, and its three ancestors are the floor, unit and
                ' building nodes. Each caption is rewritten in place.
                Dim mtv As TreeNode = tv.FindNode(txtNo.Text)
                tv.EditItem(mtv, txtName.Text, "")
                tv.EditItem(mtv.Parent, cboFloor.Text, "")
                tv.EditItem(mtv.Parent.Parent, cbodanyuanhao.Text, "")
                tv.EditItem(mtv.Parent.Parent.Parent, cboZuangHao.Text, "")
            End If

            ' Back to browse state. OK is now disabled, so closing the form no longer returns the
            ' seeds that were just used.
            Enableds(False, txtCode, cboHuXing, cboMianJI, cboType, cboStat, cboZuangHao, cbodanyuanhao, dtpInDay, cboFloor)
            Enableds(False, txtName, cboSex, cboFolk, dtpBirthDay, txtTel, txtWorkUnit)
            Enableds(True, btnReturn, btnAdd, btnEdit, tv, btnDelete, False, btnOK, btnCancel)

            Tip.Tip(0, 5) = "保存数据成功！"

            Focusing(btnAdd, 0)
        Catch err As Exception
            Tip.Tip(1, 5) = err.Message
            MsgBox("保存数据时发生错误！" & err.Message, MsgBoxStyle.Critical)
        End Try
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        ' Only an unsaved add has drawn seeds to give back. Edit draws none.
        If isAdd Then
            '恢复序列号，以免被占用了序号
            seed.ResetSeed()
            '恢复序列号，以免被占用了序号
            seedDoorNo.ResetSeed(CStr(Val(txtCode.Text)))
        End If
        txtNo.Text = ""

        Enableds(False, txtCode, cboHuXing, cboMianJI, cboType, cboStat, cboZuangHao, cbodanyuanhao, dtpInDay, cboFloor)
        Enableds(False, txtName, cboSex, cboFolk, dtpBirthDay, txtTel, txtWorkUnit)


        Enableds(True, btnReturn, btnAdd, btnEdit, tv, btnDelete, False, btnOK, btnCancel)

        Focusing(btnReturn, 0)
    End Sub

    Private Sub tv_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles tv.AfterSelect
        Try
            '点击值时显示详细资料
            If Val(tv.Key(Nothing)) > 0 Then
                '显示区内附加信息资料
                Dim ownerData As New ADO_Dot_Net(ApCls.ConnectString)

                ' A separate ADO_Dot_Net instance is used, so the shared AdoNet's current table
                ' stays as it was.
                ownerData.DataTableTo("Select * From XiaoQu_YeZhuInfo Where [ID]='" & Val(tv.Key(Nothing)) & "'")
                With ownerData
                    If .Counts("") <= 0 Then
                        Tip.Tip(1, 5) = "提取当前业主信息时发生错误！"
                        Texts("", txtNo, txtCode, cboHuXing, cboMianJI, cboType, cboStat, cboZuangHao, cbodanyuanhao, txtName, cboSex, cboFolk, dtpBirthDay, txtTel, txtWorkUnit, cboFloor, dtpInDay)
                        Enableds(False, btnDelete, btnEdit)

                        Exit Sub
                    End If

                    txtNo.Text = tv.Key(Nothing)

                    ' The building is set first so that cboZuangHao_SelectedChanged can reload the
                    ' unit and floor lists before they are selected.
                    cboZuangHao.DataToItem(.RowItem("zuanghao"), Nothing, True) '栋号
                    cbodanyuanhao.DataToItem(.RowItem("DanYuanHao"), Nothing, True)
                    cboFloor.DataToItem(.RowItem("floor"), Nothing, True)
                    txtCode.Text = .RowItem("code")
                    ' Choosing the layout also selects a matching area, and the next line then
                    ' replaces it with the stored area text.
                    cboHuXing.DataToItem(.RowItem("huxing"), Nothing, True) '户型
                    cboMianJI.Text = .RowItem("mianji")
                    cboType.DataToItem(.RowItem("typecode"), Nothing, True)
                    cboStat.DataToItem(.RowItem("statcode"), Nothing, True)
                    txtName.Text = .RowItem("name")
                    ' Sex is restored by text because btnOK_Click saved cboSex.Text.
                    cboSex.Text = .RowItem("sex")
                    cboFolk.DataToItem(.RowItem("folk"), Nothing, True)
                    dtpBirthDay.Value(DatePicker.FormatEnum.Short) = .RowItem("birthday")
                    txtTel.Text = .RowItem("tel")
                    txtWorkUnit.Text = .RowItem("workunit")
                    dtpInDay.Value(DatePicker.FormatEnum.Short) = .RowItem("ruzhuday")

                    Enableds(True, btnDelete, btnEdit)

                End With
            Else

                InitCtrl()
                Enableds(False, btnDelete, btnEdit)
            End If
        Catch err As Exception
            Tip.Tip(1, 5) = err.Message
        End Try
    End Sub

    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        Dim mtv, mtv1 As TreeNode
        Dim i As Integer

        Try
            If MsgBox("您确定要执行删除操作吗？", MsgBoxStyle.YesNo + MsgBoxStyle.Question + MsgBoxStyle.DefaultButton2) = MsgBoxResult.Yes Then


                ' A positive key means one owner leaf is selected. Its ID goes back to the ID
                ' seed, and the door number of the record on display goes back to the door seed.
                If Val(tv.Key(Nothing)) > 0 Then
                    AdoNet.CommandTo("Delete From XiaoQu_YeZhuInfo Where [ID]='" & Val(tv.Key(Nothing)) & "'")
                    '恢复序列号，以免被占用了序号
                    seed.ResetSeed(CStr(Val(tv.Key(Nothing))))
                    '恢复序列号，以免被占用了序号
                    seedDoorNo.ResetSeed(CStr(Val(txtCode.Text)))

                Else

                    '删除小区节点以下所有的栋号及其下的业主资料
                    mtv1 = tv.SelectedNode
                    ' Only top-level nodes are compared: a selected building, unit or floor node
                    ' matches through its building. The nodes show captions, so the owners are
                    ' those keyed on the leaves under the node.
                    For Each mtv In tv.Nodes


                        ' The building node matches directly at level 0, through Parent at level 1
                        ' and through Parent.Parent at level 2. For example, a floor under
                        ' building B matches when the loop reaches B.
                        If mtv Is mtv1 OrElse mtv Is mtv1.Parent OrElse (mtv1.Level = 2 AndAlso mtv Is mtv1.Parent.Parent) Then


                            Dim IDs As String = OwnerIDs(mtv1)
                            ' The IDs and door codes are read before the delete so that each
                            ' removed record's numbers can be returned afterwards.
                            AdoNet.DataTableTo("Select ID,code From XiaoQu_YeZhuInfo Where ID In (" & IDs & ")")
                            AdoNet.CommandTo("Delete From XiaoQu_YeZhuInfo Where ID In (" & IDs & ")")

                            '恢复序列号，以免被占用了序号
                            For i = 0 To AdoNet.Counts("") - 1
                                seed.ResetSeed(CStr(Val(AdoNet.RowItem(i, "ID"))))
                                '恢复序列号，以免被占用了序号
                                seedDoorNo.ResetSeed(CStr(Val(AdoNet.RowItem(i, "code"))))
                            Next i
                            ' Only one building holds the selected node, so the search ends after
                            ' the first match.
                            Exit For
                        End If
                    Next
                End If

                '删除树节点
                tv.RemoveNode()
            End If


        Catch err As Exception
            Tip.Tip(1, 5) = "执行删除操作发生错误！" & err.Message
        End Try
    End Sub

    ''' <summary>
    ''' The record IDs keyed on the owner leaves under Node, quoted and comma-separated for an In
    ''' list; nodes without a key add '0', which no record has.
    ''' </summary>
    Private Function OwnerIDs(ByVal Node As TreeNode) As String
        ' The node's own key comes first, followed by its children depth-first. A floor with
        ' leaves keyed 7 and 9 gives '0','7','9'.
        Dim IDs As String = "'" & Val(Node.Tag) & "'"
        For Each Child As TreeNode In Node.Nodes
            IDs &= "," & OwnerIDs(Child)
        Next
        Return IDs
    End Function

    Private Sub tv_CountsChanged(ByVal NodeCounts As Integer) Handles tv.CountsChanged
        '当节点数发生变化时调用此方法
        If NodeCounts <= 0 Then
            ' Fires whenever the tree's node count changes, so emptying the tree through deletes
            ' shows the same prompt as an empty load.
            Tip.Tip(1, 5) = "当前小区没有业主信息，请您录入业主信息！"
        End If
    End Sub

    Private Sub btnEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEdit.Click
        Enableds(True, txtCode, cboHuXing, cboMianJI, cboType, cboStat, cboZuangHao, cbodanyuanhao, dtpInDay, cboFloor)
        Enableds(True, txtName, cboSex, cboFolk, dtpBirthDay, txtTel, txtWorkUnit)
        ' Same locking as btnAdd_Click, but no seeds are drawn and the fields keep the selected
        ' record.
        Enableds(True, btnOK, btnCancel, False, btnDelete, btnEdit, btnAdd, btnReturn, tv)


        Focusing(cboZuangHao, 0)
        ' Turns OK into an Update keyed on txtNo, and Cancel or Closed will return no seeds.
        isAdd = False
    End Sub

    Private Sub txtWorkUnit_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtWorkUnit.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Enter in the last field moves to OK.
            Focusing(btnOK, 0)
        End If
    End Sub

    Private Sub ToolBar1_ButtonClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles ToolBar1.ButtonClick
        Dim Text As String = e.Button.Text
        ' The button is chosen by its caption, so renaming the caption stops this case from
        ' matching.
        Select Case Text
            Case "返回"
                Me.Close()
        End Select
    End Sub

    Private Sub cboZuangHao_SelectedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboZuangHao.SelectedChanged
        ' Unit and floor lists are filtered by the current community and the selected building's
        ' code, so they must reload whenever the building changes.
        cbodanyuanhao.DataSource("Caption", "Code", " ", "", True) = AdoNet.DataTableTo("Select * From Property_DanYuanInfo Where XiaoQuCode='" & CurrentXiaoQuCode & "' and zhuang='" & cboZuangHao.ItemData(-1) & "' Order By Code")
        cboFloor.DataSource("caption", "code", " ", "", True) = AdoNet.DataTableTo("select * from property_floor where xiaoqucode='" & CurrentXiaoQuCode & "' and zhuang='" & cboZuangHao.ItemData(-1) & "' order by code")
    End Sub

    Private Sub dtpInDay_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dtpInDay.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Marking the key handled stops the picker from processing Enter itself before focus
            ' moves to the name field.
            e.Handled = True
            Focusing(txtName, 0)
        End If
    End Sub
End Class
