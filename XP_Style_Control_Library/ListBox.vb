' A user control that hosts the inner list lstDisplay inset by one pixel and keeps mArray, an
' Object array whose slot i holds extra data for list item i. Appending through Item(-1) grows
' mArray by one slot, and ItemData(-1) then writes that last slot, so NewItem must call them in
' that order. ItemRemoveAt shifts mArray down so the two stay aligned. Mouse enter and leave on
' the control or on the inner list redraw the border in one of two colours when BorderStyle is
' XpStyle. Events of the inner list are raised again as the control's own events.
<System.ComponentModel.DefaultEvent("SelectIndexChanged")> Partial Public Class ListBox

    Public Event SelectIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
    Public Event TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
    Public Event DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs)
    Public Event KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs)
    ''' <summary>
    ''' Raised only when Item(-1) appends and when ItemRemoveAt removes, each time with the new item
    ''' count; Clear and direct use of Items do not raise it.
    ''' </summary>
    Public Event ItemCountsChanged(ByVal ItemCounts As Integer)

    Public Sub New()
        MyBase.New()

        '该调用是 Windows 窗体设计器所必需的。
        InitializeComponent()

        '在 InitializeComponent() 调用之后添加任何初始化
        lstDisplay.Location = New Point(1, 1)
        ' The one-pixel ring left around the inner list is where OnPaintBorder draws; anchoring on
        ' all four sides keeps that ring as the control resizes.
        lstDisplay.Size = New Size(Me.Width - 2, Me.Height - 2)
        lstDisplay.Anchor = AnchorStyles.Right Or AnchorStyles.Top Or AnchorStyles.Left Or AnchorStyles.Bottom

    End Sub

#Region "属性定义"

#Region "自有属性"

    Public Enum BorderStyleEnum
        None = 0
        FixedSingle = 1
        Fixed3D = 2
        XpStyle = 99
    End Enum

    ''' <summary>
    ''' Only XpStyle gets the custom border; any other value just makes the setter call Refresh.
    ''' </summary>
    Private mvarBorderStyle As BorderStyleEnum = BorderStyleEnum.XpStyle
    ''' <summary>
    ''' Can be Nothing until the first append; accessors resize it to match the item count when the
    ''' lengths differ.
    ''' </summary>
    Private mArray() As Object

    Private mEnterSendTab As Boolean = False

#End Region

#End Region

    ''' <summary>
    ''' Flush processes pending keystrokes before SendWait sends Tab and waits for it to be handled.
    ''' </summary>
    Public Sub SendKeys()
        System.Windows.Forms.SendKeys.Flush()
        System.Windows.Forms.SendKeys.SendWait("{Tab}")
    End Sub

    ''' <summary>
    ''' Leaves mArray as it is and raises no ItemCountsChanged.
    ''' </summary>
    Public Sub Clear()
        Me.lstDisplay.Items.Clear()
    End Sub

    Public Property [Text]() As String
        Get
            ' Item(-1) reads the selected item's text, so this returns Nothing when nothing is
            ' selected.
            Return Me.Item(-1)
        End Get
        Set(ByVal Value As String)
            ' Clearing first means a value with no match leaves nothing selected; with duplicates
            ' the first match wins, e.g. items A, B, A and Text = "A" selects index 0.
            Me.lstDisplay.SelectedIndex = -1
            Dim I As Integer
            For I = 0 To Me.lstDisplay.Items.Count - 1
                If CStr(Me.Item(CShort(I))) = Value Then
                    Me.lstDisplay.SelectedIndex = I
                    Exit For
                End If
            Next
        End Set
    End Property

    <System.ComponentModel.Browsable(False)> Public ReadOnly Property LastIndex() As Integer
        Get
            ' Gives -1 for an empty list.
            LastIndex = Me.ItemCounts - 1
        End Get
    End Property

    ''' <summary>
    ''' Selects the first item whose mArray entry equals Value and returns True; on a miss it
    ''' retries once with DefaultItemData, which is then set to Nothing so a second miss ends at
    ''' Err0. Example: mArray {10, 20}, Value 30, default 20 misses, retries with 20 and selects
    ''' index 1. An empty list or any error reaches Err0, which returns False and clears the
    ''' selection.
    ''' </summary>
    Public Function DataToItem(ByVal Value As Object, Optional ByVal DefaultItemData As Object = Nothing) As Boolean
        Dim I, CNT As Long
        On Error GoTo Err0
Retry:
        CNT = Me.lstDisplay.Items.Count
        ' Leaves early with the default False and keeps the current selection.
        If Value = Nothing Then Exit Function
        If CNT > 0 Then
            For I = 0 To CNT - 1
                ' Reads mArray up to the list count, so a shorter mArray raises an error that On
                ' Error sends to Err0.
                If mArray(I) = Value Then
                    Me.lstDisplay.SelectedIndex = CInt(I)
                    DataToItem = True
                    Exit Function
                End If
            Next
            If DefaultItemData = Nothing Then GoTo Err0
            Value = DefaultItemData
            DefaultItemData = Nothing
            GoTo Retry
        End If

Err0:
        DataToItem = False
        Me.lstDisplay.SelectedIndex = -1
    End Function

    Public Property BorderStyle() As BorderStyleEnum
        Get
            BorderStyle = mvarBorderStyle
        End Get
        Set(ByVal Value As BorderStyleEnum)
            mvarBorderStyle = Value
            If mvarBorderStyle = BorderStyleEnum.XpStyle Then
                ' Shows the hover colour at once; the next Paint redraws it in the leave colour.
                OnPaintBorder("MouseEnter")
            Else
                Me.Refresh()
            End If
        End Set
    End Property

    ''' <summary>
    ''' Draws through CreateGraphics outside a paint cycle. A Station value other than the two cases
    ''' keeps the back-colour pen, so the outline matches the background. Errors are swallowed, and
    ''' the pen and graphics are disposed in Finally.
    ''' </summary>
    Private Sub OnPaintBorder(ByVal Station As String)
        Dim oGraphic As System.Drawing.Graphics = Nothing
        Dim oPen As System.Drawing.Pen = Nothing
        Try
            oGraphic = Me.CreateGraphics()
            oPen = New System.Drawing.Pen(Me.BackColor)
            ' The inner list covers everything from (1,1) inward, so this fill is visible only in
            ' the border ring.
            oGraphic.FillRectangle(oPen.Brush, 0, 0, Me.Width - 1, Me.Height - 1)
            Select Case Station
                Case "MouseLeave"
                    ' The back-colour pen is disposed before it is replaced, so only one pen needs
                    ' disposing in Finally.
                    oPen.Dispose()
                    oPen = New System.Drawing.Pen(System.Drawing.ColorTranslator.FromWin32(RGB(127, 157, 185)))
                Case "MouseEnter"
                    oPen.Dispose()
                    oPen = New System.Drawing.Pen(System.Drawing.ColorTranslator.FromWin32(RGB(169, 197, 239)))
            End Select
            oGraphic.DrawRectangle(oPen, 0, 0, Me.Width - 1, Me.Height - 1)
        Catch

        Finally
            If oPen IsNot Nothing Then oPen.Dispose()
            If oGraphic IsNot Nothing Then oGraphic.Dispose()
        End Try
    End Sub

    Private Sub ListBox_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles MyBase.Paint
        ' Every repaint resets the border to the leave colour, even while the pointer is over the
        ' control.
        If Me.BorderStyle = BorderStyleEnum.XpStyle Then OnPaintBorder("MouseLeave")
    End Sub

    Private Sub ListBox_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        ' Ties the control's height to the inner list's height plus the two border pixels.
        Me.Height = lstDisplay.Height + 2
        If Me.BorderStyle = BorderStyleEnum.XpStyle Then OnPaintBorder("MouseLeave")
    End Sub
    ''' <summary>
    ''' Items added here do not grow mArray; ItemData and ItemRemoveAt later resize it to the item
    ''' count with Preserve, and new slots start as Nothing.
    ''' </summary>
    <System.ComponentModel.Editor("System.Windows.Forms.Design.ListControlStringCollectionEditor, System.Design, Version=1.0.3300.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a", GetType(System.Drawing.Design.UITypeEditor)), System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Content), System.ComponentModel.Localizable(True), System.ComponentModel.Description("列表框中的选项")> Public ReadOnly Property Items() As System.Windows.Forms.ListBox.ObjectCollection
        Get
            Return Me.lstDisplay.Items
        End Get
    End Property

    <System.ComponentModel.Browsable(False)> Public Function ItemRemoveAt(ByVal Index As Short) As Boolean
        Dim i As Short
        ' Brings mArray to one slot per item before the index check, so the range test uses the
        ' current count.
        If mArray Is Nothing OrElse UBound(mArray) <> Me.ItemCounts - 1 Then
            ReDim Preserve mArray(0 To Me.ItemCounts - 1)
        End If
        If (Index >= 0 AndAlso Index <= UBound(mArray)) Then
            Try
                Me.lstDisplay.Items.RemoveAt(CInt(Index))
                ' Moves each later entry down one place, e.g. {a, b, c} with Index 1 becomes {a,
                ' c} after the shrink; when Index is the last slot the loop does not run.
                For i = Index To CShort(UBound(mArray) - 1)
                    mArray(i) = mArray(i + 1)
                Next
                ReDim Preserve mArray(0 To UBound(mArray) - 1)
                RaiseEvent ItemCountsChanged(Me.lstDisplay.Items.Count)
                Return True
            Catch
                Return False
            End Try
        Else
            ' An out-of-range index shows a message box with the valid range and returns False.
            MsgBox("ItemRemoveAt属性的索引设置错误！" & vbCrLf & "错误索引：" & CStr(Index) & vbCrLf & "索引可能范围：0 ～ " & CStr(UBound(mArray)))
            Return False

        End If
    End Function

    <System.ComponentModel.Browsable(False), System.ComponentModel.Description("组合框的附加数据组")> Public Property [ItemData](Optional ByVal Index As Short = -1) As Object
        Get
            Try
                If mArray Is Nothing OrElse UBound(mArray) <> Me.ItemCounts - 1 Then
                    ReDim Preserve mArray(0 To Me.ItemCounts - 1)
                End If
                ' With -1 the selected item's data is read; with no selection the index -1 fails,
                ' the Catch swallows it and the property returns Nothing.
                If Index = -1 Then
                    '根据所选项定义返回
                    ItemData = mArray(Me.lstDisplay.SelectedIndex)
                Else
                    ItemData = mArray(Index)
                End If
                Exit Property
            Catch
            End Try
        End Get
        Set(ByVal Value As Object)
            Try
                If mArray Is Nothing OrElse UBound(mArray) <> Me.ItemCounts - 1 Then
                    ReDim Preserve mArray(0 To Me.ItemCounts - 1)
                End If
                If Index = -1 Then
                    ' -1 writes the last slot, which right after Item(-1) is the newly appended
                    ' item's slot.
                    mArray(UBound(mArray)) = Value
                Else
                    If mArray Is Nothing OrElse Index > UBound(mArray) Then
                        ReDim Preserve mArray(0 To Index)
                    End If
                    mArray(CInt(Index)) = Value
                End If
            Catch
            End Try

        End Set
    End Property

    Public Property Item(Optional ByVal Index As Short = -1) As String
        Get
            ' -1 means the selected item; if nothing is selected the getter returns Nothing.
            If Index = -1 Then Index = CShort(Me.lstDisplay.SelectedIndex)
            If Index <> -1 Then Item = CStr(Me.lstDisplay.Items(CInt(Index)))
        End Get
        Set(ByVal Value As String)
            ' -1 appends a new item and adds a matching empty mArray slot; any other index
            ' replaces that item's text and leaves mArray unchanged.
            If Index = -1 Then
                '添加项目
                Me.lstDisplay.Items.Add(Value)
                If mArray Is Nothing Then
                    ReDim mArray(0 To 0)
                Else
                    ReDim Preserve mArray(0 To UBound(mArray) + 1)
                End If
                RaiseEvent ItemCountsChanged(Me.lstDisplay.Items.Count)
            Else
                Me.lstDisplay.Items(CInt(Index)) = Value
            End If
        End Set
    End Property

    ''' <summary>
    ''' 添加项目及其附加数据：Item(-1) 追加一项，ItemData(-1) 写入最后一项。
    ''' </summary>
    <System.ComponentModel.Browsable(False)> Public Sub NewItem(ByVal Item As String, ByVal ItemData As Object)
        Me.Item(-1) = Item
        Me.ItemData(-1) = ItemData
    End Sub

    <System.ComponentModel.Browsable(False)> Public ReadOnly Property [ItemCounts]() As Short
        Get
            ' CShort throws once the count passes 32767; indices in this class are Short
            ' throughout.
            Return CShort(Me.lstDisplay.Items.Count)
        End Get
    End Property

    Protected Overrides Sub OnFontChanged(ByVal e As System.EventArgs)
        Me.lstDisplay.Font = Me.Font
        ' A new font can change the inner list's height, so the resize handler recomputes the
        ' control's height and border.
        ListBox_Resize(Me, New System.EventArgs)
        MyBase.OnFontChanged(e)
    End Sub

    Private Sub lstDisplay_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstDisplay.SelectedIndexChanged
        RaiseEvent SelectIndexChanged(sender, e)
    End Sub

    <System.ComponentModel.Browsable(False)> Public Property [SelectedIndex]() As Short
        Get
            ' Errors are swallowed, so an out-of-range set is ignored.
            Try
                Return CShort(lstDisplay.SelectedIndex)
            Catch
            End Try
        End Get
        Set(ByVal Value As Short)
            Try
                Me.lstDisplay.SelectedIndex = CInt(Value)
            Catch
            End Try
        End Set
    End Property


    Private Sub lstDisplay_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstDisplay.DoubleClick
        RaiseEvent DoubleClick(sender, e)
    End Sub

    Private Sub ListBox_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.DoubleClick
        ' Both this handler and the inner list's raise the same DoubleClick, with a different
        ' sender for each.
        RaiseEvent DoubleClick(sender, e)
    End Sub

    Private Sub lstDisplay_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstDisplay.TextChanged
        RaiseEvent TextChanged(sender, e)
    End Sub

    Private Sub ListBox_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.MouseEnter
        ' The inner list covers the interior, so the control itself gets mouse events only on the
        ' border ring; both sources are handled.
        If Me.BorderStyle = BorderStyleEnum.XpStyle Then OnPaintBorder("MouseEnter")
    End Sub

    Private Sub ListBox_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.MouseLeave
        If Me.BorderStyle = BorderStyleEnum.XpStyle Then OnPaintBorder("MouseLeave")
    End Sub

    Private Sub lstDisplay_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstDisplay.MouseLeave
        If Me.BorderStyle = BorderStyleEnum.XpStyle Then OnPaintBorder("MouseLeave")
    End Sub

    Private Sub lstDisplay_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstDisplay.MouseEnter
        If Me.BorderStyle = BorderStyleEnum.XpStyle Then OnPaintBorder("MouseEnter")
    End Sub

    Protected Overrides Sub OnParentBackColorChanged(ByVal e As System.EventArgs)
        ' The parent's colour becomes the fill colour that OnPaintBorder uses.
        If Me.Parent IsNot Nothing Then Me.BackColor = Me.Parent.BackColor
    End Sub

    <System.ComponentModel.Description("回车自动发送Tab键")> Public Property EnterSendTab() As Boolean
        Get
            EnterSendTab = mEnterSendTab
        End Get
        Set(ByVal Value As Boolean)
            mEnterSendTab = Value
        End Set
    End Property

    Private Sub lstDisplay_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles lstDisplay.KeyDown
        ' Raised before the filter below, so a subscriber that sets Handled on Enter also stops
        ' the Tab.
        RaiseEvent KeyDown(Me, e)
        Select Case e.KeyCode
            Case Keys.Down, Keys.Left, Keys.Up, Keys.Right, Keys.Enter
            ' Only arrow keys and Enter stay unhandled; every other key is marked handled.
            Case Else : e.Handled = True
        End Select
        If Not e.Handled Then
            ' Tab goes out only when EnterSendTab is on, the key is Enter and no subscriber marked
            ' it handled.
            If mEnterSendTab Then If e.KeyCode = Keys.Enter Then SendKeys()
        End If
    End Sub

End Class
