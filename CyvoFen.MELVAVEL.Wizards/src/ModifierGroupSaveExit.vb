' Final page of the modifier group wizard, which either commits the group held in the wizard
' session or abandons the wizard. Its properties do not cache anything: each one reads or writes
' the shared wizard session under a fixed key on every access. On save, it sets the export flag,
' saves the group, saves each modifier's overrides, and then issues the pending button modifier
' button updates grouped by button and modifier pair. It then clears tracking and finishes. Cancel
' only clears tracking and cancels the frame.
Imports System.ComponentModel
Imports TorreTo.Shell
Imports TorreTo.Shell.Wizard
Imports Cyvofen.MELVAVEL.DataObjects

''' <summary>
''' Summary SaveExit page to wrap up the wizard
''' </summary>
''' <remarks>
'''  Creates the ModifierGroup with commit=true and cleans up any ButtonModifierButton records as necessary.
''' </remarks>
<ToolboxItem(False)>
Public Class ModifierGroupSaveExit
    Inherits SegoeUIWizardPage
    Private m_ButtonId As Guid = Guid.Empty
    Private m_ButtonModifierId As Guid = Guid.Empty

#Region "Sessions"

    Private ReadOnly Property ModifierGroup As ModifierGroup
        Get
            Return Frame.GetSession(Of ModifierGroup)("ModifierGroupRef")
        End Get
    End Property

    Private Property Tracking As ButtonModifierButton
        Get
            Return Frame.GetSession(Of ButtonModifierButton)("Tracking")
        End Get
        Set(value As ButtonModifierButton)
            Frame.WizardSession("Tracking") = value
        End Set
    End Property

    Private Property UpdateBtnModBtnList As List(Of ButtonModifierButton)
        Get
            Return Frame.GetSession(Of List(Of ButtonModifierButton))("UpdateBtnModBtnList")
        End Get
        Set(value As List(Of ButtonModifierButton))
            Frame.WizardSession("UpdateBtnModBtnList") = value
        End Set
    End Property

    ''' <summary>
    ''' Supplies the ButtonId and ButtonModifierId pairs that decide which grouped update calls
    ''' cmdSave_Click makes.
    ''' </summary>
    Private ReadOnly Property UpdateBaseList As List(Of ButtonModifierButton)
        Get
            Return Frame.GetSession(Of List(Of ButtonModifierButton))("UpdateBaseList")
        End Get
    End Property

#End Region

    ''' <summary>
    ''' Set useful properties of page.
    ''' </summary>
    Private Sub ModifierGroupSaveExit_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dock = DockStyle.Fill
    End Sub

    ''' <summary>
    ''' Set the texts.
    ''' </summary>
    Private Sub ModifierGroupSaveExit_WizardPageEnter(sender As Object, e As PageEventArgs) Handles MyBase.WizardPageEnter
        SetPropertiesFromResource()
    End Sub

    ''' <summary>
    ''' Save the ModifierGroup and details.
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub cmdSave_Click(sender As Object, e As EventArgs) Handles cmdSave.Click

        ' CBool turns a missing (Nothing) session value into False.
        ModifierGroup.AlwaysExport = CBool(Frame.WizardSession("AlwaysExportModifierGroup"))
        If ModifierGroup.ID = Guid.Empty Then
            ''clean up any deleted modifiers since it is new
            ModifierGroup.Modifiers.DeletedItems.Clear()
        End If
        ' The save comes before the update loop, because that loop passes ModifierGroup.ID to
        ' every update call.
        ModifierGroup.Save(True)

        'save the modifier details, i.e. prefix, suffix, etc.
        For Each m As ModifierGroupButton In ModifierGroup.Modifiers
            m.SavePrepOverrides()
        Next

        ''After you save the btnModGroup issue the update calls
        If Not UpdateBtnModBtnList Is Nothing Then
            If UpdateBtnModBtnList.Count > 0 Then
                Dim newBmb As ButtonModifierButton
                Dim newList As List(Of ButtonModifierButton)

                ' Each base entry collects the update items that share its pair. For example, base
                ' pairs (A,X) and (B,Y) with update items (A,X), (A,X) and (B,Z) give one call for
                ' (A,X) with two items, and no call for (B,Y). A base pair listed twice is sent
                ' twice.
                For Each uListButton As ButtonModifierButton In UpdateBaseList
                    newBmb = New ButtonModifierButton
                    newList = New List(Of ButtonModifierButton)
                    For Each uButton As ButtonModifierButton In UpdateBtnModBtnList
                        If uButton.ButtonId = uListButton.ButtonId And _
                            uButton.ButtonModifierId = uListButton.ButtonModifierId Then
                            newList.Add(uButton)
                        End If
                    Next
                    ' Skipping empty groups means a base pair with no matching updates never
                    ' triggers a call.
                    If newList.Count > 0 Then
                        newBmb.UpdateButtonModifierButton(newList, ModifierGroup.ID, uListButton.ButtonId, uListButton.ButtonModifierId)
                    End If
                Next
                ' The pending updates are cleared only when the list had items. An empty list is
                ' left in the session as it is.
                Frame.WizardSession("UpdateBtnModBtnList") = Nothing
            End If
        End If

        ' Tracking is cleared on both exits, Save and Cancel, so it does not outlive this wizard
        ' run.
        Tracking = Nothing

        Frame.Finish()
    End Sub

    ''' <summary>
    ''' Cancel the wizard.
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub cmdCancel_Click(sender As Object, e As EventArgs) Handles cmdCancel.Click
        Tracking = Nothing

        Frame.Cancel()
    End Sub

#Region "Resources"

    Private Sub SetPropertiesFromResource()
        ' Both titles are rebuilt on each entry, so they show the group's current name.
        Title = String.Format("Set up is complete, save changes to '{0}'?", ModifierGroup.Name)
        HeaderTitle = String.Format("Saving '{0}' Modifier Group", ModifierGroup.Name)

        cmdSave.Text = "Yes, I want to save the changes I've made"
        cmdCancel.Text = "No, I do not want to save the changes I’ve made"

        cmdSave.Image = Global.CyvoFen.MELVAVEL.Wizards.Resources.ModifierGroup.Images.Modifier_Green_Check_48x48
        cmdCancel.Image = Global.CyvoFen.MELVAVEL.Wizards.Resources.ModifierGroup.Images.Modifier_Red_Delete_48x48
    End Sub

#End Region

End Class
