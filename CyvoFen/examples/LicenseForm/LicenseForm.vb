''' <summary>
''' Example: a form hosting the site licence manager (CyvoFen.LicenseGUI), with the licence files
''' looked for in the program's folder.
''' </summary>
Public Class LicenseForm
    Inherits Form

    Public Sub New()
        Text = "CyvoFen Site License Manager"
        AutoSize = True
        Controls.Add(New CyvoFen.LicenseGUI With {.ApplicationID = 0, .EvalPeriod = 30, .PathForLicense = Application.StartupPath})
    End Sub

    <STAThread> Shared Sub Main()
        Application.Run(New LicenseForm)
    End Sub
End Class
