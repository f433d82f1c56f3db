Imports ZalvaNor

Friend Class FrmUser

    ''' <summary>
    ''' Shared connection used by the selection lookup, the delete transaction and both save paths.
    ''' </summary>
    Dim AdoPro As New ADO_Dot_Net(ApCls.ConnectString)
    ''' <summary>
    ''' Set to True by cmdAdd and False by cmdEdit. cmdOK reads it to choose between an INSERT with
    ''' a duplicate check and an UPDATE keyed on the UID.
    ''' </summary>
    Dim isAdding As Boolean
    ''' <summary>
    ''' Passwords are stored through en.Encrypt when saved and passed through en.Decrypt when an
    ''' operator is selected, so the password box always holds the decrypted form.
    ''' </summary>
    Dim en As New Xor_Encrypt

    Private Sub CmbUser_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboUser.SelectedChanged
        Try
            ' Doubling single quotes keeps a UID such as O'Neil from ending the SQL literal early,
            ' and & "" turns a Nothing item into an empty string. If no row matches, the fields
            ' keep their previous contents.
            AdoPro.DataTableTo("Select * From Operator Where UID='" & Replace(cboUser.ItemData & "", "'", "''") & "'")
            With AdoPro
                If .Counts > 0 Then
                    txtUser.Text = .RowItem("UID")
                    txtName.Text = .RowItem("UNM") & ""
                    TxtPassword.Text = en.Decrypt(.RowItem("PWD") & "")
                    txtbeizhu.Text = .RowItem("Other") & ""
                    ' Picks the permission entry whose data equals the stored Pope value; a null
                    ' Pope becomes "" through & "".
                    cboPope.DataToItem(.RowItem("Pope") & "")
                End If
            End With
        Catch ex As Exception
            Tip.Tip(0, 3) = ex.Message
        End Try
    End Sub

    Private Sub cmdAdd_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdAdd.Click
        ' Blanks the entry fields and preselects UserInfo.PPD as the default permission for the
        ' new operator.
        Call ActiveX_Property.Texts("", txtUser, txtName, txtbeizhu, TxtPassword)
        cboPope.DataToItem(UserInfo.PPD)
        ' Locks the list and the other command buttons and opens the entry fields plus OK/Cancel,
        ' so add mode ends only through cmdOK or cmdCancel.
        Call ActiveX_Property.Enableds(False, cmdDelete, cmdAdd, cmdEdit, cmdExit, cboUser, True, cmdOK, cmdCancel, txtUser, txtName, TxtPassword, txtbeizhu, cboPope)
        ActiveX_Property.Focusing(txtUser)
        isAdding = True
    End Sub

    Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click
        ' cboUser is not among the controls passed to Enableds here, so it is re-enabled on its
        ' own.
        cboUser.Enabled = True
        Call ActiveX_Property.Enableds(True, cmdDelete, cmdAdd, cmdEdit, cmdExit, False, cmdOK, cmdCancel, txtUser, txtName, TxtPassword, txtbeizhu, cboPope)
        ' Reloads the selected operator from the database, which throws away any unsaved typing.
        CmbUser_SelectedIndexChanged(cboUser, New System.EventArgs())
    End Sub

    Private Sub cmdDelete_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdDelete.Click
        Dim lstIndex As Integer
        Try
            With AdoPro
                ' An empty list means there is no operator to delete.
                If cboUser.ItemCounts <= 0 Then Exit Sub
                If MsgBox("你确定要删除当前操作员吗？", MsgBoxStyle.OkCancel + MsgBoxStyle.Question, "请确认") = MsgBoxResult.Cancel Then Exit Sub
                ' Both deletes share one transaction so the Operator row and its Popedom rows go
                ' together. The Catch rollback undoes a half-finished delete.
                AdoPro.BeginTrans()
                AdoPro.ExecuteTrans("Delete From Operator Where UID='" & Replace(cboUser.ItemData & "", "'", "''") & "'")
                AdoPro.ExecuteTrans("Delete From Popedom where UID = '" & Replace(cboUser.ItemData & "", "'", "''") & "'")
                AdoPro.CommitTrans()
                lstIndex = cboUser.SelectedIndex
                ' The list entry is removed only after the commit succeeds.
                cboUser.ItemRemoveAt(cboUser.SelectedIndex)

                Tip.Tip(1, 0) = "删除成功完毕！"
                ActiveX_Property.Focusing(cboUser, 0.2)
            End With
        Catch ex As Exception
            AdoPro.RollbackTrans()
            Tip.Tip(1, 0) = "删除过程中发生错误！"
        End Try
    End Sub

    Private Sub cmdEdit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdEdit.Click
        ' txtUser stays disabled while editing because the UPDATE uses it as the row key.
        Call ActiveX_Property.Enableds(False, cmdDelete, cmdAdd, cmdEdit, cmdExit, cboUser, True, cmdOK, cmdCancel, txtName, TxtPassword, txtbeizhu, cboPope)
        ActiveX_Property.Focusing(txtName)
        isAdding = False
    End Sub

    Private Sub cmdExit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdExit.Click
        Me.Close()
    End Sub

    Private Sub cmdLookPassWord_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdLookPassWord.Click
        ' vbNullChar shows the password as plain text and "*" masks it, so each click flips
        ' between the two.
        If TxtPassword.PasswordChar = vbNullChar Then
            TxtPassword.PasswordChar = "*"
        Else
            TxtPassword.PasswordChar = vbNullChar
        End If
    End Sub

    Private Sub cmdLookPassWord_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdLookPassWord.Leave
        ' Moving focus off the button always re-masks the password.
        TxtPassword.PasswordChar = "*"
    End Sub

    Private Sub cmdOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOK.Click
        Dim userid As String
        Try
            userid = Trim(txtUser.Text)
            ' Checks run in the order code, name, password, permission. The first failure focuses
            ' that field and aborts the save.
            If userid = "" Then
                Tip.Tip(1, 5) = "用户编码不允许空！"
                ActiveX_Property.Focusing(txtUser)
                Exit Sub
            ElseIf txtName.Text = "" Then
                Tip.Tip(1, 5) = "用户姓名不能空！"
                ActiveX_Property.Focusing(txtName)
                Exit Sub
            ElseIf TxtPassword.Text = "" Then
                Tip.Tip(1, 5) = "用户密码不能空！"
                ActiveX_Property.Focusing(TxtPassword)
                Exit Sub
            ElseIf cboPope.SelectedIndex < 0 Then
                Tip.Tip(1, 5) = "必须选择用户所具有的权限！"
                ActiveX_Property.Focusing(cboPope)
                Exit Sub
            End If
            If isAdding Then
                ' UID must be unique, so an existing row with the same trimmed code blocks the
                ' insert.
                If AdoPro.DataTableTo("Select * From Operator Where UID='" & Replace(userid, "'", "''") & "'").Rows.Count > 0 Then
                    Tip.Tip(1, 5) = "编码不能重复！"
                    ActiveX_Property.Focusing(txtUser)
                    Exit Sub
                End If
                ' Dept is always written as '00'. Pope goes in unquoted from cboPope.ItemData;
                ' picking 普通用户 stores 2.
                AdoPro.ExecuteTrans("Insert Into Operator (UID,UNM,PWD,Other,Dept,Pope) Values ('" & Replace(userid, "'", "''") & _
                            "','" & Replace(txtName.Text, "'", "''") & "','" & Replace(en.Encrypt(TxtPassword.Text), "'", "''") & "','" & Replace(txtbeizhu.Text, "'", "''") & "','00'," & cboPope.ItemData & ")")
                cboUser.InsertItem(txtName.Text, userid)
                cboUser.SelectedIndex = cboUser.ItemCounts - 1
            Else
                ' The password is re-encrypted from the box on every edit, and the row is matched
                ' on txtUser.Text.
                AdoPro.ExecuteTrans("Update Operator Set UNM='" & Replace(txtName.Text, "'", "''") & "',PWD='" & Replace(en.Encrypt(TxtPassword.Text), "'", "''") & _
                        "',Other='" & Replace(txtbeizhu.Text, "'", "''") & "',Dept='00',Pope=" & cboPope.ItemData & " Where UID='" & Replace(txtUser.Text, "'", "''") & "'")
                ' Updates the display name of the current list entry to match the saved row.
                cboUser.ItemSet(cboUser.SelectedIndex, txtName.Text, txtUser.Text)
            End If
            cboUser.Enabled = True
            Call ActiveX_Property.Enableds(True, cmdDelete, cmdAdd, cmdEdit, cmdExit, False, cmdOK, cmdCancel, txtUser, txtName, TxtPassword, txtbeizhu, cboPope)
            Tip.Tip(1, 0) = "成功更新 ..."
        Catch ex As Exception
            Tip.Tip(1, 0) = "更新数据失败！错误描述：" & ex.Message
        End Try
    End Sub

    Private Sub FrmUser_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        ActiveX_Property.Texts("", cboUser, cboPope, txtUser, txtName, txtbeizhu, TxtPassword)
        ' Showing the form and pumping messages lets it paint before the operator query runs.
        Me.Show()
        Application.DoEvents()
        ' Only operators whose Pope is null or below 5 are listed, matching the five permission
        ' levels 0–4 built below.
        cboUser.DataSource("UNM", "UID") = Variable.AdoNet.DataTableTo("select * FROM Operator where pope is null or pope<" & 5 & " order by UID")
        With cboPope
            .Clear()
            .NewItem("无操作权", 0)
            .NewItem("只读权限", 1)
            .NewItem("普通用户", 2)
            .NewItem("高级用户", 3)
            .NewItem("超级用户", 4)
        End With
        ' Index -1 leaves nothing selected when there are no operators.
        If cboUser.Items.Count > 0 Then
            cboUser.SelectedIndex = 0
        Else
            cboUser.SelectedIndex = -1
        End If
    End Sub

    Private Sub FrmUser_Closed(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Closed
        FCL.UnLoad(Me)
    End Sub

    Private Sub cmbkeshi_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboPope.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Pressing Enter matches the typed text against item data, so typing 3 selects 高级用户.
            cboPope.DataToItem(cboPope.Text)
        End If
    End Sub
End Class
