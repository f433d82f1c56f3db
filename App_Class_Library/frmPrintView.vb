' Shows a report in an embedded viewer and prints it, keeping a report object and its data source
' in two fields that the constructors and write-only properties fill. On load and before each
' direct print, the data is bound to the report again, so a source set after construction still
' takes effect. Both fields are Object, so SetDataSource and PrintToPrinter are resolved at run
' time on whatever report was passed in.
Partial Public Class frmPrintView

    Public Sub New()
        MyBase.New()

        '该调用是 Windows 窗体设计器所必需的。
        InitializeComponent()

    End Sub

    Sub New(ByVal DataTableSource As System.Data.DataTable)
        MyBase.New()

        '该调用是 Windows 窗体设计器所必需的。
        InitializeComponent()

        mvarDataTableSource = DataTableSource
    End Sub
    Sub New(ByVal ReportSource As Object)
        MyBase.New()

        '该调用是 Windows 窗体设计器所必需的。
        InitializeComponent()

        mvarReportSource = ReportSource
    End Sub
    Sub New(ByVal ReportSource As Object, ByVal DataTableSource As System.Data.DataTable)
        MyBase.New()

        '该调用是 Windows 窗体设计器所必需的。
        InitializeComponent()

        mvarDataTableSource = DataTableSource
        mvarReportSource = ReportSource
        mvarReportSource.SetDataSource(mvarDataTableSource)
    End Sub
    Sub New(ByVal ReportSource As Object, ByVal DataTableSource As System.Data.DataSet)
        MyBase.New()

        '该调用是 Windows 窗体设计器所必需的。
        InitializeComponent()

        mvarDataTableSource = DataTableSource
        mvarReportSource = ReportSource
        mvarReportSource.SetDataSource(mvarDataTableSource)
    End Sub
    Private mText As String
    Public Overrides Property Text() As String
        Get
            Return mText
        End Get
        Set(ByVal Value As String)
            mText = Value
            ' The getter returns the bare value, so the text read back never carries the print
            ' preview suffix that the title bar shows.
            MyBase.Text = Value + "（打印预览）"
        End Set
    End Property
    Public Property Caption() As String
        Get
            Return Me.Text
        End Get
        Set(ByVal Value As String)
            Me.Text = Value
        End Set
    End Property
    Public Sub Print()
        If mvarReportSource Is Nothing Then
            MsgBox("没有设置报表源！", MsgBoxStyle.Exclamation)
        Else
            Me.mvarReportSource.SetDataSource(mvarDataTableSource)
            ' Prints one uncollated copy; start and end page 0 ask for the whole report.
            Me.mvarReportSource.PrintToPrinter(1, False, 0, 0)
            Dim nowHour, nowMiner, nowSec As Long
            nowHour = Now.Hour
            nowMiner = Now.Minute
            nowSec = Now.Second
            ' Busy-waits about two seconds after sending the job. Started at 10:15:30, it spins
            ' until 10:15:32. Started at 10:15:58, the bound of 60 is never reached, so it stops
            ' when the minute changes at 10:16:00.
            Do While Now.Hour = nowHour And Now.Minute = nowMiner And Now.Second < nowSec + 2
            Loop
        End If
    End Sub
    Private mvarDataTableSource As Object
    Public WriteOnly Property DataSource() As Object
        Set(ByVal Value As Object)
            mvarDataTableSource = Value
        End Set
    End Property

    Private mvarReportSource As Object
    Public WriteOnly Property ReportSource() As Object
        Set(ByVal Value As Object)
            mvarReportSource = Value
        End Set
    End Property

    Private Sub frmPrintView_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        mvarReportSource.SetDataSource(mvarDataTableSource)
        Me.CrystalReportViewer1.ReportSource = mvarReportSource
    End Sub

    Private Sub frmPrintView_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        Select Case e.KeyCode
            Case Keys.Enter
                Me.Close()
            Case Else

        End Select
    End Sub

    Private Sub cmdReturn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdReturn.Click
        Me.Close()
    End Sub

    Private Sub cmdPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrint.Click
        ' Prints through the viewer rather than the Print method above, so no rebind or wait
        ' happens here.
        Me.CrystalReportViewer1.PrintReport()
    End Sub
End Class
