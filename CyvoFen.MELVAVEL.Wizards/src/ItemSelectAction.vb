' Shows the opening menu of an item wizard for the Concept stored under the frame session key
' "ConceptRef". Each time the page is entered it sets its title and button images, stops with an
' exception if no Concept is bound, and loads the Concept's items when none are loaded yet. Each
' button then hands control to another page or ends the wizard. Pages pass data to one another
' through the frame session, using the keys "WizardMode", "Importer" and "ShowItemReport". The
' import path first makes sure the Concept has at least one project, running a nested wizard when
' it has none.
Option Strict On
Imports CyvoFen.MELVAVEL.Wizards.Deployment
Imports Cyvofen.MELVAVEL.DataObjects
Imports TorreTo.Data

#Region " Item Select Question Control "
<System.ComponentModel.ToolboxItem(False)> _
Public Class ItemSelectAction
    Inherits TorreTo.Shell.Wizard.SegoeUIWizardPage

#Region " Override Properties "

    ''' <summary>
    ''' The Concept is looked up in the frame session on every read, so it must be stored under
    ''' "ConceptRef" before the page is entered.
    ''' </summary>
    Private ReadOnly Property Concept() As Concept
        Get
            Return Me.Frame.GetSession(Of Concept)("ConceptRef")
        End Get
    End Property

#End Region

#Region " Interface Subroutines "

    Private Sub ItemSelectAction_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Me.Dock = DockStyle.Fill
    End Sub

    Private Sub ItemSelectAction_WizardPageEnter(ByVal sender As Object, ByVal e As TorreTo.Shell.Wizard.PageEventArgs) Handles MyBase.WizardPageEnter
        ' Images and title are set before the Concept check, so they are already in place even
        ' when the check throws.
        SetPropertiesFromResources()

        'Verify That we are bound to something, so we do not get unexpected results.
        If Me.Concept Is Nothing Then
            Throw New NullReferenceException("Concept Reference Must Be Set to Frame.WizardSession(""ConceptRef"")")
        End If

        With Me.Concept

            'Load Items if they are not already loaded.
            If .Items.Count = 0 Then
                ' Items are loaded only when the collection is empty, so entering the page again
                ' does not load them twice.
                .LoadItems(False)

                'If there are still no items, then disable the manage an item command button.
                If (.Items.Count = 0) Then cmdEditItem.Enabled = False
            Else
                cmdEditItem.Enabled = True
            End If

        End With

        'Only show the Global Item List buttons if the concept setting is enabled.
        cmdManageGlobalItemList.Visible = Me.Concept.GlobalItemListEnabled
    End Sub

    Private Sub cmdAddItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAddItem.Click
        Me.Frame.Go(GetType(ItemSelectCreateAction))
    End Sub

    Private Sub cmdEditItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEditItem.Click
        ' The mode is put in the session before Go, so it is already there when the item page is
        ' shown.
        Me.Frame.WizardSession("WizardMode") = WizardUtilities.WizardMode.WizardModify
        Me.Frame.Go(GetType(ItemSelectItem))
    End Sub

    Private Sub cmdImportItems_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdImportItems.Click
        'Insert Importer If It Is Not There
        If Me.Frame.WizardSession("Importer") Is Nothing Then
            ' The importer is created once per session and bound to the current Concept; later
            ' clicks reuse the stored importer as it is.
            Me.Frame.WizardSession("Importer") = New CyvoFen.MELVAVEL.Wizards.Deployment.ItemImport
            Me.Frame.GetSession(Of CyvoFen.MELVAVEL.Wizards.Deployment.ItemImport)("Importer").Concept = Me.Concept
        End If

        'Validate that the concept has providing sites
        With Me.Concept

            'No Providing Sites
            If ( .Projects.Count = 0) Then
                'Create new project wizard.
                Using wizard As New TorreTo.Shell.Wizard.AeroWizard
                    With wizard
                        .Title = "Add a Project"
                        .HeaderImage = CyvoFen.MELVAVEL.Wizards.Resources.Project.Images.product_in_proccess_48
                        ' The nested wizard has its own frame and session, so the Concept is added
                        ' under the same key for its project page to read.
                        .Frame.WizardSession.Add("ConceptRef", Me.Concept)
                        .Frame.Go(GetType(ProjectSelectCreateProject))

                        'If Complete: Run Deployment Wizard
                        If .ShowDialog(Me.ParentForm) = DialogResult.OK Then
                            Me.Frame.Go(GetType(ImportSelectProject))
                        Else
                            Me.Frame.Finish()
                        End If

                    End With
                End Using
            Else
                'Sites Exist, Conduct Install
                Me.Frame.Go(GetType(ImportSelectProject))
            End If

        End With

    End Sub

    Private Sub cmdViewItemReport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdViewItemReport.Click
        ' The flag is stored before Finish, so it can be read from the session once the wizard
        ' closes.
        Me.Frame.WizardSession("ShowItemReport") = True
        Me.Frame.Finish()
    End Sub

    Private Sub cmdManageGlobalItemList_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdManageGlobalItemList.Click
        Me.Frame.WizardSession("WizardMode") = WizardUtilities.WizardMode.WizardModify
        Me.Frame.Go(GetType(GlobalItemEnterMultiple))
    End Sub

    Private Sub SetPropertiesFromResources()
        ' A new Images instance is created on each page entry, and its members supply the button
        ' images.
        With New CyvoFen.MELVAVEL.Wizards.Resources.Items.Images
            Me.Title = "What do you want to do?"
            cmdAddItem.Image = .items_add_48x48
            cmdEditItem.Image = .items_settings_48x48
            cmdImportItems.Image = .items_multidb_48x48
            cmdViewItemReport.Image = .items_data_48x48
            cmdManageGlobalItemList.Image = .items_world_48x48
        End With
    End Sub

#End Region

End Class
#End Region
