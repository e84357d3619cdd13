' Stand-in for the deployment history web service that part CyvoFen.MELVAVEL.Wizards.Deployment calls (IDeploymentHistory,
' BasicHttpBinding, at the concept's DeploymentHistoryUrl). It hosts the contract of part CyvoFen.MELVAVEL.Wizards.Deployment's
' client on 127.0.0.1 and records each history it receives as <DeploymentId>.xml in a folder.
' Usage: mono DeploymentService.exe [url] [folder]
' (default http://127.0.0.1:8733/DeploymentHistory and the current folder).
Imports System.ServiceModel
Imports System.Runtime.Serialization
Imports CyvoFen.MELVAVEL.Wizards.Deployment.DeploymentService

Public Class DeploymentHistoryService
    Implements IDeploymentHistory

    Public Shared Folder As String = "."

    Public Sub ProcessDeploymentHistory(ByVal DeploymentHistoryData As MELVAVELDeploymentHistory) Implements IDeploymentHistory.ProcessDeploymentHistory
        Dim file As String = IO.Path.Combine(Folder, DeploymentHistoryData.DeploymentId.ToString & ".xml")
        Using w As Xml.XmlWriter = Xml.XmlWriter.Create(file, New Xml.XmlWriterSettings With {.Indent = True})
            Call New DataContractSerializer(GetType(MELVAVELDeploymentHistory)).WriteObject(w, DeploymentHistoryData)
        End Using
        Console.WriteLine("Recorded {0} ({1}, {2} site(s))", file, DeploymentHistoryData.DeploymentType, DeploymentHistoryData.TotalSitesDeployed)
    End Sub

    ''' <summary>
    ''' Opens the service at url; Close the host to stop it.
    ''' </summary>
    Public Shared Function Start(ByVal url As String, ByVal folder As String) As ServiceHost
        DeploymentHistoryService.Folder = folder
        Dim host As New ServiceHost(GetType(DeploymentHistoryService), New Uri(url))
        host.AddServiceEndpoint(GetType(IDeploymentHistory), New BasicHttpBinding With {.MaxReceivedMessageSize = Integer.MaxValue}, "")
        host.Open()
        Return host
    End Function

    Public Shared Sub Main(ByVal args As String())
        Dim host As ServiceHost = Start(If(args.Length > 0, args(0), "http://127.0.0.1:8733/DeploymentHistory"), If(args.Length > 1, args(1), "."))
        Console.WriteLine("Deployment history stand-in listening at {0}; Enter stops it.", host.BaseAddresses(0))
        Console.ReadLine()
        host.Close()
    End Sub
End Class
