' A wizard page where the user names and describes an item belonging to the concept kept in the
' wizard session. On entering, it shows the session's item, or creates a new one and stores it in
' the session, and it disables both text boxes when the concept's global item list is on. In add
' and copy modes, typing a name copies it into the description until the user edits the
' description directly. Leaving the page validates both fields and writes them to the item only
' when the global list is off. The next page depends on how many languages are active.
Imports System.Text
Imports Cyvofen.MELVAVEL.DataObjects
Imports TorreTo.Shell.Wizard

<System.ComponentModel.ToolboxItem(False)> Public Class ItemEnterName
    Inherits TorreTo.Shell.Wizard.SegoeUIWizardPage

#Region " Constructor Overrides and Declarations "

    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' True when the description is empty or was last changed while it lacked focus, which lets
    ''' edits to the name overwrite it.
    ''' </summary>
    Private m_CanChangeItemDescription As Boolean = False

#End Region

#Region " Properties "

    Private ReadOnly Property Concept() As Concept
        Get
            Return Me.Frame.GetSession(Of Concept)("ConceptRef")
        End Get
    End Property

    Private Property Item() As Item
        Get
            Return Me.Frame.GetSession(Of Item)("ItemRef")
        End Get
        Set(ByVal value As Item)
            Me.Frame.WizardSession("ItemRef") = value
        End Set
    End Property

#End Region

#Region " Wizard Page Events "

    Private Sub ItemEnterName_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Dock = DockStyle.Fill
        Me.MustValidateForm = True

        ' Copy mode shows the save-and-exit shortcut with its image; the page-enter handler sets
        ' its visibility again on every entry.
        If Me.Frame.WizardSession("WizardMode") = WizardUtilities.WizardMode.WizardCopy Then
            Me.cmdProceedToSaveAndExit.Image = CyvoFen.MELVAVEL.Wizards.Resources.Items.Images.items_check_48x48
        Else
            Me.cmdProceedToSaveAndExit.Visible = False
        End If

        ' Runs only at load, so the next page follows the languages active at that moment, not at
        ' later entries to the page.
        SetNextPage()

    End Sub

    Private Sub ItemEnterName_WizardPageEnter(ByVal sender As Object, ByVal e As TorreTo.Shell.Wizard.PageEventArgs) Handles Me.WizardPageEnter
        If Me.Concept.GlobalItemListEnabled Then
            Me.txtItemName.Enabled = False
            Me.txtItemDescription.Enabled = False
        Else
            Me.txtItemName.Enabled = True
            Me.txtItemDescription.Enabled = True
        End If



        Me.Title = "Name and describe the item"

        Me.lblErrorMessage.Visible = False

        If Me.Frame.GetSession(Of WizardUtilities.WizardMode)("WizardMode") = WizardUtilities.WizardMode.WizardModify Then
            If Me.Concept.Items.Count > 0 Then
                Me.HeaderTitle = String.Format("Managing '{0}'", Me.Item.Name)
            Else
                Me.HeaderTitle = "Adding a new item"
            End If
        Else
            If Me.Frame.GetSession(Of WizardUtilities.WizardMode)("WizardMode") = WizardUtilities.WizardMode.WizardCopy Then
                Me.cmdProceedToSaveAndExit.Visible = True
            Else
                Me.cmdProceedToSaveAndExit.Visible = False
            End If

            Me.HeaderTitle = "Adding a new Item"
        End If

        Me.Concept.LoadLanguages(True)

        If Not Item Is Nothing Then
            Me.txtItemName.Text = Me.Item.Name
            Me.txtItemDescription.Text = Me.Item.Description
        Else
            Me.txtItemName.Text = String.Empty
            Me.txtItemDescription.Text = String.Empty
            ' Storing the new item under "ItemRef" means later pages and any re-entry to this page
            ' see this item rather than creating another one.
            Me.Item = Me.Concept.CreateItem
        End If


    End Sub

    Private Sub ItemEnterName_WizardPageLeave(ByVal sender As Object, ByVal e As TorreTo.Shell.Wizard.PageEventArgs) Handles MyBase.WizardPageLeave
        If ValidateForm() Then
            ' With the global list on, both boxes are disabled, so the item keeps its existing
            ' name and description.
            If Me.Concept.GlobalItemListEnabled = False Then
                Me.Item.Name = Me.txtItemName.Text
                Me.Item.Description = Me.txtItemDescription.Text
            End If
        End If
    End Sub

    Private Sub txtItemName_TextChanged(sender As Object, e As EventArgs) Handles txtItemName.TextChanged
        If Me.Frame.GetSession(Of WizardUtilities.WizardMode)("WizardMode") = WizardUtilities.WizardMode.WizardAdd OrElse
            Me.Frame.GetSession(Of WizardUtilities.WizardMode)("WizardMode") = WizardUtilities.WizardMode.WizardCopy Then
            ' For example, if the description holds "Bol" because it was copied from the name,
            ' typing "Bolt" updates the description to "Bolt" as well.
            If Me.txtItemDescription.Text.Length = 0 Or (m_CanChangeItemDescription = True) Then
                Me.txtItemDescription.Text = Me.txtItemName.Text
            End If
        End If
    End Sub

    Private Sub txtItemDescription_TextChanged(sender As Object, e As EventArgs) Handles txtItemDescription.TextChanged
        ' Copies made by the name handler happen while this box lacks focus, so mirroring
        ' continues. Typing here stops it until the box is emptied again.
        If Not Me.txtItemDescription.Focused Then
            m_CanChangeItemDescription = True
        Else
            m_CanChangeItemDescription = False
        End If

        If (Me.txtItemDescription.Text.Length = 0) Then
            m_CanChangeItemDescription = True
        End If
    End Sub

    Private Sub cmdProceedToSaveAndExit_Click(sender As Object, e As EventArgs) Handles cmdProceedToSaveAndExit.Click
        Me.Frame.Go(GetType(ItemSaveExit))
    End Sub

#End Region

#Region " Methods "

    Private Sub SetNextPage()
        ' With two or more active languages, the language-string page comes next and reads the
        ' item and the eventual ItemSelectMajorMinor target from the session.
        If Me.Concept.Languages.GetActive.Count > 1 Then
            Me.Frame.WizardSession("DeployableObjectRef") = Me.Item
            Me.Frame.WizardSession("NextPage") = GetType(ItemSelectMajorMinor)
            Me.NextPage = GetType(LanguageEnterLanguageString)
        Else
            Me.NextPage = GetType(ItemSelectMajorMinor)
        End If
    End Sub

    Public Function ItemHasSameName(ByVal thisItem As Item) As Boolean
        ' The result comes entirely from Item.Compare, given the current item's ID and the typed
        ' name.
        Return thisItem.Compare(Me.Item.ID, Me.txtItemName.Text)
    End Function

#End Region

#Region " Page Validation "
    ''' <summary>
    ''' Both checks always run, so every message is collected. If both fields fail, focus ends on
    ''' the description because it is focused last.
    ''' </summary>
    Public Overrides Function ValidateForm() As Boolean
        Dim isValid As Boolean = True
        Dim sMessage As New StringBuilder

        Me.lblErrorMessage.Text = String.Empty

        If Me.txtItemName.Text.Trim.Length = 0 Then
            sMessage.AppendLine("* You must specify a name")
            Me.txtItemName.Focus()
            isValid = False
        End If


        If Me.txtItemDescription.Text.Trim.Length = 0 Then
            sMessage.AppendLine("* You must specify a description.")
            Me.txtItemDescription.Focus()
            isValid = False
        End If

        Me.lblErrorMessage.Text = sMessage.ToString
        Me.lblErrorMessage.Visible = (Me.lblErrorMessage.Text.Length > 0)
        Return isValid
    End Function
#End Region

End Class
