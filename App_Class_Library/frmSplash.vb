' Shows a splash screen with the product name and version, then closes itself once a timer has
' advanced the progress bar to its maximum. Loading shows and repaints the form before starting
' the timer. Each tick raises the bar by one, and closing ends the message loop on the current
' thread.
Partial Public Class frmSplash

    Public Sub New()
        MyBase.New()

        '该调用是 Windows 窗体设计器所必需的。
        InitializeComponent()

        pgb.Value = 0
    End Sub

    Private ApCls As New AppConfig
    Private Sub frmSplash_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Show()
        Me.Refresh()
        Me.tmrLoad.Enabled = True
    End Sub

    Private Sub frmSplash_Closed(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Closed
        Try
            ' Closing the splash ends this thread's message loop; any error here is ignored.
            Application.ExitThread()
            Me.Dispose(True)
        Catch
        End Try
    End Sub
    Private Sub tmrLoad_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrLoad.Tick
        Try
            If pgb.Maximum <= pgb.Value Then
                tmrLoad.Enabled = False
                ' Under Mono a modal window on the main thread (the login) disables every open form, this one too,
                ' and a disabled form ignores Close.
                Enabled = True
                Close()
                Exit Sub
            Else
                pgb.Value += 1
            End If
            ' Lets pending paint messages run so the bar visibly moves between ticks.
            Application.DoEvents()
        Catch
        End Try
    End Sub
    Private Sub frmSplash_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles MyBase.Paint
        ' Create graphics object for drawing.
        Try
            ' Draws the texts at the labels' positions with their fonts and colours, taking the
            ' values from AppConfig rather than from the labels.
            Using myGraphics As Graphics = Me.CreateGraphics(), _
                  capBrush As New SolidBrush(lblCaption.ForeColor), verBrush As New SolidBrush(lblVer.ForeColor)

                ' Draw string to screen.
                myGraphics.DrawString(ApCls.Product, lblCaption.Font, _
                    capBrush, lblCaption.Left, lblCaption.Top)
                myGraphics.DrawString("版本：" & ApCls.Version, lblVer.Font, _
                    verBrush, lblVer.Left, lblVer.Top)
            End Using
        Catch
        End Try
    End Sub

    Private Sub lblCaption_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblCaption.Click

    End Sub
End Class
