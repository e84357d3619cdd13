' When its run starts, this work item registers two commands in the root work item under the keys
' "Wizard.Deployments" and "Wizard.ImportItems". Each DeploymentWizardCommand keeps a method name;
' when executed, it finds that method on itself by reflection and calls it, which opens a modal
' wizard on the deployment or item import start page. The shared helpers build a command button
' inside a parent control and dispose a container's child controls, and the click handler maps a
' command link back to a registered command.
#Region " default imports "
Imports TorreTo.CompositeUI
Imports TorreTo.Shell
Imports TorreTo.Shell.Common
Imports TorreTo.Shell.Wizard
Imports CyvoFen.MELVAVEL.DataObjects
Imports System.Windows.Forms
Imports System.Reflection
#End Region

' ReSharper disable CheckNamespace
' ReSharper restore CheckNamespace

Public Class ModuleExtender 
    Inherits WorkItem

#Region " overrides "
    Protected Overrides Sub OnRunStarted()
        ' Base startup runs before the commands are registered.
        MyBase.OnRunStarted()

        ExtendDeploymentCommands()
    End Sub
#End Region

#Region " methods "
    Private Sub ExtendDeploymentCommands()

        ' The first argument is the method name the command calls through Execute, and the second
        ' is the key used to look the command up; for example,
        ' Commands("Wizard.Deployments").Execute() ends in DefaultDeploymentWizard.
        RootWorkItem.Commands.Add(New DeploymentWizardCommand(DeploymentWizardCommand.DefaultCommand, Me), DeploymentWizardCommand.DeploymentWizard)
        RootWorkItem.Commands.Add(New DeploymentWizardCommand(DeploymentWizardCommand.ItemImportWizardCommand, Me), DeploymentWizardCommand.ImportItemWizard)
    End Sub

    Private Sub DeploymentTask_Click(ByVal sender As Object, ByVal e As CommandListButton.CommandLinkClickEventArgs)
        ' An empty link value means the clicked button names the command itself, so its Name is
        ' used as the key; otherwise the link value is the key.
        If e.Value.Length = 0 Then
            RootWorkItem.Commands(CType(sender, CommandListButton).Name).Execute()
        Else
            RootWorkItem.Commands(e.Value).Execute()
        End If
    End Sub
#End Region

#Region " shared methods "
    Public Shared Function CreateCommandButton(ByVal Text As String, ByVal Description As String, ByVal DataObject As Object, ByVal Image As Image, ByVal ClickHandler As EventHandler, ByVal Parent As Control) As CommandButton
        Dim CB As New CommandButton

        With CB
            .Text = Text
            .Description = Description
            .Height = 64
            ' The button is six pixels narrower than the parent and 64 high, so a parent 300 wide
            ' yields a button 294 by 64.
            .Width = Parent.Width - 6
            .Image = Image
            .Tag = DataObject

            Parent.Controls.Add(CB)

            .StretchToFit = True
            Parent.PerformLayout()

            ' The click handler is attached last; DataObject travels in Tag for the handler to
            ' read.
            AddHandler .Click, ClickHandler
        End With

        Return CB
    End Function

    ''' <summary>
    ''' Disposes every control the container holds, such as the command buttons a page rebuilds on
    ''' each entry. A disposed control leaves its container, so the list is walked from the end.
    ''' </summary>
    Public Shared Sub DisposeControls(ByVal container As Control)
        For i As Integer = container.Controls.Count - 1 To 0 Step -1
            container.Controls(i).Dispose()
        Next
    End Sub
#End Region

#Region " classes "
    Public Class DeploymentWizardCommand
        Inherits Commands.Command

#Region " constants "
        Public Const DeploymentWizard As String = "Wizard.Deployments"
        Public Const ImportItemWizard As String = "Wizard.ImportItems"

        Public Const DefaultCommand As String = "DefaultDeploymentWizard"
        Public Const ItemImportWizardCommand As String = "ImportItemsWizard"
#End Region

#Region " declarations "
        ''' <summary>
        ''' Value indicating the command name of the command to execute
        ''' </summary>
        ''' <remarks></remarks>
        Private m_CommandName As String = String.Empty
        Private m_WorkItem As WorkItem = Nothing

        ''' <summary>
        ''' NonPublic is needed because the command methods are Private, and IgnoreCase lets a name
        ''' that differs only in case still match.
        ''' </summary>
        Private Const CommandBindingFlags As BindingFlags = BindingFlags.Public Or _
                                                                 BindingFlags.NonPublic Or _
                                                                 BindingFlags.Instance Or _
                                                                 BindingFlags.IgnoreCase
#End Region

#Region " constructors "
        Public Sub New(ByVal CommandName As String, ByVal WorkItem As WorkItem)
            MyBase.New()
            m_CommandName = CommandName
            m_WorkItem = WorkItem
        End Sub
#End Region

#Region " overrides "
        Public Overrides Sub Execute(ByVal ParamArray args() As Object)
            MyBase.Execute(args)

            If Not Me.GetType.GetMethod(m_CommandName, CommandBindingFlags) Is Nothing Then
                ' The count checked is the method's generic type parameters, so for the two
                ' non-generic methods below the call goes ahead only when args is empty: Execute()
                ' invokes the method, while Execute(x) reaches the assertion.
                If Me.GetType.GetMethod(m_CommandName, CommandBindingFlags).GetGenericArguments.Length = args.Length Then
                    Me.GetType.GetMethod(m_CommandName, CommandBindingFlags).Invoke(Me, args)
                Else
                    ' Debug.Assert acts only in debug builds; in a release build, a mismatch or an
                    ' unknown name returns without doing anything.
                    Debug.Assert(False, "Command Arguments Do Not Match Method Declaration" & vbCrLf & _
                                        "CallByName Failed" & vbCrLf & _
                                        "Command Name:=" & m_CommandName)
                End If
            Else
                Debug.Assert(False, "Method Name Not Found" & vbCrLf & _
                                    "CallByName Failed" & vbCrLf & _
                                    "Command Name:=" & m_CommandName)
            End If
        End Sub
#End Region

#Region " default command methods "
        Private Sub DefaultDeploymentWizard()
            ' Using disposes the wizard once ShowDialog returns; the first page is chosen with
            ' Frame.Go before the dialog opens.
            Using Aero As New AeroWizard
                With Aero
                    .Title = "Deployment Wizard"
                    .HeaderImage = Resources.Shields.secure_green_16x16

                    .Frame.Go(GetType(DeploymentSelectConcept))

                    .ShowDialog(Functions.ParentForm) 'as dialog
                End With
            End Using
        End Sub
#End Region

#Region " item import commands "
        Private Sub ImportItemsWizard()
            Using Aero As New AeroWizard
                With Aero
                    .Title = "Item Import Wizard"
                    .HeaderImage = Resources.Shields.secure_green_16x16

                    .Frame.Go(GetType(ImportSelectConcept))

                    .ShowDialog(Functions.ParentForm) 'as dialog
                End With
            End Using
        End Sub
#End Region
    End Class
#End Region
End Class
