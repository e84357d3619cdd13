' Wizard page where the user names the deployable object in each active, non-default language of
' the concept. The concept, deployable object, wizard mode and next page type are all read from
' the frame's session under fixed keys. On entering, the grid is rebuilt from the object's
' LanguageStrings. On leaving, the grid's rows are written back into that same dictionary.
Option Strict On
Imports TorreTo.Shell.Wizard
Imports CyvoFen.MELVAVEL.DataObjects

<System.ComponentModel.ToolboxItem(False)> _
Public Class LanguageEnterLanguageString

  Private ReadOnly Property Concept As Concept
    Get
      Return Me.Frame.GetSession(Of Concept)("ConceptRef")
    End Get
  End Property

  Private ReadOnly Property DeployableObject As DeployableObject
    Get
      Return Me.Frame.GetSession(Of DeployableObject)("DeployableObjectRef")
    End Get
  End Property

  Private ReadOnly Property WizardMode As WizardUtilities.WizardMode
    Get
      Return Me.Frame.GetSession(Of WizardUtilities.WizardMode)("WizardMode")
    End Get
  End Property

  Private ReadOnly Property GetNextPage As Type
    Get
      Return Me.Frame.GetSession(Of Type)("NextPage")
    End Get
  End Property

  Private Sub LanguageEnterLanguageString_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
    Me.Dock = DockStyle.Fill
    SetNextPage()
  End Sub

  Private Sub LanguageEnterLanguageString_WizardPageEnter(ByVal sender As Object, ByVal e As TorreTo.Shell.Wizard.PageEventArgs) Handles Me.WizardPageEnter
    SetPropertiesFromResources()

    'LOAD DATA
    LoadData()

    ' The note shows only when the concept has no languages, or has exactly one and that one is
    ' the default; with two languages, or a single non-default one, it is hidden.
    lblNote.Visible = If(Me.Concept.Languages.Count <> 0 AndAlso Not (Me.Concept.Languages.Count = 1 AndAlso Me.Concept.Languages(0).IsDefault), False, True)
    Me.dgvLanguageStrings.Columns(clmnLanguageName.Index).DefaultCellStyle.BackColor = Color.Gainsboro

    SetNextPage()

  End Sub

  Private Sub LanguageEnterLanguageString_WizardPageLeave(ByVal sender As Object, ByVal e As TorreTo.Shell.Wizard.PageEventArgs) Handles Me.WizardPageLeave
    ' The entries of the grid's languages are rebuilt from scratch, so a name erased in the grid
    ' drops that language's entry.
    For Each Row As DataGridViewRow In dgvLanguageStrings.Rows 'Recreate the grid languages' strings
      ' Removing the row's entry first lets the Add below run without meeting a key that already
      ' exists. Each rebuilt entry's Description becomes the empty string set below, whatever it
      ' held before.
      Me.DeployableObject.LanguageStrings.Remove(New Guid(Row.Cells(clmnLanguageId.Index).Value.ToString))
    Next

    For Each Row As DataGridViewRow In dgvLanguageStrings.Rows
      ' Rows whose name cell is Nothing or empty are skipped, so those languages are left with no
      ' entry at all.
      If Row.Cells(clmnItemName.Index).Value IsNot Nothing AndAlso Row.Cells(clmnItemName.Index).Value.ToString.Length > 0 Then
        Me.DeployableObject.LanguageStrings.Add(New Guid(Row.Cells(clmnLanguageId.Index).Value.ToString), New Dictionary(Of String, String))
        Me.DeployableObject.LanguageStrings(New Guid(Row.Cells(clmnLanguageId.Index).Value.ToString)).Add("Name", Row.Cells(clmnItemName.Index).Value.ToString)
        Me.DeployableObject.LanguageStrings(New Guid(Row.Cells(clmnLanguageId.Index).Value.ToString)).Add("Description", String.Empty)
      End If

    Next
  End Sub
#Region " Event Handlers "
  Private Sub lnkHelpText_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkHelpText.LinkClicked
    Me.Frame.HelpDialog.Show()
  End Sub
#End Region
#Region " populate details pane "
  Private Sub LoadData()
    ' Clearing first keeps rows from doubling each time the page is entered again.
    dgvLanguageStrings.Rows.Clear()

    ' The default language is left out. A language with no entry yet gets an empty name cell,
    ' otherwise its stored Name is shown. Cells follow the column order id, language name, item
    ' name.
    For Each Language As Language In Me.Concept.Languages.GetActive
      If Not Language.IsDefault Then
        If Not Me.DeployableObject.LanguageStrings.ContainsKey(Language.ID) Then
          dgvLanguageStrings.Rows.Add(Language.ID, Language.Name, String.Empty)
        Else
          dgvLanguageStrings.Rows.Add(Language.ID, Language.Name, Me.DeployableObject.LanguageStrings(Language.ID)("Name"))
        End If
      End If
    Next
  End Sub
#End Region

  Private Sub SetPropertiesFromResources()
    ' An Item gets the item wording, and any other deployable object gets the generic wording.
    If TypeOf DeployableObject Is Item Then
      Me.Title = "Assign an item name for each language"
    Else
      Me.Title = "Assign a new name for each language"
    End If

    If WizardMode = WizardUtilities.WizardMode.WizardModify Then
      Me.HeaderTitle = String.Format("Managing '{0}'", Me.DeployableObject.Name)
    Else
      Me.HeaderTitle = String.Format("Adding '{0}'", Me.DeployableObject.Name)
    End If

    Me.Frame.HelpDialog.Title = Me.lnkHelpText.Text
    Me.Frame.HelpDialog.HelpText = CyvoFen.MELVAVEL.Wizards.Resources.Items.Text.ItemsEnterLanguageStrings_HelpText
  End Sub

  Private Sub SetNextPage()
    ' Called from both Load and page enter, so the page takes whatever NextPage type the session
    ' holds at each visit.
    Me.NextPage = Me.GetNextPage
  End Sub
End Class
