Partial Public Class frmPassWordChange
    Inherits System.Windows.Forms.Form

#Region " Windows 窗体设计器生成的代码 "

    Public Sub New(ByRef m_UserInfo As ZalvaNor.UserInformation)
        MyBase.New()
        'Windows 窗体设计器所必需的
        InitializeComponent()
        UserInfo = m_UserInfo
    End Sub

#End Region
    Private v_UserInfo As ZalvaNor.UserInformation

    Public Property UserInfo() As ZalvaNor.UserInformation
        Get
            UserInfo = v_UserInfo
        End Get
        Set(ByVal Value As ZalvaNor.UserInformation)
            v_UserInfo = Value
        End Set
    End Property

    ''' <summary>
    ''' Stays False, the Boolean default, unless the database update succeeds, so closing the form
    ''' any other way also reports False.
    ''' </summary>
    Private v_ReturnValue As Boolean
    Public Property ReturnValue() As Boolean
        Get
            ReturnValue = v_ReturnValue
        End Get
        Set(ByVal Value As Boolean)
            v_ReturnValue = Value
        End Set
    End Property

    Private Sub cmdCancel_Click(ByVal Sender As Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        ReturnValue = False
        Me.Close()
    End Sub

    Private Sub cmdOK_Click(ByVal Sender As Object, ByVal e As System.EventArgs) Handles cmdOK.Click

        If txtOldPWD.Text <> UserInfo.PWD Then
            MsgBox("输入的原来密码错误！请重新输入 . . .", MsgBoxStyle.Critical, "密码变更")
            txtOldPWD.Focus()
            txtOldPWD.SelectAll()
            Exit Sub
        End If
        ' The checks run in order: old password, then non-empty new password, then a match with
        ' the confirmation box. Each failure refocuses the offending box and exits without
        ' touching ReturnValue.
        If txtPWDone.Text = "" Then
            MsgBox("您输入的变更密码不能空！", MsgBoxStyle.Critical, "密码变更")
            txtPWDone.Focus()
            txtPWDone.SelectAll()
            Exit Sub
        End If

        If txtPWDone.Text <> txtPWDtwo.Text Then
            MsgBox("您输入的变更密码错误！", MsgBoxStyle.Critical, "密码变更")
            txtPWDone.Focus()
            txtPWDone.SelectAll()
            Exit Sub
        End If

        Try
            Dim theAppConfig As New AppConfig()
            Dim ADO As New ZalvaNor.ADO_Dot_Net(theAppConfig.ConnectString)
            Dim [lib] As New ZalvaNor.Xor_Encrypt
            ' Every value has each single quote doubled so it stays inside its SQL string literal.
            ' The new password is written encrypted, and the user name is updated in the same
            ' statement.
            ADO.CommandTo("Update Operator Set PWD='" & Replace([lib].Encrypt(txtPWDone.Text), "'", "''") & "',UNM='" & Replace(txtUNM.Text, "'", "''") & "' Where UID='" & Replace(UserInfo.UID, "'", "''") & "'")
            ' This runs only if CommandTo did not throw, so on failure UserInfo keeps its old
            ' password and name.
            UserInfo.PWD = txtPWDone.Text
            UserInfo.UNM = txtUNM.Text
            ReturnValue = True
            MsgBox("变更密码成功！", MsgBoxStyle.Exclamation)
            Me.Close()
        Catch ex As Exception
            ReturnValue = False
            MsgBox("变更密码时有错误发生！描述：" & ex.Message, MsgBoxStyle.Critical)
        End Try

    End Sub

    Private Sub frmPassWordChange_Load(ByVal Sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        lblCurrentUserName.Text = UserInfo.UID & " (" & UserInfo.UNM & ")"

        Call ZalvaNor.ActiveX_Property.Texts("", txtOldPWD, txtPWDone, txtPWDtwo, UserInfo.UNM, txtUNM)
        ' Centers the form in the primary screen's working area. For example, a width of 1920 and
        ' a form width of 400 give 960 − 200 = 760.
        Me.Left = System.Windows.Forms.Screen.PrimaryScreen.WorkingArea.Width / 2 - Me.Width / 2
        Me.Top = System.Windows.Forms.Screen.PrimaryScreen.WorkingArea.Height / 2 - Me.Height / 2

    End Sub

    Private Sub txtPWDtwo_Enter(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles txtPWDtwo.Enter
        txtPWDtwo.SelectAll()
    End Sub

    Private Sub txtUNM_Enter(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles txtUNM.Enter
        txtUNM.SelectAll()
    End Sub
End Class
