Partial Class frmFeeGongTan_ShuLiang
    Inherits 物业收费系统_单机版_.frmFeeGongTan

    '窗体重写 Dispose，以清理组件列表。
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Windows 窗体设计器所必需的
    Private components As System.ComponentModel.IContainer

    '注意: 以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。  
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.SuspendLayout()
        '
        'frmFeeGongTan_ShuLiang
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 14)
        Me.ClientSize = New System.Drawing.Size(631, 377)
        Me.Name = "frmFeeGongTan_ShuLiang"
        Me.Tag = ""
        Me.Text = "费用公摊处理页面【按使用量公摊】"
        Me.ResumeLayout(False)

    End Sub

End Class
