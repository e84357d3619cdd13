Imports System.IO
Imports System.Xml.Linq
Imports Microsoft.Reporting.WinForms

Namespace Reporting

    ''' <summary>
    ''' The report definitions (.rdlc) found in report folders. A report is named after its file
    ''' and grouped under its sub folder ("Reports" at the top). Running one fills its data sets
    ''' from the database (the definition's queries, with the report's parameters) and shows it.
    ''' </summary>
    Public Class LocalReportService
        Private ReadOnly m_Reports As New List(Of Report)

        Public Sub New(ByVal reportFolder As String)
            AddReports(reportFolder)
        End Sub

        Public Sub AddReports(ByVal folder As String)
            Dim root As String = folder.Replace("\"c, Path.DirectorySeparatorChar).TrimEnd(Path.DirectorySeparatorChar)
            If Not Directory.Exists(root) Then Return
            For Each file As String In Directory.GetFiles(root, "*.rdlc", SearchOption.AllDirectories)
                Dim dir As String = Path.GetDirectoryName(file)
                Dim name As String = Path.GetFileNameWithoutExtension(file)
                m_Reports.Add(New Report With {.Name = name, .Group = If(dir = root, "Reports", Path.GetFileName(dir)),
                                               .Report = New LocalReport With {.ReportPath = file, .DisplayName = name}})
            Next
        End Sub

        Public Function ToReportArray() As Report()
            Return m_Reports.ToArray()
        End Function

        Public Sub ExecuteReport(ByVal report As LocalReport)
            ExecuteReport(report, CType(Nothing, Dictionary(Of String, String)))
        End Sub

        ''' <summary>Runs the report with the given parameter values; the user is asked for the others.</summary>
        Public Sub ExecuteReport(ByVal report As LocalReport, ByVal parameters As Dictionary(Of String, String))
            Run(report, parameters, False)
        End Sub

        ''' <summary>"Multiple": each parameter may take several values (separated by ";"); the report holds the rows of each.</summary>
        Public Sub ExecuteReport(ByVal report As LocalReport, ByVal mode As String)
            Run(report, Nothing, True)
        End Sub

        Private Shared Sub Run(ByVal report As LocalReport, ByVal given As Dictionary(Of String, String), ByVal multiple As Boolean)
            Dim definition As XElement = XDocument.Load(report.ReportPath).Root
            Dim ns As XNamespace = definition.Name.Namespace
            Dim values As New Dictionary(Of String, String())(StringComparer.OrdinalIgnoreCase)
            For Each p As XElement In definition.Descendants(ns + "ReportParameter")
                Dim name As String = p.Attribute("Name").Value
                Dim value As String = Nothing
                If given Is Nothing OrElse Not given.TryGetValue(name, value) Then
                    value = InputBox(If(p.Element(ns + "Prompt")?.Value, name) & If(multiple, " (several values separated by ;)", ""), report.DisplayName)
                    ' Cancel (or nothing entered) gives "": the report is not run.
                    If value = "" Then Return
                End If
                values(name) = If(multiple, value.Split(";"c).Select(Function(v) v.Trim()).ToArray(), New String() {value})
            Next
            report.SetParameters(values.Select(Function(v) New ReportParameter(v.Key, v.Value)))
            report.DataSources.Clear()
            For Each ds As XElement In definition.Descendants(ns + "DataSet")
                report.DataSources.Add(New ReportDataSource(ds.Attribute("Name").Value, Query(ds.Element(ns + "Query"), ns, values)))
            Next
            Dim viewer As New ReportViewer With {.Dock = DockStyle.Fill, .LocalReport = report}
            Dim window As New Form With {.Text = report.DisplayName, .Size = New Size(960, 640)}
            window.Controls.Add(viewer)
            viewer.RefreshReport()
            window.Show(Shell.Common.Functions.ParentForm)
        End Sub

        ''' <summary>
        ''' The rows of a data set's query (text or stored procedure). A parameter whose value is
        ''' =Parameters!X.Value takes the report parameter X; with several values the query runs
        ''' once for each and the rows are joined.
        ''' </summary>
        Private Shared Function Query(ByVal q As XElement, ByVal ns As XNamespace, ByVal values As Dictionary(Of String, String())) As DataTable
            Dim names As New List(Of String)
            Dim sources As New List(Of String())
            For Each qp As XElement In q.Descendants(ns + "QueryParameter")
                names.Add(qp.Attribute("Name").Value)
                Dim expression As String = qp.Element(ns + "Value").Value
                sources.Add(If(expression.StartsWith("=Parameters!"), values(expression.Split("!"c, "."c)(1)), New String() {expression}))
            Next
            Dim sql As String = q.Element(ns + "CommandText").Value
            If q.Element(ns + "CommandType")?.Value = "StoredProcedure" Then sql = "EXEC " & sql & " " & String.Join(", ", names.Select(Function(n) n & " = " & n))
            Dim result As DataTable = Nothing
            For run As Integer = 0 To If(sources.Count = 0, 0, sources.Max(Function(s) s.Length) - 1)
                Dim r As Integer = run
                Dim table As DataTable = Data.Authentication.Security.Connection.ExecuteDataTable(sql,
                    names.Select(Function(n, i) New SqlClient.SqlParameter(n, sources(i)(Math.Min(r, sources(i).Length - 1)))).ToArray())
                If result Is Nothing Then result = table Else result.Merge(table)
            Next
            Return result
        End Function

        Public Class Report
            Public Name As String
            Public Group As String
            Public Report As LocalReport
        End Class
    End Class

End Namespace
