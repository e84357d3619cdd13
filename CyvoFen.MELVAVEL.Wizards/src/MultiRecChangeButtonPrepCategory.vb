' A wizard page that chooses the prep category to apply to the selected buttons. Two handlers run
' on page entry. One sets the title, lists the selected buttons by name and routes Next to the
' save-and-exit page. The other reloads the concept's prep categories into the combo, with "None"
' at index 0, and reselects the category held in the session ButtonProperties. Each selection
' change writes both ButtonProperties.PrepCategory and the controller's PrepCategoryIdChange, so
' the save page reads the same choice from either place.
Imports Cyvofen.MELVAVEL.DataObjects
Imports TorreTo.Shell.Wizard

<System.ComponentModel.ToolboxItem(False)> _
Public Class MultiRecChangeButtonPrepCategory

    Private ReadOnly Property WizardController() As MultiRecChangeWizardController
        Get
            Return Frame.GetSession(Of MultiRecChangeWizardController)("WizardController")
        End Get
    End Property

    Private ReadOnly Property Concept() As Concept
        Get
            Return Me.Frame.GetSession(Of Concept)("ConceptRef")
        End Get
    End Property

    Private ReadOnly Property Button() As Button
        Get
            Return Me.Frame.GetSession(Of Button)("ButtonRef")
        End Get
    End Property

    Private ReadOnly Property ScreenButton() As ScreenButton
        Get
            Return Me.Frame.GetSession(Of ScreenButton)("ScreenButtonRef")
        End Get
    End Property

    ''' <summary>
    ''' When no Button is in the session, the name falls back to the ScreenButton, which must then
    ''' be present.
    ''' </summary>
    Private ReadOnly Property ButtonName() As String
        Get
            If Button Is Nothing Then
                Return ScreenButton.Name
            Else
                Return Button.Name
            End If
        End Get
    End Property

    Private Property ButtonProperties() As ButtonProperties
        Get
            Return Me.Frame.GetSession(Of ButtonProperties)("ButtonPropertiesRef")
        End Get
        Set(ByVal value As ButtonProperties)
            Me.Frame.WizardSession("ButtonPropertiesRef") = value
        End Set
    End Property

#Region "Enter Page"


    Private Sub MultiRecChangeButtonPrepCategory_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Dock = DockStyle.Fill
    End Sub

    Private Sub MenuSelectAction_WizardPageEnter(ByVal sender As System.Object, ByVal e As TorreTo.Shell.Wizard.PageEventArgs) Handles MyBase.WizardPageEnter
        SetPropertiesFromResources()
        SetNextPage()
    End Sub

    Private Sub MultiRecChangeButtonPrepCategory_WizardPageEnter(sender As Object, e As TorreTo.Shell.Wizard.PageEventArgs) Handles Me.WizardPageEnter
        Concept.LoadPrepCategories()
        cmbPrepCategories.Items.Clear()
        ' "None" sits at index 0, so that index means no category, matching the SelectedIndex < 1
        ' test below.
        cmbPrepCategories.Items.Add("None")
        cmbPrepCategories.Items.AddRange(Concept.PrepCategories.ToArray())

        If ButtonProperties.PrepCategory IsNot Nothing Then
            For Each item In cmbPrepCategories.Items

                ' Only PrepCategory items are compared by ID; the "None" string is skipped. If no
                ' ID matches, no index is set by this loop.
                If item.GetType Is GetType(PrepCategory) Then

                    If CType(item.ID, Guid) = ButtonProperties.PrepCategory.ID Then
                        cmbPrepCategories.SelectedIndex = cmbPrepCategories.Items.IndexOf(item)
                        Exit For
                    End If
                End If

            Next
        Else
            ' Setting the index raises SelectedIndexChanged, which clears both the category and
            ' the controller's change ID.
            cmbPrepCategories.SelectedIndex = 0
        End If

    End Sub

#End Region

#Region "PrepCategory Combo and Checks"

    Private Sub cmbPrepCategorys_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles cmbPrepCategories.SelectedIndexChanged
        ' A value below 1 covers both -1 (nothing selected) and 0 ("None"), and both store
        ' Nothing.
        If cmbPrepCategories.SelectedIndex < 1 Then
            ButtonProperties.PrepCategory = Nothing
            WizardController.PrepCategoryIdChange = Nothing
        Else
            ButtonProperties.PrepCategory = cmbPrepCategories.SelectedItem
            WizardController.PrepCategoryIdChange = ButtonProperties.PrepCategory.ID
        End If
    End Sub
#End Region

#Region "Next Page"

    Private Sub SetPropertiesFromResources()
        Title = "Select New Prep Category"
        SetPreviouslySelectedButtons()
    End Sub

    Private Sub SetNextPage()
        NextPage = GetType(MultiRecChangeButtonSaveExit)
    End Sub

#End Region

    Private Sub SetPreviouslySelectedButtons()
        lbxSelectedButtons.Items.Clear()
        ' The buttons are listed sorted by name; buttons that share a name each get their own
        ' entry.
        Dim oList = (From btn In WizardController.Buttons.Values Select btn Order By btn.Name).ToList()
        For Each btn In oList
            lbxSelectedButtons.Items.Add(btn.Name)
        Next
    End Sub

End Class
