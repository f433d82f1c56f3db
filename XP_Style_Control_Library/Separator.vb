' A thin divider drawn by two labels, a bar and a shadow, offset by one pixel and stretched along
' the control's length. On every resize the labels are re-laid out for the current orientation,
' and the control's thickness is forced to 2 pixels. Changing Orientation re-runs that layout and
' swaps width and height. The colour properties pass straight through to the two labels.
Imports System.ComponentModel

Partial Public Class Separator
    Inherits System.Windows.Forms.UserControl

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        TabStop = False

    End Sub

    ''' <summary>
    ''' Orientation value 0 is horizontal: both labels span the full width, the shadow sits one row
    ''' below the bar, and height is pinned to 2. Value 1 is the same layout turned on its side.
    ''' </summary>
    Protected Overrides Sub OnResize(ByVal e As System.EventArgs)
        If mvarOrientation = 0 Then
            lblBar.Size = New System.Drawing.Size(210, 1)
            lblShadow.Size = lblBar.Size
            lblBar.Location = New System.Drawing.Point(0, 0)
            lblShadow.Location = New System.Drawing.Point(0, 1)
            lblBar.Width = Me.Width
            lblShadow.Width = Me.Width
            Me.Height = 2
        ElseIf mvarOrientation = 1 Then
            lblBar.Size = New System.Drawing.Size(1, 210)
            lblShadow.Size = lblBar.Size
            lblBar.Location = New System.Drawing.Point(0, 0)
            lblShadow.Location = New System.Drawing.Point(1, 0)
            lblBar.Height = Me.Height
            lblShadow.Height = Me.Height
            Me.Width = 2
        End If
        MyBase.OnResize(e)
    End Sub

    Dim mvarOrientation As System.Windows.Forms.Orientation = 0
    Public Property Orientation() As System.Windows.Forms.Orientation
        Get
            Return mvarOrientation
        End Get
        Set(ByVal Value As System.Windows.Forms.Orientation)
            If mvarOrientation <> Value Then
                mvarOrientation = Value
                ' The size is saved before layout because OnResize clamps one side to 2. For
                ' example, switching a horizontal 200x2 control to vertical gives 2x200.
                Dim temp As Drawing.Size = Me.Size
                OnResize(New EventArgs)
                Me.Size = New System.Drawing.Size(temp.Height, temp.Width)
            End If
        End Set
    End Property

    ''' <summary>
    ''' The default line colour is the RGB triple (127, 157, 185), converted through its OLE colour
    ''' value.
    ''' </summary>
    Dim mLineColor As System.Drawing.Color = System.Drawing.ColorTranslator.FromOle(RGB(127, 157, 185))
    Dim mShadowColor As System.Drawing.Color = Color.White

    ''' <summary>
    ''' This copies the containing form's background, not the immediate parent's. It does nothing
    ''' when the control is not on a form.
    ''' </summary>
    Protected Overrides Sub OnParentBackColorChanged(ByVal e As System.EventArgs)
        If Me.ParentForm IsNot Nothing Then
            Me.BackColor = Me.ParentForm.BackColor
        End If
    End Sub

    Public Property LineColor() As System.Drawing.Color
        Get
            Return mLineColor
        End Get
        Set(ByVal Value As System.Drawing.Color)
            ' The field and the label are updated together, so the getter matches what is drawn.
            mLineColor = Value
            Me.lblBar.BackColor = Value
        End Set
    End Property

    Public Property ShadowColor() As System.Drawing.Color
        Get
            Return mShadowColor
        End Get
        Set(ByVal Value As System.Drawing.Color)
            mShadowColor = Value
            Me.lblShadow.BackColor = Value
        End Set
    End Property

End Class
