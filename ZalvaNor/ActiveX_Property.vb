' Sets Enabled, ReadOnly, Visible, Text, SelectedIndex, Value and Checked on many components in
' one call, and moves focus to a control, optionally again after a delay. Most setters read a flat
' argument list left to right, where a plain value becomes the current setting and each later
' Component receives it until another value replaces it. Members are reached by late binding, so
' the same routine works on any component exposing the member. Errors are swallowed, and an empty
' argument list does nothing. Focusing and the timer's Tick handler share the module-level target
' and timer.
Option Explicit On 

Public Module ActiveX_Property

    ''' <summary>
    ''' 设置对象的Enabled属性,该方法可以接受可变参数,并可以适当地更改,一般用于窗体初始化.
    ''' </summary>
    ''' <param name="Arry">要设置的对象</param>
    ''' <remarks>非常适合在窗体初始化时使用该方法.</remarks>
    Public Sub Enableds(ByVal ParamArray Arry() As Object)
        ' Starts False, but the check below forces the first argument to be a non-Component, so a
        ' leading Boolean sets it before any target is reached.
        Dim blnEnabled As Boolean

        '这个方法使得Linda可以通过paramarray这个参数来完成各个组件的enabled属性的设置
        Try
            '如果第一个参数就是一个controls,则是语法错误,通知编程人员
            If TypeOf Arry(0) Is System.ComponentModel.Component Then
                MsgBox("ap.enableds(ParamArray)语法错误，请您仔细检查语法格式!", MsgBoxStyle.Critical, "编程阶段错误提示")
                Exit Sub
            End If

            '一般情况,前面的参数一定都是boolean型,如果不是,继续执行
            For intCounter As Long = 0 To UBound(Arry)
                ' Example: Enableds(True, btnA, btnB, False, txtC) enables btnA and btnB and
                ' disables txtC. An argument that is neither a Boolean nor has an Enabled member
                ' throws, and the outer Catch then stops processing all later arguments.
                If Not TypeOf Arry(intCounter) Is System.ComponentModel.Component AndAlso TypeOf Arry(intCounter) Is Boolean Then '如果是boolean
                    blnEnabled = CBool(Arry(intCounter))    '置此时的状态
                Else    '否则继续执行
                    ' Late-bound access; the write is skipped when the control already holds the
                    ' wanted state.
                    If Arry(intCounter).Enabled = Not blnEnabled Then
                        Arry(intCounter).Enabled = blnEnabled
                    End If
                End If
            Next intCounter

        Catch    '如果出现异常,跳过
        End Try
    End Sub

    ''' <summary>
    ''' 设置对象的Enabled属性,该方法可以接受可变参数,并可以适当地更改,一般用于窗体初始化.
    ''' </summary>
    ''' <param name="Arry">要设置的对象</param>
    ''' <remarks>非常适合在窗体初始化时使用该方法.</remarks>
    Public Sub Enableds(ByVal bln As Boolean, ByVal ParamArray Arry() As Object)
        '这个方法使得Linda可以通过paramarray这个参数来完成各个组件的enabled属性的设置
        Try
            '如果第一个参数不是一个controls,则是语法错误,通知编程人员
            If Not TypeOf Arry(0) Is System.ComponentModel.Component OrElse TypeOf Arry(0) Is Boolean Then
                ' Here the list must open with a target, since the leading state comes from bln. A
                ' Boolean further on still switches the state for the controls after it.
                MsgBox("ap.enableds(Boolean,ParamArray)语法错误，请您仔细检查语法格式!", MsgBoxStyle.Critical, "编程阶段错误提示")
                Exit Sub
            End If

            '一般情况,前面的参数一定都是boolean型,如果不是,继续执行
            For intCounter As Long = 0 To UBound(Arry)

                If Not TypeOf Arry(intCounter) Is System.ComponentModel.Component AndAlso TypeOf Arry(intCounter) Is Boolean Then '如果是boolean
                    ' bln is ByVal, so reassigning it only changes the state for the rest of this
                    ' list, never the caller's variable.
                    bln = CBool(Arry(intCounter))    '置此时的状态
                Else    '否则继续执行
                    If Arry(intCounter).Enabled = Not bln Then
                        Arry(intCounter).Enabled = bln
                    End If
                End If
            Next intCounter

        Catch    '如果出现异常,跳过
        End Try
    End Sub

    ''' <summary>
    ''' 设置组件的Enabled属性,基本不能用于其它组件.
    ''' </summary>
    ''' <param name="ctl">要设置的组件</param>
    ''' <remarks>如果是多数组件,会发生语法错误.</remarks>
    Public Sub Enableds(ByVal bln As Boolean, ByVal ctl As Object)
        ' A call with exactly one Boolean and one object binds to this overload rather than
        ' expanding a ParamArray.
        Try
            '如果参数不是一个controls,则是语法错误,通知编程人员
            If Not TypeOf ctl Is System.ComponentModel.Component OrElse TypeOf ctl Is Boolean Then
                MsgBox("ap.enableds(Boolean,Object)语法错误，请您仔细检查语法格式!", MsgBoxStyle.Critical, "编程阶段错误提示")
                Exit Sub
            End If

            If ctl.Enabled = Not bln Then
                ctl.Enabled = bln
            End If
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' 设置只读属性.使其不能接受用户的输入.
    ''' </summary>
    ''' <param name="Arry">要设置的对象.可以是任何允许其属性的组件.</param>
    ''' <remarks></remarks>
    Public Sub OnlyReads(ByVal ParamArray Arry() As Object)
        ' Same list form as Enableds: a Boolean sets the state that the following components
        ' receive.
        Dim blnOnlyRead As Boolean

        '这个方法使得Linda可以通过paramarray这个参数来完成各个组件的只读属性的设置
        Try
            '如果第一个参数就是一个controls,则是语法错误,通知编程人员
            If TypeOf Arry(0) Is System.ComponentModel.Component Then
                MsgBox("OnlyReads(ParamArray)语法错误，请您仔细检查语法格式!", MsgBoxStyle.Critical, "编程阶段错误提示")
                Exit Sub
            End If

            '一般情况,前面的参数一定都是boolean型,如果不是,继续执行
            For intCounter As Long = 0 To UBound(Arry)
                If Not TypeOf Arry(intCounter) Is System.ComponentModel.Component AndAlso TypeOf Arry(intCounter) Is Boolean Then '如果是boolean
                    blnOnlyRead = CBool(Arry(intCounter))    '置此时的状态
                Else    '否则继续执行

                    ' OnlyRead is tried first and ReadOnly second; each nested Catch confines a
                    ' failure to this one item, so unlike Enableds a component lacking both
                    ' members does not stop the rest of the list.
                    Try
                        If Arry(intCounter).OnlyRead = Not blnOnlyRead Then
                            Arry(intCounter).OnlyRead = blnOnlyRead
                        End If
                    Catch
                        Try
                            ' Example: a TextBox has no OnlyRead, so the first late-bound access
                            ' throws and its ReadOnly property is set instead.
                            If Arry(intCounter).ReadOnly = Not blnOnlyRead Then
                                Arry(intCounter).ReadOnly = blnOnlyRead
                            End If
                        Catch
                        End Try
                    End Try
                End If
            Next intCounter

        Catch    '如果出现异常,跳过
        End Try
    End Sub

    ''' <summary>
    ''' 设置Visible属性,该方法可以接受可变参数,并可以适当地更改,一般用于窗体初始化.
    ''' </summary>
    ''' <param name="Arry">要设置的对象</param>
    ''' <remarks></remarks>
    Public Sub Visibles(ByVal ParamArray Arry() As Object)
        Dim blnVisible As Boolean

        '这个方法使得Linda可以通过paramarray这个参数来完成各个组件的Visible属性的设置
        Try
            '如果第一个参数就是一个controls,则是语法错误,通知编程人员
            If TypeOf Arry(0) Is System.ComponentModel.Component Then
                ' As in Enableds, the list must begin with a value, not a component.
                MsgBox("Visibles(ParamArray)语法错误，请您仔细检查语法格式!", MsgBoxStyle.Critical, "编程阶段错误提示")
                Exit Sub
            End If

            '一般情况,前面的参数一定都是boolean型,如果不是,继续执行
            For intCounter As Long = 0 To UBound(Arry)
                If Not TypeOf Arry(intCounter) Is System.ComponentModel.Component AndAlso TypeOf Arry(intCounter) Is Boolean Then '如果是boolean
                    blnVisible = CBool(Arry(intCounter))    '置此时的状态
                Else    '否则继续执行
                    ' Late binding ignores case, so the lower-case visible reads the same Visible
                    ' property written below.
                    If Arry(intCounter).visible = Not blnVisible Then
                        Arry(intCounter).Visible = blnVisible
                    End If
                End If
            Next intCounter

        Catch    '如果出现异常,跳过
        End Try
    End Sub

    ''' <summary>
    ''' 设置Visible属性,该方法可以接受可变参数,并可以适当地更改,一般用于窗体初始化.
    ''' </summary>
    ''' <param name="Arry">要设置的对象</param>
    ''' <remarks></remarks>
    Public Sub Visibles(ByVal bln As Boolean, ByVal ParamArray Arry() As Object)

        '这个方法使得Linda可以通过paramarray这个参数来完成各个组件的Visible属性的设置
        Try
            '如果第一个参数不是一个controls,则是语法错误,通知编程人员
            If Not TypeOf Arry(0) Is System.ComponentModel.Component OrElse TypeOf Arry(0) Is Boolean Then
                ' The list must begin with a component because the starting state is already given
                ' by bln.
                MsgBox("Visibles(Boolean,ParamArray)语法错误，请您仔细检查语法格式!", MsgBoxStyle.Critical, "编程阶段错误提示")
                Exit Sub
            End If

            '一般情况,前面的参数一定都是boolean型,如果不是,继续执行
            For intCounter As Long = 0 To UBound(Arry)

                If Not TypeOf Arry(intCounter) Is System.ComponentModel.Component AndAlso TypeOf Arry(intCounter) Is Boolean Then '如果是boolean
                    bln = CBool(Arry(intCounter))    '置此时的状态
                Else    '否则继续执行
                    ' Skips the write for components whose visibility already matches.
                    If Arry(intCounter).visible = Not bln Then
                        Arry(intCounter).Visible = bln
                    End If
                End If
            Next intCounter

        Catch    '如果出现异常,跳过
        End Try
    End Sub

    ''' <summary>
    ''' 设置组件的Visible属性,基本不能用于其它组件.
    ''' </summary>
    ''' <param name="ctl"></param>
    ''' <remarks></remarks>
    Public Sub Visibles(ByVal bln As Boolean, ByVal ctl As Object)
        Try
            '如果参数不是一个controls,则是语法错误,通知编程人员
            If Not TypeOf ctl Is System.ComponentModel.Component OrElse TypeOf ctl Is Boolean Then
                ' Same checks as the single-target Enableds, applied to Visible.
                MsgBox("Visibles(Boolean,Object)语法错误，请您仔细检查语法格式!", MsgBoxStyle.Critical, "编程阶段错误提示")
                Exit Sub
            End If

            If ctl.Visible = Not bln Then
                ctl.Visible = bln
            End If
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' 处理有text属性的组件,完成对Text属性的设置和清空.
    ''' </summary>
    ''' <param name="Arry">要设置的组件数组</param>
    ''' <remarks></remarks>
    Public Sub Texts(ByVal ParamArray Arry() As Object)
        ' Begins as Nothing; the check below ensures a text value is read before any component is
        ' updated.
        Dim strText As String

        '这个方法可以处理ParamArray 参数,完成各个组件text+++++++++++++++++++方法的重载

        Try
            ' The test is inverted here: any non-Component counts as text, so numbers or dates are
            ' also accepted and turned into strings with CStr.
            If TypeOf Arry(0) Is System.ComponentModel.Component Then
                MsgBox("Texts(ParamArray)语法错误，请您仔细检查语法格式!", MsgBoxStyle.Critical, "编程阶段错误提示")
                Exit Sub
            End If

            '一般情况,前面的参数一定都是字符串,如果不是,继续执行
            For intCounter As Long = 0 To UBound(Arry)
                ' Example: Texts("", txtA, txtB, "N/A", lbl) clears txtA and txtB and writes N/A
                ' to lbl.
                If TypeOf Arry(intCounter) Is System.ComponentModel.Component Then
                    Try
                        ' Text is tried first and Caption second; if both are missing, only this
                        ' item is skipped and the loop continues.
                        If Arry(intCounter).Text <> strText Then
                            Arry(intCounter).Text = strText
                        End If
                    Catch
                        Try
                            If Arry(intCounter).Caption <> strText Then
                                Arry(intCounter).Caption = strText
                            End If
                        Catch
                        End Try
                    End Try
                Else    '如果是文本,完成相应的操作
                    strText = CStr(Arry(intCounter))
                End If
            Next intCounter

        Catch    '如果出现异常,跳过,以免中途终止
        End Try
    End Sub

    ''' <summary>
    ''' 处理有text属性的组件,完成对Text属性的设置和清空.
    ''' </summary>
    ''' <param name="Arry">要设置的组件数组</param>
    ''' <remarks></remarks>
    Public Sub Texts(ByVal str As String, ByVal ParamArray Arry() As Object)
        Dim strText As String

        '这个方法可以处理ParamArray 参数,完成各个组件text+++++++++++++++++++方法的重载

        Try
            ' With the text given as str, the list must start with a component; a later
            ' non-Component still replaces the text for the components after it.
            If Not TypeOf Arry(0) Is System.ComponentModel.Component Then
                MsgBox("Texts(String,ParamArray)语法错误，请您仔细检查语法格式!", MsgBoxStyle.Critical, "编程阶段错误提示")
                Exit Sub
            End If
            ' Seeds the current text so the first components receive str.
            strText = str
            '一般情况,前面的参数一定都是字符串,如果不是,继续执行
            For intCounter As Long = 0 To UBound(Arry)
                If TypeOf Arry(intCounter) Is System.ComponentModel.Component Then
                    Try
                        If Arry(intCounter).Text <> strText Then
                            Arry(intCounter).Text = strText
                        End If
                    Catch
                        Try
                            If Arry(intCounter).Caption <> strText Then
                                Arry(intCounter).Caption = strText
                            End If
                        Catch
                        End Try
                    End Try
                Else    '如果是文本,完成相应的操作
                    strText = CStr(Arry(intCounter))
                End If
            Next intCounter

        Catch    '如果出现异常,跳过,以免中途终止
        End Try
    End Sub

    ''' <summary>
    ''' 处理有text属性的组件,完成对Text属性的设置和清空.
    ''' </summary>
    ''' <param name="ctl">要设置的组件</param>
    ''' <remarks></remarks>
    Public Sub Texts(ByVal str As String, ByVal ctl As Object)
        '这个只能处理有text属性的组件,完成对text属性的设置和清空.

        Try
            ' Any Component passes; setting Text or Caption is then tried in that order.
            If Not TypeOf ctl Is System.ComponentModel.Component Then
                MsgBox("Visibles(String,Object)语法错误，请您仔细检查语法格式!", MsgBoxStyle.Critical, "编程阶段错误提示")
                Exit Sub
            End If

            Try
                If ctl.Text <> str Then
                    ctl.Text = str
                End If
            Catch
                Try
                    If ctl.Caption <> str Then
                        ctl.Caption = str
                    End If
                Catch
                End Try
            End Try

        Catch
        End Try
    End Sub

    ''' <summary>
    ''' delay时钟
    ''' </summary>
    ''' <remarks></remarks>
    Private WithEvents tmrDelay As New System.Windows.Forms.Timer
    ''' <summary>
    ''' 应获得焦点的对象
    ''' </summary>
    ''' <remarks></remarks>
    Private obj As New Object

    ''' <summary>
    ''' 组件获得焦点,有Delay时间.
    ''' </summary>
    ''' <param name="objFocus">应获得焦点的对象</param>
    ''' <param name="DelaySecond">Delay的时间</param>
    ''' <remarks></remarks>
    Public Sub Focusing(ByRef objFocus As Object, Optional ByVal DelaySecond As Single = 0)    '焦点置.
        ' Stored at module level because the timer's Tick handler reads it later; a second call
        ' before the tick replaces the target.
        obj = objFocus
        ' Calls the handler directly so focus is set at once, without waiting for a tick.
        tmrWaitting_Tick(tmrDelay, New EventArgs())
        '有延时,设置定时器
        If DelaySecond > 0 AndAlso DelaySecond <= 60 Then
            With tmrDelay
                .Enabled = False
                ' The Interval is in milliseconds: a DelaySecond of 1.5 gives 1500. Disabling
                ' first makes an already running countdown start over.
                .Interval = CInt(DelaySecond * 1000)
                .Enabled = True
            End With
        End If
    End Sub

    ''' <summary>
    ''' 计时器控件的Tick事件.完成可能的选中项的选中.
    ''' </summary>
    ''' <param name="sender">发生Tick事件的对象</param>
    ''' <param name="e">事件的参数</param>
    ''' <remarks></remarks>
    Private Sub tmrWaitting_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tmrDelay.Tick
        ' Disabling the timer first makes each arming fire once, both for the direct call and for
        ' a real tick.
        tmrDelay.Enabled = False
        Try
            ' Focus is not attempted on a hidden or disabled target; a target without these
            ' members throws and is skipped by the Catch.
            If Not obj.Visible OrElse Not obj.Enabled Then Exit Sub    '不可见或不可用,直接退出
            Try
                ' Runs in its own Try so a control without SelectAll, such as a button, still gets
                ' Focus below.
                obj.SelectAll()
            Catch
            End Try
            obj.Focus()
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' 将控件的值设为从参数数组中传进来的值
    ''' </summary>
    ''' <param name="Arry">参数数组:其中可以是一个或是多个对象,最后一个必须是希望设置给他们的索引值</param>
    ''' <remarks>如果最后一个参数不是对象,则是指定的索引的值</remarks>
    Public Sub Indexs(ByVal ParamArray Arry() As Object)
        ' Defaults to 0, but the first argument is always a non-Component, so CInt sets the index
        ' before any target is reached.
        Dim intIndex As Integer

        '这个方法可以处理ParamArray 参数,完成各个组件

        Try
            If TypeOf Arry(0) Is System.ComponentModel.Component Then
                MsgBox("Indexs(ParamArray)语法错误，请您仔细检查语法格式!", MsgBoxStyle.Critical, "编程阶段错误提示")
                Exit Sub
            End If

            '一般情况,前面的参数一定都是索引值,如果不是,继续执行
            For intCounter As Long = 0 To UBound(Arry)
                If TypeOf Arry(intCounter) Is System.ComponentModel.Component Then
                    ' Only ComboBox and ListBox targets are updated; other components in the list
                    ' are passed over without error.
                    If (TypeOf Arry(intCounter) Is System.Windows.Forms.ComboBox Or TypeOf Arry(intCounter) Is System.Windows.Forms.ListBox) AndAlso _
                    Arry(intCounter).SelectedIndex <> intIndex Then
                        Arry(intCounter).SelectedIndex = intIndex
                    End If
                Else    '如果是索引值,完成相应的操作
                    ' Example: Indexs(0, cboA, lstB, -1, cboC) selects the first item of cboA and
                    ' lstB and clears the selection of cboC.
                    intIndex = CInt(Arry(intCounter))
                End If
            Next intCounter

        Catch    '如果出现异常,跳过,以免中途终止
        End Try
    End Sub

    ''' <summary>
    ''' 设置值
    ''' </summary>
    ''' <param name="Arry">要设置的数组</param>
    ''' <remarks></remarks>
    Public Sub Values(ByVal ParamArray Arry() As Object)
        ' Under On Error Resume Next a failing statement is skipped and execution goes on, so a
        ' component without Value does not end the loop.
        On Error Resume Next

        ' As in the other list setters, a leading component shows the message box and changes
        ' nothing.
        If TypeOf Arry(0) Is System.ComponentModel.Component Then
            MsgBox("设置Values(ParamArray)时有语法错误，请您仔细检查语法格式!", MsgBoxStyle.Critical, "编程阶段错误提示")
            Exit Sub
        End If

        Dim objValue As Object

        '一般情况,前面的参数一定都是值,如果不是,继续执行
        For intCounter As Long = 0 To UBound(Arry)
            If TypeOf Arry(intCounter) Is System.ComponentModel.Component Then

                If Arry(intCounter).Value <> objValue Then
                    Arry(intCounter).Value = objValue
                End If

            Else    '如果是值
                ' Stored unconverted, so each Value receives the argument exactly as passed.
                objValue = Arry(intCounter)    '置此时的值
            End If
        Next intCounter

    End Sub

    ''' <summary>
    ''' 设置选中状态
    ''' </summary>
    ''' <param name="Arry">要设置的数组</param>
    ''' <remarks></remarks>
    Public Sub Checkeds(ByVal ParamArray Arry() As Object)
        ' Errors on one item are passed over, so the rest of the list is still processed.
        On Error Resume Next

        If TypeOf Arry(0) Is System.ComponentModel.Component Then
            MsgBox("设置Values(ParamArray)时有语法错误，请您仔细检查语法格式!", MsgBoxStyle.Critical, "编程阶段错误提示")
            Exit Sub
        End If

        Dim objValue As Object

        '一般情况,前面的参数一定都是boolean型,如果不是,继续执行
        For intCounter As Long = 0 To UBound(Arry)
            If TypeOf Arry(intCounter) Is System.ComponentModel.Component Then

                If Arry(intCounter).Checked <> objValue Then
                    Arry(intCounter).Checked = objValue
                End If

            Else    '如果是boolean
                ' CBool turns numeric arguments into states: 0 gives False and any other number
                ' gives True.
                objValue = CBool(Arry(intCounter))    '置此时的状态
            End If
        Next intCounter
    End Sub

End Module
