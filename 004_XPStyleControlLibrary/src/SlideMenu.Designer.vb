Partial Class SlideMenu
    Inherits System.Windows.Forms.UserControl

    'UserControl 重写 Dispose，以清理组件列表。
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Windows 窗体设计器所必需的
    Private components As System.ComponentModel.IContainer

    Friend WithEvents pnlDownImage As System.Windows.Forms.Panel
    Friend WithEvents pnlUpImage As System.Windows.Forms.Panel
    Friend WithEvents pnlUpImage_MouseEnter As System.Windows.Forms.Panel
    Friend WithEvents mImageList As System.Windows.Forms.ImageList
    Friend WithEvents tmrTurnIn As System.Windows.Forms.Timer
    Friend WithEvents tmrTurnOut As System.Windows.Forms.Timer
    Friend WithEvents pnlDownImage_MouseEnter As System.Windows.Forms.Panel
    Friend WithEvents tmrTest As System.Windows.Forms.Timer
    Friend WithEvents tmrDelay As System.Windows.Forms.Timer
End Class
