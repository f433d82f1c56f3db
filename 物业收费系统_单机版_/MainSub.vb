' Starts the program as a single running copy, shows a splash form on its own thread, builds the
' shared objects held in the Variable module, and then runs the MDI main form's message loop. Main
' must fill those globals, above all MDIMainForm, before any other code here uses them.
' MainMenuSet switches the main form's toolbar buttons and menus between a logged-in state and a
' logged-out state.
Imports ZalvaNor
Imports App_Class_Library

Public Class Splasher
    '构造函数
    Public Sub New()
        MyBase.New()
    End Sub

    '创建Splash窗体
    Private Shared mySplasher As frmSplash

    '创建线程来承载Splash
    Private Shared MySplashThread As System.Threading.Thread

    '线程过程来实例化和运行Splash窗体
    Public Shared Sub ShowThread()
        mySplasher = New frmSplash
        ' Application.Run gives the splash form its own message loop on this thread, so it keeps
        ' drawing while Main builds the other objects.
        Application.Run(mySplasher)
    End Sub

    '用于显示Splash对象的共享方法
    Public Shared Sub Show()
        ' The thread field is never reset here, so only the first call starts a splash and later
        ' calls return at once.
        If MySplashThread Is Nothing = False Then Exit Sub
        MySplashThread = New System.Threading.Thread(AddressOf ShowThread)
        ' As a background thread, the splash loop does not keep the process alive once the main
        ' loop ends.
        MySplashThread.IsBackground = True
        MySplashThread.ApartmentState = Threading.ApartmentState.STA
        MySplashThread.Start()
    End Sub

End Class

Public Class MainMenuSet
    ''' <summary>
    ''' The With block runs after the loops, so its settings override them: re-login is off, and
    ''' MenuItem13 is on only when UserInfo.PPD is SuperUser or higher.
    ''' </summary>
    Sub LogIn()
        Dim Odb As ToolBarButton
        For Each Odb In MDIMainForm.tbrToolBar.Buttons
            Odb.Enabled = True
        Next
        Dim i As XP_Style_Control_Library.MenuItem
        For Each i In MDIMainForm.MainMenu1.MenuItems
            i.Enabled = True
        Next
        For Each i In MDIMainForm.MnuSystemSet.MenuItems
            i.Enabled = True
        Next
        With MDIMainForm
            .mnuReLogIn.Enabled = False
            .MenuItem13.Enabled = UserInfo.PPD >= UserInformation.UserPopedomEnum.SuperUser
        End With
    End Sub

    ''' <summary>
    ''' Open child forms are closed first, then only the exit button stays enabled on the toolbar.
    ''' </summary>
    Sub LogOut()
        Dim f As Form
        For Each f In MDIMainForm.MdiChildren
            f.Close()
        Next
        For Each db As ToolBarButton In MDIMainForm.tbrToolBar.Buttons
            If db Is MDIMainForm.tbrExitSystem Then
                db.Enabled = True
            Else
                db.Enabled = False
            End If
        Next
        For Each i As XP_Style_Control_Library.MenuItem In MDIMainForm.MainMenu1.MenuItems
            If i Is MDIMainForm.MnuSystemSet Then Continue For
            If i Is MDIMainForm.mnuTechnicSupport Then Continue For
            i.Enabled = False
        Next
        For Each i As XP_Style_Control_Library.MenuItem In MDIMainForm.MnuSystemSet.MenuItems
            i.Enabled = False
        Next
        ' The loop above disabled every system-settings item, so the entries needed to log in
        ' again or to quit are re-enabled afterwards.
        With MDIMainForm
            .MnuSystemSet.Enabled = True
            .mnuReLogIn.Enabled = True
            .mnuSystemExit.Enabled = True
        End With
    End Sub
End Class

Module Variable
    Public ApCls As AppConfig
    Public AdoNet As ADO_Dot_Net
    Public UserInfo As UserInformation
    Public Fun As Functions
    Public FCL As FormsCollect
    Public MDIMainForm As MDIfrmMain
    Public MoneyDispose As Functions.MoneyDisposeEnum
    Public Tip As New TipBar
    Public Err As Error_Dispose
    Public CurrentXiaoQuName As String
    Public CurrentXiaoQuCode As String
    Public Const FenMingName As String = ""
End Module

Module MainSub
    <STAThread()> _
    Public Sub Main()
        Try
            Dim CurrentProcess As Diagnostics.Process = Diagnostics.Process.GetCurrentProcess
            Dim SameNameProcesses() As Diagnostics.Process = Diagnostics.Process.GetProcessesByName(CurrentProcess.ProcessName)
            ' The list includes this process, so an upper bound above 0 means at least one other
            ' copy with the same name.
            If UBound(SameNameProcesses) > 0 Then
                ' No (the default) ends this copy, while Yes kills every other copy.
                If MsgBox("您需要加载的程序正在运行 ..." & vbNewLine & vbNewLine & "是否重新加载？", MsgBoxStyle.YesNo Or MsgBoxStyle.Question Or MsgBoxStyle.DefaultButton2, "重新加载？") = MsgBoxResult.No Then
                    CurrentProcess.Kill()
                Else
                    For Each p As Diagnostics.Process In SameNameProcesses
                        If p Is CurrentProcess = False Then
                            p.Kill()
                        End If
                    Next
                End If
            End If
            Splasher.Show()
            ApCls = New AppConfig
            ' The connection string comes from ApCls, so ApCls must be created first.
            AdoNet = New ADO_Dot_Net(ApCls.ConnectString)
            UserInfo = New UserInformation
            Fun = New Functions
            FCL = New FormsCollect
            ' Until Err exists, a failure is shown in a plain message box instead.
            Err = New Error_Dispose
            Dim frmMain As New MDIfrmMain
            Tip = frmMain.TipBar1
            FCL.MdiForm = frmMain
            ' MainMenuSet reads MDIMainForm, so it is set before the form runs.
            MDIMainForm = frmMain
            ' A blank setting selects 厘位四舍五入, while a setting of "2" becomes enum value 2 through
            ' CInt.
            If Trim(ApCls.Parameter("货币角分位处理方式")) = "" Then
                MoneyDispose = Functions.MoneyDisposeEnum.厘位四舍五入
            Else
                MoneyDispose = CInt(ApCls.Parameter("货币角分位处理方式"))
            End If
            Application.Run(frmMain)
        Catch ex As ObjectDisposedException When MDIMainForm.IsDisposed
            ' Under Mono, Application.ExitThread at the login (cancel, third failure) disposes the main
            ' window inside its Load, where Windows only ends the message loop: the program just ends.
        Catch ex As Exception
            If Err Is Nothing Then
                MsgBox(ex.ToString())
            Else
                Err.Disposal(ex, False, "")
            End If
        End Try
    End Sub
End Module
