' Wraps ClickOnce's ApplicationDeployment to report whether the application is network deployed,
' to fetch an optional file group and to install updates, each behind a modal progress dialog.
' GetAdditionalFiles and Update both start an async ClickOnce operation and show the dialog while
' the event handlers update it through the shared m_UpdateDialog. When the dialog closes they
' dispose it and detach the handlers. The completion handler sets the shared m_UpdateSuccess,
' which the caller returns after the dialog closes. Because the dialog field is shared and checked
' for Nothing, a call made while a dialog is already open returns False without starting anything.
Imports System.Deployment
Imports System.Text.RegularExpressions
Imports System.ComponentModel
Imports System.Deployment.Application

Namespace Deployment
    Public Class ApplicationUpdate

        ''' <summary>
        ''' Non-Nothing only while an operation's dialog exists, and also serves as the guard
        ''' against overlapping operations.
        ''' </summary>
        Private Shared m_UpdateDialog As ApplicationUpdateDialog = Nothing
        ''' <summary>
        ''' Reset to False at the start of each operation and set True only by a completion handler,
        ''' so a call that starts nothing returns False.
        ''' </summary>
        Private Shared m_UpdateSuccess As Boolean = False

        Public Shared ReadOnly Property ApplicationPath() As String
            Get
                ' For a network deployment this gives the update location URI, and otherwise the
                ' local executable path.
                If CanUpdate Then
                    Return Application.ApplicationDeployment.CurrentDeployment.UpdateLocation.ToString
                Else
                    Return System.Windows.Forms.Application.ExecutablePath
                End If
            End Get
        End Property

        Public Shared ReadOnly Property CanUpdate() As Boolean
            Get
                Dim NetworkDeployed As Boolean
                ' NetworkDeployed keeps its default False when the check throws, so any exception
                ' yields False; other exceptions are also shown in a message box.
                Try
                    NetworkDeployed = IsNetworkDeployed()
                Catch ex As TypeLoadException
                    ' A runtime without ClickOnce (Mono) has no ApplicationDeployment: not deployed.
                Catch ex As Exception
                    MsgBox(ex.Message)
                Finally
                End Try
                Return NetworkDeployed
            End Get
        End Property

        ''' <summary>Kept apart so that a runtime without ClickOnce fails here, inside CanUpdate's Try.</summary>
        <Runtime.CompilerServices.MethodImpl(Runtime.CompilerServices.MethodImplOptions.NoInlining)>
        Private Shared Function IsNetworkDeployed() As Boolean
            Return Application.ApplicationDeployment.IsNetworkDeployed
        End Function

        Public Shared ReadOnly Property UpdateNotesUri() As Uri
            Get
                ' Appends ".htm" to the update location, so a location ending in app.application
                ' gives app.application.htm.
                Dim url As New Uri(String.Format("{0}.htm", Application.ApplicationDeployment.CurrentDeployment.UpdateLocation))
                Try
                    Using client As New Net.WebClient
                        ' The page is downloaded only to confirm it can be fetched and the text is
                        ' discarded; any failure returns Nothing, so the dialog gets no notes.
                        client.DownloadString(url)
                    End Using
                Catch ex As Net.WebException
                    url = Nothing
                Catch ex As Exception
                    url = Nothing
                End Try
                Return url
            End Get
        End Property

        Public Shared ReadOnly Property UpdateInfo() As UpdateCheckInfo
            Get
                ' CheckForDetailedUpdate queries the update server each time this property is
                ' read; the property returns Nothing when the application is not network deployed.
                If Application.ApplicationDeployment.IsNetworkDeployed Then
                    Return Application.ApplicationDeployment.CurrentDeployment.CheckForDetailedUpdate
                Else
                    Return Nothing
                End If
            End Get
        End Property

        ''' <summary>
        ''' Returns True only when the group download completes without error or cancellation. It
        ''' returns False when the group is already downloaded, when the application is not
        ''' deployed, or when a dialog is open.
        ''' </summary>
        Public Shared Function GetAdditionalFiles(ByVal Group As String, ByVal ParentForm As System.Windows.Forms.IWin32Window) As Boolean
            m_UpdateSuccess = False
            If Application.ApplicationDeployment.IsNetworkDeployed Then
                If m_UpdateDialog Is Nothing Then
                    If Not Application.ApplicationDeployment.CurrentDeployment.IsFileGroupDownloaded(Group) Then
                        ' Handlers are attached before the async download starts so that its
                        ' events reach them.
                        AddHandler Application.ApplicationDeployment.CurrentDeployment.DownloadFileGroupProgressChanged, AddressOf UpdateProgress
                        AddHandler Application.ApplicationDeployment.CurrentDeployment.DownloadFileGroupCompleted, AddressOf DownloadGroupComplete
                        Application.ApplicationDeployment.CurrentDeployment.DownloadFileGroupAsync(Group)
                        m_UpdateDialog = New ApplicationUpdateDialog()
                        m_UpdateDialog.UpdateStatus("Downloading Additional Files", "Checking Update Server", 0, 100)
                        ' ShowDialog blocks here until the dialog is closed, while the handlers
                        ' update its status.
                        m_UpdateDialog.ShowDialog(ParentForm)
                        m_UpdateDialog.Dispose()
                        m_UpdateDialog = Nothing
                        ' Detaching after the dialog closes keeps later events from the shared
                        ' deployment object away from the released dialog.
                        RemoveHandler Application.ApplicationDeployment.CurrentDeployment.DownloadFileGroupCompleted, AddressOf DownloadGroupComplete
                        RemoveHandler Application.ApplicationDeployment.CurrentDeployment.DownloadFileGroupProgressChanged, AddressOf UpdateProgress
                    End If
                End If
            End If
            Return m_UpdateSuccess
        End Function

        ''' <summary>
        ''' Follows the same flow as GetAdditionalFiles for a full update, but CheckForUpdate first
        ''' asks the server, and nothing starts when it reports no update.
        ''' </summary>
        Public Shared Function Update(ByVal ParentForm As System.Windows.Forms.IWin32Window) As Boolean
            m_UpdateSuccess = False
            If Application.ApplicationDeployment.IsNetworkDeployed Then
                If m_UpdateDialog Is Nothing Then
                    If Application.ApplicationDeployment.CurrentDeployment.CheckForUpdate Then
                        AddHandler Application.ApplicationDeployment.CurrentDeployment.UpdateCompleted, AddressOf UpdateComplete
                        AddHandler Application.ApplicationDeployment.CurrentDeployment.UpdateProgressChanged, AddressOf UpdateProgress
                        Application.ApplicationDeployment.CurrentDeployment.UpdateAsync()
                        m_UpdateDialog = New ApplicationUpdateDialog()
                        ' UpdateNotesUri downloads the notes page synchronously, so this waits on
                        ' the network before the dialog appears.
                        m_UpdateDialog.UpdateNotes(UpdateNotesUri)
                        m_UpdateDialog.UpdateStatus("Updating Application", "Checking Update Server", 0, 100)
                        m_UpdateDialog.ShowDialog(ParentForm)
                        m_UpdateDialog.Dispose()
                        m_UpdateDialog = Nothing
                        RemoveHandler Application.ApplicationDeployment.CurrentDeployment.UpdateCompleted, AddressOf UpdateComplete
                        RemoveHandler Application.ApplicationDeployment.CurrentDeployment.UpdateProgressChanged, AddressOf UpdateProgress
                    End If
                End If
            End If
            Return m_UpdateSuccess
        End Function

        Private Shared Sub DownloadGroupComplete(ByVal sender As Object, ByVal e As System.Deployment.Application.DownloadFileGroupCompletedEventArgs)
            ' Success requires both no error and no cancellation; otherwise m_UpdateSuccess stays
            ' False.
            If e.Error Is Nothing And e.Cancelled = False Then
                m_UpdateDialog.UpdateStatus(String.Empty, "Download complete", 100, 100)
                m_UpdateSuccess = True
            Else
                m_UpdateDialog.UpdateStatus(String.Empty, String.Format("Download Failed" & vbCrLf & "{0}", e.Error.Message), 100, 100)
                m_UpdateSuccess = False
            End If
        End Sub

        Private Shared Sub UpdateComplete(ByVal sender As Object, ByVal e As AsyncCompletedEventArgs)
            If e.Error Is Nothing And e.Cancelled = False Then
                m_UpdateDialog.UpdateStatus(String.Empty, "Update complete", 100, 100)
                m_UpdateSuccess = True
            Else
                m_UpdateDialog.UpdateStatus(String.Empty, String.Format("Update Failed" & vbCrLf & "{0}", e.Error.Message), 100, 100)
                m_UpdateSuccess = False
            End If
        End Sub

        Private Shared Sub UpdateProgress(ByVal sender As Object, ByVal e As DeploymentProgressChangedEventArgs)
            If Not m_UpdateDialog Is Nothing Then
                ' Shows byte counts with ClickOnce's percentage against a fixed maximum of 100;
                ' for example, 512 of 2048 bytes is shown at 25.
                m_UpdateDialog.UpdateStatus(String.Empty, String.Format("Downloading {0} of {1} bytes", e.BytesCompleted, e.BytesTotal), e.ProgressPercentage, 100)
            End If
        End Sub

        Public Sub New()
            MyBase.New()
        End Sub

    End Class
End Namespace
