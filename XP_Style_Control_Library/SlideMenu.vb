' Renders a vertical stack of collapsible panels, each a caption strip above a ListView of items,
' and slides one panel open at a time using timer-driven animation. Panels do not raise events;
' they only record clicks and hover state in public flags. The outer control polls those flags on
' tmrTest, starts tmrTurnOut or tmrTurnIn to grow or shrink panels a step at a time, and raises
' PanelClick or ItemClick. The layout depends on DeployMaxHeight, which is recomputed on resize
' and whenever panels are re-added, and on PanelIndex, which both animation timers share. Menus
' exposes the PanelCollection to the designer. The ZHUIHOUJIAZHAI setter marks the end of property
' loading, and only after it does CurrentPanel start animations.
#Region ""
<System.ComponentModel.DefaultEvent("ItemClick")> _
Partial Public Class SlideMenu
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Raised from the tmrTest poll rather than from the click itself, after a caption click has
    ''' started the panel's expand or collapse animation. Index is the panel's position in Menus.
    ''' </summary>
    Public Event PanelClick(ByVal pnl As Panel, ByVal Index As Integer)
    ''' <summary>
    ''' Raised from the tmrTest poll for a click on an enabled item. The panel drops clicks on items
    ''' disabled through Enabled, so they never reach this event.
    ''' </summary>
    Public Event ItemClick(ByVal pnl As Panel, ByVal pnlIndex As Integer, ByVal Item As ListViewItem, ByVal ItemIndex As Integer)

    ''' <summary>
    ''' False until the ZHUIHOUJIAZHAI setter runs. While it is false, CurrentPanel only stores its
    ''' value and starts no animation.
    ''' </summary>
    Dim blnPropertyLoaded As Boolean = False
    ''' <summary>
    ''' II is a loop counter shared by the CurrentPanel setter and both animation ticks. If one of
    ''' those loops triggered another mid-iteration, the counter would be overwritten.
    ''' </summary>
    Dim II, JJ As Integer
    ''' <summary>
    ''' Pixels a panel grows or shrinks per timer tick. ScrollSpeed stores 100 times its value here,
    ''' so the default 30 reads back as 0.3.
    ''' </summary>
    Dim mStep As Integer = 30
    ''' <summary>
    ''' Set True when an expansion finishes and False when a collapse finishes.
    ''' </summary>
    Dim LastIsTurnOut As Boolean = False
    ''' <summary>
    ''' Index of the panel the animation timers act on. It is set by the CurrentPanel setter and by
    ''' a caption click handled in tmrTest_Tick.
    ''' </summary>
    Dim PanelIndex As Integer = 0
    ''' <summary>
    ''' Height of the one expanded panel: Height - Count*30 + 20, with a floor of 25. With Height
    ''' 300 and 3 panels this gives 300 - 90 + 20 = 230, and the stack 5 + 230 + 5 + 25 + 5 + 25 =
    ''' 295 leaves a 5-pixel bottom margin.
    ''' </summary>
    Dim DeployMaxHeight As Integer
    ''' <summary>
    ''' Set by the first caption click and never cleared. After that, Paint and Load no longer
    ''' re-add panels through PanelChanged.
    ''' </summary>
    Dim IsPanelClicked As Boolean = False

    ''' <summary>
    ''' Ordered panel list. Index order is the vertical order in every layout routine.
    ''' </summary>
    Private mMenus As New SlideMenu.PanelCollection
    ''' <summary>
    ''' True from a CurrentPanel assignment until the last tick of the animation it started. While
    ''' it is True, Paint skips its PanelChanged re-layout, which would otherwise set final heights
    ''' in the middle of the animation.
    ''' </summary>
    Dim IsCurrentPanelChanged As Boolean = False
    ''' <summary>
    ''' Backing value of CurrentPanel. After loading has ended, an out-of-range assignment sets it
    ''' to -1, meaning no panel is expanded, and SetPanel then leaves every panel collapsed.
    ''' </summary>
    Private mvarCurrentPanel As Integer

    Public Sub New()
        MyBase.New()
        InitializeComponent()
        ' Width is pinned to 195 here and on every resize: a 5-pixel margin, a 185-pixel panel and
        ' another 5-pixel margin.
        Me.Width = 195
        Me.SetStyle(ControlStyles.Selectable, True)
    End Sub

#Region ""
    ''' <summary>
    ''' Content serialization lets the designer persist the panels through this read-only property.
    ''' PanelCollection.AddRange replaces the list rather than appending to it.
    ''' </summary>
    <System.ComponentModel.LocalizableAttribute(True), _
    System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Content), _
    System.ComponentModel.MergablePropertyAttribute(False)> _
    Public ReadOnly Property Menus() As SlideMenu.PanelCollection
        Get
            Try
                Return mMenus
            Catch
            End Try
        End Get
    End Property
    ''' <summary>
    ''' Exposes the images of the shared image list that Load and PanelChanged assign to every
    ''' panel, so item image indices refer into this collection.
    ''' </summary>
    <System.ComponentModel.LocalizableAttribute(True), _
    System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Content), _
    System.ComponentModel.MergablePropertyAttribute(False)> _
    Public ReadOnly Property ImageList() As System.Windows.Forms.ImageList.ImageCollection
        Get
            Try
                Return mImageList.Images
            Catch
            End Try
        End Get
    End Property
    ''' <summary>
    ''' Resolves captions to indices by first match, then defers to the index overload. An unknown
    ''' panel caption gives -1 for both indices, so the setter then changes every item of every
    ''' panel. An unknown item caption in a known panel changes every item of that panel.
    ''' </summary>
    Public Property Enabled(ByVal PanelCaption As String, ByVal ItemCaption As String) As Boolean
        Get
            Try
                Dim PanelIndex, ItemIndex As Integer
                PanelIndex = ToPanelIndex(PanelCaption)
                ItemIndex = ToItemIndex(PanelIndex, ItemCaption)
                Return Enabled(PanelIndex, ItemIndex)
            Catch
            End Try
        End Get
        Set(ByVal Value As Boolean)
            Try
                Dim PanelIndex, ItemIndex As Integer
                PanelIndex = ToPanelIndex(PanelCaption)
                ItemIndex = ToItemIndex(PanelIndex, ItemCaption)
                Enabled(PanelIndex, ItemIndex) = Value
            Catch
            End Try
        End Set
    End Property
    ''' <summary>
    ''' Negative indices widen the selection. On read, panel -1 reads panel 0 and item -1 reads that
    ''' panel's first item. On write, panel -1 sets all items of all panels, and item -1 sets all
    ''' items of one panel.
    ''' </summary>
    Public Property Enabled(Optional ByVal PanelIndex As Integer = -1, Optional ByVal ItemIndex As Integer = -1) As Boolean
        Get
            Try
                If (PanelIndex < 0 OrElse ItemIndex < 0) Then
                    ' Math.Max maps a negative panel index to the first panel. Panel.Enabled then
                    ' maps a negative item index to item 0.
                    Return Menus(Math.Max(PanelIndex, 0)).Enabled(ItemIndex)
                Else
                    Return Menus(PanelIndex).Enabled(ItemIndex)
                End If
            Catch
            End Try
        End Get
        Set(ByVal Value As Boolean)
            Try
                If (PanelIndex < 0) Then
                    For I As Integer = 0 To Menus.Count - 1
                        Menus(I).Enabled(-1) = Value
                    Next
                Else
                    Menus(PanelIndex).Enabled(ItemIndex) = Value
                End If
            Catch
            End Try
        End Set
    End Property
    <System.ComponentModel.DescriptionAttribute("滚动速度值为(0-1)之间的小数。")> _
    Public Property ScrollSpeed() As Single
        Get
            Return CSng(mStep / 100)
        End Get
        Set(ByVal Value As Single)
            ' Out-of-range values show a message box and leave mStep unchanged; no exception
            ' reaches the caller.
            If (Value > 1 OrElse Value < 0) Then
                MsgBox("滚动速度值为(0-1)之间的小数。", MsgBoxStyle.Exclamation)
                Exit Property
            End If
            ' Math.Max keeps at least one pixel per tick, so an animation always ends: 0 gives 1,
            ' 0.25 gives 25 and 1 gives 100.
            mStep = Math.Max(1, CInt(100 * Value))
        End Set
    End Property
    <System.ComponentModel.DescriptionAttribute("设计期需要展开的根菜单，如果超出菜单上下限，系统将不设置当前菜单项！")> _
    Public Property CurrentPanel() As Integer
        Get
            Return mvarCurrentPanel
        End Get
        Set(ByVal Value As Integer)
            ' Before the ZHUIHOUJIAZHAI setter runs, only the value is stored, and SetPanel uses
            ' it for the static layout. Afterwards, a valid index starts expanding that panel. Any
            ' other value becomes -1, resets every caption to the collapsed image and collapses
            ' the panel that was last animated.
            Try
                Dim pnl As SlideMenu.Panel
                ' Set first, so the Paint re-layout stays off until the final animation tick
                ' clears it.
                IsCurrentPanelChanged = True
                mvarCurrentPanel = Value
                If (blnPropertyLoaded) Then
                    If (Value <= Menus.Count - 1 AndAlso Value >= 0) Then
                        PanelIndex = Value
                        tmrTurnOut.Enabled = True
                        tmrTurnIn.Enabled = False
                    Else
                        mvarCurrentPanel = -1
                        ' PanelIndex is clamped to 0 because tmrTurnIn indexes Menus with it.
                        If PanelIndex < 0 Then PanelIndex = 0
                        For II = 0 To Menus.Count - 1
                            pnl = Menus(II)
                            pnl.BackImage = pnlDownImage.BackgroundImage
                            pnl.BackImage_MouseEnter() = pnlDownImage_MouseEnter.BackgroundImage
                            pnl = Nothing
                        Next
                        tmrTurnOut.Enabled = False
                        tmrTurnIn.Enabled = True
                    End If
                End If
            Catch
            End Try
        End Set
    End Property
    ''' <summary>
    ''' Default caption colour, the same value each panel starts with. The setter pushes any change
    ''' to every panel.
    ''' </summary>
    Dim mTitleForeColor As Color = System.Drawing.ColorTranslator.FromOle(RGB(33, 93, 198))
    Public Property TitleForeColor() As Color
        Get
            Return mTitleForeColor
        End Get
        Set(ByVal Value As Color)
            Try
                Dim I As Integer
                mTitleForeColor = Value
                For I = 0 To Menus.Count - 1
                    Menus(I).TitleForeColor = Value
                Next
            Catch
            End Try
        End Set
    End Property
    ''' <summary>
    ''' Hover caption colour. The setter passes Refresh False, so panels store the colour without
    ''' repainting the label, and it first shows at the next mouse enter.
    ''' </summary>
    Dim mTitleForeColor_MouseMove As Color = System.Drawing.ColorTranslator.FromOle(RGB(66, 142, 255))
    Public Property TitleForeColor_MouseMove() As Color
        Get
            Return mTitleForeColor_MouseMove
        End Get
        Set(ByVal Value As Color)
            Dim I As Integer
            mTitleForeColor_MouseMove = Value
            Try
                For I = 0 To Menus.Count - 1
                    Menus(I).TitleForeColor_MouseMove(False) = Value
                Next
            Catch
            End Try
        End Set
    End Property
    ''' <summary>
    ''' The getter returns a fixed string; only the setter matters. It sets blnPropertyLoaded and
    ''' re-runs the CurrentPanel setter with the stored value, which now starts the expansion
    ''' animation.
    ''' </summary>
    <System.ComponentModel.Browsable(False)> _
    Public Property ZHUIHOUJIAZHAI() As String
        Get
            Return "最后加载的属性，为了控制自定义控件属性加载的顺序！"
        End Get
        Set(ByVal Value As String)
            blnPropertyLoaded = True
            ' Assigning the property to itself runs the setter's loaded branch.
            CurrentPanel = CurrentPanel
        End Set
    End Property
#End Region
    ''' <summary>
    ''' Recomputes the expanded height from the new control height and lays the panels out through
    ''' SetPanel, without animation.
    ''' </summary>
    Private Sub SlideMenu_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        Try
            Me.Width = 195
            DeployMaxHeight = Me.Height - Menus.Count * 30 + 20
            If DeployMaxHeight < 25 Then DeployMaxHeight = 25
            SetPanel()
        Catch
        End Try
    End Sub
    ''' <summary>
    ''' Panel count seen by the last Paint re-layout. The initial -1 makes the first qualifying
    ''' Paint run PanelChanged.
    ''' </summary>
    Dim intPanelCount As Integer = -1

    ''' <summary>
    ''' Picks up panels added at design time or in code. When no click or CurrentPanel animation is
    ''' in progress, and either the child control count or the panel count differs from the last
    ''' seen count, PanelChanged re-adds and re-lays out every panel.
    ''' </summary>
    Private Sub SlideMenu_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        Try
            If Not (IsPanelClicked) AndAlso Not (IsCurrentPanelChanged) Then
                If intPanelCount <> Me.Controls.Count OrElse intPanelCount <> Menus.Count Then
                    intPanelCount = Menus.Count
                    PanelChanged()
                End If
            End If
        Catch
        End Try
    End Sub

#Region "动画"
    ''' <summary>
    ''' Collapses Menus(PanelIndex) by mStep per tick and restacks the panels below it. With
    ''' DeployMaxHeight 230 and mStep 30, the heights go 200, 170, 140, 110, 80, 50. At 50, which is
    ''' within 25 + 30, the panel snaps to 25, takes the collapsed image, and the timer stops.
    ''' </summary>
    Private Sub tmrTurnIn_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tmrTurnIn.Tick
        Try
            Dim pnl As SlideMenu.Panel = Menus(PanelIndex)
            ' Snapping instead of subtracting keeps the height from going below the 25-pixel
            ' caption strip.
            If (pnl.Height <= 25 + mStep) Then
                tmrTurnIn.Enabled = False
                LastIsTurnOut = False
                pnl.BackImage = pnlDownImage.BackgroundImage
                ' Refresh True paints the collapsed hover image immediately instead of waiting for
                ' the next mouse enter.
                pnl.BackImage_MouseEnter(True) = pnlDownImage_MouseEnter.BackgroundImage
                pnl.Height = 25
            Else
                With Menus(PanelIndex)
                    .Height -= mStep
                End With
            End If
            pnl = Nothing
            ' Each following panel sits 5 pixels below the bottom of the panel above it.
            For II = PanelIndex + 1 To Menus.Count - 1
                Menus(II).Top = Menus(II - 1).Top + Menus(II - 1).Height + 5
            Next II
            ' Clearing the flag only on the final tick lets Paint's PanelChanged check run again,
            ' unless a caption click has already set IsPanelClicked.
            If tmrTurnIn.Enabled = False AndAlso IsCurrentPanelChanged = True Then
                IsCurrentPanelChanged = False
            End If
        Catch
        Finally
        End Try
    End Sub

    ''' <summary>
    ''' Expands Menus(PanelIndex) toward DeployMaxHeight while shrinking every other panel, all by
    ''' mStep per tick. Panels above the target shrink first, then the target grows, then panels
    ''' below shrink and follow it down.
    ''' </summary>
    Private Sub tmrTurnOut_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tmrTurnOut.Tick
        Try
            Dim pnl As Panel
            ' The target's fully opened top is PanelIndex*30 + 5, with every panel above it
            ' collapsed to 25 plus a 5-pixel gap. Until the target reaches that top, the panels
            ' above it keep shrinking and restacking.
            If (Menus(PanelIndex).Top > PanelIndex * 30 + 5) Then
                For II = 0 To PanelIndex - 1
                    If (Menus(II).Height > 25 + mStep) Then
                        pnl = Menus(II)
                        pnl.Height -= mStep
                        pnl = Nothing
                    Else
                        Menus(II).Height = 25
                    End If
                    ' On the last pass, II + 1 equals PanelIndex, so the target itself is moved up
                    ' as well.
                    Menus(II + 1).Top = Menus(II).Top + Menus(II).Height + 5
                Next
            End If
            Dim pnlTmp As Panel
            ' Growth stops once the height is within one step of the limit. With DeployMaxHeight
            ' 230 and mStep 30, the heights run 25, 55, ... 205. Since 205 is at least 200, the
            ' panel snaps to 230 on that tick.
            If Menus(PanelIndex).Height >= DeployMaxHeight - mStep Then
                tmrTurnOut.Enabled = False
                LastIsTurnOut = True
                Menus(PanelIndex).Height = DeployMaxHeight
                For II = 0 To Menus.Count - 1
                    pnlTmp = Menus(II)
                    If (II = PanelIndex) Then
                        pnlTmp.BackImage = pnlUpImage.BackgroundImage
                        ' The expanded hover image is painted at once only if the panel did not
                        ' move while expanding. IsLocationChanged is then reset for every panel,
                        ' so the next expansion starts with all flags clear.
                        pnlTmp.BackImage_MouseEnter(Not pnlTmp.IsLocationChanged) = pnlUpImage_MouseEnter.BackgroundImage
                    Else
                        pnlTmp.BackImage = pnlDownImage.BackgroundImage
                        pnlTmp.BackImage_MouseEnter(False) = pnlDownImage_MouseEnter.BackgroundImage
                    End If
                    pnlTmp.IsLocationChanged = False
                    pnlTmp = Nothing
                Next
                ' When the last panel is not the target, it is forced to the collapsed height of
                ' 25.
                If (PanelIndex <> Menus.Count - 1) Then Menus(Menus.Count - 1).Height = 25
            Else
                With Menus(PanelIndex)
                    .Height += mStep
                End With
            End If
            ' Panels below the target shrink by the same step and are restacked under the panel
            ' above them, so they move down as the target grows.
            For II = PanelIndex + 1 To Menus.Count - 1
                If (Menus(II).Height > 25 + mStep) Then
                    pnl = Menus(II)
                    pnl.Height -= mStep
                    pnl = Nothing
                Else
                    Menus(II).Height = 25
                End If
                Menus(II).Top = Menus(II - 1).Top + Menus(II - 1).Height + 5
            Next II
            If tmrTurnOut.Enabled = False AndAlso IsCurrentPanelChanged = True Then
                IsCurrentPanelChanged = False
            End If
        Catch
        Finally
        End Try
    End Sub

#End Region

    ''' <summary>
    ''' Leaving the control starts tmrDelay instead of stopping the click poll at once.
    ''' tmrDelay_Tick then stops tmrTest only if no panel still reports the pointer over it.
    ''' </summary>
    Private Sub SlideMenu_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.MouseLeave
        Try
            tmrDelay.Enabled = True
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' Entering the control starts the tmrTest poll, which turns the panels' click flags into
    ''' events and animations.
    ''' </summary>
    Private Sub SlideMenu_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.MouseEnter
        Try
            tmrTest.Enabled = True
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' Restarts the poll if tmrDelay stopped it while the pointer is still over the control.
    ''' </summary>
    Private Sub SlideMenu_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.MouseHover
        If (tmrTest.Enabled = False) Then tmrTest.Enabled = True

    End Sub
    ''' <summary>
    ''' Guards tmrTest_Tick against re-entry while a PanelClick or ItemClick handler is still
    ''' running. A handler that shows a modal message box, for example, lets further ticks fire.
    ''' </summary>
    Dim Running As Boolean = False
    ''' <summary>
    ''' Polls the panels' IsClicked flags and handles at most one panel per tick, the first in Menus
    ''' order. A caption click (ItemIndex &lt; 0) toggles the panel: an expanded panel collapses and
    ''' a collapsed one expands. An item click reports the item and resets ItemIndex. Each flag is
    ''' cleared before its event is raised, so the same click is handled only once.
    ''' </summary>
    Private Sub tmrTest_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tmrTest.Tick
        If (Running) Then Exit Sub
        Try
            For I As Integer = 0 To Menus.Count - 1
                If Menus(I).IsClicked Then
                    Menus(I).IsClicked = False
                    If (Menus(I).ItemIndex < 0) Then
                        PanelIndex = I
                        ' A height above 25 means the panel is open or opening.
                        If (Menus(PanelIndex).Height > 25) Then
                            tmrTurnOut.Enabled = False
                            tmrTurnIn.Enabled = True
                        Else
                            tmrTurnIn.Enabled = False
                            tmrTurnOut.Enabled = True
                        End If
                        IsPanelClicked = True
                        Running = True
                        RaiseEvent PanelClick(Menus(I), PanelIndex)
                        Running = False
                    Else
                        Running = True
                        ' The event arguments are read from ItemIndex, so it is reset to -1 only
                        ' after raising.
                        RaiseEvent ItemClick(Menus(I), I, Menus(I).Items(Menus(I).ItemIndex), Menus(I).ItemIndex)
                        Menus(I).ItemIndex = -1
                        Running = False
                    End If
                    Exit For
                End If
            Next
        Catch
        Finally
            ' Clears the guard even when a handler throws, because the exception is swallowed here
            ' and polling continues.
            Running = False
        End Try
    End Sub

    ''' <summary>
    ''' Runs once per start: it disables itself first, then stops polling only when no panel's
    ''' IsMouseMove is set. A panel still under the pointer keeps tmrTest running.
    ''' </summary>
    Private Sub tmrDelay_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tmrDelay.Tick
        Try
            tmrDelay.Enabled = False
            For I As Integer = 0 To Menus.Count - 1
                If (Menus(I).IsMouseMove = True) Then Exit Sub
            Next
            tmrTest.Enabled = False
        Catch
        End Try
    End Sub
    ''' <summary>
    ''' Follows the colour of the containing form rather than the immediate parent. When there is no
    ''' parent form, the resulting exception is swallowed and the colour is unchanged.
    ''' </summary>
    Protected Overrides Sub OnParentBackColorChanged(ByVal e As System.EventArgs)
        Try
            MyClass.BackColor = ParentForm.BackColor
        Catch

        End Try
    End Sub
    ''' <summary>
    ''' Gives every panel the shared image list. Unless a click or a CurrentPanel animation has
    ''' already happened, it also re-adds the panels when the child control count differs from the
    ''' panel count.
    ''' </summary>
    Private Sub SlideMenu_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            For I As Integer = 0 To Menus.Count - 1
                Menus(I).ImageList = mImageList

            Next
            If (Not IsPanelClicked AndAlso Not IsCurrentPanelChanged _
                AndAlso Me.Controls.Count <> Menus.Count) Then PanelChanged()
        Catch
        End Try
    End Sub
    ''' <summary>
    ''' The control's back colour before the latest change, compared against in BackColorChanged.
    ''' </summary>
    Dim mvarBackColor As Color

    ''' <summary>
    ''' Panels whose colour equals the previous control colour follow the new one; panels given
    ''' their own colour keep it. The new colour is then recorded for the next change.
    ''' </summary>
    Private Sub SlideMenu_BackColorChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.BackColorChanged
        Try
            Dim pnl As Color
            For I As Integer = 0 To Menus.Count - 1
                pnl = Menus(I).BackColor
                If pnl.ToArgb = mvarBackColor.ToArgb Then Menus(I).BackColor = Me.BackColor
            Next
            mvarBackColor = Me.BackColor
        Catch
        End Try
    End Sub
#Region "私有方法集"
    ''' <summary>
    ''' Lays the panels out statically, without animation: each at left 5 and width 185, stacked 5
    ''' pixels apart from top 5. Only the panel at the CurrentPanel index gets DeployMaxHeight; the
    ''' rest get 25. With CurrentPanel -1, all panels stay collapsed.
    ''' </summary>
    Private Sub SetPanel()
        Try
            If (Menus.Count <= 0) Then Exit Sub
            With Menus(0)
                .Left = 5
                .Top = 5
                .Width = 185
                If (CurrentPanel = 0) Then
                    .Height = DeployMaxHeight
                Else
                    .Height = 25
                End If
            End With
            Dim L As Short
            Dim Panel As SlideMenu.Panel
            For L = 1 To Menus.Count - 1
                Panel = Menus(L)
                Panel.Width = 185
                If (L = CurrentPanel) Then
                    Panel.Height = DeployMaxHeight
                Else
                    Panel.Height = 25
                End If
                Panel.Left = 5
                Panel.Top = Menus(L - 1).Top + Menus(L - 1).Height + 5
                Panel = Nothing
            Next L
        Catch
        End Try
    End Sub
    ''' <summary>
    ''' Adds every panel to the control's children with the shared image list and the collapsed
    ''' caption image. It then recomputes DeployMaxHeight with the same formula as the Resize
    ''' handler and lays out through SetPanel.
    ''' </summary>
    Private Sub PanelChanged()
        Try
            For I As Integer = 0 To Menus.Count - 1
                Menus(I).ImageList = mImageList
                Menus(I).BackImage = pnlDownImage.BackgroundImage
                Menus(I).BackImage_MouseEnter(False) = pnlDownImage_MouseEnter.BackgroundImage
                Me.Controls.Add(Menus(I))
            Next
            DeployMaxHeight = Me.Height - Menus.Count * 30 + 20
            If DeployMaxHeight < 25 Then DeployMaxHeight = 25
            SetPanel()
        Catch
        End Try
    End Sub
    ''' <summary>
    ''' Matches the panel by reference identity, not by title text. A panel that is not in Menus
    ''' gives an empty string.
    ''' </summary>
    Private Function ToPanelCaption(ByVal sender As Panel) As String
        Try
            For I As Integer = 0 To Menus.Count - 1
                If CObj(Menus(I)) Is sender Then Return Menus(I).Title
            Next
            Return ""
        Catch
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' Caption of the first selected item. With no selection, the index throws and is caught,
    ''' giving an empty string.
    ''' </summary>
    Private Function ToItemCaption(ByVal sender As ListView) As String
        Try
            Return sender.SelectedItems(0).Text
        Catch
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' Position of the panel in Menus by reference, or -1 if it is absent.
    ''' </summary>
    Private Function ToPanelIndex(ByVal sender As SlideMenu.Panel) As Integer
        Try
            For I As Integer = 0 To Menus.Count - 1
                If CObj(sender) Is Menus(I) Then Return I
            Next
            Return -1
        Catch
            Return -1
        End Try
    End Function

    ''' <summary>
    ''' Index of the first selected item, or -1 with no selection.
    ''' </summary>
    Private Function ToItemIndex(ByVal sender As ListView) As Integer
        Try
            Return sender.SelectedItems(0).Index

        Catch
            Return -1
        End Try
    End Function

    ''' <summary>
    ''' First panel whose Title equals the given text, or -1 if none does.
    ''' </summary>
    Private Function ToPanelIndex(ByVal BootCaption As String) As Integer
        Try
            For I As Integer = 0 To Menus.Count - 1
                If Menus(I).Title = BootCaption Then Return I
            Next
            Return -1
        Catch
            Return -1
        End Try
    End Function
    ''' <summary>
    ''' Item index found by panel title and item text, taking the first match for each; -1 if either
    ''' is missing.
    ''' </summary>
    Private Function ToItemIndex(ByVal BootCaption As String, ByVal ChildCaption As String) As Integer
        Try
            Dim StartPanel As Integer = ToPanelIndex(BootCaption)
            If (StartPanel >= 0) Then
                For I As Integer = 0 To Menus(StartPanel).Items.Count - 1
                    If (Menus(StartPanel).Items(I).Text = ChildCaption) Then Return I
                Next
            End If
            Return -1
        Catch
            Return -1
        End Try
    End Function
    ''' <summary>
    ''' Same search with the panel already resolved. A negative PanelIndex returns -1 without
    ''' touching Menus.
    ''' </summary>
    Private Function ToItemIndex(ByVal PanelIndex As Integer, ByVal ItemCaption As String) As Integer
        Try
            If (PanelIndex >= 0) Then
                For I As Integer = 0 To Menus(PanelIndex).Items.Count - 1
                    If (Menus(PanelIndex).Items(I).Text = ItemCaption) Then Return I
                Next
            End If
            Return -1
        Catch
            Return -1
        End Try
    End Function
#End Region

    ''' <summary>
    ''' One menu section: a 25-pixel caption strip docked at the top and a borderless ListView
    ''' filling the rest, so at height 25 only the caption shows. It handles its own hover visuals
    ''' and records clicks in public fields, which the outer control polls.
    ''' </summary>
    <System.ComponentModel.DefaultProperty("Text"), _
    System.ComponentModel.DesignTimeVisible(False)> _
    Public Class Panel
        Inherits System.Windows.Forms.ContainerControl

        ''' <summary>
        ''' Set by a caption click or by a click on an enabled item, and cleared by the outer
        ''' tmrTest_Tick when it handles the click.
        ''' </summary>
        Public IsClicked As Boolean = False
        ''' <summary>
        ''' -1 for a caption click, otherwise the clicked item's index. The outer control tells the
        ''' two apart by sign.
        ''' </summary>
        Public ItemIndex As Integer = -1
        ''' <summary>
        ''' True while the pointer is over the caption, the panel or its list. tmrDelay_Tick reads
        ''' it to decide whether to keep polling.
        ''' </summary>
        Public IsMouseMove As Boolean = False

        Dim mTitle As String
        Dim mTitleForeColor As Color = System.Drawing.ColorTranslator.FromOle(RGB(33, 93, 198))
        Dim mTitleForeColor_MouseMove As Color = System.Drawing.ColorTranslator.FromOle(RGB(66, 142, 255))
        Dim mTitleFont As _
                Font = New System.Drawing.Font("宋体", 9, FontStyle.Bold, GraphicsUnit.Point, CType(134, Byte))
        Dim mTitleAlignment As ContentAlignment = ContentAlignment.MiddleCenter
        Dim mForeColor As Color
        Dim mBackColor As Color = System.Drawing.ColorTranslator.FromOle(RGB(113, 144, 224))
        ''' <summary>
        ''' mBackImage is the normal caption image and mBackImage_MouseEnter the hover image. Each
        ''' is always drawn on the caption panel and the label together.
        ''' </summary>
        Dim mBackImage As Image,
                mBackImage_MouseEnter As Image, mImageList As New System.Windows.Forms.ImageList
        ''' <summary>
        ''' Per-item enabled flags. The array is Nothing until the Enabled setter first runs, and
        ''' missing entries read as enabled.
        ''' </summary>
        Dim mEnabled() As Boolean
        Public Property Title() As String
            Get
                Return mTitle
            End Get
            Set(ByVal Value As String)
                Try
                    mTitle = Value
                    lblCaption.Text = Value
                Catch
                End Try
            End Set
        End Property
        ''' <summary>
        ''' Text is mapped onto Title, so setting either name updates the caption label.
        ''' </summary>
        Public Overrides Property Text() As String
            Get
                Try
                    Return Title
                Catch
                End Try
            End Get
            Set(ByVal Value As String)
                Try
                    Title = Value
                Catch
                End Try
            End Set
        End Property

        Public Property TitleForeColor() As Color
            Get
                Return mTitleForeColor
            End Get
            Set(ByVal Value As Color)
                Try
                    mTitleForeColor = Value
                    lblCaption.ForeColor = Value
                Catch
                End Try
            End Set
        End Property
        ''' <summary>
        ''' With Refresh True the label is repainted now. With False the colour is only stored and
        ''' shows at the next mouse enter.
        ''' </summary>
        Public Property TitleForeColor_MouseMove(Optional ByVal Refresh As Boolean = False) As Color
            Get
                Return mTitleForeColor_MouseMove
            End Get
            Set(ByVal Value As Color)
                mTitleForeColor_MouseMove = Value
                If (Refresh) Then
                    Try
                        lblCaption.ForeColor = Value
                    Catch
                    End Try
                End If
            End Set
        End Property

        Public Property TitleFont() As Font
            Get
                Return mTitleFont
            End Get
            Set(ByVal Value As Font)
                Try
                    ' Fonts taller than the 25-pixel caption strip are refused with a message box,
                    ' and the old font stays.
                    If (Value.Height > 25) Then
                        MsgBox("字体不能设置太大！", MsgBoxStyle.Exclamation)
                        Exit Property
                    End If
                    mTitleFont = Value
                    lblCaption.Font = Value
                Catch
                End Try
            End Set
        End Property

        Public Property TitleAlignment() As ContentAlignment
            Get
                Return mTitleAlignment
            End Get
            Set(ByVal Value As ContentAlignment)
                Try
                    mTitleAlignment = Value
                    lblCaption.TextAlign = Value
                Catch
                End Try
            End Set
        End Property
        ''' <summary>
        ''' Items live directly in the internal ListView, so adding or removing here changes the
        ''' list shown in the panel. Content serialization lets the designer persist them.
        ''' </summary>
        <System.ComponentModel.LocalizableAttribute(True), _
        System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Content), _
        System.ComponentModel.MergablePropertyAttribute(False)> _
        Public ReadOnly Property Items() As System.Windows.Forms.ListView.ListViewItemCollection
            Get
                Try
                    Return lstv.Items
                Catch
                End Try
            End Get
        End Property
        Private WithEvents lstv As New System.Windows.Forms.ListView
        Private WithEvents pnlCaption As New System.Windows.Forms.Panel
        Private WithEvents lblCaption As New Label

        ''' <summary>
        ''' Field initializers have already run before this body, so BackColor, TitleForeColor and
        ''' TitleFont here read the defaults declared above.
        ''' </summary>
        Public Sub New()
            MyBase.New()
            Try
                With Me
                    .Size = New System.Drawing.Size(185, 25)
                End With
                With lblCaption
                    .BackColor = BackColor
                    .ForeColor = TitleForeColor
                    .AutoSize = False
                    ' The label is 160 pixels wide and docked left inside the 185-pixel caption
                    ' panel.
                    .Size = New System.Drawing.Size(160, 25)
                    .TextAlign = ContentAlignment.MiddleCenter
                    .Dock = DockStyle.Left
                    .BackgroundImage = BackImage
                    .Cursor = Cursors.Hand
                    .Font = TitleFont
                End With
                With pnlCaption
                    .BackColor = BackColor
                    .BackgroundImage = BackImage
                    .Size = New System.Drawing.Size(185, 25)
                    .Dock = DockStyle.Top
                    .Cursor = Cursors.Hand
                    .BringToFront()
                End With
                With lstv
                    .LargeImageList = mImageList
                    .SmallImageList = mImageList
                    .BackColor = mBackColor
                    .ForeColor = Color.White
                    .BorderStyle = BorderStyle.None
                    .Dock = DockStyle.Fill
                    .Activation = ItemActivation.OneClick
                    .HeaderStyle = ColumnHeaderStyle.Nonclickable
                    .Scrollable = False
                    .SendToBack()
                End With
                pnlCaption.Controls.Add(lblCaption)
                ' Because of this order, the caption panel docks to the top first, and the
                ' fill-docked list takes the space under it.
                Me.Controls.AddRange(New Control() {lstv, pnlCaption})
            Catch
            End Try
        End Sub
        ''' <summary>
        ''' Sets the text colour of the list and every item. A later Enabled change recolours the
        ''' affected items white or ControlDark.
        ''' </summary>
        Public Overrides Property ForeColor() As Color
            Get
                Return mForeColor
            End Get
            Set(ByVal Value As Color)
                Try
                    mForeColor = Value
                    lstv.ForeColor = Value
                    For I As Integer = 0 To lstv.Items.Count - 1
                        lstv.Items(I).ForeColor = Value
                    Next
                Catch
                End Try
            End Set
        End Property
        ''' <summary>
        ''' Items still carrying the panel's previous colour follow the new one; items given their
        ''' own colour keep it. mBackColor is updated last because the loop compares against the old
        ''' value.
        ''' </summary>
        Public Overrides Property BackColor() As Color
            Get
                Return mBackColor
            End Get
            Set(ByVal Value As Color)
                Try
                    MyBase.BackColor = Value
                    lstv.BackColor = Value
                    Dim Color As Color
                    For I As Integer = 0 To lstv.Items.Count - 1
                        Color = lstv.Items(I).BackColor
                        If Color.ToArgb = mBackColor.ToArgb Then lstv.Items(I).BackColor = Value
                    Next
                    mBackColor = Value
                Catch
                End Try
            End Set
        End Property
        <System.ComponentModel.Browsable(False)> _
        Public Property BackImage() As Image
            Get
                Return mBackImage
            End Get
            Set(ByVal Value As Image)
                Try
                    mBackImage = Value
                    lblCaption.BackgroundImage = Value
                    pnlCaption.BackgroundImage = Value
                Catch
                End Try
            End Set
        End Property
        ''' <summary>
        ''' Hover caption image. With Refresh True it is also painted immediately, which the
        ''' animation ticks use to show it without waiting for a mouse enter.
        ''' </summary>
        Public Property BackImage_MouseEnter(Optional ByVal Refresh As Boolean = False) As Image
            Get
                Return mBackImage_MouseEnter
            End Get
            Set(ByVal Value As Image)
                mBackImage_MouseEnter = Value
                If Refresh Then
                    Try
                        lblCaption.BackgroundImage = Value
                        pnlCaption.BackgroundImage = Value
                    Catch
                    End Try
                End If
            End Set
        End Property
        ''' <summary>
        ''' The same list serves the ListView's large and small icons. The outer control assigns its
        ''' shared image list here.
        ''' </summary>
        <System.ComponentModel.Browsable(False)> _
        Public Property ImageList() As System.Windows.Forms.ImageList
            Get
                Return mImageList
            End Get
            Set(ByVal Value As System.Windows.Forms.ImageList)
                Try
                    lstv.LargeImageList = Value
                    lstv.SmallImageList = Value
                    mImageList = Value
                Catch
                End Try
            End Set
        End Property
        ''' <summary>
        ''' On read, an index outside the items falls back to item 0, and an item beyond the flag
        ''' array reads as enabled. On write, -1 sets every item, otherwise only that item; the text
        ''' turns white when enabled and ControlDark when disabled. An index past the items throws
        ''' and is swallowed.
        ''' </summary>
        Public Property Enabled(Optional ByVal Index As Short = -1) As Boolean
            Get
                Try
                    If (Index < 0 OrElse Index > Items.Count - 1) Then Index = 0
                    If (mEnabled Is Nothing OrElse Index >= mEnabled.Length) Then Return True
                    Return mEnabled(Index)
                Catch
                End Try
            End Get
            Set(ByVal Value As Boolean)
                Try
                    Dim I, StartIndex, EndIndex As Integer
                    If (mEnabled Is Nothing OrElse mEnabled.Length < Items.Count) Then
                        ' mEnabled is grown to the items present, new entries enabled,
                        ' before the requested change is applied.
                        StartIndex = If(mEnabled Is Nothing, 0, mEnabled.Length)
                        ReDim Preserve mEnabled(Items.Count - 1)
                        For I = StartIndex To Items.Count - 1
                            mEnabled(I) = True
                        Next
                    End If
                    If (Index < 0) Then
                        StartIndex = 0
                        EndIndex = Items.Count - 1
                    Else
                        StartIndex = Index
                        EndIndex = Index
                    End If
                    For I = StartIndex To EndIndex
                        mEnabled(I) = Value
                        If (Value) Then
                            lstv.Items(I).ForeColor = Color.White
                        Else
                            lstv.Items(I).ForeColor = SystemColors.ControlDark
                        End If
                    Next
                Catch
                End Try
            End Set
        End Property

#Region "私有方法集"
        ''' <summary>
        ''' A click on the caption panel or its label marks a caption click. ItemIndex -1 tells
        ''' tmrTest_Tick to toggle the panel.
        ''' </summary>
        Private Sub pnlCaption_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles pnlCaption.Click, lblCaption.Click
            IsClicked = True
            ItemIndex = -1
        End Sub

#Region "鼠标进出活动"
        Private Sub pnlCaption_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) _
                Handles pnlCaption.MouseEnter, lblCaption.MouseEnter
            Try
                ' No hover border: under Mono a BorderStyle change rebuilds the window, which raises Leave and Enter
                ' again without end and swallows the clicks.
                pnlCaption.BackgroundImage = BackImage_MouseEnter
                lblCaption.BackgroundImage = BackImage_MouseEnter
                lblCaption.ForeColor = TitleForeColor_MouseMove
                IsMouseMove = True
            Catch
            End Try
        End Sub
        ''' <summary>
        ''' Restores the normal image and colour from the stored values.
        ''' </summary>
        Private Sub pnlCaption_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) _
                Handles pnlCaption.MouseLeave, lblCaption.MouseLeave
            Try
                pnlCaption.BackgroundImage = mBackImage
                lblCaption.BackgroundImage = mBackImage
                lblCaption.ForeColor = TitleForeColor
                IsMouseMove = False
            Catch
            End Try
        End Sub
#End Region
        ''' <summary>
        ''' Reads the first selected item through late binding on sender. A disabled item clears
        ''' both fields, so the poll ignores the click. With no selection, the exception is
        ''' swallowed and the fields stay as they were.
        ''' </summary>
        Private Sub lstv_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstv.Click
            Try
                ItemIndex = sender.SelectedItems(0).Index
                If (Enabled(ItemIndex) = False) Then
                    IsClicked = False
                    ItemIndex = -1
                Else
                    IsClicked = True
                End If
            Catch
            End Try
        End Sub

#Region "鼠标活动"
        ''' <summary>
        ''' The pointer over the panel body or its list counts as inside for tmrDelay_Tick.
        ''' </summary>
        Private Sub Panel_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.MouseEnter, lstv.MouseEnter
            IsMouseMove = True

        End Sub

        Private Sub Panel_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.MouseLeave, lstv.MouseLeave
            IsMouseMove = False

        End Sub
        ''' <summary>
        ''' Set whenever the panel moves. tmrTurnOut_Tick reads it when an expansion finishes, then
        ''' resets it.
        ''' </summary>
        Public IsLocationChanged As Boolean = False

        Private Sub Panel_LocationChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.LocationChanged
            IsLocationChanged = True
        End Sub

#End Region

#End Region
    End Class

    ''' <summary>
    ''' Typed list of panels built on CollectionBase; the order here is the display order.
    ''' </summary>
    Public Class PanelCollection
        Inherits System.Collections.CollectionBase
        Public Sub Add(ByVal Value As SlideMenu.Panel)
            List.Add(Value)
        End Sub
        ''' <summary>
        ''' Replaces the whole contents rather than appending. A Nothing array throws after the
        ''' Clear, is caught, and leaves the list empty.
        ''' </summary>
        Public Sub AddRange(ByVal Values() As SlideMenu.Panel)
            Try
                List.Clear()
                Dim temp As Short
                For temp = 0 To Values.Length - 1
                    Add(Values(temp))
                Next
            Catch
            End Try
        End Sub
        ''' <summary>
        ''' Out-of-range indices show a message box instead of throwing.
        ''' </summary>
        Public Sub Remove(ByVal Index As Integer)
            Try
                If Index > Count - 1 Or Index < 0 Then
                    System.Windows.Forms.MessageBox.Show("索引不合法！")
                Else
                    List.RemoveAt(Index)
                End If
            Catch
            End Try
        End Sub
        ''' <summary>
        ''' Removes every panel whose control Name matches, walking backward so removals do not
        ''' shift entries not yet visited. Blank names show a message box.
        ''' </summary>
        Public Sub Remove(ByVal Name As String)
            Try
                If Trim(Name) = "" Then
                    MsgBox("面板名称错误！")
                    Exit Sub
                Else
                    Dim I As Short
                    For I = Count - 1 To 0 Step -1
                        If List(I).name = Name Then
                            List.RemoveAt(I)
                        End If
                    Next
                End If
            Catch
            End Try
        End Sub
        ''' <summary>
        ''' Removes by reference identity; Nothing shows a message box.
        ''' </summary>
        Public Sub Remove(ByVal pnl As SlideMenu.Panel)
            Try
                If pnl Is Nothing Then
                    MsgBox("输入的面板错误！")
                    Exit Sub
                Else
                    Dim I As Short
                    For I = 0 To Count - 1
                        If List(I) Is pnl Then
                            List.RemoveAt(I)
                        End If
                    Next
                End If
            Catch
            End Try
        End Sub
        ''' <summary>
        ''' An out-of-range index throws inside the Try, is swallowed, and the getter returns
        ''' Nothing.
        ''' </summary>
        Default Public ReadOnly Property Item(ByVal Index As Integer) As SlideMenu.Panel
            Get
                Try
                    Return CType(List(Index), SlideMenu.Panel)
                Catch
                End Try
            End Get
        End Property
        ''' <summary>
        ''' Looks up by control Name, not by Title. A blank name shows a message box; a blank or
        ''' unmatched name returns Nothing.
        ''' </summary>
        Default Public ReadOnly Property Item(ByVal Name As String) As SlideMenu.Panel
            Get
                Try
                    If Trim(Name) = "" Then
                        MsgBox("面板名称错误！")
                        Exit Property
                    Else
                        Dim I As Short
                        For I = 0 To Count - 1
                            If List(I).name = Name Then
                                Return CType(List(I), SlideMenu.Panel)
                            End If
                        Next
                    End If
                Catch
                End Try
            End Get
        End Property
        ''' <summary>
        ''' Returns the argument itself when it is in the list, otherwise Nothing.
        ''' </summary>
        Default Public ReadOnly Property Item(ByVal pnl As SlideMenu.Panel) As SlideMenu.Panel
            Get
                Try
                    If pnl Is Nothing Then
                        MsgBox("输入面板错误！")
                        Exit Property
                    Else
                        Dim I As Short
                        For I = 0 To Count - 1
                            If List(I) Is pnl Then
                                Return CType(List(I), SlideMenu.Panel)
                            End If
                        Next
                    End If
                Catch
                End Try
            End Get
        End Property
    End Class
End Class
#End Region
