' Runs local reports through the LocalReportService passed to the constructor, with the command
' string choosing the action. "Reports.Run" finds a report whose name matches args(0)
' case-insensitively and collects later arguments of the form key=value into a parameter
' dictionary. "Reports.Execute" and "Reports.Multiple" pass a LocalReport from args(0) straight to
' ExecuteReport, the latter with the extra argument "Multiple". Each case does nothing when there
' are no arguments or no service, and the base Execute always runs first.
Imports TorreTo.CompositeUI.Commands.Command
Imports TorreTo.CompositeUI
Imports TorreTo.Reporting

Public Class ReportCommands
    Inherits TorreTo.CompositeUI.Commands.Command

    Private m_ExecString As String = ""
    Private m_Service As TorreTo.Reporting.LocalReportService = Nothing

    Public Sub New(ByVal ExecString As String, ByVal Service As TorreTo.Reporting.LocalReportService)
        MyBase.New()
        m_ExecString = ExecString
        m_Service = Service
    End Sub

    Public Overrides Sub Execute(ByVal ParamArray args() As Object)

        MyBase.Execute(args)

        Select Case m_ExecString
            Case "Reports.Run"
                If args.Length > 0 And Not m_Service Is Nothing Then
                    For Each report As TorreTo.Reporting.LocalReportService.Report In m_Service.ToReportArray
                        If report.Name.ToLower = args(0).ToString.ToLower Then
                            Dim param As Integer = 1
                            ' Stays Nothing unless some argument contains "=", so ExecuteReport
                            ' receives Nothing rather than an empty dictionary when no parameters
                            ' are given.
                            Dim Parameters As Dictionary(Of String, String) = Nothing
                            While (param <= (args.Length - 1))
                                If args(param).ToString.Contains("=") Then
                                    If Parameters Is Nothing Then
                                        Parameters = New Dictionary(Of String, String)
                                    End If
                                    ' Splits at the first "=" only, so "Filter=a=b" gives key
                                    ' Filter and value a=b. Arguments without "=" are skipped, and
                                    ' a repeated key makes Dictionary.Add throw.
                                    Parameters.Add(args(param).ToString.Split(New Char() {"="c}, 2)(0), args(param).ToString.Split(New Char() {"="c}, 2)(1))
                                End If
                                param = param + 1
                            End While
                            m_Service.ExecuteReport(report.Report, Parameters)
                            ' Only the first report whose name matches runs.
                            Exit For
                        End If
                    Next
                End If
            Case "Reports.Execute"
                If args.Length > 0 And Not m_Service Is Nothing Then
                    m_Service.ExecuteReport(CType(args(0), Microsoft.Reporting.WinForms.LocalReport))
                End If
            Case "Reports.Multiple"
                If args.Length > 0 And Not m_Service Is Nothing Then
                    m_Service.ExecuteReport(CType(args(0), Microsoft.Reporting.WinForms.LocalReport), "Multiple")
                End If
        End Select

    End Sub

End Class
