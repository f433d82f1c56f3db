' Maintains the units of each building in an estate, stored in Property_DanYuanInfo under a code,
' estate code and building code. Load fills the estate list and reads the estate's units into
' adoxiaoqu. Picking a building filters those rows into the grid and remembers the building for
' this user. Add and Edit set isAdd and lock the grid and lists while editing. OK inserts or
' updates according to isAdd, and OK or Cancel then restores browsing.
Imports ZalvaNor

Public Class frmDanYuanSet
#Region " Windows 窗体设计器生成的代码 "

    ''' <summary>
    ''' The key joins the user ID with a fixed text, so each user keeps their own remembered
    ''' building code, written on every building change and read back when the building list is
    ''' refilled.
    ''' </summary>
    Public apZhuang As New App_Class_Library.AppConfig(UserInfo.UID & "单元设置页面幢栋编码")
    Private adoxiaoqu As New ZalvaNor.ADO_Dot_Net(ApCls.ConnectString)
    ''' <summary>
    ''' Add sets this True and Edit sets it False, so OK knows whether to insert a row or update
    ''' one.
    ''' </summary>
    Private isAdd As Boolean = False
#End Region
    Sub frmDongZuangSet_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        '初始化小区码
        cboXiaoQu.DataSource("caption", "code") = AdoNet.DataTableTo("select * from xiaoqu_infotable order by code")
        cboXiaoQu.DataToItem(CurrentXiaoQuCode)

        ' Users with a PPD level below 3 cannot switch estates; OK and Cancel re-enable the list
        ' with the same test.
        If UserInfo.PPD < 3 Then '权限不足锁定
            Tip.Tip(1, 5) = "您的权限不足，系统锁定小区栏目！"
            cboXiaoQu.Enabled = False
        End If
        '加载窗体后文本框清0
        ActiveX_Property.Texts("", txtCode, txtCaption)
        ' The query for the current estate's units; choosing a building queries it again with the
        ' building as one more condition (FilterDataTable), so the grid shows what is saved.
        adoxiaoqu.DataTableTo("Select Code,Caption From Property_DanYuanInfo Where XiaoQuCode='" & CurrentXiaoQuCode & "'")
        If Me.DesignMode Then Exit Sub
        ' Leaves only the header row, then lists the units of the building shown (the one
        ' remembered); with no building, Add, Edit and Delete stay off until one is picked.
        grd.Rows = 1 '创建陪衬用表头
        ' Called directly so the grid and the Add button match the building already shown.
        cboZhuang_SelectedChanged(cboZhuang, e)
        ActiveX_Property.Focusing(cmdAdd)
    End Sub

    Private Sub grd_RowsChanged(ByVal RowCounts As Integer) Handles grd.RowsChanged
        ' The count includes the header row, so a grid with only its header (Rows = 1) keeps Edit
        ' and Delete off.
        ActiveX_Property.Enableds(RowCounts > 1, cmdEdit, cmdDelete) '有数据时启用部分按钮
    End Sub


    Private Sub grd_RowChanged(ByVal LastRow As Integer, ByVal CurrentRow As Integer) Handles grd.RowChanged
        With grd
            ' Columns are found by header caption, and the selected row's values land in the boxes
            ' that Edit, Delete and OK then use.
            txtCode.Text = .CellText(, .ToCol("编码"))
            txtCaption.Text = .CellText(, .ToCol("名称"))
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
            '文本框清0
            ActiveX_Property.Texts("", txtCode, txtCaption)
            '启用编辑
            ActiveX_Property.Enableds(True, txtCode, txtCaption, cmdOK, cmdCancel, False, grd, cboZhuang, cboXiaoQu, cmdDelete, cmdEdit, cmdAdd, cmdReturn)
            '焦点传递
            ActiveX_Property.Focusing(txtCode)
        Catch Err As Exception
            Tip.Tip(1, 5) = Err.Message
        End Try
    End Sub

    Private Sub cmdEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEdit.Click
        isAdd = False
        ' Only the name is editable, because the code is part of the key in the update's Where.
        ActiveX_Property.Enableds(True, txtCaption, cmdOK, cmdCancel, False, grd, cmdDelete, cboZhuang, cboXiaoQu, cmdEdit, cmdAdd, cmdReturn)
        ActiveX_Property.Focusing(txtCaption)
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        ActiveX_Property.Enableds(False, txtCode, txtCaption, cmdOK, cmdCancel, True, grd, cboZhuang, cmdDelete, cmdEdit, cmdAdd, cmdReturn)
        cboXiaoQu.Enabled = UserInfo.PPD >= 3
        ' Reloading the boxes from the selected row discards what was typed, and Edit and Delete
        ' are re-checked against the row count.
        grd_RowChanged(-1, grd.Row)
        grd_RowsChanged(grd.Rows)
    End Sub

    Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        Try
            ' Code, estate and building together form the key, so the same code may appear under
            ' another building; the duplicate check and the update share this clause.
            Dim Where As String = AdoNet.WhereLink("", "Code", txtCode.Text)
            Where = AdoNet.WhereLink(Where, "XiaoQuCode", CurrentXiaoQuCode)
            Where = AdoNet.WhereLink(Where, "zhuang", cboZhuang.ItemData)
            If isAdd Then '添加状态
                '重码判断
                If AdoNet.DataTableTo("Select * From Property_DanYuanInfo Where " & Where).Rows.Count > 0 Then
                    Tip.Tip(1, 5) = "编码重复！"
                    MsgBox(Tip.Tip(), 16)
                    ActiveX_Property.Focusing(txtCode)
                    Exit Sub
                Else
                    ' Single quotes in the code and name are doubled so they do not end the SQL
                    ' string.
                    AdoNet.CommandTo("Insert Into Property_DanYuanInfo (Code,Caption,XiaoQuCode,zhuang) Values ('" & Replace(txtCode.Text, "'", "''") & "','" & Replace(txtCaption.Text, "'", "''") & "','" & CurrentXiaoQuCode & "','" & cboZhuang.ItemData & "')")
                    ' The grid gets the row directly rather than being reloaded, and the new row
                    ' is then selected.
                    grd.AddRow("|" & txtCode.Text & "|" & txtCaption.Text, , "|")
                    grd.Row = grd.Rows - 1
                End If
            Else '编辑状态
                AdoNet.CommandTo("Update Property_DanYuanInfo Set Caption='" & Replace(txtCaption.Text, "'", "''") & "' Where " & Where)
                ' Only the selected grid row's text changes, which matches the single row that was
                ' updated.
                grd.RowText(, "|") = "|" & txtCode.Text & "|" & txtCaption.Text
            End If
            '设置文本框和按扭。禁用
            ActiveX_Property.Enableds(False, txtCode, txtCaption, cmdOK, cmdCancel, True, grd, cboZhuang, cmdDelete, cmdEdit, cmdAdd, cmdReturn)
            cboXiaoQu.Enabled = UserInfo.PPD >= 3
            '焦点传递
            ActiveX_Property.Focusing(cmdAdd)
        Catch Err As Exception
            Tip.Tip(1, 5) = Err.Message
            MsgBox("保存数据时发生错误！", 16)
        End Try
    End Sub

    Sub cmdDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDelete.Click
        ' Style 36 is the question icon with Yes and No buttons, and No leaves everything
        ' unchanged.
        If MsgBox("你确定要删除【" & txtCaption.Text & "】吗？", 36) = MsgBoxResult.No Then Exit Sub
        Dim Where As String = AdoNet.WhereLink("", "Code", txtCode.Text)
        Where = AdoNet.WhereLink(Where, "XiaoQuCode", CurrentXiaoQuCode)
        Where = AdoNet.WhereLink(Where, "zhuang", cboZhuang.ItemData)
        AdoNet.CommandTo("Delete From Property_DanYuanInfo Where " & Where)
        ' The selected grid row goes only after the delete command has run.
        grd.RemoveRow()
    End Sub

    Private Sub txtCaption_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtCaption.KeyDown
        Select Case e.KeyCode
            Case Keys.Enter
                ActiveX_Property.Focusing(cmdOK)
        End Select
    End Sub


    Private Sub cboZhuang_SelectedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboZhuang.SelectedChanged
        ' Stored first, so the next visit to this form reselects this building.
        apZhuang.Parameter() = cboZhuang.ItemData
        grd.DataSource(False, True, False, False) = adoxiaoqu.FilterDataTable("zhuang='" & cboZhuang.ItemData & "'", False)
        ' Add stays off until a building is selected.
        ActiveX_Property.Enableds(cboZhuang.SelectedIndex >= 0, cmdAdd)
    End Sub

    Private Sub cboXiaoQu_SelectedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboXiaoQu.SelectedChanged
        If cboXiaoQu.SelectedIndex < 0 Then
            cboZhuang.Clear()
            Exit Sub
        End If
        ' Buildings are read for CurrentXiaoQuCode, not for the item taken from the list.
        cboZhuang.DataSource("caption", "code") = AdoNet.DataTableTo("select * from Property_ZhuangDongInfo where xiaoqucode='" & CurrentXiaoQuCode & "'")
        ' Reselects the building remembered in apZhuang, if it is in the new list.
        cboZhuang.DataToItem(apZhuang.Parameter(), , True)
    End Sub
End Class
