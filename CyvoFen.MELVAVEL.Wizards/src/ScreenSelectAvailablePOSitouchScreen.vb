' Lets a wizard page choose which numbered POSitouch screen slot hosts the screen being edited.
' The screen and its concept are read from the wizard session under "ScreenRef" and "ConceptRef",
' so both must be set before Load runs. On entry, a combo box is filled from the concept's
' number-usage dictionary and the screen's current number is preselected. On leave, the choice is
' validated and written back to the session screen.
Imports Cyvofen.MELVAVEL.DataObjects
Imports System.Text

<System.ComponentModel.ToolboxItem(False)> _
Public Class ScreenSelectAvailablePOSitouchScreen
    ''' <summary>
    ''' Wraps the "ScreenRef" session entry, so the setter replaces the screen object that later
    ''' pages read.
    ''' </summary>
    Private Property Screen() As Screen
        Get
            Return Me.Frame.GetSession(Of Screen)("ScreenRef")
        End Get
        Set(ByVal value As Screen)
            Me.Frame.WizardSession.Item("ScreenRef") = value
        End Set
    End Property
    Private ReadOnly Property Concept() As Concept
        Get
            If Not Me.Frame Is Nothing Then
                Return Me.Frame.GetSession(Of Concept)("ConceptRef")
            Else
                Return Nothing
            End If
        End Get
    End Property
    Private Sub ScreenSelectAvailablePOSitouchScreen_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Dock = DockStyle.Fill

        ' Site screens continue to project selection; all others continue to tier group selection.
        If Screen.IsSiteScreen Then
            Me.NextPage = GetType(ScreenSelectProject)
        Else
            Me.NextPage = GetType(ScreenSelectScreenTierGroup)
        End If

        Me.MustValidateForm = True
    End Sub

    Private Sub ScreenSelectAvailablePOSitouchScreen_WizardPageEnter(ByVal sender As Object, ByVal e As TorreTo.Shell.Wizard.PageEventArgs) Handles MyBase.WizardPageEnter
        Me.Title = "Select an available POSitouch screen to host this screen"
        Me.lblErrorText.Text = String.Empty

        ' Only the information text uses this value: it reads 150 when Enable150Screens is set and
        ' 120 otherwise, while the combo listing stays the same.
        Dim maxScreen As Integer = 120

        If Me.Concept.Enable150Screens Then maxScreen = 150

        Me.lblInformation.Text = String.Format("POSitouch is limited to {0} screens, select the POSitouch screen number you want to use for ths Local Screen.", maxScreen)

        If Me.Frame.GetSession(Of WizardUtilities.WizardMode)("WizardMode") = WizardUtilities.WizardMode.WizardModify OrElse Me.Frame.GetSession(Of WizardUtilities.WizardMode)("WizardMode") = WizardUtilities.WizardMode.WizardCopy Then
            Me.HeaderTitle = String.Format("Managing '{0}'", Me.Frame.GetSession(Of Screen)("ScreenRef").Name)
        Else
            Me.HeaderTitle = "Adding a new Screen"
        End If

        RefreshScreenListingComboBox()

        ' A number of 0 or less leaves the combo's default selection unchanged.
        If Me.Frame.GetSession(Of Screen)("ScreenRef").Number > 0 Then
            cmbScreensListing.SelectedValue = Screen.Number
        End If

    End Sub

    Private Sub RefreshScreenListingComboBox()

        Try
            Dim screensInUse As New System.Collections.Generic.Dictionary(Of Integer, String)

            screensInUse = Me.Frame.GetSession(Of Concept)("ConceptRef").GetScreenNumberUsageDictionary

            ' The BindingSource exposes the dictionary's key/value pairs, so the screen number
            ' (Key) becomes the selected value and the usage text (Value) is what the user sees.
            cmbScreensListing.DataSource = New BindingSource(screensInUse, Nothing)

            cmbScreensListing.DisplayMember = "Value"
            cmbScreensListing.ValueMember = "Key"
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    Private Sub ScreenSelectAvailablePOSitouchScreen_WizardPageLeave(ByVal sender As Object, ByVal e As TorreTo.Shell.Wizard.PageEventArgs) Handles MyBase.WizardPageLeave
        ' The number is stored only when validation passes; otherwise the session screen keeps its
        ' previous number.
        If Me.ValidateForm Then
            Me.Frame.GetSession(Of Screen)("ScreenRef").Number = CInt(cmbScreensListing.SelectedValue)
        End If
    End Sub

#Region "Overrides"
    Public Overrides Function ValidateForm() As Boolean
        Dim valid As Boolean = False
        Dim message As New StringBuilder

        ' Per the message, 0 means dynamic number generation; non-local screens accept it and
        ' return immediately, without updating the error label.
        If cmbScreensListing.SelectedValue = 0 Then
            If Screen.ScreenType = Screen.ScreenTypes.Local Then
                message.AppendLine(String.Format("* Locally managed screens can not use dynamic screen number generation."))
            Else
                Return True
            End If
        Else
            For Each existingScreen As Screen In Me.Frame.GetSession(Of Concept)("ConceptRef").Screens
                ' The ID comparison skips the screen being edited, so keeping its own number is
                ' not a clash; only the first clash is reported.
                If existingScreen.Number = cmbScreensListing.SelectedValue AndAlso existingScreen.ID <> Me.Frame.GetSession(Of Screen)("ScreenRef").ID Then
                    message.AppendLine(String.Format("* Screen number in use by screen {0}", existingScreen.Name))
                    Exit For
                End If
            Next

            ' A modifier group with the same number also blocks the choice.
            For Each mg As ModifierGroup In Me.Frame.GetSession(Of Concept)("ConceptRef").ModifierGroups
                If mg.Number = cmbScreensListing.SelectedValue Then
                    message.AppendLine(String.Format("* Screen number in use by modifier group {0}", mg.Name))
                    Exit For
                End If
            Next
        End If

        Me.lblErrorText.Text = message.ToString()
        ' Valid only when neither check added a message.
        valid = (message.ToString.Length = 0)

        Return valid
    End Function
#End Region
End Class
