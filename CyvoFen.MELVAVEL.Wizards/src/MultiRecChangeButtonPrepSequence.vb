' Wizard page that lets the user choose one new prep sequence for every button gathered for a
' multi-record change. All state is read from the wizard frame's session under fixed keys, so
' other pages see the choice. On entry it lists the gathered buttons by name, refills the combo
' with "None" followed by the concept's prep sequences, and selects the current one. Changing the
' combo updates both the session's button properties and the controller's prep sequence change,
' and Next goes to the save page.
Imports Cyvofen.MELVAVEL.DataObjects
Imports TorreTo.Data

Public Class MultiRecChangeButtonPrepSequence
    Private ReadOnly Property WizardController() As MultiRecChangeWizardController
        Get
            Return Me.Frame.GetSession(Of MultiRecChangeWizardController)("WizardController")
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

    Private ReadOnly Property ButtonName() As String
        Get
            ' Falls back to the screen button's name when no Button is stored in the session.
            If Button Is Nothing Then Return ScreenButton.Name
            Return Button.Name
        End Get
    End Property

    Private Property ButtonProperties() As ButtonProperties
        Get
            Return Me.Frame.GetSession(Of ButtonProperties)("ButtonPropertiesRef")
        End Get
        Set(ByVal value As ButtonProperties)
            ' The setter stores the value under the same session key that the getter reads.
            Me.Frame.WizardSession("ButtonPropertiesRef") = value
        End Set
    End Property

    Private Sub MultiRecChangeButtonPrepSequence_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dock = DockStyle.Fill
    End Sub

    Private Sub MenuSelectAction_WizardPageEnter(ByVal sender As Object, ByVal e As TorreTo.Shell.Wizard.PageEventArgs) Handles Me.WizardPageEnter
        SetPropertiesFromResources()
        SetNextPage()
    End Sub

    Private Sub MultiRecChangeButtonPrepSequence_WizardPageEnter(ByVal sender As Object, ByVal e As TorreTo.Shell.Wizard.PageEventArgs) Handles Me.WizardPageEnter
        ' load the prep sequences
        Concept.LoadPrepSequences()

        ' reload them into the list
        cmbPrepSequences.Items.Clear()
        ' "None" sits at index 0, so a real prep sequence at index i is Concept.PrepSequences(i -
        ' 1).
        cmbPrepSequences.Items.Add("None")
        cmbPrepSequences.Items.AddRange(Concept.PrepSequences.ToArray())

        ' and if we have a preset preq sequence, select it
        If ButtonProperties.PrepSequence IsNot Nothing Then
            Dim obj As Object
            For Each obj In cmbPrepSequences.Items
                ' The type check skips the "None" string entry, so ID is read only from
                ' PrepSequence items.
                If obj.GetType Is GetType(PrepSequence) Then
                    If CType(obj.ID, Guid) = ButtonProperties.PrepSequence.ID Then
                        cmbPrepSequences.SelectedIndex = _
                            cmbPrepSequences.Items.IndexOf(obj)
                        Exit For
                    End If
                End If
            Next
        Else
            cmbPrepSequences.SelectedIndex = 0

        End If
        
    End Sub

    Private Sub cmbPrepSequences_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbPrepSequences.SelectedIndexChanged
        ' An index below 1 covers both "None" (0) and no selection (-1), and each clears the prep
        ' sequence change.
        If cmbPrepSequences.SelectedIndex < 1 Then
            ButtonProperties.PrepSequence = Nothing
            WizardController.PrepSequenceIdChange = Nothing
        Else
            ButtonProperties.PrepSequence = DirectCast(cmbPrepSequences.SelectedItem, PrepSequence)
            WizardController.PrepSequenceIdChange = ButtonProperties.PrepSequence.ID
        End If
    End Sub

    Private Sub SetPropertiesFromResources()
        Me.Title = "Select New Prep Sequence"

        SetPreviouslySelectedButtons()

    End Sub
    Private Sub SetNextPage()
        Me.NextPage = GetType(MultiRecChangeButtonSaveExit)

    End Sub

    Private Sub SetPreviouslySelectedButtons()
        lbxSelectedButtons.Items.Clear()
        ' The buttons come from the controller's dictionary and are sorted by name for display
        ' only.
        Dim selectedButtons As List(Of Button) = (From btn In WizardController.Buttons.Values() Order By btn.Name).ToList()

        For Each btn As Button In selectedButtons
            lbxSelectedButtons.Items.Add(btn.Name)
        Next

    End Sub


End Class
