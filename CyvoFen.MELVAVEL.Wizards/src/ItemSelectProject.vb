''' <summary>
''' A wizard page that links the item stored in the wizard session under "ItemRef" to one of the
''' active projects of the session's Concept. On page entry it reloads the concept's projects, fills
''' the combo box and selects the item's current project, or else the first entry. A button opens a
''' nested project wizard that shares the same Concept, then refills and reselects the list in the
''' same way. On leaving, the chosen project is written back to the item only if validation passes;
''' the next page is set on load from the wizard mode.
''' </summary>
<System.ComponentModel.ToolboxItemAttribute(False)> Public Class ItemSelectProject

    ''' <summary>
    ''' Read from the frame session on every access rather than cached, so it always reflects what
    ''' the session currently holds.
    ''' </summary>
    Private ReadOnly Property Item As Cyvofen.MELVAVEL.DataObjects.Item
        Get
            Return Frame.GetSession(Of Cyvofen.MELVAVEL.DataObjects.Item)("ItemRef")
        End Get
    End Property

    Private ReadOnly Property WizardMode As WizardUtilities.WizardMode
        Get
            Return Frame.GetSession(Of WizardUtilities.WizardMode)("WizardMode")
        End Get
    End Property

    Private Sub ItemSelectProject_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Me.Dock = DockStyle.Fill
        MustValidateForm = True

        ' Multi-record changes go straight to save and exit. Otherwise the advanced options page
        ' follows, except in copy mode when "CopyAdvanced" is not True. For example, WizardCopy
        ' without CopyAdvanced goes to ItemSaveExit, while WizardModify goes to
        ' ItemSelectAdvancedOptions.
        If WizardMode = WizardUtilities.WizardMode.WizardMultiRecordChange Then

            Me.NextPage = GetType(ItemSaveExit)

        Else

            If Frame.WizardSession("CopyAdvanced") = True OrElse Frame.GetSession(Of WizardUtilities.WizardMode)("WizardMode") <> WizardUtilities.WizardMode.WizardCopy Then
                Me.NextPage = GetType(ItemSelectAdvancedOptions)
            Else
                Me.NextPage = GetType(ItemSaveExit)
            End If

        End If
    End Sub

    Private Sub ItemSelectProject_WizardPageEnter(ByVal sender As System.Object, ByVal e As TorreTo.Shell.Wizard.PageEventArgs) Handles Me.WizardPageEnter

        SetPropertiesFromResources()

        lblErrorMessage.Visible = False

        Dim Concept = Frame.GetSession(Of Cyvofen.MELVAVEL.DataObjects.Concept)("ConceptRef")
        Concept.LoadProjects(False)
        ' The check is on the whole loaded collection, not its active subset, so a default project
        ' is created and saved only when the concept has no loaded projects at all.
        If Concept.Projects.Count = 0 Then
            Concept.Projects.Add(Concept.CreateProject("Default Project")).Save(True)
        End If

        cmbProjects.Items.Clear()
        cmbProjects.Items.AddRange(Concept.Projects.GetActive.ToArray())

        ' Now do the Selection...
        If Item.Project IsNot Nothing Then

            ' Matched by ID rather than by reference because the list holds freshly loaded
            ' objects. If the item's project is not among the active ones, the cleared list leaves
            ' no row selected and validation fails on leave.
            For Each objProject As Cyvofen.MELVAVEL.DataObjects.Project In cmbProjects.Items
                If Item.Project IsNot Nothing Then
                    If objProject.ID = Item.Project.ID Then
                        cmbProjects.SelectedIndex = cmbProjects.Items.IndexOf(objProject)
                    End If
                End If
            Next

        ElseIf cmbProjects.Items.Count > 0 Then

            cmbProjects.SelectedIndex = 0

        End If

        Concept = Nothing

    End Sub

    Private Sub ItemSelectProject_WizardPageLeave(ByVal sender As System.Object, ByVal e As TorreTo.Shell.Wizard.PageEventArgs) Handles Me.WizardPageLeave
        ' The item keeps its previous project unless a row is selected; on failure ValidateForm
        ' shows the error label instead.
        If ValidateForm() Then
            Item.Project = DirectCast(cmbProjects.SelectedItem, Cyvofen.MELVAVEL.DataObjects.Project)
        End If
    End Sub

    Private Sub cmbProjects_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbProjects.SelectedIndexChanged
        ' SelectedIndex becomes -1 when the list is cleared for a refill, which blanks the
        ' description.
        If cmbProjects.SelectedIndex >= 0 Then
            lblProjectDescription.Text = DirectCast(cmbProjects.SelectedItem, Cyvofen.MELVAVEL.DataObjects.Project).Description
        Else
            lblProjectDescription.Text = String.Empty
        End If
    End Sub

    Private Sub cmdProject_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdProject.Click

        Using objWizard As New TorreTo.Shell.Wizard.AeroWizard

            With objWizard
                .Title = "Project"
                .HeaderImage = Resources.Project.Images.product_in_proccess_48
                ' The nested wizard receives this wizard's Concept in its own session, so projects
                ' it adds or changes can be seen when the concept is reloaded below.
                .Frame.SetSession(Of Cyvofen.MELVAVEL.DataObjects.Concept)("ConceptRef", CType(Frame.WizardSession("ConceptRef"), Cyvofen.MELVAVEL.DataObjects.Concept))
                .Frame.Go(GetType(ProjectSelectAction))
                ' ShowDialog blocks until the nested wizard closes, so the reload and reselection
                ' below run only afterwards.
                .ShowDialog(ParentForm)
            End With

            Dim Concept = Frame.GetSession(Of Cyvofen.MELVAVEL.DataObjects.Concept)("ConceptRef")
            ' Reloaded after the dialog closes to pick up added or changed projects; as on page
            ' entry, only active projects are listed.
            Concept.LoadProjects(False)
            cmbProjects.Items.Clear()
            cmbProjects.Items.AddRange(Concept.Projects.GetActive.ToArray())

            ' Now do the Selection...
            If Item.Project IsNot Nothing Then

                ' This repeats the selection logic from page entry, so the item's project stays
                ' selected if it is still active.
                For Each objProject As Cyvofen.MELVAVEL.DataObjects.Project In cmbProjects.Items
                    If Item.Project IsNot Nothing Then
                        If objProject.ID = Item.Project.ID Then
                            cmbProjects.SelectedIndex = cmbProjects.Items.IndexOf(objProject)
                        End If
                    End If
                Next

            ElseIf cmbProjects.Items.Count > 0 Then

                cmbProjects.SelectedIndex = 0

            End If

            Concept = Nothing

        End Using

    End Sub

    Private Sub lnkHelpLink_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkHelpLink.LinkClicked
        Frame.HelpDialog.Show()
    End Sub

    Private Sub SetPropertiesFromResources()

        Title = "Join a project"

        ' The header reads "managing" only in modify mode; every other mode, including copy and
        ' multi-record change, uses the "adding" text.
        If Frame.GetSession(Of WizardUtilities.WizardMode)("WizardMode") = WizardUtilities.WizardMode.WizardModify Then
            Me.HeaderTitle = String.Format(Resources.Generic.Text.WizardHeader_Managing, Item.Name)
        Else
            Me.HeaderTitle = String.Format(Resources.Generic.Text.WizardHeader_Adding, Item.Name)
        End If

        Frame.HelpDialog.Title = lnkHelpLink.Text
        Frame.HelpDialog.HelpText = Resources.Items.Text.ItemSelectProject_HelpText

        cmdProject.Image = Resources.Project.Images.product_in_proccess_48

    End Sub

    ''' <summary>
    ''' An unselected combo (index -1) is the only failure. Messages are gathered line by line, the
    ''' label is shown only when the text is not empty, and focus moves to the combo so the user can
    ''' correct it.
    ''' </summary>
    Public Overrides Function ValidateForm() As Boolean
        Dim Valid As Boolean = True
        Dim message As New System.Text.StringBuilder()

        If cmbProjects.SelectedIndex = -1 Then
            message.AppendLine("* You must select a project")
            Valid = False
            cmbProjects.Focus()
        End If

        lblErrorMessage.Text = message.ToString()
        lblErrorMessage.Visible = (lblErrorMessage.Text.Length > 0)

        Return Valid
    End Function
End Class
