''' <summary>
''' 欠费汇总单
''' </summary>
Public Class frmQianFeiHuiZhong
    Inherits System.Windows.Forms.Form

#Region " Windows 窗体设计器生成的代码 "

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

#End Region

    Private apQueryType As App_Class_Library.AppConfig
    Private WithEvents thdQuery As def_LowFee_Statistic '统计小区各收费类的最小值线程
    Private adoQuery As New ZalvaNor.ADO_Dot_Net(ApCls.ConnectString)

#Region " 核心事件 "

    Private Sub cmdReturn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdReturn.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' RowCounts includes the header row, so only a value above 1 means data rows exist and the
    ''' print buttons can be used. For example, 4 rows give "户数：3(户)", and the footer shows the fee,
    ''' account and arrears column totals.
    ''' </summary>
    Private Sub grd_RowsChanged(ByVal RowCounts As Integer) Handles grd.RowsChanged
        ActiveX_Property.Enableds(RowCounts > 1, cmdPrintAll, cmdPrintSelect, cmdPrint)
        If RowCounts <= 1 Then
            grd.FootNote = ""
        Else
            grd.FootNote = "户数：" & CStr(grd.Rows - 1) & "(户)" & _
            "  费用合计：" & _
            Fun.Money(grd.SumValue(grd.ToCol("费用金额"), 1, 1), 0) & "(元)" & _
            "  帐户合计：" & _
            Fun.Money(grd.SumValue(grd.ToCol("帐户余额"), 1, 1), 0) & "(元)" & _
            "  欠费合计：" & _
            Fun.Money(grd.SumValue(grd.ToCol("欠费金额"), 1, 1), 0) & "(元)"
        End If
    End Sub

#End Region

#Region " 核心函数 "

    ''' <summary>
    ''' Rows with a null ischarged are first set to '0'. Without this, the later
    ''' "ischarged&lt;&gt;'1'" filter in grd_DoubleClick would skip them, because in SQL a
    ''' comparison with null is never true.
    ''' </summary>
    Private Sub frmQianFeiBill_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            AdoNet.CommandTo("update feesumtable set ischarged='0' where ischarged is null")
            ' The saved query type is keyed by user ID, form name and "querytype", so each user
            ' keeps their own choice for this form.
            apQueryType = New App_Class_Library.AppConfig(UserInfo.UID & Me.Name & "querytype")
            ' Only the header row is kept, so no old results show before a query.
            grd.Rows = 1
            cboXiaoQu.DataSource("caption", "code", " ", "", True) = AdoNet.DataTableTo("Select * From xiaoqu_infotable Order By code")
            cboXiaoQu.DataToItem(CurrentXiaoQuCode, Nothing, True)
            ' Users with PPD below 3 are held to the estate that was preselected from
            ' CurrentXiaoQuCode.
            If UserInfo.PPD < 3 Then
                Tip.Tip(1, 0) = "由于您的权限不足，系统已经锁定小区栏！"
                cboXiaoQu.Enabled = False
            End If
            With cboQueryType
                .Clear()
                ' The item data 0 and 1 are the values that cmdQuery_Click switches on to pick the
                ' arrears condition.
                .NewItem("未缴费", CStr(0), "", "", True)
                .NewItem("预存余额不足", CStr(1), "", "", True)
            End With
            ' The last query type saved by cboQueryType_TextChanged is restored here.
            cboQueryType.Text = apQueryType.Parameter("")
        Catch ex As Exception
            Tip.Tip(1, 5) = "页面启动时发生错误！" & ex.Message
        End Try
    End Sub

    Private Sub cboQueryType_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboQueryType.TextChanged
        apQueryType.Parameter("") = cboQueryType.Text
    End Sub

    ''' <summary>
    ''' Changing the type saves it and clears the grid, so results from the other type are never
    ''' shown under the new heading.
    ''' </summary>
    Private Sub cboQueryType_SelectedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboQueryType.SelectedChanged
        apQueryType.Parameter("") = cboQueryType.Text
        grd.Rows = 1
    End Sub

    Private Sub frmQianFeiHuiZhong_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Closed
        FCL.UnLoad(Me)
    End Sub

    ''' <summary>
    ''' 另线程统计基本信息
    ''' </summary>
    Private Sub thdQuery_ThreadEvent(ByVal m_Return As Boolean) Handles thdQuery.ThreadEvent
        ' The job raises this on its own thread: the screen is updated on the UI thread.
        If InvokeRequired Then BeginInvoke(New Action(Of Boolean)(AddressOf thdQuery_ThreadEvent), m_Return) : Exit Sub
        ' When the job succeeds, its result table is loaded into adoQuery, which cmdQuery_Click
        ' filters and the print buttons print. QianFeiJinE is lowfeejine minus lostjine, for
        ' example 300 - 120 = 180.
        If m_Return Then
            Tip.Tip(0, 5) = "另线程统计的基本数据完毕..."
            adoQuery.DataTableTo("select ownercode,roomcode,name,lowfeejine,lostjine,(lowfeejine-lostjine) as QianFeiJinE," & _
                "       xiaoqucode,zhuangcode,cellcode,floorcode,zhuang,cell,floor " & _
                "from def_LowFee_Statistc_Result order by zhuangcode,cellcode,floorcode,roomcode")
        Else
            Tip.Tip(0, 0) = "另线程统计的基本数据时发生错误！"
        End If
    End Sub

    ''' <summary>
    ''' Choosing an estate reloads its buildings, empties the unit and floor lists and the grid, and
    ''' starts a new background statistic for that estate. adoQuery is only refilled when
    ''' thdQuery_ThreadEvent reports success.
    ''' </summary>
    Private Sub cboXiaoQu_SelectedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboXiaoQu.SelectedChanged
        cboZhuang.DataSource("caption", "code", " ", "", True) = AdoNet.DataTableTo("select * from Property_ZhuangDongInfo where xiaoqucode='" & Replace(CStr(cboXiaoQu.ItemData(-1)), "'", "''") & "' order by code")
        cboDanYuan.Clear()
        cboFloor.Clear()
        grd.Rows = 1
        If cboXiaoQu.SelectedIndex >= 0 Then
            Try
                Tip.Tip(0, 0) = "统计基本数据进行中..."
                ' A new job object replaces the previous one, and the WithEvents field moves the
                ' ThreadEvent handler to it.
                thdQuery = New def_LowFee_Statistic(CStr(cboXiaoQu.ItemData(-1)))
                thdQuery.Start()
                Tip.Tip(0, 0) = "另线程统计的基本数据中..."
            Catch ex As Exception
                Tip.Tip(1, 0) = "统计基本数据时发生错误!" & ex.Message
            Finally
                ' The shared AdoNet connection is closed even if starting the job fails. This
                ' happens before the job has finished.
                AdoNet.Closed()
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Units and floors are both limited to the chosen estate and building, so they must be
    ''' reloaded whenever the building changes.
    ''' </summary>
    Private Sub cboZhuang_SelectedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboZhuang.SelectedChanged
        cboDanYuan.DataSource("caption", "code", " ", "", True) = AdoNet.DataTableTo("select * from Property_DanYuanInfo where xiaoqucode='" & Replace(CStr(cboXiaoQu.ItemData(-1)), "'", "''") & "' And zhuang='" & Replace(CStr(cboZhuang.ItemData(-1)), "'", "''") & "' order by code")
        cboFloor.DataSource("caption", "code", " ", "", True) = AdoNet.DataTableTo("select * from Property_Floor where xiaoqucode='" & Replace(CStr(cboXiaoQu.ItemData(-1)), "'", "''") & "' And zhuang='" & Replace(CStr(cboZhuang.ItemData(-1)), "'", "''") & "' order by code")
    End Sub

    ''' <summary>
    ''' A filter string is built over the loaded statistic result, one condition at a time, and the
    ''' grid is bound to the filtered rows. Each check that fails shows a tip, focuses the control
    ''' at fault and stops.
    ''' </summary>
    Private Sub cmdQuery_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdQuery.Click
        Try
            Dim allWam As String = ""
            If cboXiaoQu.SelectedIndex < 0 Then
                Tip.Tip(1, 5) = "您必须正确选择小区！"
                ActiveX_Property.Focusing(cboXiaoQu, 0)
                Exit Sub
            End If
            ' This runs before the query type check, so it happens even if the method stops there.
            adoQuery.ReLoad("")
            If cboQueryType.SelectedIndex < 0 Then
                Tip.Tip(1, 5) = "您必须正确设置查询类别！"
                ActiveX_Property.Focusing(cboQueryType, 0)
                Exit Sub
            End If
            ' Type 0 adds no arrears condition. Type 1 keeps only owners whose lowfeejine is more
            ' than lostjine, that is, a positive QianFeiJinE.
            Select Case cboQueryType.ItemData(-1)
                Case 0
                Case 1
                    allWam = AdoNet.WhereLink(allWam, "lowfeejine>lostjine")
            End Select
            ' A blank building box means any building, written as "zhuangcode<>''", which also
            ' leaves out rows with an empty building code. Text that matches no list item is
            ' refused.
            If cboZhuang.SelectedIndex < 0 Then
                If Trim(cboZhuang.Text) = "" Then
                    allWam = AdoNet.WhereLink(allWam, "zhuangcode<>''")
                Else
                    Tip.Tip(1, 5) = "您必须正确设置楼幢！"
                    ActiveX_Property.Focusing(cboZhuang, 0)
                    Exit Sub
                End If
            Else
                allWam = AdoNet.WhereLink(allWam, "zhuangcode", CStr(cboZhuang.ItemData(-1)), ZalvaNor.ADO_Dot_Net.QueryTypeEnum.Exactness)
            End If
            ' The unit box follows the same rule as the building box: blank means any non-empty
            ' cellcode, and unmatched text is refused.
            If cboDanYuan.SelectedIndex < 0 Then
                If Trim(cboDanYuan.Text) = "" Then
                    allWam = AdoNet.WhereLink(allWam, "cellcode<>''")
                Else
                    Tip.Tip(1, 5) = "您必须正确设置单元！"
                    ActiveX_Property.Focusing(cboDanYuan, 0)
                    Exit Sub
                End If
            Else
                allWam = AdoNet.WhereLink(allWam, "cellcode", CStr(cboDanYuan.ItemData(-1)), ZalvaNor.ADO_Dot_Net.QueryTypeEnum.Exactness)
            End If
            ' The floor box follows the same rule again, on floorcode.
            If cboFloor.SelectedIndex < 0 Then
                If Trim(cboFloor.Text) = "" Then
                    allWam = AdoNet.WhereLink(allWam, "floorcode<>''")
                Else
                    Tip.Tip(1, 5) = "您必须正确设置楼层！"
                    ActiveX_Property.Focusing(cboFloor, 0)
                    Exit Sub
                End If
            Else
                allWam = AdoNet.WhereLink(allWam, "floorcode", CStr(cboFloor.ItemData(-1)), ZalvaNor.ADO_Dot_Net.QueryTypeEnum.Exactness)
            End If
            If Trim(allWam) = "" Then
                grd.DataSource(False, True, False, False) = adoQuery.DataTable
            Else
                grd.DataSource(False, True, False, False) = adoQuery.FilterDataTable(allWam, False)
            End If
            ' cmdPrintSelect_Click disables "print all" after it filters adoQuery, and a new query
            ' turns it back on.
            If cmdPrintSelect.Enabled Then cmdPrintAll.Enabled = True
            Tip.Tip(0, 5) = "查询结束！"
        Catch ex As Exception
            Tip.Tip(1, 5) = "查询错误！" & ex.Message
        End Try
    End Sub

    ''' <summary>
    ''' If the selection is a single row, the tip is cleared. If it spans several rows, the tip
    ''' shows the sum of their arrears column.
    ''' </summary>
    Private Sub grd_SelChanged(ByVal Row As Integer, ByVal Col As Integer, ByVal RowSel As Integer, ByVal ColSel As Integer) Handles grd.SelChanged
        If Row = RowSel Then
            Tip.Tip(0, 0) = ""
        Else
            Tip.Tip(0, 0) = "欠费金额合计：" & Fun.Money(grd.SumValue(grd.ToCol("欠费金额"), 1, 2), 0)
        End If
    End Sub

    ''' <summary>
    ''' The summary report gets the estate name in its title, the query type text and the user ID,
    ''' and prints from adoQuery.DataTable.
    ''' </summary>
    Private Sub cmdPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrint.Click
        Try
            Dim report As New cptLowFeeHuiZhong '声明一个报表对象

            CType(report.Section2.ReportObjects("Text1"), CrystalDecisions.CrystalReports.Engine.TextObject).Text = "[" & cboXiaoQu.Text & "] 欠费汇总报表"
            CType(report.Section2.ReportObjects("Text16"), CrystalDecisions.CrystalReports.Engine.TextObject).Text = cboQueryType.Text
            CType(report.Section5.ReportObjects("Text12"), CrystalDecisions.CrystalReports.Engine.TextObject).Text = UserInfo.UID
            report.PrintOptions.PaperSize = CrystalDecisions.Shared.PaperSize.PaperA4
            Dim mxb As New App_Class_Library.frmPrintView(report, adoQuery.DataTable)
            FCL.Show(mxb, False)
        Catch ex As Exception
            Tip.Tip(1, 5) = "打印时发生错误！" & ex.Message
        End Try
    End Sub

    ''' <summary>
    ''' The unpaid fee items for the owner code in the current row's 档号 column are shown in a popup
    ''' grid placed just right of the 姓名 column.
    ''' </summary>
    Private Sub grd_DoubleClick(ByVal Sender As System.Object, ByVal E As System.EventArgs) Handles grd.DoubleClick
        Try
            grdDisplay.DataSource(False, True, False, False) = AdoNet.DataTableTo("select year,month,code,caption,amount,feerate,fee from feesumtable where ownercode='" & Replace(grd.CellText(-1, grd.ToCol("档号")), "'", "''") & "' and ischarged<>'1' order by receiptno,year,month,code")
            If grdDisplay.Rows <= 1 Then
                grdDisplay.Visible = False
                Tip.Tip(0, 5) = "没有显示条目！"
                Exit Sub
            Else
                grdDisplay.Left = grd.Left + grd.CellRight(-1, grd.ToCol("姓名"))
                ' The popup opens above the row when the row's top is in the lower half of the
                ' grid, otherwise below it. With a grid 400 high and a row top at 250, it opens
                ' above, with its height capped at 250.
                If grd.CellTop(-1, -1) > (grd.Height / 2) Then
                    grdDisplay.MaxWidthHeight(grd.Width - grd.CellRight(-1, grd.ToCol("姓名")), grd.CellTop(-1, -1))
                    grdDisplay.Top = grd.Top + grd.CellTop(-1, -1) - grdDisplay.Height
                Else
                    grdDisplay.Top = grd.Top + grd.CellBottom(-1, -1) - 2
                    grdDisplay.MaxWidthHeight(grd.Width - grd.CellRight(-1, grd.ToCol("姓名")), grd.Height - grd.CellBottom(-1, -1))
                End If
            End If
            grdDisplay.Visible = True
            ActiveX_Property.Focusing(grdDisplay, 0)
        Catch ex As Exception
            Tip.Tip(1, 5) = "显示数据时发生错误！" & ex.Message
        End Try
    End Sub

    ''' <summary>
    ''' Leaving the popup hides it, so it only lasts until focus moves away.
    ''' </summary>
    Private Sub grdDisplay_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles grdDisplay.Leave
        grdDisplay.Visible = False
    End Sub

    Private Sub grdDisplay_SelChanged(ByVal Row As Integer, ByVal Col As Integer, ByVal RowSel As Integer, ByVal ColSel As Integer) Handles grdDisplay.SelChanged
        Tip.Tip(0, 0) = "金额小计：" & Fun.Money(grdDisplay.SumValue(grdDisplay.ToCol("金额"), 1, 2), 0) & "(元)"
    End Sub

    ''' <summary>
    ''' A payment notice is printed for every row that adoQuery.DataTable currently holds.
    ''' </summary>
    Private Sub cmdPrintAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrintAll.Click
        Try
            Dim report As New cptChuiFeiBill '声明一个报表对象
            CType(report.Section3.ReportObjects("Text1"), CrystalDecisions.CrystalReports.Engine.TextObject).Text = "[" & cboXiaoQu.Text & "] 缴费通知单"
            CType(report.Section3.ReportObjects("Text4"), CrystalDecisions.CrystalReports.Engine.TextObject).Text = ApCls.Clientele
            CType(report.Section3.ReportObjects("Text5"), CrystalDecisions.CrystalReports.Engine.TextObject).Text = "" & cboXiaoQu.Text & "管理处"
            report.PrintOptions.PaperSize = CrystalDecisions.Shared.PaperSize.PaperA4
            Dim mxb As New App_Class_Library.frmPrintView(report, adoQuery.DataTable)
            FCL.Show(mxb, False)
        Catch ex As Exception
            Tip.Tip(1, 5) = "打印时发生错误！" & ex.Message
        End Try
    End Sub

    Private Sub cmdPrintSelect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrintSelect.Click
        Try
            Dim report As New cptChuiFeiBill '声明一个报表对象
            CType(report.Section3.ReportObjects("Text1"), CrystalDecisions.CrystalReports.Engine.TextObject).Text = "[" & cboXiaoQu.Text & "] 缴费通知单"
            CType(report.Section3.ReportObjects("Text4"), CrystalDecisions.CrystalReports.Engine.TextObject).Text = ApCls.Clientele
            CType(report.Section3.ReportObjects("Text5"), CrystalDecisions.CrystalReports.Engine.TextObject).Text = "" & cboXiaoQu.Text & "管理处"
            Dim allWhere As String
            Dim iTemp As Short
            ' The range runs from the current row to the selection end in either direction. For
            ' example, Row 5 to RowSel 3 steps -1 and visits 5, 4 and 3, giving ",'a','b','c'".
            For iTemp = grd.Row To grd.RowSel Step IIf(grd.RowSel > grd.Row, 1, -1)
                allWhere = allWhere & ",'" & Replace(grd.CellText(iTemp, grd.ToCol("档号")), "'", "''") & "'"
            Next
            ' If the loop adds nothing, allWhere stays Nothing and Trim returns "", so the method
            ' stops here.
            If Trim(allWhere) = "" Then
                Tip.Tip(1, 5) = "获取选择查询信息时发生错误！"
                Exit Sub
            End If
            ' Mid from position 2 removes the leading comma. The filter stays set on adoQuery
            ' after this, so "print all" is turned off until the next query.
            adoQuery.Filter(False) = "ownercode in (" & Mid(allWhere, 2) & ")"
            Dim mxb As New App_Class_Library.frmPrintView(report, adoQuery.DataTable)
            FCL.Show(mxb, False)
            cmdPrintAll.Enabled = False
        Catch ex As Exception
            Tip.Tip(1, 5) = "打印时发生错误！" & ex.Message
        End Try
    End Sub

#End Region

End Class
