' Maps the command string given at construction to an administrative action when executed. Four
' strings open a modal dialog owned by Functions.ParentForm, and its Using block disposes it once
' it is closed. "Relogin" calls RememberUserLogin.Reset and then Application.Restart. The base
' Execute always runs first with the arguments, and an unmatched string runs it a second time
' without arguments.
Imports TorreTo.CompositeUI.Commands.Command
Imports TorreTo.CompositeUI

Public Class AdminCommands
    Inherits TorreTo.CompositeUI.Commands.Command

    Private m_ExecString As String = ""

    Public Sub New(ByVal ExecString As String)
        MyBase.New()
        m_ExecString = ExecString
    End Sub

    Public Overrides Sub Execute(ByVal ParamArray args() As Object)

        MyBase.Execute(args)

        ' Matching is exact and case-sensitive, so "users" falls through to Case Else.
        Select Case Me.m_ExecString
            Case "Users"
                Using dialog As New TorreTo.Shell.UserAccountsDialog()
                    dialog.ShowDialog(TorreTo.Shell.Common.Functions.ParentForm)
                End Using
            Case "Users.New"
                Using dialog As New TorreTo.Shell.UserAccountDialog()
                    dialog.ShowDialog(TorreTo.Shell.Common.Functions.ParentForm)
                End Using
            Case "Roles"
                Using dialog As New TorreTo.Shell.SecurityRolesDialog()
                    dialog.ShowDialog(TorreTo.Shell.Common.Functions.ParentForm)
                End Using
            Case "Roles.New"
                Using dialog As New TorreTo.Shell.SecurityRoleDialog()
                    dialog.ShowDialog(TorreTo.Shell.Common.Functions.ParentForm)
                End Using
            Case "Relogin"
                TorreTo.Shell.RememberUserLogin.Reset()
                System.Windows.Forms.Application.Restart()
            Case Else
                MyBase.Execute()
        End Select

    End Sub

End Class
