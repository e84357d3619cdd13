' Stand-in for Microsoft.Reporting.WinForms (the report viewer's local mode, which can't be had
' here): LocalReport holds a report definition (.rdlc), its parameters and the data the
' program supplies; ReportViewer shows that data, one grid per data source, under the
' report's title and parameters.
Namespace Microsoft.Reporting.WinForms

    Public Class LocalReport
        Public Property ReportPath As String
        Public Property DisplayName As String
        Public ReadOnly Property DataSources As New List(Of ReportDataSource)
        Public ReadOnly Property Parameters As New List(Of ReportParameter)

        Public Sub SetParameters(ByVal values As IEnumerable(Of ReportParameter))
            For Each p As ReportParameter In values
                Parameters.RemoveAll(Function(x) x.Name = p.Name)
                Parameters.Add(p)
            Next
        End Sub
    End Class

    Public Class ReportDataSource
        Public Property Name As String
        Public Property Value As Object

        Public Sub New(ByVal name As String, ByVal value As Object)
            Me.Name = name
            Me.Value = value
        End Sub
    End Class

    Public Class ReportParameter
        Public Property Name As String
        Public Property Values As String()

        Public Sub New(ByVal name As String, ByVal ParamArray values As String())
            Me.Name = name
            Me.Values = values
        End Sub
    End Class

    Public Class ReportViewer
        Inherits UserControl

        Public Property LocalReport As New LocalReport

        Public Sub RefreshReport()
            ' Unlike the real viewer, which renders the .rdlc layout, this ignores ReportPath. It
            ' lists the display name, each parameter's values and one read-only grid per data
            ' source.
            Controls.Clear()
            Dim page As New FlowLayoutPanel With {.Dock = DockStyle.Fill, .FlowDirection = FlowDirection.TopDown, .WrapContents = False, .AutoScroll = True}
            page.Controls.Add(New Label With {.Text = LocalReport.DisplayName, .AutoSize = True, .Font = New Drawing.Font(Font.FontFamily, 14, Drawing.FontStyle.Bold)})
            For Each p As ReportParameter In LocalReport.Parameters
                page.Controls.Add(New Label With {.Text = p.Name & ": " & String.Join(", ", p.Values), .AutoSize = True})
            Next
            For Each source As ReportDataSource In LocalReport.DataSources
                page.Controls.Add(New DataGridView With {.DataSource = source.Value, .ReadOnly = True, .AllowUserToAddRows = False, .Width = 900, .Height = 480, .Name = source.Name})
            Next
            Controls.Add(page)
        End Sub
    End Class

End Namespace
