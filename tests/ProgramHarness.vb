Imports System.Reflection
Imports 物业收费系统_单机版_

' The program as MainSub.Main joins it, on a new database in the test folder, with admin logged in through the
' login window; and the answering of the message boxes and dialogs that the screens show.
Module ProgramHarness
    ' What the message boxes said during the last Answering call
    Public ReadOnly Said As New List(Of String)
    Private Started As Boolean

    Sub Start()
        If Started Then Exit Sub
        Started = True
        For Each f As String In IO.Directory.GetFiles(AppDomain.CurrentDomain.BaseDirectory, "PropertyFee.mdb*")
            IO.File.Delete(f)
        Next
        ApCls = New AppConfig
        ApCls.Parameter("小区编码") = "0000"
        ApCls.Parameter("小区名称") = "默认小区"
        AdoNet = New ADO_Dot_Net(ApCls.ConnectString)
        UserInfo = New UserInformation
        Fun = New Functions
        FCL = New FormsCollect
        Err = New Error_Dispose
        Dim frmMain As New MDIfrmMain
        Tip = frmMain.TipBar1
        FCL.MdiForm = frmMain
        MDIMainForm = frmMain
        Answering(Sub() frmMain.Show(), , Sub(f) LogIn(f, "admin", "admin"))
    End Sub

    ' Fills the login window and presses its login picture
    Sub LogIn(ByVal f As Form, ByVal UID As String, ByVal PWD As String)
        Dim Login As App_Class_Library.frmLogin = TryCast(f, App_Class_Library.frmLogin)
        If Login Is Nothing Then Exit Sub
        Login.txtUID.Text = UID
        Login.txtPWD.Text = PWD
        Fire(Login, "picLogin_Click")
    End Sub

    ' Runs Action; meanwhile each message box is read into Said and answered with Reply (the n-th box with
    ' Replies(n) when given), and each other modal window is handed to OnDialog
    Sub Answering(ByVal Action As Action, Optional ByVal Reply As DialogResult = DialogResult.OK, _
                  Optional ByVal OnDialog As Action(Of Form) = Nothing, Optional ByVal Replies As DialogResult() = Nothing)
        Said.Clear()
        Dim t As New Timer With {.Interval = 50}
        AddHandler t.Tick, Sub()
                               For Each f As Form In Application.OpenForms.Cast(Of Form)().ToArray()
                                   If f.GetType().Name = "MessageBoxForm" Then
                                       Said.Add(CStr(f.GetType().GetField("msgbox_text", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(f)))
                                       f.DialogResult = If(Replies IsNot Nothing AndAlso Said.Count <= Replies.Length, Replies(Said.Count - 1), Reply)
                                   ElseIf f.Modal AndAlso OnDialog IsNot Nothing Then
                                       OnDialog(f)
                                   End If
                               Next
                           End Sub
        t.Start()
        Try
            Action()
            Application.DoEvents()
        Finally
            t.Dispose()
        End Try
    End Sub

    ' A query on the program's database
    Function Sql(ByVal s As String) As DataTable
        Return New ADO_Dot_Net(ApCls.ConnectString).DataTableTo(s)
    End Function

    ' The text that Action printed of the report named Report
    Function Printed(ByVal Report As String, ByVal Action As Action) As String
        Dim folder As String = IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Printed")
        Dim before As String() = If(IO.Directory.Exists(folder), IO.Directory.GetFiles(folder), {})
        Action()
        Return IO.File.ReadAllText(IO.Directory.GetFiles(folder, "*_" & Report & ".txt").Except(before).Single())
    End Function

    ' Action opens the one preview window; its 打印 button prints the report
    Function Previewed(ByVal Report As String, ByVal Action As Action) As String
        Return Printed(Report, Sub()
                                   Action()
                                   Dim v = MDIMainForm.MdiChildren.OfType(Of App_Class_Library.frmPrintView)().Single()
                                   Fire(v, "cmdPrint_Click")
                                   v.Close()
                               End Sub)
    End Function

    ' Calls a screen's own event handler, as a click on its control does
    Sub Fire(ByVal Target As Object, ByVal Handler As String, Optional ByVal e As EventArgs = Nothing)
        Target.GetType().GetMethod(Handler, BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.NonPublic) _
              .Invoke(Target, New Object() {Target, If(e, EventArgs.Empty)})
    End Sub
End Module
