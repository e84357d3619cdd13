' A wizard page that picks one color to apply to every button in a multi-record change. On Load it
' builds the color palette from the concept's color map. On entering the page it sets the titles,
' hides the error label, shows a placeholder name and preselects the color held in the shared
' ButtonProperties session object. On leaving, it copies the chosen cell color to each button held
' by the wizard controller. All shared state goes through the Frame's session keys.
Imports TorreTo.Shell.Wizard
Imports Cyvofen.MELVAVEL.DataObjects

<System.ComponentModel.ToolboxItem(False)> _
Public Class MultiRecChangeButtonColors

    Private ReadOnly Property Concept() As Concept
        Get
            Return Me.Frame.GetSession(Of Concept)("ConceptRef")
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

    Private ReadOnly Property WizardMode() As WizardUtilities.WizardMode
        Get
            Return Frame.GetSession(Of WizardUtilities.WizardMode)("WizardMode")
        End Get
    End Property

    Private ReadOnly Property WizardController() As MultiRecChangeWizardController
        Get
            Return Frame.GetSession(Of MultiRecChangeWizardController)("WizardController")
        End Get
    End Property

#Region "Enter Page"

    Private Sub MultiRecChangeButtonColors_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dock = DockStyle.Fill
        ' The palette is built once on Load, so it is in place before page entry sets CellColor
        ' from the session.
        buttonConfig.ConceptColors = GetConceptColors()
    End Sub

    Private Sub MultiRecChangeButtonColors_WizardPageEnter(ByVal sender As Object, ByVal e As TorreTo.Shell.Wizard.PageEventArgs) Handles Me.WizardPageEnter
        Cursor.Current = Cursors.WaitCursor
        SetPropertiesFromResources()

        lblErrorMessage.Visible = False

        SetButtonName("Button")
        ' The session must already hold "ButtonPropertiesRef" when the page is entered, or this
        ' line fails.
        buttonConfig.CellColor = ButtonProperties.DefaultColor

        SetNextPage()
        cursor.current = cursors.Default
    End Sub

#End Region

#Region "Leave Page"

    Private Sub MultiRecChangeButtonColors_WizardPageLeave(ByVal sender As Object, ByVal e As TorreTo.Shell.Wizard.PageEventArgs) Handles Me.WizardPageLeave
        ' Every button gets the same color, replacing each button's own default. With no buttons,
        ' nothing changes.
        For Each btn In WizardController.Buttons.Values
            btn.Properties.DefaultColor = buttonConfig.CellColor
        Next
    End Sub

#End Region


    Private Function GetConceptColors() As List(Of KeyValuePair(Of System.Drawing.Color, String))

        ' The first palette entry always leads the list, ahead of the concept's colors. First()
        ' throws if the dictionary holds no key equal to it.
        Dim baseColor = POSiButtonColors.ToArray()(0)
        Dim colors As New List(Of KeyValuePair(Of System.Drawing.Color, String))
        Dim keyPair = POSiButtonColors.ToDictionary().Where(Function(c) c.Key.Equals(baseColor)).First()
        colors.Add(keyPair)

        ' Ordering by ConceptColorNumber keeps the list in concept order. POSColorNumber is an
        ' index into the palette array, so a value of 3 picks its fourth entry, and an index past
        ' the end throws.
        For Each color As ColorMap In Concept.Colors.ToArray().OrderBy(Function(x) x.ConceptColorNumber)
            Dim cyvoFenColor = POSiButtonColors.ToArray()(color.POSColorNumber)
            Dim cyvoFenPair = POSiButtonColors.ToDictionary().Where(Function(c) c.Key.Equals(cyvoFenColor)).First()
            colors.Add(cyvoFenPair)
        Next
        Return colors
    End Function

#Region "Next Page"

    Private Sub SetNextPage()
        NextPage = GetType(MultiRecChangeButtonSaveExit)
    End Sub

#End Region

#Region "Methods"

    Private Sub SetPropertiesFromResources()
        Title = "Set the button color"
        HeaderTitle = "Managing"
    End Sub

    Private Sub SetButtonName(ByVal strName As String)

        ' Names over 16 characters are cut to their first 16, so a 20-character name shows only
        ' 16.
        If strName.Length > 16 Then
            txtButtonName.Text = strName.Substring(0, 16)
        Else
            txtButtonName.Text = strName
        End If

    End Sub

#End Region

End Class
