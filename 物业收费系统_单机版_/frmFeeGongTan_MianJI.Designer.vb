Partial Public Class frmFeeGongTan_MianJI
    Inherits frmFeeGongTan

    '这个过程由 Windows 窗体设计器所必需的。
    Private components As System.ComponentModel.IContainer

    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    '注意: 以下过程是 Windows 窗体设计器所必需的
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.SuspendLayout()
        '
        'frmFeeGongTan_MianJI
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 14)
        Me.ClientSize = New System.Drawing.Size(631, 377)
        Me.Name = "frmFeeGongTan_MianJI"
        Me.Tag = " "
        Me.Text = "费用公摊处理页面【按面积公摊】"
        Me.ResumeLayout(False)

    End Sub

End Class
