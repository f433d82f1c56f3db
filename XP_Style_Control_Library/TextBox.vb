' A composite text box that hosts an inner edit box, txtEdit, and draws its own one-pixel frame
' around it. Text, selection, font, colours and key events are forwarded between the outer control
' and txtEdit, and events are re-raised with the outer control as sender. A numeric filter works
' across two handlers: txtEdit_KeyDown judges each key and sets a flag, and txtEdit_KeyPress,
' which runs after it, discards the character. Enter can be turned into a Tab keystroke. While
' Multiline is off, the height is locked to the height of txtRuller. The frame is repainted on
' paint, resize, colour change and mouse enter or leave.
Option Strict On
Option Explicit On

Imports System.ComponentModel
Imports System.Windows.Forms
Imports System.Drawing

<DefaultProperty("Text"), DefaultEvent("KeyDown")> Partial Public Class TextBox
    ''' <summary>
    ''' RGB packs red into the low byte, which is the Win32 COLORREF order, so FromWin32 gives
    ''' colours with exactly the listed red, green and blue values. Paint, MouseLeave and BackColor
    ''' use the normal colour, and MouseEnter uses BorderColor_LastFocus.
    ''' </summary>
    Private BorderColor_Normal As Color = System.Drawing.ColorTranslator.FromWin32(RGB(127, 157, 185))
    Private BorderColor_MouseMove As Color = System.Drawing.ColorTranslator.FromWin32(RGB(253, 216, 137))
    Private BorderColor_LastFocus As Color = System.Drawing.ColorTranslator.FromWin32(RGB(169, 197, 239))
    ''' <summary>
    ''' Every drawing path replaces grc with a fresh CreateGraphics result, so it only ever holds
    ''' the latest one.
    ''' </summary>
    Private grc As Graphics
    Private mOnlyNumeric As Boolean = False
    Private mvarMultiline As Boolean
    ''' <summary>
    ''' mText mirrors txtEdit.Text. The Caption setter writes it, and txtEdit_TextChanged updates it
    ''' after typing, so Text and Caption read this field rather than the inner box.
    ''' </summary>
    Private mText As String = "Aldenia TextBox"
    ''' <summary>
    ''' The two Enter flags are kept consistent by their setters: EnterNullSendTab can be True only
    ''' while EnterSendTab is True.
    ''' </summary>
    Private mEnterSendTab As Boolean = False
    Private mEnterNullSendTab As Boolean = False
    Private mBackColor As Color = Color.White

    ''' <summary>
    ''' These events are raised from the txtEdit handlers with Me as sender, so subscribers see the
    ''' outer control and never the inner box.
    ''' </summary>
    Public Event DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs)
    Public Event KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
    Public Event KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
    Public Event TextChanged(ByVal sender As Object, ByVal e As System.EventArgs)
    Public Event KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    ''' <summary>
    ''' Forwards to txtEdit.ReadOnly. If the access throws, the exception is swallowed and the
    ''' getter falls through to False, the Boolean default.
    ''' </summary>
    <Description("只读，控制输入栏是否可以编辑！")> _
    Public Property OnlyRead() As Boolean
        Get
            Try
                Return Me.txtEdit.ReadOnly
            Catch
            End Try
        End Get
        Set(ByVal Value As Boolean)
            Try
                Me.txtEdit.ReadOnly = Value
            Catch
            End Try
        End Set
    End Property
    ''' <summary>
    ''' Only txtEdit_KeyDown reads this flag. Turning it on does not change text that is already
    ''' present or text set through Caption.
    ''' </summary>
    <Description("只能输入数字键！")> _
    Public Property OnlyNumeric() As Boolean
        Get
            Return mOnlyNumeric
        End Get
        Set(ByVal mvarOnlyNumeric As Boolean)
            mOnlyNumeric = mvarOnlyNumeric
        End Set
    End Property
    ''' <summary>
    ''' A value of one character becomes the mask character. A longer value shows a message box and
    ''' leaves the current mask unchanged.
    ''' </summary>
    <Description("作为密码输入时显示的字符")> _
    Public Property PasswordChar() As String
        Get
            Try
                Return Char.ToString(Me.txtEdit.PasswordChar)
            Catch
            End Try
        End Get
        Set(ByVal Value As String)
            Try
                If Len(Value) > 1 Then
                    MsgBox("PasswordChar为Char基元类型！", MsgBoxStyle.Exclamation)
                Else
                    Me.txtEdit.PasswordChar = CChar(Value)
                End If
            Catch

            End Try
        End Set
    End Property
    <Description("文本对齐方式")> _
    Public Property TextAlign() As System.Windows.Forms.HorizontalAlignment
        Get
            Try
                Return Me.txtEdit.TextAlign
            Catch
            End Try
        End Get
        Set(ByVal mvarTextAlign As System.Windows.Forms.HorizontalAlignment)
            Try
                Me.txtEdit.TextAlign = mvarTextAlign
            Catch

            End Try
        End Set
    End Property
    ''' <summary>
    ''' A MaxLength above 32767 makes CShort overflow. The exception is swallowed and the getter
    ''' then returns 0.
    ''' </summary>
    <Description("字符串文本的最大长度")> _
    Public Property Maxlength() As Int16
        Get
            Try
                Return CShort(Me.txtEdit.MaxLength)
            Catch
            End Try
        End Get
        Set(ByVal mvarMaxlength As Int16)
            Try
                Me.txtEdit.MaxLength = mvarMaxlength
            Catch

            End Try
        End Set
    End Property
    ''' <summary>
    ''' The setter stores the flag and reruns the sizing handler, so switching to single-line snaps
    ''' the height back to txtRuller's height. The flag also decides whether Enter is swallowed in
    ''' KeyDown and KeyPress.
    ''' </summary>
    <Description("控制控件中的文本是否允许跨行编辑")> _
    Public Property Multiline() As Boolean
        Get
            Return mvarMultiline
        End Get
        Set(ByVal Value As Boolean)
            Try
                mvarMultiline = Value
                TextBox_SizeChanged(Me, New System.EventArgs)
            Catch

            End Try
        End Set
    End Property
    ''' <summary>
    ''' Setting the value writes the cache and txtEdit. txtEdit's TextChanged then copies the value
    ''' back and raises this control's TextChanged.
    ''' </summary>
    <Description("控件中包含的文本")> _
    Public Property Caption() As String
        Get
            Try
                Return mText
            Catch

            End Try
        End Get
        Set(ByVal Value As String)
            Try
                mText = Value
                Me.txtEdit.Text = Value
            Catch

            End Try
        End Set
    End Property
    ''' <summary>
    ''' Delegates to Caption, so the base class's Text storage is never written.
    ''' </summary>
    <Browsable(True)> _
    Public Overrides Property Text() As String
        Get
            Return Caption
        End Get
        Set(ByVal Value As String)
            Try
                Caption = Value
            Catch

            End Try
        End Set
    End Property
    <Description("回车自动发送Tab键")> _
    Public Property EnterSendTab() As Boolean
        Get
            Return mEnterSendTab
        End Get
        Set(ByVal mvarEnterSendTab As Boolean)
            ' Turning EnterSendTab off also clears EnterNullSendTab, which keeps the rule that the
            ' empty-text case depends on the general one.
            mEnterSendTab = mvarEnterSendTab
            If mvarEnterSendTab = False Then
                mEnterNullSendTab = mvarEnterSendTab
            End If
        End Set
    End Property
    <Description("当文本栏为空时按回车是否发生Tab键！")> _
    Public Property EnterNullSendTab() As Boolean
        Get
            Return mEnterNullSendTab
        End Get
        Set(ByVal mvarEnterNullSendTab As Boolean)
            ' Turning EnterNullSendTab on forces EnterSendTab on, because the Enter handler only
            ' looks at the empty-text flag inside the EnterSendTab branch.
            mEnterNullSendTab = mvarEnterNullSendTab
            If mvarEnterNullSendTab = True Then
                mEnterSendTab = True
            End If
        End Set
    End Property
    ''' <summary>
    ''' The getter returns a fixed string. Any assignment outside design mode ignores the value and
    ''' clears Caption, and in design mode it does nothing.
    ''' </summary>
    <Browsable(False)> _
    Public Property ZHUIHOUJIAZHAI() As String
        Get
            Return "最后加载的属性，为了控制自定义控件属性加载的顺序！"
        End Get
        Set(ByVal Value As String)
            If Not Me.DesignMode Then
                Me.Caption = ""
            End If
        End Set
    End Property
    Public Overrides Property BackColor() As System.Drawing.Color
        Get
            Return mBackColor
        End Get
        Set(ByVal Value As Color)
            ' The new colour is pushed to txtEdit and the base class and painted at once through
            ' CreateGraphics, without waiting for the next Paint. Any exception, for example from
            ' a missing handle, is swallowed.
            Try
                mBackColor = Value
                Me.txtEdit.BackColor = Value
                MyBase.BackColor = Value
                Me.grc = Me.CreateGraphics
                Me.grc.FillRectangle(New Pen(Value).Brush, 0, 0, Me.Width - 1, Me.Height - 1)
                Me.grc.DrawRectangle(New Pen(BorderColor_Normal), 0, 0, Me.Width - 1, Me.Height - 1)
            Catch
            End Try
        End Set

    End Property

    ''' <summary>
    ''' Unlike most forwarders here, this one has no Try block, so exceptions from txtEdit reach the
    ''' caller.
    ''' </summary>
    Public Property ImeMode() As System.Windows.Forms.ImeMode
        Get
            Return Me.txtEdit.ImeMode
        End Get
        Set(ByVal Value As System.Windows.Forms.ImeMode)
            Me.txtEdit.ImeMode = Value
        End Set
    End Property

    ''' <summary>
    ''' Copies the font to txtRuller so the single-line height follows it, resizes, then centres
    ''' txtEdit vertically. For example, Height 21 and txtEdit.Height 16 give 10.5 - 8 = 2.5, and
    ''' CInt rounds half to even, so Top becomes 2.
    ''' </summary>
    Protected Overrides Sub OnFontChanged(ByVal e As System.EventArgs)
        Try
            Me.txtRuller.Font = Me.Font
            Me.txtEdit.Font = Me.Font
            TextBox_SizeChanged(Me.txtEdit, New System.EventArgs)
            Me.txtEdit.Top = CInt((Me.Height / 2) - (Me.txtEdit.Height / 2))
        Catch
        End Try
        MyBase.OnFontChanged(e)
    End Sub
    Private Sub TextBox_ParentChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.ParentChanged
        ' Drawing from BackColor and SizeChanged makes the window before the control has a parent. Under Mono such a
        ' window is moved into the form only if the control is visible when the form is shown, so it is
        ' dropped here and made again under its parent.
        If Me.IsHandleCreated AndAlso Not Me.Parent Is Nothing AndAlso Not Me.Parent.IsHandleCreated Then Me.DestroyHandle()
    End Sub

    ''' <summary>
    ''' txtRuller is moved to (3000, 3000), far outside the visible area. It takes the base font so
    ''' that its height matches the control's font before the first sizing pass.
    ''' </summary>
    Private Sub TextBox_Load(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles MyBase.Load
        Try
            Me.grc = Me.CreateGraphics
            Me.txtRuller.Location = New Point(3000, 3000)
            Me.txtRuller.Font = MyBase.Font
            TextBox_SizeChanged(Me, New System.EventArgs)
        Catch
        End Try
    End Sub

    Private Sub txtEdit_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles txtEdit.MouseLeave
        ' Forwarding the inner box's leave means the frame resets whether the pointer leaves over
        ' the inner box or over the frame.
        Try
            TextBox_MouseLeave(Me, New System.EventArgs)
        Catch
        End Try
    End Sub
    Private Sub TextBox_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles MyBase.MouseLeave
        Try
            ' The normal border is redrawn only while the control is enabled and visible, and the
            ' background is filled first to erase the previous border.
            If Me.Enabled AndAlso Me.Visible Then
                Me.grc = Me.CreateGraphics
                Me.grc.FillRectangle(New Pen(BackColor).Brush, 0, 0, Me.Width - 1, Me.Height - 1)
                Me.grc.DrawRectangle(New Pen(BorderColor_Normal), 0, 0, Me.Width - 1, Me.Height - 1)
            End If
        Catch
        End Try
    End Sub
    Private Sub TextBox_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles MyBase.MouseEnter
        Try
            ' Same drawing as MouseLeave but with the BorderColor_LastFocus border.
            If Me.Enabled AndAlso Me.Visible Then
                Me.grc = Me.CreateGraphics
                Me.grc.FillRectangle(New Pen(BackColor).Brush, 0, 0, Me.Width - 1, Me.Height - 1)
                Me.grc.DrawRectangle(New Pen(BorderColor_LastFocus), 0, 0, Me.Width - 1, Me.Height - 1)
            End If
        Catch
        End Try
    End Sub

    Private Sub txtEdit_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles txtEdit.MouseEnter
        Try
            ' The inner box's enter is routed to the same highlight so the frame reacts when the
            ' pointer lands directly on txtEdit.
            TextBox_MouseEnter(Me, New System.EventArgs)
        Catch
        End Try
    End Sub
    ''' <summary>
    ''' Setting e.Handled in KeyDown does not stop the character from reaching KeyPress, so a
    ''' rejected key sets this flag and txtEdit_KeyPress discards the character. Every KeyDown
    ''' resets the flag first.
    ''' </summary>
    Dim blnHungUpKeyPress As Boolean = False
    Private Sub txtEdit_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) _
        Handles txtEdit.KeyDown
        Try

            ' The numeric filter accepts unshifted digits, Delete, Backspace, arrows, Home, End,
            ' Enter, Space and modifier keys. It accepts a single decimal point and at most one
            ' leading sign. Any other key is rejected.
            blnHungUpKeyPress = False
            If mOnlyNumeric Then
                Select Case e.KeyCode
                    Case Keys.D0 To Keys.D9, Keys.NumPad0 To Keys.NumPad9
                        ' Shift with a top-row digit gives a symbol such as "!".
                        If e.Shift Then
                            e.Handled = True
                            blnHungUpKeyPress = True
                        End If
                    Case Keys.Delete, Keys.Back
                    Case Keys.Decimal, Keys.OemPeriod
                        If e.Shift OrElse InStr(Me.txtEdit.Text, ".") > 0 Then
                            e.Handled = True
                            blnHungUpKeyPress = True
                        End If
                    Case Keys.Up, Keys.Down
                    Case Keys.Left, Keys.Right

                    Case Keys.End, Keys.Home
                    Case Keys.Enter, Keys.Space
                    Case Keys.Control, Keys.ControlKey, Keys.Shift, Keys.ShiftKey
                    Case Keys.Alt
                    Case Keys.Add
                        ' Numpad plus is refused once the text holds "+" or "-". Numpad minus is
                        ' refused only when "+" is present, so for example "5-" still accepts
                        ' another numpad minus.
                        If InStr(Me.txtEdit.Text, "+") > 0 OrElse InStr(Me.txtEdit.Text, "-") > 0 Then
                            e.Handled = True
                            blnHungUpKeyPress = True
                        End If
                    Case Keys.Subtract
                        If InStr(Me.txtEdit.Text, "+") > 0 Then
                            e.Handled = True
                            blnHungUpKeyPress = True
                        End If
                    Case Keys.Oemplus
                        ' The main-row plus key passes only with Shift held and only while no
                        ' sign, half-width or full-width, is in the text.
                        If Not e.Shift OrElse InStr(Me.txtEdit.Text, "+") > 0 _
                        OrElse InStr(Me.txtEdit.Text, "＋") > 0 _
                        OrElse InStr(Me.txtEdit.Text, "-") > 0 _
                        OrElse InStr(Me.txtEdit.Text, "—") > 0 Then

                            e.Handled = True
                            blnHungUpKeyPress = True
                        End If
                    Case Keys.OemMinus
                        ' OemMinus is refused with Shift held or when a plus sign is already
                        ' present.
                        If e.Shift OrElse InStr(Me.txtEdit.Text, "+") > 0 OrElse InStr(Me.txtEdit.Text, "＋") > 0 Then
                            e.Handled = True
                            blnHungUpKeyPress = True
                        End If
                    Case Keys.Oem1
                        ' Oem1 passes only with Shift held.
                        If Not e.Shift Then
                            e.Handled = True
                            blnHungUpKeyPress = True
                        End If
                    ' Any key not listed is refused, including letters, Tab and function keys,
                    ' when the numeric filter is on.
                    Case Else
                        blnHungUpKeyPress = True
                        e.Handled = True
                End Select
            End If

            ' Raised after filtering, so subscribers see Handled already set for refused keys and
            ' can set it themselves. The Enter block below honours their choice.
            RaiseEvent KeyDown(Me, e)
        Catch
        End Try

        Try
            ' Single-line boxes always swallow Enter. With EnterSendTab, non-empty text sends Tab.
            ' Empty text sends Tab only when EnterNullSendTab is set; otherwise Enter is consumed
            ' and focus stays put.
            If e.Handled = False AndAlso e.KeyCode = Keys.Enter Then
                If Not Me.Multiline Then
                    e.Handled = True
                End If
                If mEnterSendTab Then
                    If Me.txtEdit.Text = "" Then
                        If mEnterNullSendTab Then
                            e.Handled = True
                            SendKeys()
                        End If
                    Else
                        e.Handled = True
                        SendKeys()
                    End If
                End If
            End If
        Catch
        End Try
    End Sub

    Private Sub txtEdit_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) _
        Handles txtEdit.KeyPress
        Try
            ' A character whose key was refused in KeyDown is dropped before subscribers see it.
            If blnHungUpKeyPress Then
                e.Handled = True
                Exit Sub
            End If
            RaiseEvent KeyPress(Me, e)
            ' Character 13 is the carriage return. Single-line boxes drop it unless a subscriber
            ' already handled it.
            If e.Handled = False AndAlso Me.Multiline = False AndAlso Asc(e.KeyChar) = 13 Then
                e.Handled = True
            End If
        Catch
        End Try
    End Sub
    Private Sub txtEdit_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) _
        Handles txtEdit.KeyUp
        Try
            RaiseEvent KeyUp(Me, e)
        Catch
        End Try
    End Sub
    Private Sub txtEdit_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles txtEdit.DoubleClick
        Try
            RaiseEvent DoubleClick(Me, e)
        Catch
        End Try
    End Sub

    Private Sub TextBox_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles MyBase.SizeChanged
        Try
            ' While single-line, any requested height snaps back, for example from 50 to
            ' txtRuller's height. Assigning Height raises SizeChanged again, and the nested pass
            ' finds the height already equal, so it stops there.
            If Not mvarMultiline Then Me.Height = Me.txtRuller.Height
            Me.grc = Me.CreateGraphics
            ' Calls the Paint handler directly with a fresh Graphics, so the frame matches the new
            ' size at once.
            TextBox_Paint(Me, New System.Windows.Forms.PaintEventArgs(Me.grc, New Rectangle(0, 0, Me.Width - 1, Me.Height - 1)))
        Catch
        End Try
    End Sub
    Private Sub txtEdit_Enter(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles txtEdit.Enter
        ' Focus entering the inner box selects all its text, so typing replaces the old value.
        Me.txtEdit.SelectAll()
    End Sub
    Private Sub txtEdit_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles txtEdit.TextChanged
        Try
            ' Keeps the cache in step with typing before the outer event fires, so handlers
            ' reading Text get the new value.
            Me.mText = Me.txtEdit.Text
            RaiseEvent TextChanged(Me, New System.EventArgs)
        Catch
        End Try
    End Sub
    Private Sub TextBox_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) _
        Handles MyBase.Paint
        Try
            ' Fill and border cover Width - 1 by Height - 1, drawn from the current BackColor and
            ' the normal border colour.
            e.Graphics.FillRectangle(New Pen(BackColor).Brush, 0, 0, Me.Width - 1, Me.Height - 1)
            e.Graphics.DrawRectangle(New Pen(BorderColor_Normal), 0, 0, Me.Width - 1, Me.Height - 1)
        Catch
        End Try
    End Sub
    Protected Overrides Sub OnForeColorChanged(ByVal e As System.EventArgs)
        Try
            ' The base ForeColor is copied into txtEdit, which shows the text.
            Me.txtEdit.ForeColor = MyBase.ForeColor
        Catch
        End Try
        MyBase.OnForeColorChanged(e)
    End Sub

    Protected Overrides Sub OnGotFocus(ByVal e As System.EventArgs)
        Try
            If Me.Enabled AndAlso Me.Visible Then
                ' Focus is passed to txtEdit, so the caret always lives in the inner box while the
                ' control is enabled and visible.
                Me.txtEdit.Focus()
            End If
        Catch
        End Try
        MyBase.OnGotFocus(e)
    End Sub
    Public Sub SendKeys()
        Try
            ' Flush processes pending messages first. SendWait then types Tab and waits for it to
            ' be handled, which moves focus on in the tab order.
            System.Windows.Forms.SendKeys.Flush()
            System.Windows.Forms.SendKeys.SendWait("{Tab}")
        Catch
        End Try
    End Sub
    Overloads Sub SelectAll()
        Try
            ' Selects the inner box's text. The outer control has no text of its own to select.
            Me.txtEdit.SelectAll()
        Catch
        End Try
    End Sub
    <Browsable(False)> _
    Public Property SelectionStart() As Int32
        Get
            Try
                ' Hidden from the property browser; reads and writes go straight to txtEdit's
                ' selection.
                Return Me.txtEdit.SelectionStart
            Catch
            End Try
        End Get
        Set(ByVal Value As Int32)
            Try
                Me.txtEdit.SelectionStart = Value
            Catch
            End Try
        End Set
    End Property
    <Browsable(False)> _
    Public Property SelectionLength() As Int32
        Get
            Try
                Return Me.txtEdit.SelectionLength
            Catch
            End Try
        End Get
        Set(ByVal Value As Int32)
            Try
                Me.txtEdit.SelectionLength = Value
            Catch
            End Try
        End Set
    End Property
    Public ReadOnly Property SelectedText() As String
        Get
            Try
                ' Read-only view of the inner box's current selection.
                Return Me.txtEdit.SelectedText
            Catch
            End Try
        End Get
    End Property

End Class
