' Shows each owner's account balance in the current community, summed from the owner account
' records, along with a household count and a balance total. Load defines the grouped query on
' adQuery and the find dialog's fields. The query button reloads that query and binds it either
' whole or filtered by the dialog's condition. Rebinding raises RowsChanged, which formats the
' balances and refreshes the totals. Double-clicking a row pops up that owner's individual account
' entries in a second grid, which is hidden again when it loses focus or the form is clicked.
Imports App_Class_Library
Imports XP_Style_Control_Library
Imports ZalvaNor
Public Class frmQuery_ZhangHu
    ''' <summary>
    ''' The find dialog is kept for the form's lifetime, so the fields added in Load stay available
    ''' to every later query.
    ''' </summary>
    Private frmF As New frmFind
    ''' <summary>
    ''' Holds the balance query set up in Load; cmdQuery reloads and filters it.
    ''' </summary>
    Private adQuery As New ADO_Dot_Net(ApCls.ConnectString)
    Private Sub grd_RowsChanged(ByVal RowCounts As Integer) Handles grd.RowsChanged
        ' RowCounts includes the header row, so 1 or less means there are no owners, and printing
        ' and the totals are hidden.
        If RowCounts <= 1 Then
            cmdPrint.Enabled = False
            lblHu.Visible = False
            lblMoney.Visible = False
        Else
            Dim I As Integer, MoneyValue As Double, strMoney As String
            MoneyValue = 0
            ' Rows 1 to RowCounts-1 are data rows; for example, RowCounts 4 gives three owners and
            ' "总户数:3(户)". Each balance is rewritten in money format, and that formatted value is
            ' what gets summed.
            For I = 1 To RowCounts - 1
                strMoney = Fun.Money(grd.CellText(I, grd.ToCol("帐户余额")), Functions.MoneyDisposeEnum.格式化为财务分)
                grd.CellText(I, grd.ToCol("帐户余额")) = strMoney
                MoneyValue += Val(strMoney)
            Next
            lblMoney.Text = "余额合计:" & Fun.Money(MoneyValue, Functions.MoneyDisposeEnum.格式化为财务分)
            lblHu.Text = "总户数:" & (RowCounts - 1) & "(户)"
            cmdPrint.Enabled = True
            lblHu.Visible = True
            lblMoney.Visible = True
        End If
    End Sub
    Private Sub frmQuery_ZhangHu_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Tip.Tip(0, 0) = "加载数据..."
        ' Leaves only the header row; the grid is filled when the user runs a query.
        grd.Rows = 1
        grd.Alignment(-1) = EditGrid.TypeAlignment.Center_Center
        grd.Alignment(grd.ToCol("帐户余额")) = EditGrid.TypeAlignment.Right_Center
        ' Sums every Owner_Account balance per owner of the current community, grouped and ordered
        ' by community, building, cell, floor and room codes; single quotes in the community code
        ' are doubled before being embedded.
        adQuery.DataTableTo("SELECT qci.building,qci.Cell,qci.id as OwnerCode,qci.RoomCode,qci.Name,       sum(Oa.Balance) as balance FROM Query_CommunityInfo as QCI,Owner_Account as OA Where qci.id=OA.code and qci.Communitycode ='" & Replace(CurrentXiaoQuCode, "'", "''") & "' Group By qci.communitycode,qci.buildingcode,qci.cellcode,qci.floorcode,qci.roomcode,qci.building,qci.cell,qci.floor,qci.id,qci.name ORDER BY qci.communitycode,qci.buildingcode,qci.cellcode,qci.Floorcode,qci.roomCode")
        With frmF
            ' The community-code search field is offered only when UserInfo.PPD exceeds 3.
            If UserInfo.PPD > 3 Then .NewItem("小区编码", "qci.communitycode", frmFind.FieldsType.Strings)
            .NewItem("幢栋编码", "qci.buildingcode", frmFind.FieldsType.Strings)
            .NewItem("单元编码", "qci.cellcode", frmFind.FieldsType.Strings)
            .NewItem("楼层编码", "qci.floorcode", frmFind.FieldsType.Strings)
            .NewItem("房间编号", "qci.roomcode", frmFind.FieldsType.Strings)
            .NewItem("业主姓名", "qci.name", frmFind.FieldsType.Strings)
        End With
        Tip.Tip(0, 5) = "加载数据完毕！"
    End Sub

    Private Sub cmdQuery_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdQuery.Click
        frmF.ShowDialog()
        Select Case frmF.ReturnType
            Case frmFind.Type.Cancel
            Case frmFind.Type.All
                ' Reloads with an empty argument and binds the full result.
                grd.DataSource(False, True, False, False) = adQuery.ReLoad("")
            Case frmFind.Type.OK
                ' Reloads the query before filtering so the filter runs on freshly loaded data.
                adQuery.ReLoad("")
                grd.DataSource(False, True, False, False) = adQuery.FilterDataTable(frmF.ReturnValue, False)
        End Select
    End Sub

    Private Sub cmdReturn_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdReturn.Click
        Me.Close()
    End Sub

    Private Sub frmQuery_ZhangHu_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Closed
        FCL.UnLoad(Me)
    End Sub
    Private Sub grd_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles grd.Enter
        Tip.Tip(0, 5) = "查看明细双击表格或者回车！"
    End Sub

    Private Sub grd_DoubleClick(ByVal Sender As Object, ByVal E As System.EventArgs) Handles grd.DoubleClick
        ' More than one row means there is at least one data row besides the header.
        If grd.Rows > 1 Then
            ' Loads the account entries whose code equals the selected row's 档案号 value, ordered by
            ' id.
            grdDisplay.DataSource(False, True, False, False) = AdoNet.DataTableTo("select balance,daytime,shoukuanren,jiaokuanfangshi,id,description from owner_account where code='" & Replace(grd.CellText(-1, grd.ToCol("档案号")), "'", "''") & "' order by id")
            If grdDisplay.Rows > 1 Then
                ' The popup is placed to the right of the first two columns. If the current cell
                ' sits in the lower half of grd, the popup opens above it and is sized to fit that
                ' space; otherwise it opens below and is sized to the height left.
                grdDisplay.Left = grd.Left + grd.ColWidth(0) + grd.ColWidth(1)
                If grd.CellTop(-1, -1) > grd.Height / 2 Then
                    grdDisplay.MaxWidthHeight(Width - grdDisplay.Left, grd.CellTop(-1, -1))
                    grdDisplay.Top = grd.Top + grd.CellTop(-1, -1) - grdDisplay.Height
                Else
                    grdDisplay.Top = grd.Top + grd.CellBottom(-1, -1)
                    grdDisplay.MaxWidthHeight(Width - grdDisplay.Left, grd.Height - grdDisplay.Top)
                End If
                grdDisplay.Visible = True
                ' Focus is needed so that grdDisplay_Leave hides the popup once the user moves
                ' away.
                grdDisplay.Focus()
            Else
                grdDisplay.Visible = False
            End If
        End If
    End Sub
    Private Sub grdDisplay_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdDisplay.Leave
        grdDisplay.Visible = False
    End Sub
    Private Sub frmQuery_ZhangHu_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Click
        grdDisplay.Visible = False
    End Sub

    Private Sub cmdPrint_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdPrint.Click
        Tip.Tip(0, 5) = "不提供本功能！"
    End Sub

    Private Sub grd_SelChanged(ByVal Row As Integer, ByVal Col As Integer, ByVal RowSel As Integer, ByVal ColSel As Integer) Handles grd.SelChanged
        ' Only a selection spanning several rows shows the total of the selected balances in the
        ' tip.
        If Row <> RowSel Then
            Tip.Tip(0, 0) = "帐户余额合计：" & Fun.Money(grd.SumValue(grd.ToCol("帐户余额"), EditGrid.RowCol.Row, EditGrid.SumType.SelChanged), Functions.MoneyDisposeEnum.格式化为财务分)
        End If
    End Sub

End Class
