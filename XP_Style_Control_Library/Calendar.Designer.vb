Partial Class Calendar
    Inherits System.Windows.Forms.UserControl

    'UserControl 重写 Dispose，以清理组件列表。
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
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents lblYear As System.Windows.Forms.Label
    Friend WithEvents lstYear As System.Windows.Forms.ListBox
    Friend WithEvents lblMonth As System.Windows.Forms.Label
    Friend WithEvents lstMonth As System.Windows.Forms.ListBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents LineUp As System.Windows.Forms.Label
    Friend WithEvents lineDown As System.Windows.Forms.Label
    Friend WithEvents lblWeek7 As System.Windows.Forms.Label
    Friend WithEvents lblWeek2 As System.Windows.Forms.Label
    Friend WithEvents lblWeek1 As System.Windows.Forms.Label
    Friend WithEvents lblWeek4 As System.Windows.Forms.Label
    Friend WithEvents lblWeek3 As System.Windows.Forms.Label
    Friend WithEvents lblWeek5 As System.Windows.Forms.Label
    Friend WithEvents lblWeek6 As System.Windows.Forms.Label
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents lblCalendar10 As System.Windows.Forms.Label
    Friend WithEvents lblCalendar11 As System.Windows.Forms.Label
    Friend WithEvents lblCalendar12 As System.Windows.Forms.Label
    Friend WithEvents lblCalendar13 As System.Windows.Forms.Label
    Friend WithEvents lblCalendar14 As System.Windows.Forms.Label
    Friend WithEvents lblCalendar15 As System.Windows.Forms.Label
    Friend WithEvents lblCalendar16 As System.Windows.Forms.Label
    Friend WithEvents lblCalendar26 As System.Windows.Forms.Label
    Friend WithEvents lblCalendar25 As System.Windows.Forms.Label
    Friend WithEvents lblCalendar24 As System.Windows.Forms.Label
    Friend WithEvents lblCalendar23 As System.Windows.Forms.Label
    Friend WithEvents lblCalendar22 As System.Windows.Forms.Label
    Friend WithEvents lblCalendar21 As System.Windows.Forms.Label
    Friend WithEvents lblCalendar20 As System.Windows.Forms.Label
    Friend WithEvents lblCalendar36 As System.Windows.Forms.Label
    Friend WithEvents lblCalendar35 As System.Windows.Forms.Label
    Friend WithEvents lblCalendar34 As System.Windows.Forms.Label
    Friend WithEvents lblCalendar33 As System.Windows.Forms.Label
    Friend WithEvents lblCalendar32 As System.Windows.Forms.Label
    Friend WithEvents lblCalendar31 As System.Windows.Forms.Label
    Friend WithEvents lblCalendar30 As System.Windows.Forms.Label
    Friend WithEvents lblCalendar46 As System.Windows.Forms.Label
    Friend WithEvents lblCalendar45 As System.Windows.Forms.Label
    Friend WithEvents lblCalendar44 As System.Windows.Forms.Label
    Friend WithEvents lblCalendar43 As System.Windows.Forms.Label
    Friend WithEvents lblCalendar42 As System.Windows.Forms.Label
    Friend WithEvents lblCalendar41 As System.Windows.Forms.Label
    Friend WithEvents lblCalendar40 As System.Windows.Forms.Label
    Friend WithEvents lblCalendar56 As System.Windows.Forms.Label
    Friend WithEvents lblCalendar55 As System.Windows.Forms.Label
    Friend WithEvents lblCalendar54 As System.Windows.Forms.Label
    Friend WithEvents lblCalendar53 As System.Windows.Forms.Label
    Friend WithEvents lblBorder As System.Windows.Forms.Label
    Friend WithEvents lblCalendar52 As System.Windows.Forms.Label
    Friend WithEvents lblCalendar51 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents lblCalendar50 As System.Windows.Forms.Label
    Friend WithEvents lblCalendar66 As System.Windows.Forms.Label
    Friend WithEvents lblCalendar65 As System.Windows.Forms.Label
    Friend WithEvents lblCalendar64 As System.Windows.Forms.Label
    Friend WithEvents lblCalendar63 As System.Windows.Forms.Label
    Friend WithEvents lblCalendar62 As System.Windows.Forms.Label
    Friend WithEvents lblCalendar61 As System.Windows.Forms.Label
    Friend WithEvents lblCalendar60 As System.Windows.Forms.Label

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(Calendar))
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.lstYear = New System.Windows.Forms.ListBox
        Me.lblYear = New System.Windows.Forms.Label
        Me.lstMonth = New System.Windows.Forms.ListBox
        Me.lblMonth = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.lblBorder = New System.Windows.Forms.Label
        Me.LineUp = New System.Windows.Forms.Label
        Me.lineDown = New System.Windows.Forms.Label
        Me.lblWeek7 = New System.Windows.Forms.Label
        Me.lblWeek2 = New System.Windows.Forms.Label
        Me.lblWeek1 = New System.Windows.Forms.Label
        Me.lblWeek4 = New System.Windows.Forms.Label
        Me.lblWeek3 = New System.Windows.Forms.Label
        Me.lblWeek5 = New System.Windows.Forms.Label
        Me.lblWeek6 = New System.Windows.Forms.Label
        Me.PictureBox2 = New System.Windows.Forms.PictureBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.lblCalendar10 = New System.Windows.Forms.Label
        Me.lblCalendar11 = New System.Windows.Forms.Label
        Me.lblCalendar12 = New System.Windows.Forms.Label
        Me.lblCalendar13 = New System.Windows.Forms.Label
        Me.lblCalendar14 = New System.Windows.Forms.Label
        Me.lblCalendar15 = New System.Windows.Forms.Label
        Me.lblCalendar16 = New System.Windows.Forms.Label
        Me.lblCalendar26 = New System.Windows.Forms.Label
        Me.lblCalendar25 = New System.Windows.Forms.Label
        Me.lblCalendar24 = New System.Windows.Forms.Label
        Me.lblCalendar23 = New System.Windows.Forms.Label
        Me.lblCalendar22 = New System.Windows.Forms.Label
        Me.lblCalendar21 = New System.Windows.Forms.Label
        Me.lblCalendar20 = New System.Windows.Forms.Label
        Me.lblCalendar36 = New System.Windows.Forms.Label
        Me.lblCalendar35 = New System.Windows.Forms.Label
        Me.lblCalendar34 = New System.Windows.Forms.Label
        Me.lblCalendar33 = New System.Windows.Forms.Label
        Me.lblCalendar32 = New System.Windows.Forms.Label
        Me.lblCalendar31 = New System.Windows.Forms.Label
        Me.lblCalendar30 = New System.Windows.Forms.Label
        Me.lblCalendar46 = New System.Windows.Forms.Label
        Me.lblCalendar45 = New System.Windows.Forms.Label
        Me.lblCalendar44 = New System.Windows.Forms.Label
        Me.lblCalendar43 = New System.Windows.Forms.Label
        Me.lblCalendar42 = New System.Windows.Forms.Label
        Me.lblCalendar41 = New System.Windows.Forms.Label
        Me.lblCalendar40 = New System.Windows.Forms.Label
        Me.lblCalendar56 = New System.Windows.Forms.Label
        Me.lblCalendar55 = New System.Windows.Forms.Label
        Me.lblCalendar54 = New System.Windows.Forms.Label
        Me.lblCalendar53 = New System.Windows.Forms.Label
        Me.lblCalendar52 = New System.Windows.Forms.Label
        Me.lblCalendar51 = New System.Windows.Forms.Label
        Me.lblCalendar50 = New System.Windows.Forms.Label
        Me.lblCalendar66 = New System.Windows.Forms.Label
        Me.lblCalendar65 = New System.Windows.Forms.Label
        Me.lblCalendar64 = New System.Windows.Forms.Label
        Me.lblCalendar63 = New System.Windows.Forms.Label
        Me.lblCalendar62 = New System.Windows.Forms.Label
        Me.lblCalendar61 = New System.Windows.Forms.Label
        Me.lblCalendar60 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox1.Location = New System.Drawing.Point(15, 0)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(243, 22)
        Me.PictureBox1.TabIndex = 1
        Me.PictureBox1.TabStop = False
        '
        'lstYear
        '
        Me.lstYear.BackColor = System.Drawing.Color.White
        Me.lstYear.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lstYear.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lstYear.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.lstYear.ItemHeight = 14
        Me.lstYear.Items.AddRange(New Object() {"1900", "1901", "1902", "1903", "1904", "1905"})
        Me.lstYear.Location = New System.Drawing.Point(10, 196)
        Me.lstYear.Name = "lstYear"
        Me.lstYear.Size = New System.Drawing.Size(54, 170)
        Me.lstYear.TabIndex = 6
        Me.lstYear.Visible = False
        '
        'lblYear
        '
        Me.lblYear.BackColor = System.Drawing.Color.Transparent
        Me.lblYear.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblYear.Font = New System.Drawing.Font("宋体", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.lblYear.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblYear.Image = CType(resources.GetObject("lblYear.Image"), System.Drawing.Image)
        Me.lblYear.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblYear.Location = New System.Drawing.Point(20, 4)
        Me.lblYear.Name = "lblYear"
        Me.lblYear.Size = New System.Drawing.Size(55, 17)
        Me.lblYear.TabIndex = 7
        Me.lblYear.Text = "1900"
        '
        'lstMonth
        '
        Me.lstMonth.BackColor = System.Drawing.Color.White
        Me.lstMonth.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lstMonth.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lstMonth.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.lstMonth.ItemHeight = 14
        Me.lstMonth.Items.AddRange(New Object() {"1月", "2月", "3月", "4月", "5月", "6月", "7月", "8月", "9月", "10月", "11月", "12月"})
        Me.lstMonth.Location = New System.Drawing.Point(70, 196)
        Me.lstMonth.Name = "lstMonth"
        Me.lstMonth.Size = New System.Drawing.Size(50, 142)
        Me.lstMonth.TabIndex = 8
        Me.lstMonth.Visible = False
        '
        'lblMonth
        '
        Me.lblMonth.BackColor = System.Drawing.Color.Transparent
        Me.lblMonth.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblMonth.Font = New System.Drawing.Font("宋体", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.lblMonth.Image = CType(resources.GetObject("lblMonth.Image"), System.Drawing.Image)
        Me.lblMonth.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblMonth.Location = New System.Drawing.Point(80, 4)
        Me.lblMonth.Name = "lblMonth"
        Me.lblMonth.Size = New System.Drawing.Size(45, 17)
        Me.lblMonth.TabIndex = 9
        Me.lblMonth.Text = "1月"
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label1.Image = CType(resources.GetObject("Label1.Image"), System.Drawing.Image)
        Me.Label1.Location = New System.Drawing.Point(0, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(16, 22)
        Me.Label1.TabIndex = 10
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label2.Image = CType(resources.GetObject("Label2.Image"), System.Drawing.Image)
        Me.Label2.Location = New System.Drawing.Point(257, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(16, 22)
        Me.Label2.TabIndex = 11
        '
        'lblBorder
        '
        Me.lblBorder.BackColor = System.Drawing.Color.Transparent
        Me.lblBorder.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblBorder.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblBorder.Location = New System.Drawing.Point(0, 0)
        Me.lblBorder.Name = "lblBorder"
        Me.lblBorder.Size = New System.Drawing.Size(273, 192)
        Me.lblBorder.TabIndex = 12
        '
        'LineUp
        '
        Me.LineUp.BackColor = System.Drawing.Color.Black
        Me.LineUp.Location = New System.Drawing.Point(1, 38)
        Me.LineUp.Name = "LineUp"
        Me.LineUp.Size = New System.Drawing.Size(271, 1)
        Me.LineUp.TabIndex = 15
        '
        'lineDown
        '
        Me.lineDown.BackColor = System.Drawing.Color.Black
        Me.lineDown.Location = New System.Drawing.Point(1, 170)
        Me.lineDown.Name = "lineDown"
        Me.lineDown.Size = New System.Drawing.Size(271, 1)
        Me.lineDown.TabIndex = 16
        '
        'lblWeek7
        '
        Me.lblWeek7.BackColor = System.Drawing.Color.White
        Me.lblWeek7.ForeColor = System.Drawing.Color.OrangeRed
        Me.lblWeek7.Location = New System.Drawing.Point(3, 22)
        Me.lblWeek7.Name = "lblWeek7"
        Me.lblWeek7.Size = New System.Drawing.Size(43, 16)
        Me.lblWeek7.TabIndex = 17
        Me.lblWeek7.Text = "星期日"
        '
        'lblWeek2
        '
        Me.lblWeek2.BackColor = System.Drawing.Color.White
        Me.lblWeek2.ForeColor = System.Drawing.Color.Gray
        Me.lblWeek2.Location = New System.Drawing.Point(78, 22)
        Me.lblWeek2.Name = "lblWeek2"
        Me.lblWeek2.Size = New System.Drawing.Size(42, 16)
        Me.lblWeek2.TabIndex = 18
        Me.lblWeek2.Text = "星期二"
        '
        'lblWeek1
        '
        Me.lblWeek1.BackColor = System.Drawing.Color.White
        Me.lblWeek1.ForeColor = System.Drawing.Color.Gray
        Me.lblWeek1.Location = New System.Drawing.Point(40, 22)
        Me.lblWeek1.Name = "lblWeek1"
        Me.lblWeek1.Size = New System.Drawing.Size(42, 16)
        Me.lblWeek1.TabIndex = 19
        Me.lblWeek1.Text = "星期一"
        '
        'lblWeek4
        '
        Me.lblWeek4.BackColor = System.Drawing.Color.White
        Me.lblWeek4.ForeColor = System.Drawing.Color.Gray
        Me.lblWeek4.Location = New System.Drawing.Point(154, 22)
        Me.lblWeek4.Name = "lblWeek4"
        Me.lblWeek4.Size = New System.Drawing.Size(42, 16)
        Me.lblWeek4.TabIndex = 20
        Me.lblWeek4.Text = "星期四"
        '
        'lblWeek3
        '
        Me.lblWeek3.BackColor = System.Drawing.Color.White
        Me.lblWeek3.ForeColor = System.Drawing.Color.Gray
        Me.lblWeek3.Location = New System.Drawing.Point(116, 22)
        Me.lblWeek3.Name = "lblWeek3"
        Me.lblWeek3.Size = New System.Drawing.Size(42, 16)
        Me.lblWeek3.TabIndex = 21
        Me.lblWeek3.Text = "星期三"
        '
        'lblWeek5
        '
        Me.lblWeek5.BackColor = System.Drawing.Color.White
        Me.lblWeek5.ForeColor = System.Drawing.Color.Gray
        Me.lblWeek5.Location = New System.Drawing.Point(192, 22)
        Me.lblWeek5.Name = "lblWeek5"
        Me.lblWeek5.Size = New System.Drawing.Size(42, 16)
        Me.lblWeek5.TabIndex = 22
        Me.lblWeek5.Text = "星期五"
        '
        'lblWeek6
        '
        Me.lblWeek6.BackColor = System.Drawing.Color.White
        Me.lblWeek6.ForeColor = System.Drawing.Color.MediumSeaGreen
        Me.lblWeek6.Location = New System.Drawing.Point(230, 22)
        Me.lblWeek6.Name = "lblWeek6"
        Me.lblWeek6.Size = New System.Drawing.Size(42, 16)
        Me.lblWeek6.TabIndex = 23
        Me.lblWeek6.Text = "星期六"
        '
        'PictureBox2
        '
        Me.PictureBox2.BackColor = System.Drawing.Color.White
        Me.PictureBox2.Cursor = System.Windows.Forms.Cursors.Default
        Me.PictureBox2.Location = New System.Drawing.Point(1, 24)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(269, 153)
        Me.PictureBox2.TabIndex = 24
        Me.PictureBox2.TabStop = False
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label3.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label3.Location = New System.Drawing.Point(230, 175)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(31, 16)
        Me.Label3.TabIndex = 25
        Me.Label3.Text = "今天"
        '
        'lblCalendar10
        '
        Me.lblCalendar10.BackColor = System.Drawing.Color.White
        Me.lblCalendar10.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblCalendar10.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.lblCalendar10.Location = New System.Drawing.Point(5, 43)
        Me.lblCalendar10.Name = "lblCalendar10"
        Me.lblCalendar10.Size = New System.Drawing.Size(35, 18)
        Me.lblCalendar10.TabIndex = 70
        Me.lblCalendar10.Text = "10"
        Me.lblCalendar10.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblCalendar11
        '
        Me.lblCalendar11.BackColor = System.Drawing.Color.White
        Me.lblCalendar11.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblCalendar11.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.lblCalendar11.Location = New System.Drawing.Point(43, 43)
        Me.lblCalendar11.Name = "lblCalendar11"
        Me.lblCalendar11.Size = New System.Drawing.Size(35, 18)
        Me.lblCalendar11.TabIndex = 72
        Me.lblCalendar11.Text = "10"
        Me.lblCalendar11.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblCalendar12
        '
        Me.lblCalendar12.BackColor = System.Drawing.Color.White
        Me.lblCalendar12.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblCalendar12.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblCalendar12.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.lblCalendar12.Location = New System.Drawing.Point(81, 43)
        Me.lblCalendar12.Name = "lblCalendar12"
        Me.lblCalendar12.Size = New System.Drawing.Size(35, 18)
        Me.lblCalendar12.TabIndex = 74
        Me.lblCalendar12.Text = "10"
        Me.lblCalendar12.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblCalendar13
        '
        Me.lblCalendar13.BackColor = System.Drawing.Color.White
        Me.lblCalendar13.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblCalendar13.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblCalendar13.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.lblCalendar13.Location = New System.Drawing.Point(119, 43)
        Me.lblCalendar13.Name = "lblCalendar13"
        Me.lblCalendar13.Size = New System.Drawing.Size(35, 18)
        Me.lblCalendar13.TabIndex = 76
        Me.lblCalendar13.Text = "10"
        Me.lblCalendar13.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblCalendar14
        '
        Me.lblCalendar14.BackColor = System.Drawing.Color.White
        Me.lblCalendar14.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblCalendar14.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.lblCalendar14.Location = New System.Drawing.Point(157, 43)
        Me.lblCalendar14.Name = "lblCalendar14"
        Me.lblCalendar14.Size = New System.Drawing.Size(35, 18)
        Me.lblCalendar14.TabIndex = 78
        Me.lblCalendar14.Text = "10"
        Me.lblCalendar14.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblCalendar15
        '
        Me.lblCalendar15.BackColor = System.Drawing.Color.White
        Me.lblCalendar15.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblCalendar15.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.lblCalendar15.Location = New System.Drawing.Point(195, 43)
        Me.lblCalendar15.Name = "lblCalendar15"
        Me.lblCalendar15.Size = New System.Drawing.Size(35, 18)
        Me.lblCalendar15.TabIndex = 80
        Me.lblCalendar15.Text = "10"
        Me.lblCalendar15.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblCalendar16
        '
        Me.lblCalendar16.BackColor = System.Drawing.Color.White
        Me.lblCalendar16.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblCalendar16.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.lblCalendar16.Location = New System.Drawing.Point(233, 43)
        Me.lblCalendar16.Name = "lblCalendar16"
        Me.lblCalendar16.Size = New System.Drawing.Size(35, 18)
        Me.lblCalendar16.TabIndex = 82
        Me.lblCalendar16.Text = "10"
        Me.lblCalendar16.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblCalendar26
        '
        Me.lblCalendar26.BackColor = System.Drawing.Color.White
        Me.lblCalendar26.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblCalendar26.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.lblCalendar26.Location = New System.Drawing.Point(233, 64)
        Me.lblCalendar26.Name = "lblCalendar26"
        Me.lblCalendar26.Size = New System.Drawing.Size(35, 18)
        Me.lblCalendar26.TabIndex = 96
        Me.lblCalendar26.Text = "10"
        Me.lblCalendar26.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblCalendar25
        '
        Me.lblCalendar25.BackColor = System.Drawing.Color.White
        Me.lblCalendar25.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblCalendar25.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.lblCalendar25.Location = New System.Drawing.Point(195, 64)
        Me.lblCalendar25.Name = "lblCalendar25"
        Me.lblCalendar25.Size = New System.Drawing.Size(35, 18)
        Me.lblCalendar25.TabIndex = 94
        Me.lblCalendar25.Text = "10"
        Me.lblCalendar25.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblCalendar24
        '
        Me.lblCalendar24.BackColor = System.Drawing.Color.White
        Me.lblCalendar24.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblCalendar24.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.lblCalendar24.Location = New System.Drawing.Point(157, 64)
        Me.lblCalendar24.Name = "lblCalendar24"
        Me.lblCalendar24.Size = New System.Drawing.Size(35, 18)
        Me.lblCalendar24.TabIndex = 92
        Me.lblCalendar24.Text = "10"
        Me.lblCalendar24.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblCalendar23
        '
        Me.lblCalendar23.BackColor = System.Drawing.Color.White
        Me.lblCalendar23.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblCalendar23.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblCalendar23.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.lblCalendar23.Location = New System.Drawing.Point(119, 64)
        Me.lblCalendar23.Name = "lblCalendar23"
        Me.lblCalendar23.Size = New System.Drawing.Size(35, 18)
        Me.lblCalendar23.TabIndex = 90
        Me.lblCalendar23.Text = "10"
        Me.lblCalendar23.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblCalendar22
        '
        Me.lblCalendar22.BackColor = System.Drawing.Color.White
        Me.lblCalendar22.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblCalendar22.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblCalendar22.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.lblCalendar22.Location = New System.Drawing.Point(81, 64)
        Me.lblCalendar22.Name = "lblCalendar22"
        Me.lblCalendar22.Size = New System.Drawing.Size(35, 18)
        Me.lblCalendar22.TabIndex = 88
        Me.lblCalendar22.Text = "10"
        Me.lblCalendar22.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblCalendar21
        '
        Me.lblCalendar21.BackColor = System.Drawing.Color.White
        Me.lblCalendar21.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblCalendar21.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.lblCalendar21.Location = New System.Drawing.Point(43, 64)
        Me.lblCalendar21.Name = "lblCalendar21"
        Me.lblCalendar21.Size = New System.Drawing.Size(35, 18)
        Me.lblCalendar21.TabIndex = 86
        Me.lblCalendar21.Text = "10"
        Me.lblCalendar21.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblCalendar20
        '
        Me.lblCalendar20.BackColor = System.Drawing.Color.White
        Me.lblCalendar20.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblCalendar20.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.lblCalendar20.Location = New System.Drawing.Point(5, 64)
        Me.lblCalendar20.Name = "lblCalendar20"
        Me.lblCalendar20.Size = New System.Drawing.Size(35, 18)
        Me.lblCalendar20.TabIndex = 84
        Me.lblCalendar20.Text = "10"
        Me.lblCalendar20.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblCalendar36
        '
        Me.lblCalendar36.BackColor = System.Drawing.Color.White
        Me.lblCalendar36.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblCalendar36.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.lblCalendar36.Location = New System.Drawing.Point(233, 85)
        Me.lblCalendar36.Name = "lblCalendar36"
        Me.lblCalendar36.Size = New System.Drawing.Size(35, 18)
        Me.lblCalendar36.TabIndex = 110
        Me.lblCalendar36.Text = "10"
        Me.lblCalendar36.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblCalendar35
        '
        Me.lblCalendar35.BackColor = System.Drawing.Color.White
        Me.lblCalendar35.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblCalendar35.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.lblCalendar35.Location = New System.Drawing.Point(195, 85)
        Me.lblCalendar35.Name = "lblCalendar35"
        Me.lblCalendar35.Size = New System.Drawing.Size(35, 18)
        Me.lblCalendar35.TabIndex = 108
        Me.lblCalendar35.Text = "10"
        Me.lblCalendar35.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblCalendar34
        '
        Me.lblCalendar34.BackColor = System.Drawing.Color.White
        Me.lblCalendar34.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblCalendar34.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.lblCalendar34.Location = New System.Drawing.Point(157, 85)
        Me.lblCalendar34.Name = "lblCalendar34"
        Me.lblCalendar34.Size = New System.Drawing.Size(35, 18)
        Me.lblCalendar34.TabIndex = 106
        Me.lblCalendar34.Text = "10"
        Me.lblCalendar34.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblCalendar33
        '
        Me.lblCalendar33.BackColor = System.Drawing.Color.White
        Me.lblCalendar33.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblCalendar33.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblCalendar33.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.lblCalendar33.Location = New System.Drawing.Point(119, 85)
        Me.lblCalendar33.Name = "lblCalendar33"
        Me.lblCalendar33.Size = New System.Drawing.Size(35, 18)
        Me.lblCalendar33.TabIndex = 104
        Me.lblCalendar33.Text = "10"
        Me.lblCalendar33.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblCalendar32
        '
        Me.lblCalendar32.BackColor = System.Drawing.Color.White
        Me.lblCalendar32.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblCalendar32.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblCalendar32.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.lblCalendar32.Location = New System.Drawing.Point(81, 85)
        Me.lblCalendar32.Name = "lblCalendar32"
        Me.lblCalendar32.Size = New System.Drawing.Size(35, 18)
        Me.lblCalendar32.TabIndex = 102
        Me.lblCalendar32.Text = "10"
        Me.lblCalendar32.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblCalendar31
        '
        Me.lblCalendar31.BackColor = System.Drawing.Color.White
        Me.lblCalendar31.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblCalendar31.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.lblCalendar31.Location = New System.Drawing.Point(43, 85)
        Me.lblCalendar31.Name = "lblCalendar31"
        Me.lblCalendar31.Size = New System.Drawing.Size(35, 18)
        Me.lblCalendar31.TabIndex = 100
        Me.lblCalendar31.Text = "10"
        Me.lblCalendar31.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblCalendar30
        '
        Me.lblCalendar30.BackColor = System.Drawing.Color.White
        Me.lblCalendar30.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblCalendar30.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.lblCalendar30.Location = New System.Drawing.Point(5, 85)
        Me.lblCalendar30.Name = "lblCalendar30"
        Me.lblCalendar30.Size = New System.Drawing.Size(35, 18)
        Me.lblCalendar30.TabIndex = 98
        Me.lblCalendar30.Text = "10"
        Me.lblCalendar30.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblCalendar46
        '
        Me.lblCalendar46.BackColor = System.Drawing.Color.White
        Me.lblCalendar46.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblCalendar46.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.lblCalendar46.Location = New System.Drawing.Point(233, 106)
        Me.lblCalendar46.Name = "lblCalendar46"
        Me.lblCalendar46.Size = New System.Drawing.Size(35, 18)
        Me.lblCalendar46.TabIndex = 124
        Me.lblCalendar46.Text = "10"
        Me.lblCalendar46.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblCalendar45
        '
        Me.lblCalendar45.BackColor = System.Drawing.Color.White
        Me.lblCalendar45.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblCalendar45.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.lblCalendar45.Location = New System.Drawing.Point(195, 106)
        Me.lblCalendar45.Name = "lblCalendar45"
        Me.lblCalendar45.Size = New System.Drawing.Size(35, 18)
        Me.lblCalendar45.TabIndex = 122
        Me.lblCalendar45.Text = "10"
        Me.lblCalendar45.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblCalendar44
        '
        Me.lblCalendar44.BackColor = System.Drawing.Color.White
        Me.lblCalendar44.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblCalendar44.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.lblCalendar44.Location = New System.Drawing.Point(157, 106)
        Me.lblCalendar44.Name = "lblCalendar44"
        Me.lblCalendar44.Size = New System.Drawing.Size(35, 18)
        Me.lblCalendar44.TabIndex = 120
        Me.lblCalendar44.Text = "10"
        Me.lblCalendar44.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblCalendar43
        '
        Me.lblCalendar43.BackColor = System.Drawing.Color.White
        Me.lblCalendar43.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblCalendar43.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblCalendar43.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.lblCalendar43.Location = New System.Drawing.Point(119, 106)
        Me.lblCalendar43.Name = "lblCalendar43"
        Me.lblCalendar43.Size = New System.Drawing.Size(35, 18)
        Me.lblCalendar43.TabIndex = 118
        Me.lblCalendar43.Text = "10"
        Me.lblCalendar43.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblCalendar42
        '
        Me.lblCalendar42.BackColor = System.Drawing.Color.White
        Me.lblCalendar42.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblCalendar42.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblCalendar42.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.lblCalendar42.Location = New System.Drawing.Point(81, 106)
        Me.lblCalendar42.Name = "lblCalendar42"
        Me.lblCalendar42.Size = New System.Drawing.Size(35, 18)
        Me.lblCalendar42.TabIndex = 116
        Me.lblCalendar42.Text = "10"
        Me.lblCalendar42.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblCalendar41
        '
        Me.lblCalendar41.BackColor = System.Drawing.Color.White
        Me.lblCalendar41.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblCalendar41.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.lblCalendar41.Location = New System.Drawing.Point(43, 106)
        Me.lblCalendar41.Name = "lblCalendar41"
        Me.lblCalendar41.Size = New System.Drawing.Size(35, 18)
        Me.lblCalendar41.TabIndex = 114
        Me.lblCalendar41.Text = "10"
        Me.lblCalendar41.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblCalendar40
        '
        Me.lblCalendar40.BackColor = System.Drawing.Color.White
        Me.lblCalendar40.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblCalendar40.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.lblCalendar40.Location = New System.Drawing.Point(5, 106)
        Me.lblCalendar40.Name = "lblCalendar40"
        Me.lblCalendar40.Size = New System.Drawing.Size(35, 18)
        Me.lblCalendar40.TabIndex = 112
        Me.lblCalendar40.Text = "10"
        Me.lblCalendar40.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblCalendar56
        '
        Me.lblCalendar56.BackColor = System.Drawing.Color.White
        Me.lblCalendar56.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblCalendar56.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.lblCalendar56.Location = New System.Drawing.Point(233, 127)
        Me.lblCalendar56.Name = "lblCalendar56"
        Me.lblCalendar56.Size = New System.Drawing.Size(35, 18)
        Me.lblCalendar56.TabIndex = 138
        Me.lblCalendar56.Text = "10"
        Me.lblCalendar56.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblCalendar55
        '
        Me.lblCalendar55.BackColor = System.Drawing.Color.White
        Me.lblCalendar55.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblCalendar55.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.lblCalendar55.Location = New System.Drawing.Point(195, 127)
        Me.lblCalendar55.Name = "lblCalendar55"
        Me.lblCalendar55.Size = New System.Drawing.Size(35, 18)
        Me.lblCalendar55.TabIndex = 136
        Me.lblCalendar55.Text = "10"
        Me.lblCalendar55.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblCalendar54
        '
        Me.lblCalendar54.BackColor = System.Drawing.Color.White
        Me.lblCalendar54.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblCalendar54.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.lblCalendar54.Location = New System.Drawing.Point(157, 127)
        Me.lblCalendar54.Name = "lblCalendar54"
        Me.lblCalendar54.Size = New System.Drawing.Size(35, 18)
        Me.lblCalendar54.TabIndex = 134
        Me.lblCalendar54.Text = "10"
        Me.lblCalendar54.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblCalendar53
        '
        Me.lblCalendar53.BackColor = System.Drawing.Color.White
        Me.lblCalendar53.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblCalendar53.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblCalendar53.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.lblCalendar53.Location = New System.Drawing.Point(119, 127)
        Me.lblCalendar53.Name = "lblCalendar53"
        Me.lblCalendar53.Size = New System.Drawing.Size(35, 18)
        Me.lblCalendar53.TabIndex = 132
        Me.lblCalendar53.Text = "10"
        Me.lblCalendar53.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblCalendar52
        '
        Me.lblCalendar52.BackColor = System.Drawing.Color.White
        Me.lblCalendar52.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblCalendar52.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblCalendar52.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.lblCalendar52.Location = New System.Drawing.Point(81, 127)
        Me.lblCalendar52.Name = "lblCalendar52"
        Me.lblCalendar52.Size = New System.Drawing.Size(35, 18)
        Me.lblCalendar52.TabIndex = 130
        Me.lblCalendar52.Text = "10"
        Me.lblCalendar52.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblCalendar51
        '
        Me.lblCalendar51.BackColor = System.Drawing.Color.White
        Me.lblCalendar51.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblCalendar51.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.lblCalendar51.Location = New System.Drawing.Point(43, 127)
        Me.lblCalendar51.Name = "lblCalendar51"
        Me.lblCalendar51.Size = New System.Drawing.Size(35, 18)
        Me.lblCalendar51.TabIndex = 128
        Me.lblCalendar51.Text = "10"
        Me.lblCalendar51.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblCalendar50
        '
        Me.lblCalendar50.BackColor = System.Drawing.Color.White
        Me.lblCalendar50.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblCalendar50.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.lblCalendar50.Location = New System.Drawing.Point(5, 127)
        Me.lblCalendar50.Name = "lblCalendar50"
        Me.lblCalendar50.Size = New System.Drawing.Size(35, 18)
        Me.lblCalendar50.TabIndex = 126
        Me.lblCalendar50.Text = "10"
        Me.lblCalendar50.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblCalendar66
        '
        Me.lblCalendar66.BackColor = System.Drawing.Color.White
        Me.lblCalendar66.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblCalendar66.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.lblCalendar66.Location = New System.Drawing.Point(233, 148)
        Me.lblCalendar66.Name = "lblCalendar66"
        Me.lblCalendar66.Size = New System.Drawing.Size(35, 18)
        Me.lblCalendar66.TabIndex = 152
        Me.lblCalendar66.Text = "10"
        Me.lblCalendar66.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblCalendar65
        '
        Me.lblCalendar65.BackColor = System.Drawing.Color.White
        Me.lblCalendar65.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblCalendar65.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.lblCalendar65.Location = New System.Drawing.Point(195, 148)
        Me.lblCalendar65.Name = "lblCalendar65"
        Me.lblCalendar65.Size = New System.Drawing.Size(35, 18)
        Me.lblCalendar65.TabIndex = 150
        Me.lblCalendar65.Text = "10"
        Me.lblCalendar65.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblCalendar64
        '
        Me.lblCalendar64.BackColor = System.Drawing.Color.White
        Me.lblCalendar64.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblCalendar64.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.lblCalendar64.Location = New System.Drawing.Point(157, 148)
        Me.lblCalendar64.Name = "lblCalendar64"
        Me.lblCalendar64.Size = New System.Drawing.Size(35, 18)
        Me.lblCalendar64.TabIndex = 148
        Me.lblCalendar64.Text = "10"
        Me.lblCalendar64.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblCalendar63
        '
        Me.lblCalendar63.BackColor = System.Drawing.Color.White
        Me.lblCalendar63.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblCalendar63.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblCalendar63.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.lblCalendar63.Location = New System.Drawing.Point(119, 148)
        Me.lblCalendar63.Name = "lblCalendar63"
        Me.lblCalendar63.Size = New System.Drawing.Size(35, 18)
        Me.lblCalendar63.TabIndex = 146
        Me.lblCalendar63.Text = "10"
        Me.lblCalendar63.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblCalendar62
        '
        Me.lblCalendar62.BackColor = System.Drawing.Color.White
        Me.lblCalendar62.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblCalendar62.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblCalendar62.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.lblCalendar62.Location = New System.Drawing.Point(81, 148)
        Me.lblCalendar62.Name = "lblCalendar62"
        Me.lblCalendar62.Size = New System.Drawing.Size(35, 18)
        Me.lblCalendar62.TabIndex = 144
        Me.lblCalendar62.Text = "10"
        Me.lblCalendar62.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblCalendar61
        '
        Me.lblCalendar61.BackColor = System.Drawing.Color.White
        Me.lblCalendar61.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblCalendar61.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.lblCalendar61.Location = New System.Drawing.Point(43, 148)
        Me.lblCalendar61.Name = "lblCalendar61"
        Me.lblCalendar61.Size = New System.Drawing.Size(35, 18)
        Me.lblCalendar61.TabIndex = 142
        Me.lblCalendar61.Text = "10"
        Me.lblCalendar61.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblCalendar60
        '
        Me.lblCalendar60.BackColor = System.Drawing.Color.White
        Me.lblCalendar60.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblCalendar60.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.lblCalendar60.Location = New System.Drawing.Point(5, 148)
        Me.lblCalendar60.Name = "lblCalendar60"
        Me.lblCalendar60.Size = New System.Drawing.Size(35, 18)
        Me.lblCalendar60.TabIndex = 140
        Me.lblCalendar60.Text = "10"
        Me.lblCalendar60.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.White
        Me.Label4.Location = New System.Drawing.Point(1, 21)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(271, 149)
        Me.Label4.TabIndex = 153
        '
        'Calendar
        '
        Me.Controls.Add(Me.lstMonth)
        Me.Controls.Add(Me.lstYear)
        Me.Controls.Add(Me.LineUp)
        Me.Controls.Add(Me.lblCalendar66)
        Me.Controls.Add(Me.lblCalendar65)
        Me.Controls.Add(Me.lblCalendar64)
        Me.Controls.Add(Me.lblCalendar63)
        Me.Controls.Add(Me.lblCalendar62)
        Me.Controls.Add(Me.lblCalendar61)
        Me.Controls.Add(Me.lblCalendar60)
        Me.Controls.Add(Me.lblCalendar56)
        Me.Controls.Add(Me.lblCalendar55)
        Me.Controls.Add(Me.lblCalendar54)
        Me.Controls.Add(Me.lblCalendar53)
        Me.Controls.Add(Me.lblCalendar52)
        Me.Controls.Add(Me.lblCalendar51)
        Me.Controls.Add(Me.lblCalendar50)
        Me.Controls.Add(Me.lblCalendar46)
        Me.Controls.Add(Me.lblCalendar45)
        Me.Controls.Add(Me.lblCalendar44)
        Me.Controls.Add(Me.lblCalendar43)
        Me.Controls.Add(Me.lblCalendar42)
        Me.Controls.Add(Me.lblCalendar41)
        Me.Controls.Add(Me.lblCalendar40)
        Me.Controls.Add(Me.lblCalendar36)
        Me.Controls.Add(Me.lblCalendar35)
        Me.Controls.Add(Me.lblCalendar34)
        Me.Controls.Add(Me.lblCalendar33)
        Me.Controls.Add(Me.lblCalendar32)
        Me.Controls.Add(Me.lblCalendar31)
        Me.Controls.Add(Me.lblCalendar30)
        Me.Controls.Add(Me.lblCalendar26)
        Me.Controls.Add(Me.lblCalendar25)
        Me.Controls.Add(Me.lblCalendar24)
        Me.Controls.Add(Me.lblCalendar23)
        Me.Controls.Add(Me.lblCalendar22)
        Me.Controls.Add(Me.lblCalendar21)
        Me.Controls.Add(Me.lblCalendar20)
        Me.Controls.Add(Me.lblCalendar16)
        Me.Controls.Add(Me.lblCalendar15)
        Me.Controls.Add(Me.lblCalendar14)
        Me.Controls.Add(Me.lblCalendar13)
        Me.Controls.Add(Me.lblCalendar12)
        Me.Controls.Add(Me.lblCalendar11)
        Me.Controls.Add(Me.lblCalendar10)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.lblWeek6)
        Me.Controls.Add(Me.lblWeek5)
        Me.Controls.Add(Me.lblWeek4)
        Me.Controls.Add(Me.lblWeek3)
        Me.Controls.Add(Me.lblWeek2)
        Me.Controls.Add(Me.lblWeek1)
        Me.Controls.Add(Me.lblWeek7)
        Me.Controls.Add(Me.lineDown)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.lblMonth)
        Me.Controls.Add(Me.lblYear)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.lblBorder)
        Me.Name = "Calendar"
        Me.Size = New System.Drawing.Size(442, 376)
        Me.ResumeLayout(False)

    End Sub

End Class
