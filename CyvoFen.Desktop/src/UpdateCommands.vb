' Handles update commands named at construction, matched case-insensitively. "checkforupdates"
' asks the server whether an update exists and asks the user before installing it through
' ApplicationUpdate.Update. "update" calls Update directly. Both offer a restart when Update
' returns True. Other strings fall to the base Execute with no arguments, which is the only path
' here that calls the base.
Imports TorreTo.CompositeUI.Commands.Command
Imports TorreTo.CompositeUI
Imports System.Windows.Forms

Public Class UpdateCommands
    Inherits TorreTo.CompositeUI.Commands.Command

    Private m_ExecString As String = ""

    Public Sub New(ByVal Command As String)
        MyBase.New()
        m_ExecString = Command
    End Sub

    Public Overrides Sub Execute(ByVal ParamArray args() As Object)

        Select Case m_ExecString.ToLower
            Case "checkforupdates"
                ' CanUpdate is checked first because UpdateInfo returns Nothing when the
                ' application is not network deployed.
                If Deployment.ApplicationUpdate.CanUpdate Then
                    If Deployment.ApplicationUpdate.UpdateInfo.UpdateAvailable Then
                        If MsgBox("Updates are available for the application, would you like to install them now?", MsgBoxStyle.YesNo, "Updates Available") = MsgBoxResult.Yes Then
                            ' Update returns False when the server reports nothing, when a dialog
                            ' is already open or when the install fails, and then no prompt
                            ' follows.
                            If Deployment.ApplicationUpdate.Update(TorreTo.Shell.Common.Functions.ParentForm) Then
                                If MsgBox("The application needs to restart to finish installing updates, would you like to do this now?", MsgBoxStyle.YesNo, "Updates Installed") = MsgBoxResult.Yes Then
                                    System.Windows.Forms.Application.Restart()
                                End If
                            Else
                                ' nothing was updated
                            End If
                        End If
                    Else
                        MsgBox("No updates are currently available.", MsgBoxStyle.OkOnly, "Update Application")
                    End If
                Else
                    MsgBox("The application can not update when not deployed.", MsgBoxStyle.OkOnly, "Update Application")
                End If
                Exit Select
            Case "update"
                ' There is no CanUpdate check here, so a non-deployed application just gets False
                ' and sees no message.
                If Deployment.ApplicationUpdate.Update(TorreTo.Shell.Common.Functions.ParentForm) Then
                    If MsgBox("The application needs to restart to finish installing updates, would you like to do this now?", MsgBoxStyle.YesNo, "Updates Installed") = MsgBoxResult.Yes Then
                        System.Windows.Forms.Application.Restart()
                    End If
                Else
                    ' nothing was updated
                End If
                Exit Select
            Case Else
                MyBase.Execute()
        End Select

    End Sub

End Class
