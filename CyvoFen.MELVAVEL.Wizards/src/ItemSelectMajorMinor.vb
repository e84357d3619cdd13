' A wizard page that lets the user pick a major and a minor category for an item, set its item
' number and alternate number, and write them into the session Item when the page is left. On
' entering, LoadData fills and selects the major category combo. Its selection handler rebuilds
' the minor combo, and the minor selection handler writes both categories to the Item and fills
' the number fields. The Concept, Item and wizard mode are read from the frame session under fixed
' keys. iInitialNumber records the number first shown, so that ValidateForm can tell whether the
' user changed it before checking that the number is unique.
Imports Cyvofen.MELVAVEL.DataObjects


Public Class ItemSelectMajorMinor

    ''' <summary>
    ''' Read from the frame session on every access under "ConceptRef", so it always reflects the
    ''' concept currently stored there.
    ''' </summary>
    Private ReadOnly Property Concept() As Concept
        Get
            Return Frame.GetSession(Of Concept)("ConceptRef")
        End Get
    End Property

    Private ReadOnly Property Item() As Item
        Get
            Return Frame.GetSession(Of Item)("ItemRef")
        End Get
    End Property

    'start WZ-34195
    Dim iInitialNumber As Integer = -1

    ''' <summary>
    ''' Drives the mode-specific behaviour on this page: Modify locks the item number, while Add and
    ''' Copy enable the number-range checks.
    ''' </summary>
    Private ReadOnly Property WizardMode() As WizardUtilities.WizardMode
        Get
            Return Me.Frame.GetSession(Of WizardUtilities.WizardMode)("WizardMode")
        End Get
    End Property
    'end   WZ-34195

    Private Sub ItemSelectMajorMinor_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Dock = DockStyle.Fill
        ' The next page is set both here and on each page enter.
        Me.MustValidateForm = True
        SetNextPage()
    End Sub

    Private Sub ItemSelectMajorMinor_WizardPageEnter(ByVal sender As Object, ByVal e As TorreTo.Shell.Wizard.PageEventArgs) Handles Me.WizardPageEnter
        ' Titles come first, then LoadData, whose combo selections cascade into filling the number
        ' boxes; the Modify lock below is applied after that cascade.
        SetPropertiesFromResource()
        LoadData()
        lblErrorMessage.Visible = False

        'WZ-34195
        If WizardMode() = WizardUtilities.WizardMode.WizardModify Then
            ' SetPropertiesFromResource already disables the box in Modify mode; this also makes
            ' it read-only.
            Me.txtItemNumber.Enabled = False
            Me.txtItemNumber.ReadOnly = True
        End If


        SetNextPage()

    End Sub


    Private Sub ItemSelectMajorMinor_WizardPageLeave(ByVal sender As Object, ByVal e As TorreTo.Shell.Wizard.PageEventArgs) Handles Me.WizardPageLeave
        ' The Item is only written when validation passes, so the Integer.Parse calls below see
        ' text that was either validated or set from the Item's own number.
        If ValidateForm() Then
            With Item
                .MajorCategory = cmbMajorCategories.SelectedItem
                .MinorCategory = cmbMinorCategories.SelectedItem
                .Number = Integer.Parse(txtItemNumber.Text)
                ' An empty alternate number box is stored as 0.
                If txtAlternateNumber.Text.Length <> 0 Then .AlternateNumber = Integer.Parse(txtAlternateNumber.Text) Else .AlternateNumber = 0
            End With
        End If
    End Sub

    Private Sub cmbMajorCategories_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbMajorCategories.SelectedIndexChanged
        'start WZ-25744
        'store the selected major category
        Dim mjc As MajorCategory

        ' The selected item can be Nothing, for example after the combo's items are cleared;
        ' nothing is rebuilt in that case.
        If (Not IsNothing(cmbMajorCategories.SelectedItem)) Then


            'recuperer uniquement les minor categories de la major selectionee
            mjc = cmbMajorCategories.SelectedItem
            'load major category minor category
            mjc.LoadMinorCategories()
            ' The minor list is rebuilt from the selected major on every change, so it only holds
            ' that major's minor categories.
            cmbMinorCategories.Items.Clear()
            cmbMinorCategories.Items.AddRange(mjc.MinorCategories.ToArray)

            ' An item that already has a minor category gets the entry with the same ID
            ' reselected; otherwise the first entry is chosen.
            If (Not ReferenceEquals(Me.Item.MinorCategory, Nothing)) Then
                For Each _object As MinorCategory In cmbMinorCategories.Items
                    If _object.ID = Item.MinorCategoryID Then
                        cmbMinorCategories.SelectedIndex = cmbMinorCategories.Items.IndexOf(_object)
                    End If
                Next
            Else


                If cmbMinorCategories.Items.Count > 0 Then cmbMinorCategories.SelectedIndex = 0

            End If

            ' This is a fallback for when the item's minor category is not in the new major's
            ' list, such as after the user switches major. It selects the first entry so a minor
            ' category is always selected when any exist.
            If (cmbMinorCategories.SelectedItem Is Nothing AndAlso cmbMinorCategories.Items.Count > 0) Then
                cmbMinorCategories.SelectedIndex = 0
            End If

            'clean up memory
            mjc = Nothing
        End If
        'end WZ-25744
    End Sub

    Private Sub cmbMinorCategories_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbMinorCategories.SelectedIndexChanged

        ' Every minor selection writes both categories straight into the session Item, before any
        ' validation.
        Dim i As Cyvofen.MELVAVEL.DataObjects.Item = Item

        i.MajorCategory = cmbMajorCategories.SelectedItem
        i.MinorCategory = cmbMinorCategories.SelectedItem


        ' The label only changes when the range has distinct ends and the global item list is off.
        ' For example, a start of 1000 and an end of 1999 shows "item range between 1000 and
        ' 1999"; otherwise the previous text stays.
        If (cmbMinorCategories.SelectedItem IsNot Nothing AndAlso CType(cmbMinorCategories.SelectedItem, Category).InventoryStart <> CType(cmbMinorCategories.SelectedItem, Category).InventoryEnd And Concept.GlobalItemListEnabled = False) Then
            lblMinorCategory.Text = String.Format("Select a minor category (item range between {0} and {1})", CType(cmbMinorCategories.SelectedItem, Category).InventoryStart, CType(cmbMinorCategories.SelectedItem, Category).InventoryEnd)
        End If

        ' In Add or Copy mode with no global list, the next available number is proposed and
        ' remembered as the initial number. In Modify mode, or when a global list is used, the
        ' item's existing number is shown instead.
        If WizardMode <> WizardUtilities.WizardMode.WizardModify And Concept.GlobalItemListEnabled = False Then
            'WZ-33827
            lblItemNumber.Text = String.Format("Item number (first available number is {0})", i.GetNextAvailableNumber)
            iInitialNumber = i.GetNextAvailableNumber
            txtItemNumber.Text = iInitialNumber.ToString
        Else ' WZ-34195
            iInitialNumber = i.Number
            txtItemNumber.Text = CStr(i.Number)
        End If

        txtAlternateNumber.Text = CStr(i.AlternateNumber)

        ' With a global item list the number cannot be edited.
        If Concept.GlobalItemListEnabled Then
            txtItemNumber.Enabled = False
        End If
    End Sub

    Private Sub lnkHelpLink_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkHelpLink.LinkClicked
        Frame.HelpDialog.Show()
    End Sub


    ''' <summary>
    ''' Selecting an index here raises the major selection handler, which drives the whole cascade.
    ''' </summary>
    Private Sub LoadData()
        'load major category
        Concept.LoadMajorCategories(False)

        ' fill major category combo with categories defined for the selected concept
        cmbMajorCategories.Items.Clear()
        cmbMajorCategories.Items.AddRange(Concept.MajorCategories.ToArray)

        If (Not ReferenceEquals(Item.MajorCategory, Nothing)) Then
            For Each _object As MajorCategory In cmbMajorCategories.Items
                If _object.ID = Item.MajorCategory.ID Then
                    cmbMajorCategories.SelectedIndex = cmbMajorCategories.Items.IndexOf(_object)
                    ' Stops at the first match; if the item's major category is not in the list,
                    ' nothing is selected.
                    Exit Sub
                End If
            Next
        Else

            ' An item without a major category starts on the first one.
            cmbMajorCategories.SelectedIndex = 0

        End If

    End Sub

    Private Sub SetNextPage()
        ' Leaving this page always leads to the price tier group page.
        Me.NextPage = GetType(ItemSelectPriceTierGroup)
    End Sub

    Private Sub SetPropertiesFromResource()
        Me.Title = "Set major and minor categories"
        'start WZ-34195
        If WizardMode <> WizardUtilities.WizardMode.WizardModify Then
            ' The header shows "Adding" for every mode except Modify, which shows "Managing".
            Me.HeaderTitle = String.Format("Adding '{0}'", Item.Name)

        Else
            Me.HeaderTitle = String.Format("Managing '{0}'", Item.Name)
            Me.txtItemNumber.Enabled = False

        End If
        'end  WZ-34195

        Me.Frame.HelpDialog.Title = lnkHelpLink.Text
        Me.Frame.HelpDialog.HelpText = CyvoFen.MELVAVEL.Wizards.Resources.Items.Text.ItemSelectMajorMinor_HelpText
    End Sub

    ''' <summary>
    ''' All messages are gathered in one builder. Each failing check clears retVal and takes focus,
    ''' so the last failing control ends up focused.
    ''' </summary>
    Public Overrides Function ValidateForm() As Boolean
        'start WZ-34195
        Dim retVal As Boolean = True
        Dim sb As New System.Text.StringBuilder()
        Dim itemNumber As Integer

        If cmbMajorCategories.SelectedIndex = -1 Then
            sb.AppendLine("* You must select a major category")
            retVal = False

            cmbMajorCategories.Focus()
        End If

        If cmbMinorCategories.SelectedIndex = - 1 Then
            sb.AppendLine("* You must select a minor category")
            retVal = False

            cmbMinorCategories.Focus()
        End If

        ' Number checks are skipped entirely when the concept uses a global item list.
        If Concept.GlobalItemListEnabled = False Then
            'WZ-34195
            If Me.WizardMode = WizardUtilities.WizardMode.WizardAdd OrElse Me.WizardMode =  WizardUtilities.WizardMode.WizardCopy Then
                'start - TFS-4392
                'empty object
                If Me.txtItemNumber.Text.Length = 0 Then
                    sb.AppendLine("* You must specify an item number")
                    Me.txtItemNumber.Focus()
                    retVal = False
                ElseIf Integer.TryParse(Me.txtItemNumber.Text, itemNumber) = False _
                OrElse Integer.Parse(Me.txtItemNumber.Text) <= 0 Then
                    sb.AppendLine("* You must specify a valid numeric value greater than 0")
                    Me.txtItemNumber.Focus()
                    retVal = False
                ElseIf CType(cmbMinorCategories.SelectedItem, MinorCategory).InventoryStart > 0 Then 'minor inventory range exists
                    If (Integer.Parse(Me.txtItemNumber.Text) > CType(cmbMinorCategories.SelectedItem, MinorCategory).InventoryEnd OrElse _
                    Integer.Parse(Me.txtItemNumber.Text) < CType(cmbMinorCategories.SelectedItem, MinorCategory).InventoryStart) Then
                        sb.AppendLine(String.Format("* Item number must be between {0} and {1}.", CType(cmbMinorCategories.SelectedItem, MinorCategory).InventoryStart, CType(cmbMinorCategories.SelectedItem, MinorCategory).InventoryEnd))
                        Me.txtItemNumber.Focus()
                        retVal = False
                    End If
                Else ' minor categroy to inventory item.... get major category range
                    ' Example: minor start 0, major range 500 to 599, number 650 gives "Item
                    ' number must be between 500 and 599."
                    If (CType(cmbMajorCategories.SelectedItem, MajorCategory).InventoryStart > 0) Then
                        If _
                            (Integer.Parse(Me.txtItemNumber.Text) > CType(cmbMajorCategories.SelectedItem, MajorCategory).InventoryEnd OrElse _
                             Integer.Parse(Me.txtItemNumber.Text) < CType(cmbMajorCategories.SelectedItem, MajorCategory).InventoryStart) Then
                            sb.AppendLine(
                                String.Format("* Item number must be between {0} and {1}.",
                                              CType(cmbMajorCategories.SelectedItem, MajorCategory).InventoryStart,
                                              CType(cmbMajorCategories.SelectedItem, MajorCategory).InventoryEnd))
                            Me.txtItemNumber.Focus()
                            retVal = False
                        End If
                    Else ' No Inventory Item Ranges at the Concept Level

                        ' Only an upper limit applies here; any positive number up to the
                        ' breakpoint passes.
                        If (Integer.Parse(Me.txtItemNumber.Text) > Concept.InventoryBreakpoint) Then
                            sb.AppendLine(String.Format("* {0} is greater than the defined inventory breakpoint of {1}", Me.txtItemNumber.Text, Concept.InventoryBreakpoint))
                            Me.txtItemNumber.Focus()
                            retVal = False
                        End If
                    End If
                End If
            End If

            ' Uniqueness is only checked when the text differs from the number first shown, so an
            ' item keeping its own number does not clash with itself. For example, with an initial
            ' 1000 and typed 1005, the session gets 1000 and 1005 is looked up. An unchanged
            ' number stores 0 instead.
            If (iInitialNumber.ToString <> txtItemNumber.Text) Then
                Frame.WizardSession("InitialItemNumber") = iInitialNumber

                Dim count As Integer = 0
                If Integer.TryParse(txtItemNumber.Text, itemNumber) Then
                    ' A count above 0 means the number is taken; text that will not parse leaves
                    ' the count at 0.
                    count = Item.IsNumberAvailable(itemNumber)
                End If

                If (count > 0) Then
                    sb.AppendLine("* An item with that number already exists, please specify a unique number")

                    lblErrorMessage.Text = sb.ToString()

                    lblErrorMessage.Visible = (lblErrorMessage.Text.Length > 0)

                    retVal = False

                End If
            Else
                Frame.WizardSession("InitialItemNumber") = 0
            End If

            'end - TFS-4392
        End If 

        If Not txtAlternateNumber.Text.Length = 0 Then
            Dim AlternateItemNumber As Integer
            If Integer.TryParse(Me.txtAlternateNumber.Text, AlternateItemNumber) = False Then
                sb.AppendLine("* Alternate item number must be numeric.")
                retVal = False
            Else
                ' Empty is allowed; otherwise the value must parse and lie from 0 to 65535
                ' inclusive.
                If Integer.Parse(Me.txtAlternateNumber.Text) > 65535 Or Integer.Parse(Me.txtAlternateNumber.Text) < 0 Then
                    sb.AppendLine("* Alternate item number must be between 0 and 65535.")
                    retVal = False
                End If
            End If
        End If


        'SB_30841 start
        lblErrorMessage.Text = sb.ToString()
        ' The error label is only visible when at least one message was added.
        lblErrorMessage.Visible = (lblErrorMessage.Text.Length > 0)
        Return retVal
        'end    WZ-34195
    End Function

#Region "Objects"


#End Region


End Class
