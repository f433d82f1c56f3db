' Stand-in for the report engine (CrystalDecisions.CrystalReports.Engine). No renderer: a report is its named
' text objects plus the rows of its data source, rendered as plain text. PrintToPrinter stands in for the
' printer: it writes that text to <program folder>\Printed\<yyyyMMdd-HHmmss-fff>_<report class>.txt.
Imports System.Collections.ObjectModel
Imports System.IO
Imports System.Text

Namespace Global.CrystalDecisions.CrystalReports.Engine

    Public Class TextObject
        Friend ReadOnly Name, Label As String
        Public Property Text As String = ""

        Friend Sub New(ByVal Name As String, ByVal Label As String)
            Me.Name = Name : Me.Label = Label
        End Sub
    End Class

    ''' <summary>A section's text objects, found by name whatever the case ("text14" is "Text14").</summary>
    Public Class ReportObjects
        Inherits KeyedCollection(Of String, TextObject)

        Friend Sub New()
            MyBase.New(StringComparer.OrdinalIgnoreCase)
        End Sub

        Protected Overrides Function GetKeyForItem(ByVal item As TextObject) As String
            Return item.Name
        End Function
    End Class

    Public Class Section
        Public ReadOnly Property ReportObjects As New ReportObjects
    End Class

    Public Class PrintOptions
        Public Property PaperSize As CrystalDecisions.Shared.PaperSize
    End Class

    Public Class ReportDocument
        Inherits System.ComponentModel.Component
        Public ReadOnly Property PrintOptions As New PrintOptions
        Private ReadOnly mSections As New List(Of Section)
        Private ReadOnly mFields As String()
        Private mTables As DataTable() = {}

        ''' <summary>Fields: the data columns the report shows, in order.</summary>
        Protected Sub New(ByVal ParamArray Fields As String())
            mFields = Fields
        End Sub

        ''' <summary>Objects are "Name" or "Name=Label"; a label is printed before the object's text.</summary>
        Protected Function AddSection(ByVal ParamArray Objects As String()) As Section
            Dim s As New Section
            For Each o As String In Objects
                Dim p As String() = o.Split("="c)
                s.ReportObjects.Add(New TextObject(p(0), If(p.Length > 1, p(1), "")))
            Next
            mSections.Add(s)
            Return s
        End Function

        ''' <summary>A DataTable, a DataSet (each of its tables) or Nothing (no data).</summary>
        Public Sub SetDataSource(ByVal DataSource As Object)
            If TypeOf DataSource Is DataSet Then
                mTables = CType(DataSource, DataSet).Tables.Cast(Of DataTable).ToArray()
            ElseIf DataSource Is Nothing Then
                mTables = {}
            Else
                mTables = {CType(DataSource, DataTable)}
            End If
        End Sub

        Public Sub PrintToPrinter(ByVal nCopies As Integer, ByVal collated As Boolean, ByVal startPageN As Integer, ByVal endPageN As Integer)
            Dim folder As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Printed")
            Directory.CreateDirectory(folder)
            File.WriteAllText(Path.Combine(folder, Now.ToString("yyyyMMdd-HHmmss-fff") & "_" & Me.GetType().Name & ".txt"), Render())
        End Sub

        ''' <summary>The plain-text rendering: the report's name, its texts section by section, then the rows of each table.</summary>
        Friend Function Render() As String
            Dim sb As New StringBuilder
            sb.Append("[" & Me.GetType().Name & "]")
            If PrintOptions.PaperSize <> CrystalDecisions.Shared.PaperSize.DefaultPaperSize Then sb.Append(" " & PrintOptions.PaperSize.ToString())
            sb.Append(vbCrLf & vbCrLf)
            For Each s As Section In mSections
                For Each t As TextObject In s.ReportObjects
                    sb.Append(If(t.Label = "", "", t.Label & "：") & t.Text & vbCrLf)
                Next
            Next
            For Each dt As DataTable In mTables
                ' A field is "column" (any table that has it) or "table.column".
                Dim cols As DataColumn() = (From f In mFields Let p = f.Split("."c)
                                            Where (p.Length = 1 OrElse String.Equals(p(0), dt.TableName, StringComparison.OrdinalIgnoreCase)) AndAlso dt.Columns.Contains(p.Last())
                                            Select dt.Columns(p.Last())).ToArray()
                Dim cells As New List(Of String()) From {cols.Select(Function(c) c.ColumnName).ToArray()}
                For Each r As DataRow In dt.Rows
                    If r.RowState <> DataRowState.Deleted Then cells.Add(cols.Select(Function(c) Convert.ToString(r(c))).ToArray())
                Next
                Dim widths As Integer() = cols.Select(Function(c, i) cells.Max(Function(row) Width(row(i)))).ToArray()
                sb.Append(vbCrLf)
                For Each row As String() In cells
                    sb.Append(String.Join("  ", row.Select(Function(v, i) v & Space(widths(i) - Width(v)))).TrimEnd() & vbCrLf)
                Next
            Next
            Return sb.ToString()
        End Function

        ' Width in a fixed-pitch font: Chinese characters take two places.
        Private Shared Function Width(ByVal s As String) As Integer
            Return s.Length + s.Count(Function(c) AscW(c) >= &H2E80)
        End Function
    End Class

    ''' <summary>Base of the program's report classes (cpt*): each declares its sections and data fields.</summary>
    Public Class ReportClass
        Inherits ReportDocument

        Protected Sub New(ByVal ParamArray Fields As String())
            MyBase.New(Fields)
        End Sub
    End Class

End Namespace
