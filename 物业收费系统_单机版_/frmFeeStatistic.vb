' Shows fee statistics for one residential community: the amount due, paid and unpaid, and the
' paid rate. On load it fills the community, fee item, year and month lists and sets up the grid
' header. Picking a community loads its buildings and starts a background statistic job; picking a
' building loads its units. The Statistic button turns the current selections into a grouped query
' over def_FeeItem_Statistc_Result and writes the result into the grid. Any filter change clears
' the results and re-enables the Statistic button, which is disabled again after a successful run.
Imports ZalvaNor

Public Class frmFeeStatistic
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' A separate query object for the statistic, built on ApCls.ConnectString. cmdStatistic_Click
    ''' loads its table and reads it back through Counts and RowItem, apart from the shared AdoNet
    ''' object that fills the lists.
    ''' </summary>
    Dim adQuery As New ZalvaNor.ADO_Dot_Net(ApCls.ConnectString)
#Region " Windows 窗体设计器生成的代码 "

    Public Sub New()
        MyBase.New()

        '该调用是 Windows 窗体设计器所必需的。
        InitializeComponent()

    End Sub

#End Region

    Private Sub cmdReturn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdReturn.Click
        Me.Close()
    End Sub

    Private Sub frmFeeStatistic_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Closed
        FCL.UnLoad(Me)
    End Sub

    Private Sub frmFeeStatistic_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            '加载小区信息
            Me.cboXiaoQu.DataSource("caption", "code", " ", "", True) = AdoNet.DataTableTo("select * from xiaoqu_infotable order by code")
            ' The community list starts on Variable.CurrentXiaoQuCode; users whose UserInfo.PPD is
            ' below 3 keep that community because the list is disabled.
            Me.cboXiaoQu.DataToItem(Variable.CurrentXiaoQuCode, Nothing, True)
            If UserInfo.PPD < 3 Then
                Tip.Tip(1, 5) = "您的权限不足，系统锁定小区栏！"
                Me.cboXiaoQu.Enabled = False
            End If

            '加载费用项目信息
            Me.cboFeeItem.DataSource("caption", "code", " ", "", True) = AdoNet.DataTableTo("select * from feeitem order by code")
            Me.cboYear.Clear()
            ' Years run from 2000 to 2100, and the caption is then set to the current year.
            For i As Integer = 2000 To 2100
                Me.cboYear.NewItem(CStr(i), CStr(i), "", "", True)
            Next
            Me.cboYear.Caption(False) = CStr(Format(Now, "yyyy"))
            Me.cboMonth.Clear()
            ' Months are written as two digits, so 3 becomes "03"; the caption defaults to the
            ' current month.
            For i As Integer = 1 To 12
                Me.cboMonth.NewItem(Fun.Format(i, "00"), Fun.Format(i, "00"), "", "", True)
            Next
            Me.cboMonth.Caption(False) = CStr(Format(Now, "MM"))
            '构造表格信息
            Me.grd.Rows = 7
            Me.grd.ColText(1, "|") = "年度|月份|应交金额(元)|实交金额(元)|未交金额(元)|交费率(%)"

        Catch ex As Exception
            Tip.Tip(1, 5) = "启动窗体时发生错误！" & ex.Message
            Err.Disposal(ex, False, "")
        End Try
    End Sub

    Private Sub grd_RowsChanged(ByVal RowCounts As Integer) Handles grd.RowsChanged
        ' Printing is enabled only when the grid has more than its header row.
        ActiveX_Property.Enableds(CBool(RowCounts > 1), cmdPrint)
    End Sub

    Private Sub cmdStatistic_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdStatistic.Click
        Try
            Dim strSql As String, fields As String, strGroupBy As String, strOrder As String
            ' A community is required because the WHERE clause always starts with XiaoQuCode.
            If Me.cboXiaoQu.SelectedIndex < 0 Then
                Tip.Tip(1, 5) = "您必须正确设置小区信息！"
                MsgBox(Tip.Tip(0, 0), 48)
                Exit Sub
            End If
            ' The form stays disabled while the query runs; the Finally block re-enables it even
            ' after an early Exit Sub.
            Me.Enabled = False
            Me.grd.Clear(-1, 2)
            ' fields starts with XiaoQuCode and gains one column for each filter in use. The same
            ' list becomes both GROUP BY and ORDER BY, so community plus year plus fee item groups
            ' by those three columns.
            fields = "XiaoQuCode"
            ' Single quotes are doubled before being embedded in the SQL, so O'K becomes O''K.
            strSql = "XiaoQuCode='" & Replace(CStr(Me.cboXiaoQu.ItemData), "'", "''") & "'"
            strSql = AdoNet.WhereLink(strSql, "[month]", Me.cboMonth.Text, ADO_Dot_Net.QueryTypeEnum.Exactness)
            strSql = AdoNet.WhereLink(strSql, "[year]", Me.cboYear.Text, ADO_Dot_Net.QueryTypeEnum.Exactness)

            '查询条件
            '-----------------------------------------------------------------------------------
            If Me.cboYear.SelectedIndex >= 0 OrElse Me.cboYear.Text <> "" Then
                fields += ",[year]"
            End If
            ' Year and month count as in use when an item is selected or any text is typed.
            If Me.cboMonth.SelectedIndex >= 0 OrElse Me.cboMonth.Text <> "" Then
                fields += ",[month]"
            End If
            If Me.cboZhuang.SelectedIndex >= 0 Then
                fields += ",zhuangcode"
                strSql = AdoNet.WhereLink(strSql, "zhuangcode", CStr(Me.cboZhuang.ItemData), ADO_Dot_Net.QueryTypeEnum.Exactness)
            End If
            If Me.cboCell.SelectedIndex >= 0 Then
                fields += ",danyuancode"
                strSql = AdoNet.WhereLink(strSql, "danyuancode", CStr(Me.cboCell.ItemData), ADO_Dot_Net.QueryTypeEnum.Exactness)
            End If
            If Me.cboFeeItem.SelectedIndex >= 0 Then
                fields += ",feeitemcode"
                strSql = AdoNet.WhereLink(strSql, "feeitemcode", CStr(Me.cboFeeItem.ItemData), ADO_Dot_Net.QueryTypeEnum.Exactness)
            End If
            strGroupBy = fields
            strOrder = fields
            ' The rate is computed in SQL. For example, a due sum of 200 and a paid sum of 150
            ' gives 100*(150/200)=75, shown as 75.00.
            strSql = "Select [year],[month],sum(yingjiao) as yingjiao,sum(shijiao) as shijiao,sum(weijiao) as weijiao,100* (sum(shijiao)/sum(yingjiao)) as rate From [def_FeeItem_Statistc_Result] Where " & strSql & " Group By " & strGroupBy & " Order By " & strOrder
            Me.adQuery.DataTableTo(strSql)
            With Me.adQuery
                ' Only the current row of the loaded table is written. It goes into grid row 2,
                ' and its six values are joined with | to fill the six columns.
                If .Counts("") > 0 Then
                    Me.grd.ColText(2, "|") = CStr(.RowItem("year")) & "|" & CStr(.RowItem("month")) & "|" & CStr(.RowItem("yingjiao")) & "|" & CStr(.RowItem("shijiao")) & "|" & CStr(.RowItem("weijiao")) & "|" & Fun.Format(.RowItem("rate"), "0.00")
                Else
                    Tip.Tip(1, 5) = "查询结果为空！请更换检索条件试试！"
                    MsgBox(Tip.Tip(0, 0), 48)
                    ' Exit Sub here still passes through Finally, which re-enables the form.
                    Exit Sub
                End If
            End With
            Me.Enabled = True
            ' The Statistic button stays disabled until a filter handler enables it again.
            ActiveX_Property.Enableds(False, cmdStatistic)
        Catch ex As Exception
            Tip.Tip(1, 5) = "统计时发生错误！" & ex.Message
            Err.Disposal(ex, False, "")
        Finally
            Me.Enabled = True
        End Try
    End Sub
    ''' <summary>
    ''' Assigning a new job to this WithEvents field detaches the handlers from the previous job, so
    ''' only the latest job reports through ThreadEvent.
    ''' </summary>
    Private WithEvents thdQuery As def_FeeItem_Statistic
    Private Sub thdQuery_ThreadEvent(ByVal m_Return As Boolean) Handles thdQuery.ThreadEvent
        ' The job raises this on its own thread: the screen is updated on the UI thread.
        If InvokeRequired Then BeginInvoke(New Action(Of Boolean)(AddressOf thdQuery_ThreadEvent), m_Return) : Exit Sub
        ' m_Return tells whether the background statistic finished without error.
        If m_Return Then
            Tip.Tip(0, 5) = "另线程统计的基本数据完毕..."
        Else
            Tip.Tip(0, 0) = "另线程统计的基本数据时发生错误！"
        End If
    End Sub

    Private Sub cboXiaoQu_SelectedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboXiaoQu.SelectedChanged
        Try
            '取楼幢信息
            If Me.cboXiaoQu.SelectedIndex >= 0 Then
                ' Buildings are reloaded only when a community is chosen; the unit list and
                ' results are cleared in either case.
                Me.cboZhuang.DataSource("caption", "code", " ", "", True) = AdoNet.DataTableTo("select * from property_zhuangdonginfo where xiaoqucode='" & Replace(CStr(Me.cboXiaoQu.ItemData), "'", "''") & "' order by code")
            End If
            Me.cboCell.Clear()
            Me.grd.Clear(-1, 2)
            If Me.cboXiaoQu.SelectedIndex >= 0 Then
                Try
                    ' Pending window messages are processed before the job is created.
                    System.Windows.Forms.Application.DoEvents()
                    Tip.Tip(0, 0) = "统计基本数据进行中..."
                    ' The job receives the chosen community code, and its completion comes back
                    ' through thdQuery_ThreadEvent.
                    Me.thdQuery = New def_FeeItem_Statistic(CStr(Me.cboXiaoQu.ItemData))
                    Me.thdQuery.Start()
                    Tip.Tip(0, 0) = "另线程统计的基本数据中..."
                Catch ex As Exception
                    Tip.Tip(1, 0) = "统计基本数据时发生错误!" & ex.Message
                Finally
                    ' AdoNet.Closed runs whether or not the job started.
                    AdoNet.Closed()
                End Try
            End If
            ActiveX_Property.Enableds(True, cmdStatistic)
        Catch ex As Exception
            Tip.Tip(0, 0) = ex.Message
        End Try
    End Sub

    Private Sub cboZhuang_SelectedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboZhuang.SelectedChanged
        Try
            Me.grd.Clear(-1, 2)
            '取单元信息
            Me.cboCell.Clear()
            If Me.cboZhuang.SelectedIndex >= 0 Then
                ' Units are filtered by both the community and the building code, with quotes
                ' doubled in each.
                Me.cboCell.DataSource("caption", "code", " ", "", True) = AdoNet.DataTableTo("select * from property_danyuaninfo where xiaoqucode='" & Replace(CStr(Me.cboXiaoQu.ItemData), "'", "''") & "' and zhuang='" & Replace(CStr(Me.cboZhuang.ItemData), "'", "''") & "' order by code")
            End If
            ActiveX_Property.Enableds(True, cmdStatistic)
        Catch ex As Exception
            Tip.Tip(0, 0) = ex.Message
        End Try
    End Sub

    ''' <summary>
    ''' Changing the year makes the shown result stale, so it is cleared and a new statistic is
    ''' allowed.
    ''' </summary>
    Private Sub cboyear_SelectedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboYear.SelectedChanged
        Try
            Me.grd.Clear(-1, 2)
            ActiveX_Property.Enableds(True, cmdStatistic)
        Catch ex As Exception
            Tip.Tip(0, 0) = ex.Message
        End Try
    End Sub

    Private Sub cbomonth_selectedchanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboMonth.SelectedChanged
        Try
            Me.grd.Clear(-1, 2)
            ActiveX_Property.Enableds(True, cmdStatistic)
        Catch ex As Exception
            Tip.Tip(0, 0) = ex.Message
        End Try
    End Sub

    Private Sub cbofeeitem_selectedchanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboFeeItem.SelectedChanged
        Try
            Me.grd.Clear(-1, 2)
            ActiveX_Property.Enableds(True, cmdStatistic)
        Catch ex As Exception
            Tip.Tip(0, 0) = ex.Message
        End Try
    End Sub

    ''' <summary>
    ''' Same as the other filter handlers: a new unit clears the results and re-enables Statistic.
    ''' </summary>
    Private Sub cboCell_SelectedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboCell.SelectedChanged
        Try
            Me.grd.Clear(-1, 2)
            ActiveX_Property.Enableds(True, cmdStatistic)
        Catch ex As Exception
            Tip.Tip(0, 0) = ex.Message
        End Try
    End Sub
End Class
