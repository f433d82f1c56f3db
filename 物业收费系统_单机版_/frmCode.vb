' Maintains one code table with the columns Code, Caption and Description, where the table is
' chosen at runtime. The Load handler creates AdoPro; a caller then sets CaptionString and
' TableName, and TableName fills grd ordered by Code. Moving through grd copies the current row
' into the three text boxes, which stay locked until Add or Modify unlocks them and freezes the
' grid and the other buttons. OK validates the input, writes through AdoNet, mirrors the change
' into grd and restores browsing; Cancel restores browsing and reloads the row. The shared isAdd
' flag tells OK whether to insert or update.
Option Explicit On

Imports ZalvaNor.ActiveX_Property

Public Class frmCode

    Public Sub New()
        MyBase.New()

        '该调用是 Windows 窗体设计器所必需的。
        InitializeComponent()

        '在 InitializeComponent() 调用之后添加任何初始化

    End Sub

#Region "定义变量"
    Private mvarInfoString As String
    Private mvarTableName As String
    ''' <summary>
    ''' Used only to read the table into grd. It is created in the Load handler, not at declaration.
    ''' </summary>
    Private AdoPro As ZalvaNor.ADO_Dot_Net
    ''' <summary>
    ''' Set True by cmdAdd_Click and False by cmdModify_Click. cmdOK_Click reads it to choose
    ''' between Insert and Update, and AddMode exposes it.
    ''' </summary>
    Private isAdd As Boolean = False
#End Region

    '设置标题
    WriteOnly Property CaptionString() As String
        Set(ByVal Value As String)
            mvarInfoString = Value
            Me.Text = "【" & mvarInfoString & "】 编码表页面"
        End Set
    End Property

    '设置表名
    WriteOnly Property TableName() As String
        Set(ByVal Value As String)
            mvarTableName = Value
            ' AdoPro is Nothing until the Load handler runs, so this setter needs the form to have
            ' loaded first.
            AdoPro.ConnectString = Variable.ApCls.ConnectString
            grd.DataSource = AdoPro.DataTableTo("Select Code,Caption,Description From " & mvarTableName & " Order By Code")
        End Set
    End Property

    Private Sub cmdReturn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdReturn.Click
        Me.Close()
    End Sub

    Private Sub frmGangWeiDir_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Closed
        Variable.FCL.UnLoad(CType(Me, System.Windows.Forms.Form))
    End Sub

    Private Sub frmGangWeiDir_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            AdoPro = New ZalvaNor.ADO_Dot_Net(Variable.ApCls.ConnectString)
            ' Starts with empty boxes until grd reports a current row.
            Texts("", txtCode, txtCaption, txtDescription)
        Catch ex As Exception
            Tip.Tip(1, 5) = "页面启动时发生错误！描述：" & ex.Message
        End Try
    End Sub

    Public Overridable Sub grd_RowsChange(ByVal RowCounts As Integer) Handles grd.RowsChanged
        '---------------------------------------------------------
        '当记录资料改变时，触发该函数（可以继承后重载）
        '资料的删除、录入、修改引起记录行数的改变，但不包括资料的移动
        '要得到移动，请使用RowChanged(LastRow,CurrentRow)来达到目的
        '---------------------------------------------------------
        '任何资料行可用
        Enableds((RowCounts > 1), cmdDelete, cmdModify)

        ' A count of 1 is treated as no data rows. For example, after the last record is deleted,
        ' RowCounts is 1, Delete and Modify were just disabled above, and the boxes are cleared.
        If RowCounts <= 1 Then
            Texts("", txtCode, txtCaption, txtDescription)
        End If
    End Sub

    Public Overridable Sub grd_RowChange(ByVal LastRow As Integer, ByVal CurrentRow As Integer) Handles grd.RowChanged
        '---------------------------------------------------------
        '当行资料改变时，触发该函数（可以继承后重载）
        '如果只得到记录的增加或减少，请使用RowsChange(RowCounts)来达到目的
        '当翻页时，RowChanged(-1,0)，
        '当最后一行被删除时,RowChanged(0,-1)
        '含义：从某行，移动到另一行）
        '---------------------------------------------------------
        Try
            With grd
                If .Rows <= 1 Then
                    Texts("", txtCode, txtCaption, txtDescription)
                    Exit Sub
                End If
                ' Columns are located by their captions through ToCol, so column order in grd does
                ' not matter. The empty Catch below leaves the boxes unchanged if a lookup fails.
                txtCode.Text = .CellText(, .ToCol("编码"))
                txtCaption.Text = .CellText(, .ToCol("名称"))
                txtDescription.Text = .CellText(, .ToCol("描述"))
            End With
        Catch : End Try
    End Sub

    ReadOnly Property AddMode() As Boolean
        Get
            AddMode = isAdd
        End Get
    End Property

    Public Overridable Sub cmdAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAdd.Click
        '设置成新增状态
        isAdd = True

        '清空输入框
        Texts("", txtCode, txtCaption, txtDescription)
        '恢复输入框
        Enableds(True, txtCode, txtCaption, txtDescription)
        '恢复确定取消按钮
        Enableds(True, cmdOK, cmdCancel)
        '小组件冻结
        Enableds(False, cmdDelete, cmdModify, cmdAdd, cmdReturn, grd)
        ' A new record needs its key first, so focus starts on the code box.
        Focusing(txtCode)

    End Sub

    ''' <summary>
    ''' The code box stays locked because cmdOK_Click's Update uses txtCode as its Where key.
    ''' Editing it would update a different record or none.
    ''' </summary>
    Public Overridable Sub cmdModify_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdModify.Click
        '设置成修改（非新增）状态
        isAdd = False
        '冻结编码
        Enableds(False, txtCode, True, txtCaption, txtDescription)
        '恢复确定取消按钮
        Enableds(True, cmdOK, cmdCancel)

        '小组件冻结
        Enableds(False, cmdDelete, cmdModify, cmdAdd, cmdReturn, grd)
        '焦点
        Focusing(txtCaption)
    End Sub

    ''' <summary>
    ''' Typed edits are discarded by re-running grd_RowChange for the current row, which refills the
    ''' boxes from grd or clears them when no data rows remain.
    ''' </summary>
    Public Overridable Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        '1.冻结输入文本控件
        Enableds(False, txtCode, txtCaption, txtDescription)
        Enableds(False, cmdOK, cmdCancel)
        '3.可用
        Enableds(True, cmdAdd, cmdReturn, grd, (grd.Rows > 1), cmdDelete, cmdModify)


        '4.显示该行的资料
        grd_RowChange(-1, grd.Row)
        '5.转焦到cmdAdd变量
        Focusing(cmdAdd)
    End Sub

    Private Sub txtCode_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtCode.KeyDown
        If e.KeyCode = Keys.Enter Then
            '屏蔽回车发送标准按键
            e.Handled = True
            ' The code must be numeric and exactly two characters. For example, "07" passes, "7"
            ' fails the length check, and "7a" fails the numeric check.
            If Not (IsNumeric(txtCode.Text)) Then
                Tip.Tip(0, 5) = "编码不是有效数字"
                Exit Sub
            ElseIf Len(txtCode.Text) <> 2 Then
                Tip.Tip(0, 5) = "编码位数必须为两位"
                Exit Sub
            Else

                Focusing(txtCaption)
            End If
        ElseIf e.KeyCode = Keys.Down Then
            ' Down arrow moves on without the Enter validation; cmdOK_Click repeats these checks
            ' when saving.
            Focusing(txtCaption)
        ElseIf e.KeyCode = Keys.Escape Then
            Focusing(cmdCancel)
        End If
    End Sub

    Private Sub txtCaption_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtCaption.KeyDown
        If e.KeyCode = Keys.Enter Then
            '屏蔽回车发送标准按键
            e.Handled = True
            ' Enter will not leave the caption box while it is blank or only spaces.
            If Trim(txtCaption.Text) = "" Then
                Tip.Tip(1, 5) = "名称不能空缺！"
                Exit Sub
            End If
            Focusing(txtDescription)
        ElseIf e.KeyCode = Keys.Up Then
            Focusing(txtCode)
        ElseIf e.KeyCode = Keys.Down Then
            Focusing(txtDescription)
        ElseIf e.KeyCode = Keys.Escape Then
            Focusing(cmdCancel)
        End If
    End Sub

    Private Sub txtDescription_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtDescription.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Unlike the other two boxes, Enter here is not marked handled; it just moves focus to
            ' OK.
            Focusing(cmdOK)
        ElseIf e.KeyCode = Keys.Escape Then
            Focusing(cmdCancel)
        End If
    End Sub

    Public Overridable Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        Try
            ' The caption is checked first, for both add and modify, before any database work.
            If Trim(txtCaption.Text) = "" Then
                Tip.Tip(1, 5) = "名称不能空缺！"
                Focusing(txtCaption)
                Exit Sub
            End If

            ' Add path: numeric and two-character checks, then a lookup that refuses a Code
            ' already in the table, then the Insert. Each value has its single quotes doubled so
            ' text containing an apostrophe stays inside the SQL literal.
            If isAdd Then
                'A.新增保存
                '1.有效性验证

                If Not (IsNumeric(txtCode.Text)) Then
                    Tip.Tip(0, 5) = "编码不是有效数字"
                    Focusing(txtCode)
                    Exit Sub
                ElseIf Len(txtCode.Text) <> 2 Then
                    Tip.Tip(0, 5) = "编码位数必须为两位"
                    Focusing(txtCode)
                    Exit Sub
                End If

                '2.是否重复验证
                If AdoNet.DataTableTo("Select * From " & mvarTableName & " Where Code='" & Replace(txtCode.Text, "'", "''") & "'").Rows.Count > 0 Then
                    Tip.Tip(1, 5) = "编码重复！"
                    Focusing(txtCode)
                    Exit Sub
                End If

                '3.写数据库
                AdoNet.ExecuteTrans("Insert Into " & mvarTableName & " (Code,Caption,Description) Values ('" & Replace(txtCode.Text, "'", "''") & "','" & Replace(txtCaption.Text, "'", "''") & "','" & Replace(txtDescription.Text, "'", "''") & "')")
                '4.写GRID
                grd.AddRow("|" & txtCode.Text & "|" & txtCaption.Text & "|" & txtDescription.Text)
                '5.写输入框
                grd.Row = grd.Rows - 1
                ' The new row was appended at the end and selected with grd.Rows - 1. For example,
                ' 3 rows before AddRow becomes 4, so row 3 becomes current. isAdd stays True here,
                ' but the next Add or Modify sets it again.
                Enableds(False, txtCode, txtCaption, txtDescription)
                Enableds(True, grd, cmdReturn, cmdDelete, cmdModify, cmdAdd)
                Enableds(False, cmdOK, cmdCancel)


                Focusing(cmdAdd)

                '信针
                Tip.Tip(0, 5) = "新增数据成功！"

                '6. 状态(已经在cmdAdd_Click中设置)

            Else
                'B.修改保存
                AdoNet.ExecuteTrans("Update " & mvarTableName & " Set   Caption='" & Replace(txtCaption.Text, "'", "''") & "',  Description='" & Replace(txtDescription.Text, "'", "''") & "' Where Code='" & Replace(txtCode.Text, "'", "''") & "'")

                ' Rewrites the current grd row in the same leading-"|" layout that AddRow uses.
                ' Code is unchanged, so the row keeps its key.
                grd.RowText(, "|") = "|" & txtCode.Text & "|" & txtCaption.Text & "|" & txtDescription.Text

                Enableds(False, txtCode, txtCaption, txtDescription)
                ' Delete and Modify come back only when data rows exist, matching grd_RowsChange.
                Enableds(True, grd, cmdReturn, cmdAdd, (grd.Rows > 1), cmdDelete, cmdModify)
                Enableds(False, cmdOK, cmdCancel)

                Focusing(cmdAdd)
                Tip.Tip(0, 5) = "修改数据成功！"
            End If

        Catch ex As Exception
            ' Any exception from the database or grid skips the restore calls above, so the form
            ' stays in edit mode for the user to retry or cancel.
            Tip.Tip(1, 0) = "保存数据时发生错误，描述：" & ex.Message
        End Try


    End Sub

    Private Sub cmdDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDelete.Click
        Try
            ' The prompt names the current row's caption; answering No leaves both the table and
            ' grd untouched.
            Dim Answer As Object = MsgBox("您确定要删除（" & grd.CellText(, grd.ToCol("名称")) & "）吗？", MsgBoxStyle.YesNo Or MsgBoxStyle.Question)
            If Answer = MsgBoxResult.No Then Exit Sub
            ' The database row is deleted before the grid row, so if the Delete throws, grd still
            ' shows the record.
            AdoNet.ExecuteTrans("Delete From " & mvarTableName & " Where Code='" & Replace(grd.CellText(, grd.ToCol("编码")), "'", "''") & "'")
            grd.RemoveRow()
            Tip.Tip(0, 3) = "删除数据成功！"
        Catch ex As Exception
            Tip.Tip(1, 5) = "删除数据时发生错误，描述：" & ex.Message
        End Try
    End Sub

    ''' <summary>
    ''' Empty and Overridable, so a derived form can react when the caption box is enabled or
    ''' disabled.
    ''' </summary>
    Public Overridable Sub txtCaption_EnabledChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCaption.EnabledChanged
        '增加识别
    End Sub

    Public Overridable Sub txtCode_EnabledChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCode.EnabledChanged
        '增加识别
    End Sub

End Class
