<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmYearGraph
    Inherits System.Windows.Forms.Form

    'Form 重写 Dispose，以清理组件列表。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents grp As XP_Style_Control_Library.Graph
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cboYear As XP_Style_Control_Library.ComboBox
    Friend WithEvents cboXiaoQu As XP_Style_Control_Library.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cboFeeItem As XP_Style_Control_Library.ComboBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents cmdReturn As XP_Style_Control_Library.Button
    Friend WithEvents cmdPrint As XP_Style_Control_Library.Button
    Friend WithEvents cboZhuang As XP_Style_Control_Library.ComboBox
    Friend WithEvents HScrollBar1 As XP_Style_Control_Library.SlideBar
    Friend WithEvents Label2 As System.Windows.Forms.Label

    'Form1 的 Windows 窗体设计器所必需的
    Private components As System.ComponentModel.IContainer

    '注意: 以下过程是 Windows 窗体设计器所必需的
    '可使用 Windows 窗体设计器修改它。  
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.grp = New XP_Style_Control_Library.Graph
        Me.Label1 = New System.Windows.Forms.Label
        Me.cboYear = New XP_Style_Control_Library.ComboBox
        Me.cboXiaoQu = New XP_Style_Control_Library.ComboBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.cboZhuang = New XP_Style_Control_Library.ComboBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.cboFeeItem = New XP_Style_Control_Library.ComboBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.cmdReturn = New XP_Style_Control_Library.Button
        Me.cmdPrint = New XP_Style_Control_Library.Button
        Me.HScrollBar1 = New XP_Style_Control_Library.SlideBar
        Me.Label2 = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'grp
        '
        Me.grp.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.grp.AxesCaption_X = "月份"
        Me.grp.AxesCaption_Y = Nothing
        Me.grp.ColumnMaxValues = CType(1000, Long)
        Me.grp.ColumnMinValues = 0
        Me.grp.ForeColor = System.Drawing.Color.LimeGreen
        Me.grp.GridColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.grp.Location = New System.Drawing.Point(6, 12)
        Me.grp.MaxDisplayRowsCount = CType(12, Short)
        Me.grp.Name = "grp"
        Me.grp.RowField = "month"
        Me.grp.Size = New System.Drawing.Size(646, 278)
        Me.grp.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(40, 326)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(42, 17)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "年度："
        '
        'cboYear
        '
        Me.cboYear.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cboYear.BackColor = System.Drawing.Color.White
        Me.cboYear.Caption = "cboYear"
        Me.cboYear.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cboYear.DropDownStyle = XP_Style_Control_Library.ComboBox.DropStyle.DropList
        Me.cboYear.EnterFindItem = True
        Me.cboYear.EnterNullSendTab = False
        Me.cboYear.EnterSendTab = False
        Me.cboYear.Location = New System.Drawing.Point(82, 322)
        Me.cboYear.MaxDropDownItemCounts = CType(8, Short)
        Me.cboYear.Name = "cboYear"
        Me.cboYear.OnlyNumeric = False
        Me.cboYear.OnlyRead = False
        Me.cboYear.SelectedIndex = -1
        Me.cboYear.SelectionLength = 0
        Me.cboYear.SelectionStart = 0
        Me.cboYear.Size = New System.Drawing.Size(110, 21)
        Me.cboYear.TabIndex = 3
        Me.cboYear.ZHUIHOUJIAZHAI = "最后加载的属性，为了控制自定义控件属性加载的顺序！"
        '
        'cboXiaoQu
        '
        Me.cboXiaoQu.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cboXiaoQu.BackColor = System.Drawing.Color.White
        Me.cboXiaoQu.Caption = "cboXiaoQu"
        Me.cboXiaoQu.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cboXiaoQu.DropDownStyle = XP_Style_Control_Library.ComboBox.DropStyle.DropList
        Me.cboXiaoQu.EnterFindItem = True
        Me.cboXiaoQu.EnterNullSendTab = False
        Me.cboXiaoQu.EnterSendTab = False
        Me.cboXiaoQu.Location = New System.Drawing.Point(274, 322)
        Me.cboXiaoQu.MaxDropDownItemCounts = CType(8, Short)
        Me.cboXiaoQu.Name = "cboXiaoQu"
        Me.cboXiaoQu.OnlyNumeric = False
        Me.cboXiaoQu.OnlyRead = False
        Me.cboXiaoQu.SelectedIndex = -1
        Me.cboXiaoQu.SelectionLength = 0
        Me.cboXiaoQu.SelectionStart = 0
        Me.cboXiaoQu.Size = New System.Drawing.Size(110, 21)
        Me.cboXiaoQu.TabIndex = 3
        Me.cboXiaoQu.ZHUIHOUJIAZHAI = "最后加载的属性，为了控制自定义控件属性加载的顺序！"
        '
        'Label3
        '
        Me.Label3.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(208, 326)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(66, 17)
        Me.Label3.TabIndex = 1
        Me.Label3.Text = "查询小区："
        '
        'cboZhuang
        '
        Me.cboZhuang.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cboZhuang.BackColor = System.Drawing.Color.White
        Me.cboZhuang.Caption = "cboZhuang"
        Me.cboZhuang.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cboZhuang.DropDownStyle = XP_Style_Control_Library.ComboBox.DropStyle.DropList
        Me.cboZhuang.EnterFindItem = True
        Me.cboZhuang.EnterNullSendTab = False
        Me.cboZhuang.EnterSendTab = False
        Me.cboZhuang.Location = New System.Drawing.Point(82, 346)
        Me.cboZhuang.MaxDropDownItemCounts = CType(8, Short)
        Me.cboZhuang.Name = "cboZhuang"
        Me.cboZhuang.OnlyNumeric = False
        Me.cboZhuang.OnlyRead = False
        Me.cboZhuang.SelectedIndex = -1
        Me.cboZhuang.SelectionLength = 0
        Me.cboZhuang.SelectionStart = 0
        Me.cboZhuang.Size = New System.Drawing.Size(110, 21)
        Me.cboZhuang.TabIndex = 3
        Me.cboZhuang.ZHUIHOUJIAZHAI = "最后加载的属性，为了控制自定义控件属性加载的顺序！"
        '
        'Label4
        '
        Me.Label4.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(40, 350)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(42, 17)
        Me.Label4.TabIndex = 1
        Me.Label4.Text = "楼幢："
        '
        'cboFeeItem
        '
        Me.cboFeeItem.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cboFeeItem.BackColor = System.Drawing.Color.White
        Me.cboFeeItem.Caption = "cboFeeItem"
        Me.cboFeeItem.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cboFeeItem.DropDownStyle = XP_Style_Control_Library.ComboBox.DropStyle.DropList
        Me.cboFeeItem.EnterFindItem = True
        Me.cboFeeItem.EnterNullSendTab = False
        Me.cboFeeItem.EnterSendTab = False
        Me.cboFeeItem.Location = New System.Drawing.Point(274, 346)
        Me.cboFeeItem.MaxDropDownItemCounts = CType(8, Short)
        Me.cboFeeItem.Name = "cboFeeItem"
        Me.cboFeeItem.OnlyNumeric = False
        Me.cboFeeItem.OnlyRead = False
        Me.cboFeeItem.SelectedIndex = -1
        Me.cboFeeItem.SelectionLength = 0
        Me.cboFeeItem.SelectionStart = 0
        Me.cboFeeItem.Size = New System.Drawing.Size(110, 21)
        Me.cboFeeItem.TabIndex = 3
        Me.cboFeeItem.ZHUIHOUJIAZHAI = "最后加载的属性，为了控制自定义控件属性加载的顺序！"
        '
        'Label5
        '
        Me.Label5.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(208, 350)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(66, 17)
        Me.Label5.TabIndex = 1
        Me.Label5.Text = "费用项目："
        '
        'cmdReturn
        '
        Me.cmdReturn.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdReturn.BackColor = System.Drawing.Color.White
        Me.cmdReturn.Caption = "返回"
        Me.cmdReturn.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmdReturn.EnterRaiseClick = True
        Me.cmdReturn.Icon = Nothing
        Me.cmdReturn.IconAlignment = XP_Style_Control_Library.Button.AlignmentEnum.Left
        Me.cmdReturn.IconSize = New System.Drawing.Size(16, 16)
        Me.cmdReturn.Location = New System.Drawing.Point(538, 328)
        Me.cmdReturn.Name = "cmdReturn"
        Me.cmdReturn.Size = New System.Drawing.Size(88, 32)
        Me.cmdReturn.TabIndex = 4
        '
        'cmdPrint
        '
        Me.cmdPrint.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdPrint.Caption = "打印"
        Me.cmdPrint.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmdPrint.EnterRaiseClick = True
        Me.cmdPrint.Icon = Nothing
        Me.cmdPrint.IconAlignment = XP_Style_Control_Library.Button.AlignmentEnum.Left
        Me.cmdPrint.IconSize = New System.Drawing.Size(16, 16)
        Me.cmdPrint.Location = New System.Drawing.Point(436, 328)
        Me.cmdPrint.Name = "cmdPrint"
        Me.cmdPrint.Size = New System.Drawing.Size(88, 32)
        Me.cmdPrint.TabIndex = 4
        '
        'HScrollBar1
        '
        Me.HScrollBar1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.HScrollBar1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.HScrollBar1.LargeChange = CType(100, Long)
        Me.HScrollBar1.Location = New System.Drawing.Point(42, 290)
        Me.HScrollBar1.Maximum = CType(100000, Long)
        Me.HScrollBar1.Minimum = CType(100, Long)
        Me.HScrollBar1.Name = "HScrollBar1"
        Me.HScrollBar1.Orientation = System.Windows.Forms.Orientation.Horizontal
        Me.HScrollBar1.ScrollTrack = True
        Me.HScrollBar1.ShowTick = False
        Me.HScrollBar1.Size = New System.Drawing.Size(310, 24)
        Me.HScrollBar1.SmallChange = CType(10, Long)
        Me.HScrollBar1.Style = XP_Style_Control_Library.SlideBar.StyleEnum.pThumb
        Me.HScrollBar1.TabIndex = 5
        Me.HScrollBar1.TickColor = System.Drawing.Color.RoyalBlue
        Me.HScrollBar1.TickFrequency = 1
        Me.HScrollBar1.Value = CType(100, Long)
        Me.HScrollBar1.WheelValue = CType(1, Long)
        Me.HScrollBar1.ZHUIHOUJIAZHAI = "最后加载的属性，为了控制自定义控件属性加载的顺序！"
        '
        'Label2
        '
        Me.Label2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label2.AutoSize = True
        Me.Label2.ForeColor = System.Drawing.Color.Gray
        Me.Label2.Location = New System.Drawing.Point(358, 298)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(289, 17)
        Me.Label2.TabIndex = 6
        Me.Label2.Text = "考查对象：应交金额、未交金额、实交金额、收费率"
        '
        'frmYearGraph
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 14)
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(652, 383)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.HScrollBar1)
        Me.Controls.Add(Me.cmdReturn)
        Me.Controls.Add(Me.cboYear)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.cboXiaoQu)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.cboZhuang)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.cboFeeItem)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.cmdPrint)
        Me.Controls.Add(Me.grp)
        Me.Name = "frmYearGraph"
        Me.Text = "年度费用曲线图"
        Me.ResumeLayout(False)

    End Sub

End Class
