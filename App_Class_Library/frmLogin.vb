Imports ZalvaNor
Imports ZalvaNor.UserInformation

Imports System.Data.OleDb

Imports VB = Microsoft.VisualBasic
''' <summary>
''' Login dialog that checks a user ID and password against the Operator table over OleDb. Callers
''' set the write-only options before showing it and read LogIn, Cancel, UID, UserName, Popedom and
''' Other after it closes. LogIn is True only after a matching row was found.
''' </summary>
Public Class frmLogin
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' When True, the final failed attempt and a confirmed cancel call Application.ExitThread
    ''' instead of only closing this form.
    ''' </summary>
    Private blnLogInFalseToEnd As Boolean = False
    Private mvarLogin As Boolean
    Private mvarCancel As Boolean
    Private mvarProduceName As String
    Private mvarCompany As String
    Private mvarPasswordChar As String
    ''' <summary>
    ''' Number of attempts allowed before the dialog gives up. Because the check is "&gt;=", a value
    ''' of 0 or less ends the dialog on the first failed attempt.
    ''' </summary>
    Private mvarMaxLogInCounts As Short = 3
    ''' <summary>
    ''' Counts only attempts that reached the database query. Submissions rejected for an empty user
    ''' ID or password are not counted.
    ''' </summary>
    Private tmpCurrentLogInCounts As Short = 0

    Private mvarUID As String
    Private mvarPWD As String

    Private mvarUserName As String
    Private mvarPopedom As UserPopedomEnum
    Private mvarUIDsetFocus As Boolean
    Private mvarPWDsetFocus As Boolean
    Private mvarOther As String

    ''' <summary>
    ''' Pixel offset used to shift the picture buttons down and right while they are pressed, so
    ''' they look pushed in.
    ''' </summary>
    Private ButtonDownStep As Short = 2
    Private LogInStation As Button_Station
    Private CancelStation As Button_Station
    Dim App As New AppConfig()
    ''' <summary>
    ''' Read once, when the form is constructed, so changes to the configuration after that are not
    ''' seen by this dialog.
    ''' </summary>
    Dim d_ConnectString As String = App.ConnectString

    ''' <summary>
    ''' Table and column names used to build the query and to read the matched row. Because they are
    ''' all non-empty, the empty-name branches in picLogin_Click never run.
    ''' </summary>
    Dim d_TableName As String = "Operator"
    Dim d_UserID As String = "UID"
    Dim d_PassWord As String = "PWD"
    Dim d_UserName As String = "UNM"
    Dim d_Popedom As String = "Pope"
    Dim d_Department As String = "Dept"

    Public WriteOnly Property LogInFalseToEnd() As Boolean
        Set(ByVal Value As Boolean)
            blnLogInFalseToEnd = Value
        End Set
    End Property

    Public ReadOnly Property LogIn() As Boolean
        Get
            LogIn = mvarLogin
        End Get
    End Property

    Public ReadOnly Property Cancel() As Boolean
        Get
            Cancel = mvarCancel
        End Get
    End Property

    Public ReadOnly Property UID() As String
        Get
            UID = mvarUID
        End Get
    End Property

    Public ReadOnly Property PWD() As String
        Get
            PWD = mvarPWD
        End Get
    End Property

    Public ReadOnly Property Popedom() As UserPopedomEnum
        Get
            Popedom = mvarPopedom
        End Get
    End Property
    Public ReadOnly Property UserName() As String
        Get
            UserName = mvarUserName
        End Get
    End Property

    Public ReadOnly Property Other() As String
        Get
            Other = mvarOther
        End Get
    End Property

    Public WriteOnly Property ProduceName() As String
        Set(ByVal Value As String)
            mvarProduceName = Value
        End Set
    End Property

    ''' <summary>
    ''' Pads the text with leading spaces so the scrolling label starts mostly blank. For example,
    ''' "ABC" (3 chars) gets 57 spaces, giving 60 chars in total. Text longer than 40 chars always
    ''' gets exactly 20 spaces.
    ''' </summary>
    Public WriteOnly Property Company() As String
        Set(ByVal Value As String)
            Dim i As Short = 40

            If Len(Value) <= i Then
                mvarCompany = Space(i + 20 - Len(Value)) & Value

            Else
                mvarCompany = Space(20) & Value
            End If
        End Set
    End Property

    Public WriteOnly Property PasswordChar() As String
        Set(ByVal Value As String)
            mvarPasswordChar = Value
        End Set
    End Property

    Public WriteOnly Property MaxLogInCounts() As Short
        Set(ByVal Value As Short)
            mvarMaxLogInCounts = Value
        End Set
    End Property

    ''' <summary>
    ''' Runs on every activation, including after a message box closes, so the user ID is reselected
    ''' each time.
    ''' </summary>
    Private Sub frmLogin_Activated(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Activated
        If txtUID.Enabled Then
            txtUID.SelectAll()
            txtUID.Focus()
        End If

    End Sub

    ''' <summary>
    ''' Falls back to AppConfig values for the product and company captions. The scroll timer is
    ''' disabled when the caption is only blank.
    ''' </summary>
    Private Sub frmLogin_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Me.Width = 388
        Me.Height = 243

        If mvarProduceName <> "" Then lblProduceName.Text = mvarProduceName Else lblProduceName.Text = App.Product
        If mvarCompany <> "" Then lblCompany.Text = mvarCompany Else lblCompany.Text = ":: " & App.Company & " :: " & App.Address & "  " & App.Tel
        If Len(Trim(lblCompany.Text)) <= 0 Then
            tmrScroll.Enabled = False
        Else
            tmrScroll.Enabled = True
        End If

        txtUID.Text = mvarUID
        txtPWD.Text = mvarPWD

        If mvarPasswordChar = "" Then
            mvarPasswordChar = "*"
        End If

        txtPWD.PasswordChar = mvarPasswordChar
        ' Records the resting positions of the picture buttons. The MouseDown and MouseUp handlers
        ' offset from these values, so they rely on Load having run first.
        LogInStation.XX = picLogin.Left
        LogInStation.YY = picLogin.Top
        CancelStation.XX = picCancel.Left
        CancelStation.YY = picCancel.Top
    End Sub

    Private Sub picCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles picCancel.Click
        Dim button As String
        ' Style 36 is Question plus YesNo, so only a Yes answer cancels. A No answer leaves the
        ' dialog open.
        button = CStr(MsgBox("您真的要取消登录吗？", 36, "用户登录"))

        If button = CStr(MsgBoxResult.Yes) Then
            mvarCancel = True
            mvarLogin = False
            If blnLogInFalseToEnd Then
                Application.ExitThread()
            Else
                Me.Close()
            End If
        End If
    End Sub

    Private Sub picCancel_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles picCancel.MouseDown
        picCancel.Top = CancelStation.YY + ButtonDownStep
        picCancel.Left = CancelStation.XX + ButtonDownStep

    End Sub

    Private Sub picCancel_MouseUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles picCancel.MouseUp
        picCancel.Top = CancelStation.YY
        picCancel.Left = CancelStation.XX

    End Sub

    ''' <summary>
    ''' Validates that both fields are filled, counts the attempt, and loads every row with the
    ''' entered UID. It then compares the stored password with the encrypted form of the typed one.
    ''' </summary>
    Private Sub picLogin_Click(ByVal sender As System.Object, ByVal eventArgs As System.EventArgs) Handles picLogin.Click
        Dim mySQL As String

        If txtUID.Text = "" Then
            MsgBox("用户名不能空！", MsgBoxStyle.OKOnly + MsgBoxStyle.Exclamation)
            txtUID.Focus()
            txtUID.SelectAll()
            Exit Sub
        ElseIf txtPWD.Text = "" Then
            MsgBox("用户密码不能空！", MsgBoxStyle.OKOnly + MsgBoxStyle.Exclamation)
            txtPWD.Focus()
            txtPWD.SelectAll()
            Exit Sub
        End If
        Dim d_OleDbDataAdapter As OleDbDataAdapter
        Dim d_OleDbConnection As OleDbConnection
        Dim d_OleDbCommand As OleDbCommand
        Dim ds As New DataTable
        Dim dr As DataRow

        d_OleDbCommand = New OleDbCommand
        d_OleDbDataAdapter = New OleDbDataAdapter
        d_OleDbConnection = New OleDbConnection(d_ConnectString)
        Try
            ' The attempt is counted before the query runs, so an attempt that throws is still
            ' counted.
            tmpCurrentLogInCounts = tmpCurrentLogInCounts + 1
            Dim i As Short
            ' OleDb binds "?" placeholders by position. The parameter name added below is
            ' therefore not what links the value to the query.
            mySQL = "Select * From " & d_TableName & " Where (" & d_UserID & "=?)"
            d_OleDbCommand.Connection = d_OleDbConnection
            If d_OleDbConnection.State = ConnectionState.Closed Then d_OleDbConnection.Open()

            d_OleDbCommand.CommandText = mySQL
            d_OleDbCommand.Parameters.Add(New OleDbParameter("@" & d_UserID, txtUID.Text))
            d_OleDbDataAdapter.SelectCommand = d_OleDbCommand
            d_OleDbDataAdapter.Fill(ds)

            ' No row for this UID. On the last allowed attempt the dialog ends, otherwise focus
            ' returns to the user ID box. Exit Sub here still runs the Finally block.
            If ds.Rows.Count <= 0 Then
                If tmpCurrentLogInCounts >= mvarMaxLogInCounts Then

                    If blnLogInFalseToEnd Then
                        MsgBox("您不是合法的登录用户，系统将要立即关闭 . . .", MsgBoxStyle.OKOnly + MsgBoxStyle.Exclamation, "系统关闭")
                        Application.ExitThread()
                    Else
                        MsgBox("您不是合法的登录用户 . . .", MsgBoxStyle.OKOnly + MsgBoxStyle.Exclamation, "登录失败")
                        Me.Close()

                    End If
                    Exit Sub
                End If

                MsgBox("您输入的用户名不正确！请重新输入 . . . ", MsgBoxStyle.OKOnly + MsgBoxStyle.Information, "用户登录")
                txtUID.Focus()
                txtUID.SelectAll()
                Exit Sub
            End If

            Dim objXor_Encrypt As New Xor_Encrypt
            ' The stored column holds the encrypted text, so the typed password is encrypted the
            ' same way before comparing.
            Dim TemPWD As String = objXor_Encrypt.Encrypt(txtPWD.Text)

            ' Several rows may share a UID. The first row whose password matches supplies the user
            ' name, popedom and department.
            For i = 0 To ds.Rows.Count - 1
                dr = ds.Rows(i)
                ' Appending "" turns the field into a string so it can be compared as text.
                If dr(d_PassWord) & "" = TemPWD Then
                    mvarUID = txtUID.Text
                    mvarPWD = txtPWD.Text
                    If d_UserName = "" Then
                        mvarUserName = ""
                    Else
                        mvarUserName = dr(d_UserName) & ""
                    End If

                    If d_Popedom = "" Then
                        mvarPopedom = 0
                    Else
                        ' Val reads the leading number from the column text, so a non-numeric
                        ' value yields 0.
                        mvarPopedom = Val(dr(d_Popedom) & "")
                    End If

                    If d_Department = "" Then
                        mvarOther = ""
                    Else
                        mvarOther = dr(d_Department) & ""
                    End If

                    mvarLogin = True
                    mvarCancel = False
                    Me.Close()

                    Exit Sub
                End If
            Next i

            ' Reached only when UID rows exist but none matched the password. The same attempt
            ' limit applies as for an unknown UID.
            If tmpCurrentLogInCounts >= mvarMaxLogInCounts Then
                If blnLogInFalseToEnd Then

                    MsgBox("您不是合法的登录用户，系统将要立即关闭 . . .", MsgBoxStyle.OKOnly + MsgBoxStyle.Exclamation, "系统关闭")
                    Application.ExitThread()
                Else
                    MsgBox("您不是合法的登录用户 . . .", MsgBoxStyle.OKOnly + MsgBoxStyle.Exclamation, "登录失败")
                    Me.Close()
                End If
            Else
                MsgBox("您输入的用户密码不正确！请重新输入 . . . ", MsgBoxStyle.OKOnly + MsgBoxStyle.Information, "用户登录")
                txtPWD.Focus()
                txtPWD.SelectAll()
            End If

        Catch ex As Exception
            MsgBox("系统进行登录时出现不可抗拒的错误！" & vbCrLf & vbCrLf & "错误描述:" & ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.OKOnly, "严重错误")
            Me.Close()

        Finally
            ' Runs on every exit from the Try, including the early Exit Sub paths, so the
            ' connection opened above is always closed.
            ds.Dispose()
            d_OleDbDataAdapter.Dispose()
            d_OleDbCommand.Dispose()
            d_OleDbConnection.Close()

        End Try

    End Sub

    Private Sub picLogin_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles picLogin.MouseDown
        picLogin.Top = LogInStation.YY + ButtonDownStep
        picLogin.Left = LogInStation.XX + ButtonDownStep
    End Sub

    Private Sub picLogin_MouseUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles picLogin.MouseUp
        picLogin.Top = LogInStation.YY
        picLogin.Left = LogInStation.XX
    End Sub

    Private Sub tmrScroll_Tick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles tmrScroll.Tick
        ' Rotates the caption left by one character per tick, moving the first character to the
        ' end. For example, "ABC" becomes "BCA".
        lblCompany.Text = Mid(lblCompany.Text, 2) & Mid(lblCompany.Text, 1, 1)
    End Sub

    Private Sub txtPWD_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtPWD.KeyDown
        Select Case e.KeyCode

            Case System.Windows.Forms.Keys.Enter
                ' Enter in the password box runs the same path as clicking the login picture,
                ' without the pressed-button offset.
                picLogin_Click(picLogin, New System.EventArgs())

            Case System.Windows.Forms.Keys.Up
                txtUID.Focus()

            Case System.Windows.Forms.Keys.Right
                picCancel.Focus()

        End Select

    End Sub

    Private Sub txtUID_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtUID.KeyDown
        Select Case e.KeyCode
            ' Shift or Ctrl toggles masking of the user ID. It switches between the password box's
            ' mask character and no mask.
            Case System.Windows.Forms.Keys.ShiftKey, System.Windows.Forms.Keys.ControlKey, System.Windows.Forms.Keys.Control
                If txtUID.PasswordChar = txtPWD.PasswordChar Then
                    txtUID.PasswordChar = ""
                Else
                    txtUID.PasswordChar = txtPWD.PasswordChar
                End If

            ' Down or Enter moves to the password box, so pressing Enter twice submits the form
            ' through txtPWD_KeyDown.
            Case System.Windows.Forms.Keys.Down, System.Windows.Forms.Keys.Enter
                txtPWD.Focus()

            Case System.Windows.Forms.Keys.Right
                picLogin.Focus()

        End Select


    End Sub

    Private Sub frmLogin_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Closed
        Me.Close()
    End Sub

    ''' <summary>
    ''' Holds a button's resting Left and Top values, captured in frmLogin_Load.
    ''' </summary>
    Private Structure Button_Station
        Dim XX As Long
        Dim YY As Long
    End Structure
End Class
