''' <summary>
''' Maintains the floor list (Property_Floor) for one building within one community, with add, edit
''' and delete. Choosing a community loads all of its floors into adoxiaoqu and fills the building
''' list. Choosing a building filters those floors into the grid and remembers the building for this
''' user. Add and Edit put the form into an edit state driven by isAdd, and OK or Cancel returns it
''' to browsing. Every write keys the row by code, community and building.
''' </summary>
Public Class frmFloorSet
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The key includes the user ID, so each user gets their own remembered building, which is
    ''' restored when the building list is refilled.
    ''' </summary>
    Public apZhuang As New App_Class_Library.AppConfig(UserInfo.UID & "楼层设置页面幢栋编码")
    ''' <summary>
    ''' Holds every floor of the selected community. Building changes filter this table in memory
    ''' and do not query the database again.
    ''' </summary>
    Dim adoxiaoqu As New ZalvaNor.ADO_Dot_Net(ApCls.ConnectString)

    ''' <summary>
    ''' Set by Add or Edit and read by OK to choose between a duplicate-checked insert and a caption
    ''' update.
    ''' </summary>
    Dim isAdd As Boolean = False

    Public Sub New()
        MyBase.New()

        '该调用是 Windows 窗体设计器所必需的。
        InitializeComponent()

        '在 InitializeComponent() 调用之后添加任何初始化

    End Sub

    Public Sub frmDongZuangSet_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        With cboXiaoQu
            .DataSource("caption", "code", " ", "", True) = AdoNet.DataTableTo("select * from xiaoqu_infotable order by code")
            .DataToItem(CurrentXiaoQuCode, Nothing, True)

            ' Below level 3 the community is fixed. Cancel and OK apply the same test again when
            ' they re-enable controls.
            If UserInfo.PPD < 3 Then
                Tip.Tip(1, 5) = "您的权限不足，系统锁定小区栏目！"
                .Enabled = False
            End If

        End With
        ZalvaNor.ActiveX_Property.Texts("", txtCode, txtCaption)
        If Not Me.DesignMode Then
            ' One row leaves only the fixed header row; then the floors of the building shown
            ' (the one remembered) are listed.
            grd.Rows = 1
            ' Calls the building handler directly so the grid and the Add button match the
            ' building selected at this point.
            cboZhuang_SelectedChanged(cboZhuang, e)

            ZalvaNor.ActiveX_Property.Focusing(cmdAdd, 0)
        End If


    End Sub
    Private Sub grd_RowsChanged(ByVal RowCounts As Integer) Handles grd.RowsChanged
        ' The count includes the header row, so with Rows = 1 (header only) Edit and Delete are
        ' disabled.
        ZalvaNor.ActiveX_Property.Enableds(RowCounts > 1, cmdEdit, cmdDelete)
    End Sub
    Private Sub grd_RowChanged(ByVal LastRow As Integer, ByVal CurrentRow As Integer) Handles grd.RowChanged
        With grd
            ' Keeps the edit boxes in step with the grid, so Edit, Delete and OK act on the row
            ' that was moved to.
            txtCode.Text = .CellText(-1, .ToCol("编码"))
            txtCaption.Text = .CellText(-1, .ToCol("名称"))
        End With
    End Sub

    Private Sub cmdReturn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdReturn.Click
        Me.Close()
    End Sub

    Private Sub frmDongZuangSet_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Closed
        FCL.UnLoad(Me)
    End Sub
    Private Sub cmdAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAdd.Click
        Try
            isAdd = True
            ZalvaNor.ActiveX_Property.Texts("", txtCode, txtCaption)
            ' Locking the grid and both combos keeps the community and building fixed, because OK
            ' builds its key from them.
            ZalvaNor.ActiveX_Property.Enableds(True, txtCode, txtCaption, cmdOK, cmdCancel, _
             False, grd, cboZhuang, cboXiaoQu, cmdDelete, cmdEdit, _
             cmdAdd, cmdReturn)
            ZalvaNor.ActiveX_Property.Focusing(txtCode, 0)
        Catch ex As Exception
            Tip.Tip(1, 5) = ex.Message
        End Try
    End Sub

    Private Sub cmdEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEdit.Click
        isAdd = False
        ' The code box stays disabled because the code is part of the WHERE key; the update
        ' changes only the name.
        ZalvaNor.ActiveX_Property.Enableds(True, txtCaption, cmdOK, cmdCancel, _
        False, grd, cmdDelete, cboZhuang, cboXiaoQu, _
        cmdEdit, cmdAdd, cmdReturn)
        ZalvaNor.ActiveX_Property.Focusing(txtCaption, 0)
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        ZalvaNor.ActiveX_Property.Enableds(False, txtCode, txtCaption, cmdOK, cmdCancel, _
             True, grd, cboZhuang, cmdDelete, cmdEdit, _
             cmdAdd, cmdReturn)
        cboXiaoQu.Enabled = UserInfo.PPD >= 3
        ' Refills the boxes from the grid and throws away any typed changes.
        grd_RowChanged(-1, grd.Row)
        ' Cancel has just enabled Edit and Delete unconditionally. This recomputes them, so a grid
        ' with only its header turns them off again.
        grd_RowsChanged(grd.Rows)
    End Sub

    Public Sub cmdOK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        Try
            ' The key is code plus community plus building, so the same code can exist under
            ' different buildings. The duplicate check applies only within the selected building.
            Dim strWhere As String = AdoNet.WhereLink("", "Code", txtCode.Text, ZalvaNor.ADO_Dot_Net.QueryTypeEnum.Exactness)
            strWhere = AdoNet.WhereLink(strWhere, "XiaoQuCode", cboXiaoQu.ItemData(-1), ZalvaNor.ADO_Dot_Net.QueryTypeEnum.Exactness)
            strWhere = AdoNet.WhereLink(strWhere, "zhuang", cboZhuang.ItemData(-1), ZalvaNor.ADO_Dot_Net.QueryTypeEnum.Exactness)
            If isAdd Then
                If AdoNet.DataTableTo("Select * From Property_Floor Where " & strWhere).Rows.Count > 0 Then
                    Tip.Tip(1, 5) = "编码重复！"
                    MsgBox(Tip.Tip(0, 0), MsgBoxStyle.Critical)
                    ZalvaNor.ActiveX_Property.Focusing(txtCode, 0)
                Else
                    ' Single quotes in the typed text are doubled so the SQL string literals stay
                    ' intact.
                    AdoNet.CommandTo("Insert Into Property_Floor (Code,Caption,XiaoQuCode,zhuang) Values ('" & Replace(txtCode.Text, "'", "''") & "','" & Replace(txtCaption.Text, "'", "''") & "','" & cboXiaoQu.ItemData(-1) & "','" & cboZhuang.ItemData(-1) & "')")
                    grd.AddRow("|" & txtCode.Text & "|" & txtCaption.Text, -1, "|", False)
                    ' Rows counts the header row, so Rows - 1 is the row just appended.
                    grd.Row = grd.Rows - 1
                End If
            Else
                AdoNet.CommandTo("Update Property_Floor Set Caption='" & Replace(txtCaption.Text, "'", "''") & "' Where " & strWhere)
                grd.RowText(-1, "|") = "|" & txtCode.Text & "|" & txtCaption.Text
            End If
            ' Browse state is restored only after a successful save. If the save fails, control
            ' jumps to Catch and the edit state stays in place so the user can correct the input.
            ZalvaNor.ActiveX_Property.Enableds(False, txtCode, txtCaption, cmdOK, cmdCancel, _
             True, grd, cboZhuang, cmdDelete, cmdEdit, _
             cmdAdd, cmdReturn)
            cboXiaoQu.Enabled = UserInfo.PPD >= 3
            ZalvaNor.ActiveX_Property.Focusing(cmdAdd, 0)
        Catch ex As Exception
            Tip.Tip(1, 5) = ex.Message
            MsgBox("保存数据时发生错误！", MsgBoxStyle.Critical)
        End Try
    End Sub

    Public Sub cmdDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDelete.Click
        ' Answering No leaves both the database and the grid untouched.
        If MsgBox("你确定要删除【" & txtCaption.Text & "】吗？", MsgBoxStyle.YesNo Or MsgBoxStyle.Question) = MsgBoxResult.No Then Exit Sub
        Dim strWhere As String = AdoNet.WhereLink("", "Code", txtCode.Text, ZalvaNor.ADO_Dot_Net.QueryTypeEnum.Exactness)
        strWhere = AdoNet.WhereLink(strWhere, "XiaoQuCode", cboXiaoQu.ItemData(-1), ZalvaNor.ADO_Dot_Net.QueryTypeEnum.Exactness)
        strWhere = AdoNet.WhereLink(strWhere, "zhuang", cboZhuang.ItemData(-1), ZalvaNor.ADO_Dot_Net.QueryTypeEnum.Exactness)
        AdoNet.CommandTo("Delete From Property_Floor Where " & strWhere)
        grd.RemoveRow(-1, -1)

    End Sub

    Private Sub txtCaption_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtCaption.KeyDown
        Select Case e.KeyCode
            Case System.Windows.Forms.Keys.Enter
                ' Enter only moves focus to OK; the user still has to press OK to save.
                ZalvaNor.ActiveX_Property.Focusing(cmdOK, 0)
        End Select
    End Sub

    Private Sub cboZhuang_SelectedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboZhuang.SelectedChanged
        ' Stores the selection so the next fill of the building list can select it again.
        apZhuang.Parameter("") = cboZhuang.ItemData(-1)
        '构建小区楼层名用为主条件的数据源
        grd.DataSource(False, True, False, False) = adoxiaoqu.FilterDataTable("zhuang='" & cboZhuang.ItemData(-1) & "'", False)
        '控制添加按钮的可用属性。
        ZalvaNor.ActiveX_Property.Enableds(cboZhuang.SelectedIndex >= 0, cmdAdd)
    End Sub

    Private Sub cboXiaoQu_SelectedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboXiaoQu.SelectedChanged
        ' With no community selected, the grid drops back to its header row and the edit boxes are
        ' cleared.
        If cboXiaoQu.SelectedIndex < 0 Then
            grd.Rows = 1
            ZalvaNor.ActiveX_Property.Texts("", txtCode, txtCaption)

        Else
            '构建小区楼层名的数据集
            adoxiaoqu.DataTableTo("Select Code,Caption From Property_Floor Where XiaoQuCode='" & cboXiaoQu.ItemData(-1) & "'")
            '构建帧栋构建的数据源
            cboZhuang.DataSource("caption", "code", " ", "", True) = AdoNet.DataTableTo("select * from Property_ZhuangDongInfo where xiaoqucode='" & cboXiaoQu.ItemData(-1) & "'")
            ' Selects this user's remembered building in the refilled list.
            cboZhuang.DataToItem(apZhuang.Parameter(""), Nothing, True)

        End If
    End Sub

End Class
