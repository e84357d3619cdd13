' Lists the project's tier-priced items so the user can confirm them before the save page and
' preview each price tier's prices. On entry the page reads the concept, project and wizard mode
' from the frame's session. It then sets up one price column per concept price level, fills the
' tier list and adds one row per tier-priced item. Choosing a tier writes that tier's prices into
' matching rows, so the rows have to exist before a tier is selected.
#Region "Imports"

Imports System.Linq

#End Region

Public Class ProjectViewItems

#Region "Page/Form Events"

    ''' <summary>
    ''' Makes the page fill its host and sets the save-and-exit page as the next wizard page.
    ''' </summary>
    Private Sub ProjectViewItems_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Dock = DockStyle.Fill
        Me.NextPage = GetType(ProjectSaveExit)
    End Sub

    Private Sub ProjectViewItems_WizardPageEnter(ByVal sender As Object, ByVal e As TorreTo.Shell.Wizard.PageEventArgs) Handles MyBase.WizardPageEnter
        Me.Title = "Confirm the project"
        ' The "Managing" header is used only in modify mode when the concept already has projects;
        ' in every other case the header says "Adding".
        If Me.Frame.GetSession(Of WizardUtilities.WizardMode)("WizardMode") = WizardUtilities.WizardMode.WizardModify Then
            If Me.Frame.GetSession(Of DataObjects.Concept)("ConceptRef").Projects.Count > 0 Then
                Me.HeaderTitle = String.Format("Managing '{0}'", Me.Frame.GetSession(Of DataObjects.Project)("ProjectRef").Name)
            Else
                Me.HeaderTitle = String.Format("Adding '{0}'", Me.Frame.GetSession(Of DataObjects.Project)("ProjectRef").Name)
            End If
        Else
            Me.HeaderTitle = String.Format("Adding '{0}'", Me.Frame.GetSession(Of DataObjects.Project)("ProjectRef").Name)
        End If

        ' Price tier groups are loaded before they are counted, so the note and the tier list show
        ' the loaded data.
        Me.Frame.GetSession(Of DataObjects.Concept)("ConceptRef").LoadPriceTierGroups(False)
        If Me.Frame.GetSession(Of DataObjects.Concept)("ConceptRef").PriceTierGroups.Count = 0 Then
            lblNote.Text = "* No price tiers have been created."
            lblNote.Visible = True
        Else
            lblNote.Visible = False
            cmbPriceTier.Items.Clear()
            cmbPriceTier.Items.AddRange(Me.Frame.GetSession(Of DataObjects.Concept)("ConceptRef").GetAllPriceTiers.ToArray)
        End If

        With dgvItems.Columns
            ' Every numbered price column is hidden first. Then only the columns whose number
            ' matches a concept price level are shown and renamed. For example, with levels 1 and
            ' 3, columns 1 and 3 show the level names and the rest stay hidden.
            For index As Integer = 1 To DataObjects.PriceTier.PriceLevelCount
                .Item("clmnPriceLevel" & index.ToString).Visible = False
            Next
            For Each pricelevel As DataObjects.PriceLevel In Me.Frame.GetSession(Of DataObjects.Concept)("ConceptRef").PriceLevels
                .Item("clmnPriceLevel" & pricelevel.PriceNumber).Visible = True
                .Item("clmnPriceLevel" & pricelevel.PriceNumber).HeaderText = pricelevel.Name
            Next
        End With
        dgvItems.Rows.Clear()
        ' Only items priced by tier get a row, and the item ID goes in the first cell so the
        ' selection handler can match it.
        For Each item As DataObjects.Item In Me.Frame.GetSession(Of DataObjects.Project)("ProjectRef").Items
            If item.PriceType = DataObjects.Item.PriceTypes.PriceTier Then
                dgvItems.Rows.Add(item.ID, item.MajorCategoryName, item.MinorCategoryName, item.Name, item.Number)
            End If
        Next
        ' This runs after the rows are added, so the selection handler has rows to fill.
        If cmbPriceTier.Items.Count > 0 Then
            cmbPriceTier.SelectedIndex = 0 'trigger event			

        End If


    End Sub

    Private Sub cmbPriceTier_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbPriceTier.SelectedIndexChanged
        Dim index As Integer = 0
        ' For each concept price level, each item in the selected tier is matched to grid rows by
        ' item ID. Its price for that level's number is written into that level's column, and tier
        ' items with no row are skipped.
        If Me.Frame.GetSession(Of DataObjects.Project)("ProjectRef").Items.Count > 0 Then
            For Each Item As DataObjects.Item In Me.Frame.GetSession(Of DataObjects.Project)("ProjectRef").Items
                For Each PriceLevel As DataObjects.PriceLevel In Me.Frame.GetSession(Of DataObjects.Concept)("ConceptRef").PriceLevels
                    For i As Integer = 0 To CType(cmbPriceTier.SelectedItem, DataObjects.PriceTier).Items.Count - 1
                        For index = 0 To dgvItems.Rows.Count - 1
                            If CType(dgvItems.Rows(index).Cells("clmnItemId").Value, Guid) = CType(cmbPriceTier.SelectedItem, DataObjects.PriceTier).Items(i).ItemID Then
                                dgvItems.Rows(index).Cells("clmnPriceLevel" & PriceLevel.PriceNumber).Value = CType(cmbPriceTier.SelectedItem, DataObjects.PriceTier).Items(i).Prices(PriceLevel.PriceNumber).Price

                            End If
                        Next
                    Next
                Next
            Next
        Else
            lblNote.Text = "* No items have been assigned to this project."
            lblNote.Visible = True
        End If
    End Sub


#End Region


End Class
