' Manages MDI child forms for a main window. It finds the TipBar among the parent's controls,
' opens or reactivates children, closes them, and keeps each child's size and position in the
' registry under "HIS". The parent must be supplied through the constructor or MdiForm before Show
' is called, because Show reads both MDIfrmMain and tbr. Show stores a new child in the WithEvents
' field ChildForm and resets blnFirstTimes, so that form's first Layout event restores its saved
' geometry through GetPosition. UnLoad saves geometry through LetPosition.
Imports System
Imports System.Windows.Forms
Public Class FormsCollect
    Private WithEvents ChildForm As Form '子窗体
    Private MDIfrmMain As Form '父窗体
    Dim tbr As TipBar
    Private blnFirstTimes As Boolean = True '是否第一次显示该窗体

    Public Sub New()
        MyBase.New()
    End Sub

    ''' <summary>
    ''' Setting the parent scans its top-level controls and keeps the last TipBar found in tbr.
    ''' Errors, including a Nothing value, are swallowed, so tbr can remain unset.
    ''' </summary>
    WriteOnly Property MdiForm() As Form
        Set(ByVal Value As Form)
            Dim ctl As Control
            Try
                MDIfrmMain = Value
                '更新消息框数据 
                For Each ctl In MDIfrmMain.Controls
                    If TypeOf ctl Is TipBar Then
                        tbr = CType(ctl, TipBar)
                    End If
                Next
            Catch ex As Exception
            End Try
        End Set
    End Property

    ''' <summary>
    ''' Performs the same TipBar lookup as the MdiForm property. Only the form reference is stored.
    ''' </summary>
    Public Sub New(ByRef MDIForm As Form)
        MyBase.New()
        Dim ctl As Control
        Try
            Me.MDIfrmMain = MDIForm
            '更新消息框数据 
            For Each ctl In MDIfrmMain.Controls
                If TypeOf ctl Is TipBar Then
                    tbr = CType(ctl, TipBar)
                End If
            Next
        Catch ex As Exception
        End Try
    End Sub
    Public Function Show(ByRef frm As Form, Optional ByVal Modal As Boolean = False) As Boolean
        Try
            ' On the modal path the form is shown with ShowDialog, centred on its parent, and the
            ' call blocks until the dialog closes. The form is never assigned to ChildForm, so no
            ' saved position is restored for it.
            If Modal = True Then '用户要求以模式显示
                frm.ShowInTaskbar = False
                frm.StartPosition = FormStartPosition.CenterParent

                frm.ShowInTaskbar = False
                '更新消息框数据 
                tbr(0, 3) = "【" & frm.Text & "】页面已经加载！"
                frm.ShowDialog()
                Return True
            End If
            '更新消息框数据 
            tbr(0, 0) = "正在加载【" & frm.Text & "】页面 ..."


            Dim childFormNumber As Form
            ' A child counts as already open only when both Name and Text match. For example, two
            ' instances of one form class with different captions can be open side by side.
            For Each childFormNumber In MDIfrmMain.MdiChildren() '循环子窗体集合
                If childFormNumber.Name = frm.Name Then
                    'Given the form name is same with current one then activate it.
                    If childFormNumber.Text = frm.Text Then
                        childFormNumber.Activate()
                        If childFormNumber.WindowState = FormWindowState.Minimized Then
                            childFormNumber.WindowState = FormWindowState.Normal
                        End If
                        '更新消息框数据 
                        tbr(0, 3) = "【" & frm.Text & "】页面已经激活！"
                        Return True '终止函数
                    End If
                End If
            Next childFormNumber

            ' The flag is set before Show below, which raises Layout, so the Layout handler
            ' restores the new child's position once.
            blnFirstTimes = True '设置为窗体第一次载入状态

            ' Assigning the WithEvents field moves the Layout subscription from any earlier child
            ' to this one. Only the most recently shown form gets its position restored.
            ChildForm = frm '子窗体赋值
            frm.MdiParent = MDIfrmMain '设置父窗体

            frm.Show()
            frm.Activate()
            '更新消息框数据 
            tbr(0, 3) = "【" & frm.Text & "】页面加载完毕！"
            Return True
        Catch ex As Exception
            '更新消息框数据 
            tbr(1, 5) = "加载页面时发生错误！"
            ' Any exception inside the Try ends here, including one raised by tbr when no TipBar
            ' was found. The user sees a critical message box and False is returned.
            MsgBox("加载页面时发生错误！描述：" & ex.Message, MsgBoxStyle.Critical)
            Return False
        End Try
    End Function

    Public Function UnLoad(ByRef frm As Form) As Boolean
        Try
            '更新消息框数据 
            tbr(0, 0) = "正在卸载【" & frm.Text & "】页面 ..."
            ' Geometry must be saved while the form is still readable. Afterwards the caller's
            ' variable is set to Nothing through ByRef.
            LetPosition(frm) '保存窗体的位置和大小
            '更新消息框数据 
            tbr(0, 3) = "【" & frm.Text & "】页面卸载完毕！"
            '释放窗体
            frm = Nothing
            Return True
        Catch ex As Exception
            '更新消息框数据 
            tbr(1, 5) = "卸载页面时发生错误！描述：" & ex.Message
            Return False
        End Try
    End Function
    Public Function UnloadAllChildren() As Boolean
        Dim childFormNumber As Form
        Try
            '更新消息框数据 
            tbr(0, 0) = "正在卸载所有子页面 ..."
            ' MdiChildren returns an array, so closing forms during the loop does not disturb the
            ' enumeration.
            For Each childFormNumber In MDIfrmMain.MdiChildren '循环子窗体集合
                childFormNumber.Close()
            Next childFormNumber
            '更新消息框数据 
            tbr(0, 3) = "卸载所有子页面完毕！"
            Return True
        Catch ex As Exception
            '更新消息框数据 
            tbr(1, 5) = "卸载子页面【" & childFormNumber.Text & "】时发生错误！描述：" & ex.Message
            Return False
        End Try

    End Function

    WriteOnly Property MousePointer() As Boolean
        Set(ByVal Value As Boolean)
            If Value = True Then
                System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
            Else
                System.Windows.Forms.Cursor.Current = Cursors.Default
            End If
        End Set
    End Property

    Private Sub GetPosition(ByRef frm As Form)
        '功  能：显示窗体时获取从注册表中保存的窗体位置[或放在窗体的Show过程里]
        '参  数：frm―要设置的窗体名称
        Dim lngActiveControlsHeight As Long, appName As String
        Dim lngLeft As Long, lngTop As Long, lngWidth As Long, lngHeight As Long
        On Error GoTo ErrHand

        appName = Application.ProductName

        ' A saved Maximized state wins and skips all sizing and placement. When nothing is saved,
        ' the Normal default applies.
        If Val(GetSetting("HIS", appName, frm.Name & " WindowState", _
            CStr(FormWindowState.Normal))) = FormWindowState.Maximized Then
            frm.WindowState = FormWindowState.Maximized
            Exit Sub
        Else
            ' A missing X or Y defaults to -1, which fails the ">= 0" tests below and forces
            ' centring. A missing width or height defaults to the current size.
            lngLeft = Val(GetSetting("HIS", appName, frm.Name & " PositionX", "-1"))
            lngTop = Val(GetSetting("HIS", appName, frm.Name & " PositionY", "-1"))
            lngWidth = Val(GetSetting("HIS", appName, frm.Name & " Width", CStr(frm.Width)))
            lngHeight = Val(GetSetting("HIS", appName, frm.Name & " Height", CStr(frm.Height)))
            frm.Width = lngWidth
            frm.Height = lngHeight
        End If

        '获取MDIfrmMain的可用工作区大小
        lngActiveControlsHeight = 0
        Dim ctl
        For Each ctl In MDIfrmMain.Controls
            ' The heights of toolbars, menus and the TipBar are summed and subtracted from the
            ' parent's client height to get the area a child can occupy.
            If TypeOf ctl Is System.Windows.Forms.ToolBar OrElse TypeOf ctl Is Menu OrElse TypeOf ctl Is TipBar Then
                lngActiveControlsHeight = lngActiveControlsHeight + ctl.height
            End If
        Next


        If frm.IsMdiChild Then  '为MDIChild
            ' The saved left is kept only if the whole form fits horizontally. For example, with
            ' client width 1000, form width 400 and saved left 700, the sum 1100 is over 1000, so
            ' left becomes 500 - 200 = 300.
            If lngLeft >= 0 AndAlso lngLeft + frm.Width <= MDIfrmMain.ClientSize.Width Then
                frm.Left = lngLeft
            Else
                frm.Left = IIf(frm.Width > MDIfrmMain.ClientSize.Width, 0, MDIfrmMain.ClientSize.Width / 2 - frm.Width / 2)
            End If
            If lngTop >= 0 AndAlso lngTop + frm.Height <= MDIfrmMain.ClientSize.Height - lngActiveControlsHeight Then
                frm.Top = lngTop
            Else
                ' A form taller than the usable height is pinned to the top rather than given a
                ' negative offset.
                frm.Top = IIf(frm.Height > MDIfrmMain.ClientSize.Height - lngActiveControlsHeight, 0, (MDIfrmMain.ClientSize.Height - lngActiveControlsHeight) / 2 - frm.Height / 2)
            End If
        Else '不是MDIChild
            ' Non-MDI forms are checked against the primary screen bounds instead of the parent's
            ' client area.
            frm.WindowState = FormWindowState.Normal
            If lngLeft >= 0 AndAlso lngLeft + frm.Width <= Screen.PrimaryScreen.Bounds.Width Then
                frm.Left = lngLeft
            Else
                frm.Left = Screen.PrimaryScreen.Bounds.Width / 2 - frm.Width / 2
            End If
            If lngTop >= 0 AndAlso lngTop + frm.Height <= Screen.PrimaryScreen.Bounds.Height Then
                frm.Top = lngTop
            Else
                frm.Top = Screen.PrimaryScreen.Bounds.Height / 2 - frm.Height / 2
            End If
        End If

        Exit Sub

' Any error, such as a failed registry read, falls back to centring the form on the primary
' screen, whether or not it is an MDI child.
ErrHand:
        frm.Top = Screen.PrimaryScreen.Bounds.Height / 2 - frm.Height / 2
        frm.Left = Screen.PrimaryScreen.Bounds.Width / 2 - frm.Width / 2

    End Sub
    Private Sub LetPosition(ByRef frm As Form)
        '功  能：卸载窗体时保存窗体位置及大小到注册表[或放在窗体的卸载过程里]
        '参  数：frm―要设置的窗体名称
        Dim AppName As String

        On Error GoTo exitHere

        AppName = Application.ProductName

        ' The window state is stored as its numeric value. Position and size are saved only in the
        ' Normal state, so maximized or minimized bounds do not overwrite the restored geometry.
        SaveSetting("HIS", AppName, frm.Name & " WindowState", CStr(frm.WindowState))
        If frm.WindowState = FormWindowState.Normal Then
            SaveSetting("HIS", AppName, frm.Name & " PositionX", CStr(frm.Left))
            SaveSetting("HIS", AppName, frm.Name & " PositionY", CStr(frm.Top))
            SaveSetting("HIS", AppName, frm.Name & " Width", CStr(frm.Width))
            SaveSetting("HIS", AppName, frm.Name & " Height", CStr(frm.Height))
        End If
exitHere:
    End Sub

    Private Sub ChildForm_Layout(ByVal sender As Object, ByVal e As System.Windows.Forms.LayoutEventArgs) Handles ChildForm.Layout
        Try
            ' Layout fires many times during a form's life. The flag limits restoring to the first
            ' event after Show, and any error here is ignored.
            If blnFirstTimes Then  '只有第一次载入界面时才设置位置
                Call GetPosition(ChildForm) '设定窗体默认位置
                blnFirstTimes = False
            End If
        Catch ex As Exception
            '不记录！
        End Try
    End Sub
End Class
