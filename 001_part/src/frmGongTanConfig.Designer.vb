<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmGongTanConfig
    Inherits System.Windows.Forms.Form

    'Form 重写 Dispose，以清理组件列表。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtCode As XP_Style_Control_Library.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents cboType As XP_Style_Control_Library.ComboBox
    Friend WithEvents cboLinkTo As XP_Style_Control_Library.ComboBox
    Friend WithEvents Separator1 As XP_Style_Control_Library.Separator
    Friend WithEvents cmdReturn As XP_Style_Control_Library.Button
    Friend WithEvents cmdOK As XP_Style_Control_Library.Button
    Friend WithEvents cmdRefresh As XP_Style_Control_Library.Button
    Friend WithEvents grd As XP_Style_Control_Library.EditGrid
    Friend WithEvents txtCaption As XP_Style_Control_Library.TextBox
    Friend WithEvents txtDescription As XP_Style_Control_Library.TextBox
    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer
End Class
