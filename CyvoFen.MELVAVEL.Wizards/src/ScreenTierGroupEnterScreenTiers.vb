' A wizard page that shows the screen tiers of the controller's screen tier group in an editable
' grid and writes edits back to that group. On entering, the grid is rebuilt from the group, and a
' tier's disabled cell is locked when a site of the controller's concept already uses the tier and
' it is still enabled. Deleting a grid row removes the group tier at the same index, so grid rows
' and group tiers must stay in the same order. On leaving, each named row updates its tier by row
' index or by ID, or appends a new tier. ValidateForm rejects a grid whose only row is empty,
' blank names with a description, and names that repeat ignoring case.
Imports TorreTo.Shell.Wizard
Imports System.Text
Imports Cyvofen.MELVAVEL.DataObjects
Imports TorreTo.Data
Imports System.Collections

Public Class ScreenTierGroupEnterScreenTiers

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub
    ' Mono's grid also removes rows while it is built and disposed, so the rows stand for the
    ' group's tiers only while the page is shown.
    Private m_Loading As Boolean = True

    ''' <summary>
    ''' The controller lives in the wizard session under "WizardController", so every page of the
    ''' wizard reads and writes the same instance.
    ''' </summary>
    Public Property Controller() As ScreenTierGroupWizardController
        Get
            Return Frame.GetSession(Of ScreenTierGroupWizardController)("WizardController")
        End Get
        Set(ByVal value As ScreenTierGroupWizardController)
            Frame.WizardSession("WizardController") = value
        End Set
    End Property

    Private Sub Me_WizardPageEnter(ByVal sender As Object, ByVal e As PageEventArgs) Handles Me.WizardPageEnter

        ' Raised before the grid is cleared, so the RowsRemoved handler does not delete the
        ' group's tiers while the rows are rebuilt.
        m_Loading = True

        Me.Title = "Add Screens"
        If (Controller.Mode = WizardUtilities.WizardMode.WizardModify) Then
            Me.HeaderTitle = String.Format("Managing '{0}'", Controller.ScreenTierGroup.Name)
        Else
            Me.HeaderTitle = String.Format("Adding '{0}'", Controller.ScreenTierGroup.Name)
        End If

        Me.dgvScreenTiers.Rows.Clear()

        Dim iIndex As Integer = 0
        'Adds the screen tiers of the screen tier group into the table
        For Each scr As Cyvofen.MELVAVEL.DataObjects.ScreenTier In Controller.ScreenTierGroup.ScreenTiers

            ' Cell order is name, description, disabled, ID; every other method here reads cells 0
            ' to 3 by these positions.
            Me.dgvScreenTiers.Rows.Add(scr.Name, scr.Description, scr.Disabled, scr.ID)
            ' checkSiteSubscription returns True when no site uses the tier. For example, a tier
            ' that a site uses and that is enabled gets a read-only disabled cell, while one
            ' already disabled stays editable so it can be enabled again.
            If checkSiteSubscription(scr) Or scr.Disabled Then
                Me.dgvScreenTiers.Rows(iIndex).Cells(2).ReadOnly = False
            Else
                Me.dgvScreenTiers.Rows(iIndex).Cells(2).ReadOnly = True
                Me.dgvScreenTiers.Rows(iIndex).Cells(2).ToolTipText = "You cannot disabled this screen tier.  Site is added."
            End If
            iIndex += 1

        Next

        Me.MustValidateForm = True

        ' The controller picks the following page based on this page.
        Me.NextPage = Controller.GetNextPage(Me)

        m_Loading = False

    End Sub

    ''' <summary>
    ''' Searches every site of the concept for a tier with the same ID and stops at the first match.
    ''' It returns True when none matches, and also when scr is Nothing.
    ''' </summary>
    Private Function checkSiteSubscription(ByVal scr As Cyvofen.MELVAVEL.DataObjects.ScreenTier) As Boolean

        Dim bCanDisableScreenTier As Boolean = True

        If Not scr Is Nothing Then

            For Each site As Cyvofen.MELVAVEL.DataObjects.Site In Controller.Concept.Sites

                For Each siteTier As Cyvofen.MELVAVEL.DataObjects.ScreenTier In site.ScreenTiers.Values

                    If siteTier.ID = scr.ID Then
                        bCanDisableScreenTier = False
                        Exit For
                    End If

                Next

                If bCanDisableScreenTier = False Then
                    Exit For
                End If

            Next

        End If

        Return bCanDisableScreenTier

    End Function

    'To provide a way to identify which screen tiers in the grid are new.
    Private Sub Me_WizardPageLeave(ByVal sender As Object, ByVal e As PageEventArgs) Handles Me.WizardPageLeave
        ' Left True after leaving, so rows removed from the grid touch the group only after the
        ' page is entered again.
        m_Loading = True

        For Each rowScreenTier As DataGridViewRow In Me.dgvScreenTiers.Rows
            If Not rowScreenTier.Cells(0).Value Is Nothing Then
                ' Rows with no name are skipped entirely, so they neither update nor add a tier.
                If rowScreenTier.Cells(0).Value.length > 0 Then
                    If Not rowScreenTier.Cells(3).Value Is Nothing Then
                        ' A row whose ID is Guid.Empty is matched to the group tier at the same
                        ' position as the row.
                        If CType(rowScreenTier.Cells(3).Value, System.Guid) = System.Guid.Empty Then
                            Controller.ScreenTierGroup.ScreenTiers(rowScreenTier.Index).Name = rowScreenTier.Cells(0).Value
                            Controller.ScreenTierGroup.ScreenTiers(rowScreenTier.Index).Description = rowScreenTier.Cells(1).Value
                            Controller.ScreenTierGroup.ScreenTiers(rowScreenTier.Index).Disabled = rowScreenTier.Cells(2).Value
                            Continue For
                        End If
                    End If

                    If Not rowScreenTier.Cells(3).Value Is Nothing Then
                        ' A row with a real ID updates the group tier looked up by that ID.
                        If CType(rowScreenTier.Cells(3).Value, System.Guid) <> System.Guid.Empty Then
                            Controller.ScreenTierGroup.ScreenTiers(DirectCast(rowScreenTier.Cells(3).Value, System.Guid)).Name = rowScreenTier.Cells(0).Value
                            Controller.ScreenTierGroup.ScreenTiers(DirectCast(rowScreenTier.Cells(3).Value, System.Guid)).Description = rowScreenTier.Cells(1).Value
                            Controller.ScreenTierGroup.ScreenTiers(DirectCast(rowScreenTier.Cells(3).Value, System.Guid)).Disabled = rowScreenTier.Cells(2).Value
                            Continue For
                        End If
                    End If

                    ' Only rows with no ID value reach here; they become new tiers. The
                    ' description falls back to the name, and disabled falls back to False.
                    Dim newTier As Cyvofen.MELVAVEL.DataObjects.ScreenTier
                    newTier = Controller.ScreenTierGroup.AppendScreenTier(rowScreenTier.Cells(0).Value.ToString())
                    newTier.Description = CStr(IIf(rowScreenTier.Cells(1).Value IsNot Nothing, rowScreenTier.Cells(1).Value, rowScreenTier.Cells(0).Value))
                    newTier.Disabled = CBool(IIf(rowScreenTier.Cells(2).Value IsNot Nothing, rowScreenTier.Cells(2).Value, False))
                    newTier = Nothing
                End If
            End If
        Next

    End Sub

    Private Sub dgvScreenTiers_RowsRemoved(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowsRemovedEventArgs) Handles dgvScreenTiers.RowsRemoved

        ' Removal is by row index, so it depends on the grid and the group having the same order;
        ' indexes past the group's count are ignored.
        If e.RowIndex < Controller.ScreenTierGroup.ScreenTiers.Count AndAlso Not m_Loading Then
            Controller.ScreenTierGroup.ScreenTiers.RemoveAt(e.RowIndex)
        End If

    End Sub

    Public Overrides Function ValidateForm() As Boolean

        Dim validForm As Boolean = True
        Dim sbErrorMsg As New StringBuilder

        lblErrorMessage.Text = String.Empty

        ' The error for no tiers applies only when the grid holds a single row with neither a name
        ' nor a description.
        If Me.dgvScreenTiers.Rows.Count = 1 And _
            Me.dgvScreenTiers.Rows(0).Cells(0).Value Is Nothing And _
            Me.dgvScreenTiers.Rows(0).Cells(1).Value Is Nothing Then
            validForm = False
            sbErrorMsg.AppendLine("* At least one screen tier must be entered.")
        Else
            If BlankScreenTierLevelExists(sbErrorMsg) Then
                validForm = False
            End If
            If DuplicateScreenTierLevelExists(sbErrorMsg) Then
                validForm = False
            End If
        End If

        lblErrorMessage.Text = sbErrorMsg.ToString()
        lblErrorMessage.Visible = lblErrorMessage.Text.Length > 0

        Return validForm

    End Function

    Private Function BlankScreenTierLevelExists(ByVal sbErrorMsg As StringBuilder) As Boolean

        Dim bBlankExists As Boolean = False

        For Each row As DataGridViewRow In Me.dgvScreenTiers.Rows

            ' A row counts as blank only when its description is filled but its name is not; the
            ' loop stops at the first such row, so one message is added.
            If (row.Cells.Item(0).Value Is Nothing) And (Not row.Cells.Item(1).Value Is Nothing) Then

                sbErrorMsg.AppendLine(String.Format("* Blank Screen Tiers names are not permitted"))
                bBlankExists = True
                Exit For
            End If

        Next

        BlankScreenTierLevelExists = bBlankExists

    End Function

    Private Function DuplicateScreenTierLevelExists(ByRef sbErrorMsg As StringBuilder) As Boolean

        Dim hash As New Hashtable()

        For Each row As DataGridViewRow In Me.dgvScreenTiers.Rows
            If row.Cells.Item(0).Value IsNot Nothing Then
                ' Names are compared in lower case, so "Lobby" and "lobby" clash. The first clash
                ' adds a message naming the later row and ends the search.
                If (hash.ContainsKey(row.Cells(0).Value.ToString().ToLower())) Then

                    sbErrorMsg.AppendLine(String.Format("* The '{0}' screen level name already exists. Please rename one of the duplicates.", row.Cells(0).Value.ToString()))
                    Return True
                Else
                    hash.Add(row.Cells(0).Value.ToString().ToLower(), row.Cells(0).Value)
                End If
            End If
        Next

        Return False

    End Function


End Class
