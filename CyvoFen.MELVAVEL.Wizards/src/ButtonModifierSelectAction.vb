' Lists the modifiers attached to the button held in the wizard session, adds or edits them
' through a nested wizard, and reorders them with up and down buttons. On each entry and after
' each nested wizard, the modifiers are sorted by SequenceNumber into five session dictionaries
' keyed by modifier type. The grid is then rebuilt from those dictionaries in a fixed type order:
' must-select, may-select-multiple, may-select-only-one, may-select-one, combo. On leaving, each
' row's Modifier takes its grid position as its SequenceNumber, and IDs this page generated are
' reset to Guid.Empty. The following wizard page is chosen from the button type and its modifier
' count.
Imports CyvoFen.MELVAVEL.DataObjects
Imports TorreTo.Shell.Wizard
Imports TorreTo.Data

''' <summary>
'''  Allows user to select or create modifier groups to add or modify on a button
''' </summary>
Partial Public Class ButtonModifierSelectAction
    Inherits ModifierWizardPage


#Region "Variables"
    ''' <summary>
    ''' Holds IDs that SeperateModifierByType gave to modifiers whose ID was Guid.Empty, so the grid
    ''' and the up/down handlers can match rows to modifiers by ID. WizardPageLeave resets those
    ''' modifiers back to Guid.Empty and clears the list, so generated IDs live only while the page
    ''' is in use.
    ''' </summary>
    Dim listOfGuid As New List(Of Guid)
#End Region 'Variables


#Region "Properties"
    ''' <summary>
    '''  Gets the current Concept from the wizard session
    ''' </summary>
    Private ReadOnly Property Concept() As Concept
        Get
            ' Read from the session on every access and passed on into each nested wizard's
            ' session under the same key.
            Return Frame.GetSession(Of Concept)("ConceptRef")
        End Get
    End Property

    ''' <summary>
    '''  Gets a reference to the button that we are working on.
    ''' </summary>
    Private ReadOnly Property Button() As Button
        Get
            ' Read from the session on every access; several methods below read the same
            ' "ButtonRef" key directly, so both paths see the same button.
            Return Frame.GetSession(Of Button)("ButtonRef")
        End Get
    End Property

    ''' <summary>
    ''' Gets the WizardMode from the wizard session
    ''' </summary>
    Private ReadOnly Property WizardMode() As WizardUtilities.WizardMode
        Get
            ' The outer wizard's mode, passed unchanged to nested wizards and used to pick header
            ' text and, in multi-record change mode, a save-and-exit next page.
            Return Frame.GetSession(Of WizardUtilities.WizardMode)("WizardMode")
        End Get
    End Property

    ''' <summary>
    ''' One-row scratch table that btnUp and btnDown use to hold a row's cell values during a swap;
    ''' CreateDataTable must have stored it before either button is clicked.
    ''' </summary>
    Private ReadOnly Property ModifierDataTable() As DataTable
        Get
            Return Frame.GetSession(Of DataTable)("Modifier.DataTable")
        End Get
    End Property

#End Region 'Properties


#Region "Methods"

    ''' <summary>
    '''  Creates the working data table and the modifier dictionaries for this page
    ''' </summary>
    Private Sub ButtonSelectModifierGroup_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Runs before the page is entered, so the holder table and empty type dictionaries exist
        ' before WizardPageEnter or any click handler reads them.
        CreateDataTable()
        CreateModifierDictionary()
        ' Makes the page fill its wizard frame.
        Dock = DockStyle.Fill
    End Sub

    ''' <summary>
    ''' Called when the wizard goes to the selected wizard page. 
    ''' </summary>
    Private Sub ButtonSelectModifierGroup_WizardPageEnter(ByVal sender As Object, ByVal e As PageEventArgs) Handles MyBase.WizardPageEnter
        Cursor.Current = Cursors.WaitCursor
        ' Header text uses the button name and outer mode, so it is set on every entry rather than
        ' once on load.
        SetPropertiesFromResource()
        ' Fresh dictionaries are created on each entry, so entries from an earlier visit cannot
        ' remain in the grid.
        CreateModifierDictionary()
        LoadData()

        ' Called after LoadData so the next page reflects the current modifier count.
        SetNextPage()
        Cursor.Current = Cursors.Default

    End Sub

    ''' <summary>
    ''' Writes the grid order back to the modifiers and undoes the temporary IDs before the wizard
    ''' moves on.
    ''' </summary>
    Private Sub ButtonModifierSelectAction_WizardPageLeave(ByVal sender As Object, ByVal e As TorreTo.Shell.Wizard.PageEventArgs) Handles MyBase.WizardPageLeave
        Dim row As DataGridViewRow

        ' Sequence numbers are 1-based grid positions: rows A (must-select) and B (combo) at
        ' indexes 0 and 1 give A = 1 and B = 2. The grid is grouped by type, so the numbers end up
        ' grouped by type as well.
        For Each row In dgvButtonModifiers.Rows
            If Not row.Tag Is Nothing Then
                ' The check requires the exact Modifier type; rows whose Tag is anything else keep
                ' their numbers. SequenceNumber is then set late-bound through the Object-typed
                ' Tag.
                If row.Tag.GetType Is GetType(Modifier) Then
                    row.Tag.SequenceNumber = row.Index + 1
                End If
            End If
        Next

        ' Compares each of the button's modifiers against every ID generated on this page, and
        ' restores Guid.Empty on the ones that matched.
        For Each currentModifier As Modifier In Frame.GetSession(Of Button)("ButtonRef").Modifiers
            For Each addedGuid As Guid In listOfGuid
                If currentModifier.ID = addedGuid Then
                    currentModifier.ID = Guid.Empty
                End If
            Next
        Next

        ' Emptied so the next visit records only the IDs it generates itself.
        listOfGuid.Clear()
    End Sub

    ''' <summary>
    ''' Adds a new modifier to the button through the modifier wizard.
    ''' </summary>
    Private Sub cmdAddModifierGroup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAddModifier.Click
        ' Builds a new modifier and runs the add sub-wizard; the modifier is added to the button
        ' only when that wizard returns OK.
        Dim newModifier As Modifier
        Using wizard As New AeroWizard
            newModifier = New Modifier
            newModifier.ButtonId = Button.ID
            ' Places the new modifier after the existing ones: with 3 modifiers it gets sequence
            ' number 4.
            newModifier.SequenceNumber = Button.Modifiers.Count + 1

            ' Configure wizard
            With wizard
                .Title = "Add a Modifier"
                .HeaderImage = CyvoFen.MELVAVEL.Wizards.Resources.ButtonGreen.Button_Green_48x48

                ' Set ModifierWizard settings
                .Frame.WizardSession.Add("ConceptRef", Concept)
                ' The nested wizard works on this object under "ModifierRef"; on OK, whatever
                ' object that key then holds is added to the button.
                .Frame.WizardSession.Add("ModifierRef", newModifier)
                .Frame.WizardSession.Add("ButtonRef", Button)
                .Frame.WizardSession.Add("WizardMode", WizardMode)
                ' Tells the nested wizard which page follows its own steps.
                .Frame.WizardSession.Item("NextPage") = GetType(ButtonModifierSelectModifierGroup)
                ' The nested wizard's own mode is kept apart from the outer WizardMode added just
                ' above, so both are available to its pages.
                .Frame.WizardSession.Add("ModifierWizardMode", WizardUtilities.WizardMode.WizardAdd)
                ' With no button in the session, the button properties come from the screen button
                ' stored under "ScreenButtonRef".
                If Not Button Is Nothing Then
                    .Frame.WizardSession.Add("ButtonPropertiesRef", Button.Properties)
                Else
                    .Frame.WizardSession.Add("ButtonPropertiesRef", Frame.GetSession(Of ScreenButton)("ScreenButtonRef").ButtonProperties)
                End If

                ' Go to ModifierWizard
                .Frame.Go(GetType(ButtonModifierChooseButtonModifierType))

                ' Show ModifierWizard
                If .ShowDialog(ParentForm) = DialogResult.OK Then
                    ' Add modifier to modifiers
                    Button.Modifiers.Add(.Frame.GetSession(Of Modifier)("ModifierRef"))

                    ' Update modifier group list
                    LoadData()
                End If
            End With
        End Using

        ' After the sub-wizard closes, the next page is chosen again from the button type, as in
        ' SetNextPage.
        SetNextPage()
    End Sub

    ''' <summary>
    '''  Handles the editing an existing modifier group
    ''' </summary>
    Private Sub cmdEditModifierGroup_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdModifyModifier.Click
        ' Runs the modify sub-wizard, which starts on a page that picks the modifier to change, so
        ' "ModifierRef" starts empty.
        Using wizard As New AeroWizard
            ' Configure wizard
            With wizard
                .Title = "Manage a Modifier"
                .HeaderImage = CyvoFen.MELVAVEL.Wizards.Resources.ButtonGreen.Button_Green_48x48

                ' Add session variables
                .Frame.WizardSession.Add("ConceptRef", Concept)
                .Frame.WizardSession.Add("ButtonRef", Button)
                ' Left empty because the modifier is chosen inside the nested wizard.
                .Frame.WizardSession.Add("ModifierRef", Nothing)
                .Frame.WizardSession.Add("WizardMode", WizardMode)
                .Frame.WizardSession.Add("ModifierWizardMode", WizardUtilities.WizardMode.WizardModify)

                ' Go to ModifierWizard
                .Frame.Go(GetType(ButtonModifierSelectModifier))

                ' Show ModifierGroupWizard
                If .ShowDialog(ParentForm) = DialogResult.OK Then

                    ' Update modifier group list
                    LoadData()
                End If
            End With
        End Using

        ' Runs whatever the dialog result, so the next page follows any change in modifier count.
        SetNextPage()
    End Sub

    ''' <summary>
    '''  Primarily for modifying existing modifier groups
    ''' </summary>
    Private Sub dgvButtonModifiers_CellDoubleClick(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles dgvButtonModifiers.CellDoubleClick
        ' Header clicks report a row index of -1 and are ignored.
        If e.RowIndex >= 0 Then
            Using wizard As New AeroWizard
                ' Configure wizard
                With wizard
                    .Title = "Manage a Modifier"
                    .HeaderImage = CyvoFen.MELVAVEL.Wizards.Resources.ButtonGreen.Button_Green_48x48

                    ' Add session variables
                    .Frame.WizardSession.Add("ConceptRef", Concept)
                    .Frame.WizardSession.Add("ButtonRef", Button)
                    ' The modifier is looked up by the Guid in the ModifierId cell of the first
                    ' selected row (not e.RowIndex), converted through its string form. That
                    ' lookup works because SeperateModifierByType gave every listed modifier a
                    ' non-empty ID.
                    .Frame.WizardSession.Add("ModifierRef", Button.Modifiers(New Guid(dgvButtonModifiers.SelectedRows(0).Cells(clmnModifierId.Index).Value.ToString())))
                    .Frame.WizardSession.Add("WizardMode", WizardMode)
                    .Frame.WizardSession.Add("ModifierWizardMode", WizardUtilities.WizardMode.WizardModify)

                    ' Go to ModifierWizard
                    .Frame.Go(GetType(ButtonModifierSelectModifyAction))

                    ' Show ModifierGroupWizard
                    If .ShowDialog(ParentForm) = DialogResult.OK Then

                        ' Update modifier group list
                        LoadData()
                    End If
                End With
            End Using

            ' Re-evaluates the next page after the nested wizard closes, whatever its result.
            SetNextPage()
        End If
    End Sub

    ''' <summary>
    ''' Swaps the selected row with the one above it, but only when both rows have the same type
    ''' value, so a modifier never leaves its type group.
    ''' </summary>
    Private Sub btnUp_Click(sender As System.Object, e As System.EventArgs) Handles btnUp.Click
        Dim currentModifier As Modifier
        Dim temp As Object
        Dim selectType As Integer
        Dim nextSelectType As Integer = -1

        ' The hidden Type column holds the integer modifier type and is compared with the
        ' neighbour's value below.
        selectType = CInt(dgvButtonModifiers.SelectedRows(0).Cells("clmnType").Value)

        ' The top row has nothing above it, so nothing happens there.
        If Not dgvButtonModifiers.SelectedRows(0).Index = 0 Then
            nextSelectType = CInt(dgvButtonModifiers.Rows(dgvButtonModifiers.SelectedRows(0).Index - 1).Cells("clmnType").Value)

            ' Rows of different types are not swapped; the click does nothing.
            If selectType = nextSelectType Then
                ' put the row above the clicked row into a temp holder
                temp = dgvButtonModifiers.Rows(dgvButtonModifiers.SelectedRows(0).Index - 1).Tag

                'keep the values of the above row in the holder table
                ModifierDataTable.Rows(0)("ModifierGroupName") = dgvButtonModifiers.Rows(dgvButtonModifiers.SelectedRows(0).Index - 1).Cells(clmnModifierGroupName.Index).Value
                ' Each cell of the upper row is copied into the holder row first, because the next
                ' block overwrites it.
                ModifierDataTable.Rows(0)("ModifierId") = dgvButtonModifiers.Rows(dgvButtonModifiers.SelectedRows(0).Index - 1).Cells(clmnModifierId.Index).Value
                ModifierDataTable.Rows(0)("ModifierGroupId") = dgvButtonModifiers.Rows(dgvButtonModifiers.SelectedRows(0).Index - 1).Cells(clmnModifierGroupId.Index).Value
                ModifierDataTable.Rows(0)("ModifierGroupDescription") = dgvButtonModifiers.Rows(dgvButtonModifiers.SelectedRows(0).Index - 1).Cells(clmnModifierGroupDescription.Index).Value
                ModifierDataTable.Rows(0)("ModifierGroupButtons") = dgvButtonModifiers.Rows(dgvButtonModifiers.SelectedRows(0).Index - 1).Cells(clmnModifierGroupButtons.Index).Value
                ModifierDataTable.Rows(0)("TypeDescription") = dgvButtonModifiers.Rows(dgvButtonModifiers.SelectedRows(0).Index - 1).Cells("clmnTypeDescription").Value
                ModifierDataTable.Rows(0)("Type") = dgvButtonModifiers.Rows(dgvButtonModifiers.SelectedRows(0).Index - 1).Cells("clmnType").Value

                'find the clicked row (button) and move it up
                dgvButtonModifiers.Rows(dgvButtonModifiers.SelectedRows(0).Index - 1).Cells(clmnModifierGroupName.Index).Value = dgvButtonModifiers.SelectedRows(0).Cells(clmnModifierGroupName.Index).Value
                dgvButtonModifiers.Rows(dgvButtonModifiers.SelectedRows(0).Index - 1).Cells(clmnModifierId.Index).Value = dgvButtonModifiers.SelectedRows(0).Cells(clmnModifierId.Index).Value
                dgvButtonModifiers.Rows(dgvButtonModifiers.SelectedRows(0).Index - 1).Cells(clmnModifierGroupId.Index).Value = dgvButtonModifiers.SelectedRows(0).Cells(clmnModifierGroupId.Index).Value
                dgvButtonModifiers.Rows(dgvButtonModifiers.SelectedRows(0).Index - 1).Cells(clmnModifierGroupDescription.Index).Value = dgvButtonModifiers.SelectedRows(0).Cells(clmnModifierGroupDescription.Index).Value
                dgvButtonModifiers.Rows(dgvButtonModifiers.SelectedRows(0).Index - 1).Cells(clmnModifierGroupButtons.Index).Value = dgvButtonModifiers.SelectedRows(0).Cells(clmnModifierGroupButtons.Index).Value
                dgvButtonModifiers.Rows(dgvButtonModifiers.SelectedRows(0).Index - 1).Cells("clmnTypeDescription").Value = dgvButtonModifiers.SelectedRows(0).Cells("clmnTypeDescription").Value
                dgvButtonModifiers.Rows(dgvButtonModifiers.SelectedRows(0).Index - 1).Cells("clmnType").Value = dgvButtonModifiers.SelectedRows(0).Cells("clmnType").Value
                ' The Tag moves with the cell values, so each Modifier object stays with its own
                ' row, which WizardPageLeave and the ID matching below rely on.
                dgvButtonModifiers.Rows(dgvButtonModifiers.SelectedRows(0).Index - 1).Tag = dgvButtonModifiers.SelectedRows(0).Tag

                'put the temp values into the selected row (button)
                dgvButtonModifiers.SelectedRows(0).Cells(clmnModifierGroupName.Index).Value = ModifierDataTable.Rows(0)("ModifierGroupName")
                dgvButtonModifiers.SelectedRows(0).Cells(clmnModifierId.Index).Value = ModifierDataTable.Rows(0)("ModifierId")
                dgvButtonModifiers.SelectedRows(0).Cells(clmnModifierGroupId.Index).Value = ModifierDataTable.Rows(0)("ModifierGroupId")
                dgvButtonModifiers.SelectedRows(0).Cells(clmnModifierGroupDescription.Index).Value = ModifierDataTable.Rows(0)("ModifierGroupDescription")
                dgvButtonModifiers.SelectedRows(0).Cells(clmnModifierGroupButtons.Index).Value = ModifierDataTable.Rows(0)("ModifierGroupButtons")
                dgvButtonModifiers.SelectedRows(0).Cells("clmnTypeDescription").Value = ModifierDataTable.Rows(0)("TypeDescription")
                dgvButtonModifiers.SelectedRows(0).Cells("clmnType").Value = ModifierDataTable.Rows(0)("Type")
                ' temp holds the upper row's original Tag, so the displaced Modifier now sits on
                ' the selected row.
                dgvButtonModifiers.SelectedRows(0).Tag = temp

                'check the session and correct the sequence numbers
                For Each currentModifier In Frame.GetSession(Of Button)("ButtonRef").Modifiers
                    ' The selection has not moved yet, so the upper row holds the modifier being
                    ' moved up. With the selected index at 3, that modifier (now at index 2) gets
                    ' 3 and the displaced one (at index 3) gets 4, keeping numbers 1-based.
                    If currentModifier.ID = CType(dgvButtonModifiers.Rows(dgvButtonModifiers.SelectedRows(0).Index - 1).Cells(clmnModifierId.Index).Value, Guid) Then
                        currentModifier.SequenceNumber = dgvButtonModifiers.SelectedRows(0).Index
                    ElseIf currentModifier.ID = CType(dgvButtonModifiers.SelectedRows(0).Cells(clmnModifierId.Index).Value, Guid) Then
                        currentModifier.SequenceNumber = dgvButtonModifiers.SelectedRows(0).Index + 1
                    End If
                Next

                ' Moves the selection with the modifier, so repeated clicks keep moving the same
                ' entry upward.
                dgvButtonModifiers.Rows(dgvButtonModifiers.SelectedRows(0).Index - 1).Selected = True
                dgvButtonModifiers.RefreshEdit()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Mirror of btnUp_Click: swaps the selected row with the one below it only when both rows have
    ''' the same type value.
    ''' </summary>
    Private Sub btnDown_Click(sender As System.Object, e As System.EventArgs) Handles btnDown.Click
        Dim currentModifier As Modifier
        Dim temp As Object
        Dim selectType As Integer
        Dim nextSelectType As Integer = -1

        selectType = CInt(dgvButtonModifiers.SelectedRows(0).Cells("clmnType").Value)

        ' The last row has nothing below it, so nothing happens there.
        If Not dgvButtonModifiers.SelectedRows(0).Index = dgvButtonModifiers.Rows.Count - 1 Then
            nextSelectType = CInt(dgvButtonModifiers.Rows(dgvButtonModifiers.SelectedRows(0).Index + 1).Cells("clmnType").Value)

            ' Rows of different types are not swapped; the click does nothing.
            If selectType = nextSelectType Then
                ' put the row below the clicked row into a temp holder
                temp = dgvButtonModifiers.Rows(dgvButtonModifiers.SelectedRows(0).Index + 1).Tag

                'keep the values of the below row in the holder table
                ModifierDataTable.Rows(0)("ModifierGroupName") = dgvButtonModifiers.Rows(dgvButtonModifiers.SelectedRows(0).Index + 1).Cells(clmnModifierGroupName.Index).Value
                ' The lower row's cells go into the holder row before the selected row's values
                ' overwrite them.
                ModifierDataTable.Rows(0)("ModifierId") = dgvButtonModifiers.Rows(dgvButtonModifiers.SelectedRows(0).Index + 1).Cells(clmnModifierId.Index).Value
                ModifierDataTable.Rows(0)("ModifierGroupId") = dgvButtonModifiers.Rows(dgvButtonModifiers.SelectedRows(0).Index + 1).Cells(clmnModifierGroupId.Index).Value
                ModifierDataTable.Rows(0)("ModifierGroupDescription") = dgvButtonModifiers.Rows(dgvButtonModifiers.SelectedRows(0).Index + 1).Cells(clmnModifierGroupDescription.Index).Value
                ModifierDataTable.Rows(0)("ModifierGroupButtons") = dgvButtonModifiers.Rows(dgvButtonModifiers.SelectedRows(0).Index + 1).Cells(clmnModifierGroupButtons.Index).Value
                ModifierDataTable.Rows(0)("TypeDescription") = dgvButtonModifiers.Rows(dgvButtonModifiers.SelectedRows(0).Index + 1).Cells("clmnTypeDescription").Value
                ModifierDataTable.Rows(0)("Type") = dgvButtonModifiers.Rows(dgvButtonModifiers.SelectedRows(0).Index + 1).Cells("clmnType").Value

                'find the clicked row (button) and move it down
                dgvButtonModifiers.Rows(dgvButtonModifiers.SelectedRows(0).Index + 1).Cells(clmnModifierGroupName.Index).Value = dgvButtonModifiers.SelectedRows(0).Cells(clmnModifierGroupName.Index).Value
                dgvButtonModifiers.Rows(dgvButtonModifiers.SelectedRows(0).Index + 1).Cells(clmnModifierId.Index).Value = dgvButtonModifiers.SelectedRows(0).Cells(clmnModifierId.Index).Value
                dgvButtonModifiers.Rows(dgvButtonModifiers.SelectedRows(0).Index + 1).Cells(clmnModifierGroupId.Index).Value = dgvButtonModifiers.SelectedRows(0).Cells(clmnModifierGroupId.Index).Value
                dgvButtonModifiers.Rows(dgvButtonModifiers.SelectedRows(0).Index + 1).Cells(clmnModifierGroupDescription.Index).Value = dgvButtonModifiers.SelectedRows(0).Cells(clmnModifierGroupDescription.Index).Value
                dgvButtonModifiers.Rows(dgvButtonModifiers.SelectedRows(0).Index + 1).Cells(clmnModifierGroupButtons.Index).Value = dgvButtonModifiers.SelectedRows(0).Cells(clmnModifierGroupButtons.Index).Value
                dgvButtonModifiers.Rows(dgvButtonModifiers.SelectedRows(0).Index + 1).Cells("clmnTypeDescription").Value = dgvButtonModifiers.SelectedRows(0).Cells("clmnTypeDescription").Value
                dgvButtonModifiers.Rows(dgvButtonModifiers.SelectedRows(0).Index + 1).Cells("clmnType").Value = dgvButtonModifiers.SelectedRows(0).Cells("clmnType").Value
                ' The Tag is swapped along with the cells so each Modifier stays attached to its
                ' own row.
                dgvButtonModifiers.Rows(dgvButtonModifiers.SelectedRows(0).Index + 1).Tag = dgvButtonModifiers.SelectedRows(0).Tag

                'put the temp values into the selected row (button)
                dgvButtonModifiers.SelectedRows(0).Cells(clmnModifierGroupName.Index).Value = ModifierDataTable.Rows(0)("ModifierGroupName")
                dgvButtonModifiers.SelectedRows(0).Cells(clmnModifierId.Index).Value = ModifierDataTable.Rows(0)("ModifierId")
                dgvButtonModifiers.SelectedRows(0).Cells(clmnModifierGroupId.Index).Value = ModifierDataTable.Rows(0)("ModifierGroupId")
                dgvButtonModifiers.SelectedRows(0).Cells(clmnModifierGroupDescription.Index).Value = ModifierDataTable.Rows(0)("ModifierGroupDescription")
                dgvButtonModifiers.SelectedRows(0).Cells(clmnModifierGroupButtons.Index).Value = ModifierDataTable.Rows(0)("ModifierGroupButtons")
                dgvButtonModifiers.SelectedRows(0).Cells("clmnTypeDescription").Value = ModifierDataTable.Rows(0)("TypeDescription")
                dgvButtonModifiers.SelectedRows(0).Cells("clmnType").Value = ModifierDataTable.Rows(0)("Type")
                ' temp holds the lower row's original Tag, which now belongs to the selected row.
                dgvButtonModifiers.SelectedRows(0).Tag = temp

                'check the session and correct the sequence numbers
                For Each currentModifier In Frame.GetSession(Of Button)("ButtonRef").Modifiers
                    ' The selection is still on the upper row, which now shows the displaced
                    ' modifier. With the selected index at 1, the moved modifier (now at index 2)
                    ' gets 3 and the displaced one (at index 1) gets 2.
                    If currentModifier.ID = CType(dgvButtonModifiers.Rows(dgvButtonModifiers.SelectedRows(0).Index + 1).Cells(clmnModifierId.Index).Value, Guid) Then
                        currentModifier.SequenceNumber = dgvButtonModifiers.SelectedRows(0).Index + 2
                    ElseIf currentModifier.ID = CType(dgvButtonModifiers.SelectedRows(0).Cells(clmnModifierId.Index).Value, Guid) Then
                        currentModifier.SequenceNumber = dgvButtonModifiers.SelectedRows(0).Index + 1
                    End If
                Next

                ' Moves the selection down with the modifier so repeated clicks keep moving it.
                dgvButtonModifiers.Rows(dgvButtonModifiers.SelectedRows(0).Index + 1).Selected = True
                dgvButtonModifiers.RefreshEdit()
            End If
        End If
    End Sub

    Private Sub lnkWhatDoTheseSettingsDo_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkWhatDoTheseSettingsDo.LinkClicked
        ' Title and text for this dialog are set in SetPropertiesFromResource on each page entry.
        Frame.HelpDialog.Show()
    End Sub

    ''' <summary>
    ''' Sets NextPage, the page that follows directly, and for most button types also
    ''' "ButtonNextPage" in the session, a page that later steps use.
    ''' </summary>
    Private Sub SetNextPage()
        Select Case Button.ButtonType
            ' For this type and PromptForAmount: with modifiers the next page is
            ' ButtonSelectPopupType; without them it is ButtonSaveExit in multi-record change mode
            ' and ButtonSelectProject otherwise.
            Case Button.ButtonTypes.ChangeSecurity
                Frame.WizardSession.Item("ButtonNextPage") = GetType(ButtonSelectAdvancedOptions)
                ' Only this branch refreshes the session's button properties.
                Frame.WizardSession.Item("ButtonPropertiesRef") = Button.Properties
                If Button.Modifiers.Count > 0 Then
                    NextPage = GetType(ButtonSelectPopupType)
                ElseIf WizardMode = WizardUtilities.WizardMode.WizardMultiRecordChange Then
                    NextPage = GetType(ButtonSaveExit)
                Else
                    NextPage = GetType(ButtonSelectProject)
                End If
            Case Button.ButtonTypes.PromptForAmount
                Frame.WizardSession.Item("ButtonNextPage") = GetType(ButtonSelectAdvancedModifierOptions)
                If Button.Modifiers.Count > 0 Then
                    NextPage = GetType(ButtonSelectPopupType)
                ElseIf WizardMode = WizardUtilities.WizardMode.WizardMultiRecordChange Then
                    NextPage = GetType(ButtonSaveExit)
                Else
                    NextPage = GetType(ButtonSelectProject)
                End If
            ' Function-call buttons go to project selection whatever their modifier count.
            Case Button.ButtonTypes.FunctionCall
                Frame.WizardSession.Item("ButtonNextPage") = GetType(ButtonFunctionSelectAdvancedOptions)
                NextPage = GetType(ButtonSelectProject)
            ' Coupon buttons leave "ButtonNextPage" untouched; the next page depends on modifiers
            ' first, then on the coupon stored in the session.
            Case Button.ButtonTypes.Coupon
                If Button.Modifiers.Count > 0 Then
                    NextPage = GetType(ButtonSelectPopupType)
                ElseIf Not (Frame.WizardSession.Item("CurrentCoupon") Is Nothing) Then
                    Dim curCoupon As Coupon = CType(Frame.WizardSession.Item("CurrentCoupon"), Coupon)
                    ' Merchandise, MisReadable and Welfare coupons, and open-dollar coupons of
                    ' other types, get the memo page; any other coupon goes straight to save and
                    ' exit.
                    Select Case curCoupon.CouponType
                        Case Coupon.CouponTypes.Merchandise
                            NextPage = GetType(CouponChooseMemoOption)
                        Case Coupon.CouponTypes.MisReadable
                            NextPage = GetType(CouponChooseMemoOption)
                        Case Coupon.CouponTypes.Welfare
                            NextPage = GetType(CouponChooseMemoOption)
                        Case Else
                            If curCoupon.IsOpenDollar Then
                                NextPage = GetType(CouponChooseMemoOption)
                            Else
                                NextPage = GetType(CouponSaveExit)
                            End If
                    End Select
                Else
                    ' With no modifiers and no current coupon in the session, the wizard goes to
                    ' save and exit.
                    NextPage = GetType(CouponSaveExit)
                End If
            Case Else
                ' Any other button type saves and exits after project selection.
                Frame.WizardSession.Item("ButtonNextPage") = GetType(ButtonSaveExit)
                NextPage = GetType(ButtonSelectProject)
        End Select
    End Sub

    Private Sub SetPropertiesFromResource()
        Title = "Set up button modifiers"
        ' In modify mode the header uses the managing text, otherwise the adding text, both
        ' formatted with the button name.
        If WizardMode = WizardUtilities.WizardMode.WizardModify Then
            HeaderTitle = String.Format(CyvoFen.MELVAVEL.Wizards.Resources.Generic.Text.WizardHeader_Managing, Button.Name)
        Else
            HeaderTitle = String.Format(CyvoFen.MELVAVEL.Wizards.Resources.Generic.Text.WizardHeader_Adding, Button.Name)
        End If
        cmdAddModifier.Image = CyvoFen.MELVAVEL.Wizards.Resources.ButtonGreen.Button_Green_Green_Add_48x48
        cmdModifyModifier.Image = CyvoFen.MELVAVEL.Wizards.Resources.ButtonGreen.Button_Green_Settings_48x48
        cmdModifyModifier.Text = CyvoFen.MELVAVEL.Wizards.Resources.Buttons.Text.ModifierSelectAction_CmdModifyModifierText
        cmdModifyModifier.Description = CyvoFen.MELVAVEL.Wizards.Resources.Buttons.Text.ModifierSelectAction_CmdModifyModifierDescription
        lnkWhatDoTheseSettingsDo.Text = CyvoFen.MELVAVEL.Wizards.Resources.Buttons.Text.ModifierSelectAction_HelpLinkText
        ' Must run after the link text is set, since the help dialog title copies it.
        Frame.HelpDialog.Title = lnkWhatDoTheseSettingsDo.Text
        Frame.HelpDialog.HelpText = CyvoFen.MELVAVEL.Wizards.Resources.Buttons.Text.ModifierSelectAction_HelpText
    End Sub

    ''' <summary>
    ''' Fills the type dictionaries from the button's modifiers in SequenceNumber order;
    ''' PopulateGrid relies on that insertion order for row order within each type.
    ''' </summary>
    Private Sub SeperateModifierByType()
        For Each currentModifier In From c As Modifier In Frame.GetSession(Of Button)("ButtonRef").Modifiers Order By c.SequenceNumber
            ' A modifier with no ID gets a new Guid, recorded in listOfGuid so WizardPageLeave can
            ' reset it later.
            If currentModifier.ID = Guid.Empty Then
                currentModifier.ID = Guid.NewGuid
                listOfGuid.Add(currentModifier.ID)
            End If
            ' A type outside these five cases goes into no dictionary and so gets no grid row.
            Select Case currentModifier.Type
                Case Modifier.ModifierTypes.MustSelect
                    ' ContainsKey guards against the exception Dictionary.Add throws on a
                    ' duplicate key when the same dictionaries are filled again without being
                    ' recreated.
                    If Not Frame.GetSession(Of Dictionary(Of Modifier, Integer))("mustselect").ContainsKey(currentModifier) Then
                        Frame.GetSession(Of Dictionary(Of Modifier, Integer))("mustselect").Add(currentModifier, currentModifier.SequenceNumber)
                    End If
                Case Modifier.ModifierTypes.MaySelectMultiple
                    If Not Frame.GetSession(Of Dictionary(Of Modifier, Integer))("mayselectmultiple").ContainsKey(currentModifier) Then
                        Frame.GetSession(Of Dictionary(Of Modifier, Integer))("mayselectmultiple").Add(currentModifier, currentModifier.SequenceNumber)
                    End If
                Case Modifier.ModifierTypes.MaySelectOnlyOne
                    If Not Frame.GetSession(Of Dictionary(Of Modifier, Integer))("mayselectonlyone").ContainsKey(currentModifier) Then
                        Frame.GetSession(Of Dictionary(Of Modifier, Integer))("mayselectonlyone").Add(currentModifier, currentModifier.SequenceNumber)
                    End If
                Case Modifier.ModifierTypes.MaySelectOne
                    If Not Frame.GetSession(Of Dictionary(Of Modifier, Integer))("mayselectone").ContainsKey(currentModifier) Then
                        Frame.GetSession(Of Dictionary(Of Modifier, Integer))("mayselectone").Add(currentModifier, currentModifier.SequenceNumber)
                    End If
                Case Modifier.ModifierTypes.ComboIndicator
                    If Not Frame.GetSession(Of Dictionary(Of Modifier, Integer))("combo").ContainsKey(currentModifier) Then
                        Frame.GetSession(Of Dictionary(Of Modifier, Integer))("combo").Add(currentModifier, currentModifier.SequenceNumber)
                    End If
            End Select
        Next
    End Sub

    ''' <summary>
    '''  Loads the data for the selected modifier groups.
    ''' </summary>
    Private Sub LoadData()

        ' Replaces existing dictionaries with empty ones before refilling, so modifiers removed
        ' from the button do not linger in the grid.
        If Not Frame.WizardSession("mustselect") Is Nothing Then
            CreateModifierDictionary()
        End If

        SeperateModifierByType()

        'populate datagridview
        dgvButtonModifiers.Rows.Clear()

        ' The reorder buttons appear only when the button has at least one modifier.
        btnUp.Visible = Button.Modifiers.Count > 0
        btnDown.Visible = Button.Modifiers.Count > 0

        ' Modifying needs both an existing modifier group in the concept and at least one modifier
        ' on the button.
        If Concept.ModifierGroups.Count = 0 OrElse Button.Modifiers.Count = 0 Then
            cmdModifyModifier.Enabled = False
        Else
            cmdModifyModifier.Enabled = True
        End If

        ' Adding needs a modifier group and fewer than 15 modifiers: 14 leaves the add button
        ' enabled, 15 disables it.
        cmdAddModifier.Enabled = Concept.ModifierGroups.Count > 0 _
            AndAlso Button.Modifiers.Count < 15

        ' Missing modifier groups take priority over the 15-modifier limit; every other case
        ' clears the message.
        If Concept.ModifierGroups.Count = 0 Then
            lblErrorMessage.Text = "There are no existing modifier groups. Please create one."
        ElseIf Button.Modifiers.Count >= 15 Then
            lblErrorMessage.Text = "* The maximum amount of modifiers have been created."
        ElseIf Button.Modifiers.Count = 0 Then
            lblErrorMessage.Text = String.Empty
        Else
            lblErrorMessage.Text = String.Empty
        End If
        ' The label is shown only when a message was set above.
        lblErrorMessage.Visible = lblErrorMessage.Text.Length > 0

        cmdModifyModifier.Description = "Modify or remove existing modifiers in this group."
        cmdModifyModifier.Invalidate()

        ' Runs after the rows are cleared, so the grid holds exactly the current dictionary
        ' contents.
        PopulateGrid()

        ' Column-header sorting is turned off because grid order is the sequence order written
        ' back on leave, and the up/down swaps expect same-type rows to be adjacent.
        For Each column As DataGridViewColumn In dgvButtonModifiers.Columns
            dgvButtonModifiers.Columns(column.Index).SortMode = DataGridViewColumnSortMode.NotSortable
        Next

    End Sub

    ''' <summary>
    ''' Adds one row per dictionary entry in fixed type order. The value array order must match the
    ''' grid's column order: group name, modifier ID, group ID, description, button names, type
    ''' text, type value. Rows.Add returns the new row's index, used to attach the Modifier as that
    ''' row's Tag.
    ''' </summary>
    Private Sub PopulateGrid()
        For Each currentModifier As Modifier In Frame.GetSession(Of Dictionary(Of Modifier, Integer))("mustselect").Keys
            dgvButtonModifiers.Rows(dgvButtonModifiers.Rows.Add(New Object() {currentModifier.ModifierGroup.Name, _
                                                                              currentModifier.ID, _
                                                                              currentModifier.ModifierGroupId, _
                                                                              currentModifier.ModifierGroup.Description, _
                                                                              GetModifierGroupButtons(currentModifier.ModifierGroupButtons), _
                                                                              ModifierTypeToString(currentModifier.Type), _
                                                                              currentModifier.Type})). _
                                                        Tag = currentModifier
        Next
        For Each currentModifier As Modifier In Frame.GetSession(Of Dictionary(Of Modifier, Integer))("mayselectmultiple").Keys
            dgvButtonModifiers.Rows(dgvButtonModifiers.Rows.Add(New Object() {currentModifier.ModifierGroup.Name, _
                                                                          currentModifier.ID, _
                                                                          currentModifier.ModifierGroupId, _
                                                                          currentModifier.ModifierGroup.Description, _
                                                                          GetModifierGroupButtons(currentModifier.ModifierGroupButtons), _
                                                                          ModifierTypeToString(currentModifier.Type), _
                                                                          currentModifier.Type})). _
                                                    Tag = currentModifier
        Next
        For Each currentModifier As Modifier In Frame.GetSession(Of Dictionary(Of Modifier, Integer))("mayselectonlyone").Keys
            dgvButtonModifiers.Rows(dgvButtonModifiers.Rows.Add(New Object() {currentModifier.ModifierGroup.Name, _
                                                                          currentModifier.ID, _
                                                                          currentModifier.ModifierGroupId, _
                                                                          currentModifier.ModifierGroup.Description, _
                                                                          GetModifierGroupButtons(currentModifier.ModifierGroupButtons), _
                                                                          ModifierTypeToString(currentModifier.Type), _
                                                                          currentModifier.Type})). _
                                                    Tag = currentModifier
        Next
        For Each currentModifier As Modifier In Frame.GetSession(Of Dictionary(Of Modifier, Integer))("mayselectone").Keys
            dgvButtonModifiers.Rows(dgvButtonModifiers.Rows.Add(New Object() {currentModifier.ModifierGroup.Name, _
                                                                          currentModifier.ID, _
                                                                          currentModifier.ModifierGroupId, _
                                                                          currentModifier.ModifierGroup.Description, _
                                                                          GetModifierGroupButtons(currentModifier.ModifierGroupButtons), _
                                                                          ModifierTypeToString(currentModifier.Type), _
                                                                          currentModifier.Type})). _
                                                    Tag = currentModifier
        Next
        For Each currentModifier As Modifier In Frame.GetSession(Of Dictionary(Of Modifier, Integer))("combo").Keys
            dgvButtonModifiers.Rows(dgvButtonModifiers.Rows.Add(New Object() {currentModifier.ModifierGroup.Name, _
                                                                          currentModifier.ID, _
                                                                          currentModifier.ModifierGroupId, _
                                                                          currentModifier.ModifierGroup.Description, _
                                                                          GetModifierGroupButtons(currentModifier.ModifierGroupButtons), _
                                                                          ModifierTypeToString(currentModifier.Type), _
                                                                          currentModifier.Type})). _
                                                    Tag = currentModifier
        Next
    End Sub


    ''' <summary>
    ''' Builds the holder table used by the swap handlers, with one column per swapped grid column,
    ''' and stores it in the session under "Modifier.DataTable".
    ''' </summary>
    Private Sub CreateDataTable()
        Dim DataTable As New DataTable
        Dim newRow As DataRow

        With DataTable.Columns
            .Add("ModifierGroupName")
            .Add("ModifierId", GetType(Guid))
            .Add("ModifierGroupId", GetType(Guid))
            .Add("ModifierGroupDescription")
            .Add("ModifierGroupButtons")
            .Add("TypeDescription", GetType(String))
            .Add("Type", GetType(Integer))
        End With

        ' Only one row is ever used; ModifierId and ModifierGroupDescription are not given
        ' starting values here and start empty.
        newRow = DataTable.NewRow()
        newRow("ModifierGroupName") = String.Empty
        newRow("ModifierGroupId") = Guid.Empty
        newRow("ModifierGroupButtons") = String.Empty
        newRow("TypeDescription") = String.Empty
        newRow("Type") = 0
        DataTable.Rows.Add(newRow)

        Frame.WizardSession.Item("Modifier.DataTable") = DataTable
    End Sub

    ''' <summary>
    ''' Joins the names of the group's buttons with ", ": buttons named Small and Large give "Small,
    ''' Large", and an empty list gives an empty string.
    ''' </summary>
    Private Function GetModifierGroupButtons(ByVal modGroupButtons As Cyvofen.MELVAVEL.DataObjects.UniqueObjectList(Of Cyvofen.MELVAVEL.DataObjects.ModifierGroupButton)) As String

        Dim retVal As New Text.StringBuilder

        For Each btn As Cyvofen.MELVAVEL.DataObjects.ModifierGroupButton In modGroupButtons
            ' A separator is added only once some text is present, so no comma precedes the first
            ' name.
            If retVal.Length > 0 Then 'times more than once in the loop
                retVal.Append(", ")
            End If
            retVal.Append(btn.Button.Name)
        Next

        Return retVal.ToString

    End Function

    ''' <summary>
    ''' Stores five empty dictionaries in the session under the keys that SeperateModifierByType
    ''' fills and PopulateGrid reads, replacing any from before.
    ''' </summary>
    Private Sub CreateModifierDictionary()
        Frame.WizardSession.Item("mustselect") = New Dictionary(Of Modifier, Integer)
        Frame.WizardSession.Item("mayselectmultiple") = New Dictionary(Of Modifier, Integer)
        Frame.WizardSession.Item("mayselectonlyone") = New Dictionary(Of Modifier, Integer)
        Frame.WizardSession.Item("mayselectone") = New Dictionary(Of Modifier, Integer)
        Frame.WizardSession.Item("combo") = New Dictionary(Of Modifier, Integer)
    End Sub

#End Region 'Methods

End Class
