' Stand-in for the report viewer control (CrystalDecisions.Windows.Forms.CrystalReportViewer): shows the report's
' plain-text rendering (its texts and data rows) read-only; PrintReport prints it like ReportDocument.PrintToPrinter.
Imports CrystalDecisions.CrystalReports.Engine

Namespace Global.CrystalDecisions.Windows.Forms

    Public Class CrystalReportViewer
        Inherits System.Windows.Forms.UserControl

        Public Property ActiveViewIndex As Integer
        Public Property DisplayBackgroundEdge As Boolean
        Public Property DisplayGroupTree As Boolean
        Public Property ShowGroupTreeButton As Boolean
        Private ReadOnly txt As New System.Windows.Forms.TextBox With {.Multiline = True, .ReadOnly = True, .WordWrap = False, .TabStop = False,
            .ScrollBars = System.Windows.Forms.ScrollBars.Both, .Dock = System.Windows.Forms.DockStyle.Fill, .BackColor = System.Drawing.SystemColors.Window}
        Private mReport As ReportDocument

        Public Sub New()
            ' A fixed-pitch font in which a Chinese character is two places wide keeps the columns in line.
            Dim fam As System.Drawing.FontFamily = System.Drawing.FontFamily.Families.FirstOrDefault(Function(f) f.Name = "WenQuanYi Zen Hei Mono" OrElse f.Name = "NSimSun")
            txt.Font = New System.Drawing.Font(If(fam, System.Drawing.FontFamily.GenericMonospace), 10)
            ' Mono unmaps a window sized to nothing and does not map it again when it grows: a preview shrunk
            ' behind another one stayed blank.
            txt.MinimumSize = New System.Drawing.Size(1, 1)
            Controls.Add(txt)
            ' The toolbar's place: the form's own buttons sit over it.
            Controls.Add(New System.Windows.Forms.Panel With {.Dock = System.Windows.Forms.DockStyle.Top, .Height = 40})
        End Sub

        Public Property ReportSource As Object
            Get
                Return mReport
            End Get
            Set(ByVal Value As Object)
                mReport = Value
                txt.Text = If(mReport Is Nothing, "", mReport.Render())
            End Set
        End Property

        Public Sub PrintReport()
            If mReport IsNot Nothing Then mReport.PrintToPrinter(1, False, 0, 0)
        End Sub
    End Class

End Namespace
