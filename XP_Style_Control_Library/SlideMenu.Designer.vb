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

    '注意: 以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。
    '不要使用代码编辑器修改它。
    '四个图片面板只保存标题栏的背景图(收起/展开 × 常态/鼠标进入)，不加入 Me.Controls。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(SlideMenu))
        Me.pnlDownImage = New System.Windows.Forms.Panel
        Me.pnlUpImage = New System.Windows.Forms.Panel
        Me.pnlUpImage_MouseEnter = New System.Windows.Forms.Panel
        Me.mImageList = New System.Windows.Forms.ImageList(Me.components)
        Me.tmrTurnIn = New System.Windows.Forms.Timer(Me.components)
        Me.tmrTurnOut = New System.Windows.Forms.Timer(Me.components)
        Me.pnlDownImage_MouseEnter = New System.Windows.Forms.Panel
        Me.tmrTest = New System.Windows.Forms.Timer(Me.components)
        Me.tmrDelay = New System.Windows.Forms.Timer(Me.components)
        Me.SuspendLayout()
        '
        'pnlDownImage
        '
        Me.pnlDownImage.BackgroundImage = CType(resources.GetObject("pnlDownImage.BackgroundImage"), System.Drawing.Image)
        Me.pnlDownImage.Name = "pnlDownImage"
        Me.pnlDownImage.Size = New System.Drawing.Size(185, 25)
        '
        'pnlUpImage
        '
        Me.pnlUpImage.BackgroundImage = CType(resources.GetObject("pnlUpImage.BackgroundImage"), System.Drawing.Image)
        Me.pnlUpImage.Name = "pnlUpImage"
        Me.pnlUpImage.Size = New System.Drawing.Size(185, 25)
        '
        'pnlUpImage_MouseEnter
        '
        Me.pnlUpImage_MouseEnter.BackgroundImage = CType(resources.GetObject("pnlUpImage_MouseEnter.BackgroundImage"), System.Drawing.Image)
        Me.pnlUpImage_MouseEnter.Name = "pnlUpImage_MouseEnter"
        Me.pnlUpImage_MouseEnter.Size = New System.Drawing.Size(185, 25)
        '
        'mImageList
        '
        Me.mImageList.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        Me.mImageList.ImageSize = New System.Drawing.Size(32, 32)
        Me.mImageList.TransparentColor = System.Drawing.Color.Transparent
        '
        'tmrTurnIn
        '
        Me.tmrTurnIn.Interval = 10
        '
        'tmrTurnOut
        '
        Me.tmrTurnOut.Interval = 10
        '
        'pnlDownImage_MouseEnter
        '
        Me.pnlDownImage_MouseEnter.BackgroundImage = CType(resources.GetObject("pnlDownImage_MouseEnter.BackgroundImage"), System.Drawing.Image)
        Me.pnlDownImage_MouseEnter.Name = "pnlDownImage_MouseEnter"
        Me.pnlDownImage_MouseEnter.Size = New System.Drawing.Size(185, 25)
        '
        'tmrTest
        '
        Me.tmrTest.Interval = 50
        '
        'tmrDelay
        '
        Me.tmrDelay.Interval = 100
        '
        'SlideMenu
        '
        Me.Name = "SlideMenu"
        Me.Size = New System.Drawing.Size(195, 400)
        Me.ResumeLayout(False)

    End Sub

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
