' A wizard page that edits a menu's kitchen video header colors, station number and
' points-override flag. On entering, it fills two color combos from a cached list and copies the
' session menu's values into the controls. On leaving, it writes them back only if ValidateForm
' passes. Both combos hold the same list, so the menu stores each color as a list index. The
' cached list starts with a default color, followed by the concept's colors.
Imports System.Text
Imports System.Linq
Imports Cyvofen.MELVAVEL.DataObjects
Imports Cyvofen.MELVAVEL.Wizards.WizardUtilities
Imports System.Windows.Forms

Public Class MenuEnterAdvancedProperties5

    Private ReadOnly Property Menu() As DataObjects.Menu
        Get
            Return Frame.GetSession(Of DataObjects.Menu)("MenuRef")
        End Get
    End Property

    Private ReadOnly Property Concept() As Concept
        Get
            Return Frame.GetSession(Of Concept)("ConceptRef")
        End Get
    End Property

    ''' <summary>
    ''' Built on first read of ConceptColors and never cleared here, so later reads reuse the same
    ''' list.
    ''' </summary>
    Dim m_ConceptColors As List(Of KeyValuePair(Of Color, String))

    Public ReadOnly Property ConceptColors() As List(Of KeyValuePair(Of Color, String))
        Get
            If m_ConceptColors Is Nothing Then
                m_ConceptColors = GetConceptColors()
            End If
            Return m_ConceptColors
        End Get
    End Property

#Region " Wizard Events "

    Private Sub MenuEnterAdvancedProperties5_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Dock = DockStyle.Fill
        NextPage = GetType(MenuEnterAdvancedProperties6)
        MustValidateForm = True
    End Sub

    Private Sub MenuEnterAdvancedProperties5_WizardPageEnter(ByVal sender As Object, ByVal e As TorreTo.Shell.Wizard.PageEventArgs) Handles Me.WizardPageEnter
        SetPropertiesFromResources()
        Try
            ' Combos load only once. If building the list throws, the message is shown and the
            ' combos stay empty, so the color lines below are skipped.
            If cmbBackgroundColor.Items.Count = 0 Then LoadPosiColors()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
        With Menu
            If cmbBackgroundColor.Items.Count > 0 Then
                ' The stored value is an index into the combo list. Index 0 is the default entry,
                ' and index n is the n-th concept color in ConceptColorNumber order; for concept
                ' colors numbered 3 and 1, index 1 is the one numbered 1.
                cmbBackgroundColor.SelectedIndex = .KitchenVideoMenuHeaderBackgroundColor
                cmbForegroundColor.SelectedIndex = .KitchenVideoMenuHeaderFontColor
            End If
            txtStationNumber.Text = CStr(.StationNumber)
            ckOverridePoints.Checked = .DisableAssignPointsToCheck
        End With
    End Sub

    Private Sub MenuEnterAdvancedProperties5_WizardPageLeave(ByVal sender As Object, ByVal e As TorreTo.Shell.Wizard.PageEventArgs) Handles Me.WizardPageLeave
        ' On failed validation nothing is written, so the menu keeps its earlier values.
        If ValidateForm() Then
            With Menu
                If cmbBackgroundColor.Items.Count > 0 Then
                    .KitchenVideoMenuHeaderBackgroundColor = cmbBackgroundColor.SelectedIndex
                    .KitchenVideoMenuHeaderFontColor = cmbForegroundColor.SelectedIndex
                End If
                ' ValidateForm has already confirmed this text parses as a non-negative integer.
                .StationNumber = CInt(txtStationNumber.Text)
                .DisableAssignPointsToCheck = ckOverridePoints.Checked
            End With
        End If
    End Sub

#End Region

#Region " Events "

    Private Sub lnkHelp_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkHelp.LinkClicked
        Frame.HelpDialog.Show()
    End Sub

#End Region

#Region " Methods "

    Private Sub SetPropertiesFromResources()
        Title = "Advanced properties 5 of 6 (optional)"
        ' Any other mode leaves HeaderTitle unchanged.
        Select Case Frame.GetSession(Of WizardMode)("WizardMode")
            Case WizardMode.WizardAdd, WizardMode.WizardCopy
                HeaderTitle = String.Format("Adding '{0}'", Menu.Name)
            Case WizardMode.WizardModify
                HeaderTitle = String.Format("Managing '{0}'", Menu.Name)
        End Select
        Frame.HelpDialog.Title = lnkHelp.Text
        Frame.HelpDialog.HelpText = CyvoFen.MELVAVEL.Wizards.Resources.Buttons.Text.ButtonAdvancedProperties_HelpText
    End Sub

    Public Sub LoadPosiColors()
        ' Clearing first keeps a reload from duplicating entries. Both combos get identical items,
        ' so their indices match the stored values.
        cmbBackgroundColor.Items.Clear()
        cmbForegroundColor.Items.Clear()
        For Each Color As KeyValuePair(Of Color, String) In ConceptColors
            cmbBackgroundColor.Items.Add(New TorreTo.Shell.POSButtonComboBox.POSButtonComboItem(Color.Key, Color.Value))
            cmbForegroundColor.Items.Add(New TorreTo.Shell.POSButtonComboBox.POSButtonComboItem(Color.Key, Color.Value))
        Next
    End Sub

    Private Function GetConceptColors() As List(Of KeyValuePair(Of Color, String))
        Dim colors As New List(Of KeyValuePair(Of Color, String))
        ' The first entry of POSiButtonColors becomes index 0; its name comes from a dictionary
        ' lookup of that color.
        Dim baseColor As Color = POSiButtonColors.ToArray()(0)
        Dim sysDefault As KeyValuePair(Of Color, String) = POSiButtonColors.ToDictionary().Where(Function(c) c.Key.Equals(baseColor)).First
        colors.Add(sysDefault)
        ' POSColorNumber indexes POSiButtonColors directly. A number outside that range, or a
        ' color with no dictionary match, throws; the exception reaches the handler in
        ' WizardPageEnter.
        For Each clkp In Concept.Colors.ToArray.OrderBy(Function(x) x.ConceptColorNumber)
            Dim c As Color = POSiButtonColors.ToArray()(clkp.POSColorNumber)
            Dim kp As KeyValuePair(Of Color, String) = POSiButtonColors.ToDictionary().Where(Function(tk) tk.Key.Equals(c)).First
            colors.Add(kp)
        Next
        Return colors
    End Function

    Public Overrides Function ValidateForm() As Boolean
        Dim valid As Boolean = True
        Dim intValue As Integer = 0

        Dim sb As New StringBuilder

        ' The ElseIf runs only when parsing succeeds. Negatives are rejected and zero is accepted.
        If Integer.TryParse(txtStationNumber.Text, intValue) = False Then
            sb.AppendLine("* Station number must be a whole number.")
            txtStationNumber.Focus()
            valid = False
        ElseIf CInt(txtStationNumber.Text) < 0 Then
            sb.AppendLine("* Station number must be a positive number.")
            txtStationNumber.Focus()
            valid = False
        End If

        lblErrorMessage.Text = sb.ToString
        ' The label is visible only when at least one message was appended.
        lblErrorMessage.Visible = lblErrorMessage.Text.Length > 0

        Return valid
    End Function


#End Region


End Class
