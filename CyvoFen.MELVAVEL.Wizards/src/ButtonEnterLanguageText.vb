' Wizard page where the user types a translated name for a button in each active, non-default
' language of the concept. On entering, it reads from the wizard session the Button, or the
' ScreenButton when no Button is stored, plus an optional ButtonItemList. It then fills the grid
' with one row per item and language and picks the next page from the button type and wizard mode.
' On leaving, it clears the affected LanguageStrings dictionaries and rebuilds them from the grid,
' so what the grid holds at that moment becomes the saved translations. All reads and writes go
' through session objects shared with the other wizard pages.
Imports TorreTo.Shell.Wizard
Imports CyvoFen.MELVAVEL.DataObjects
Imports CyvoFen.MELVAVEL.Wizards.Resources
Imports TorreTo.Data

Public Class ButtonEnterLanguageText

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

    Private ReadOnly Property ButtonProperties() As ButtonProperties
        Get
            Return Me.Frame.GetSession(Of ButtonProperties)("ButtonPropertiesRef")
        End Get
    End Property

    ''' <summary>
    ''' Reads Button from the session again and takes its Name, so it only works when a Button is
    ''' stored; both callers check Button IsNot Nothing first.
    ''' </summary>
    Private ReadOnly Property ButtonName() As String
        Get
            Return Me.Frame.GetSession(Of Button)("ButtonRef").Name
        End Get
    End Property

    Private ReadOnly Property WizardMode() As WizardUtilities.WizardMode
        Get
            Return Me.Frame.GetSession(Of WizardUtilities.WizardMode)("WizardMode")
        End Get
    End Property

    ''' <summary>
    ''' Unlike the other properties this indexes WizardSession directly. A Nothing result means
    ''' there is no item list, and LoadData and the leave handler then work on the single Button or
    ''' ScreenButton instead.
    ''' </summary>
    Private Property ButtonItemList() As Dictionary(Of System.Guid, Button)
        Get
            Return DirectCast(Me.Frame.WizardSession("ButtonItemsRef"), Dictionary(Of System.Guid, Button))
        End Get
        Set(ByVal value As Dictionary(Of System.Guid, Button))
            Me.Frame.WizardSession("ButtonItemsRef") = value
        End Set
    End Property

#Region "Form Control Methods"
    Private Sub ButtonEnterLanguageText_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Me.Dock = System.Windows.Forms.DockStyle.Fill
    End Sub

    Private Sub ButtonEnterLanguageText_WizardPageEnter(ByVal sender As Object, ByVal e As TorreTo.Shell.Wizard.PageEventArgs) Handles Me.WizardPageEnter
        Cursor.Current = Cursors.WaitCursor

        ' Header, grid and next page are rebuilt on every entry, so changes made on earlier pages,
        ' such as the button type, mode or item list, are picked up when the user comes back to
        ' this page.
        SetPropertiesFromResource()
        LoadData()
        ' Both columns are greyed through their DefaultCellStyle, so the colour applies to every
        ' row LoadData just added.
        dgvLanguageStrings.Columns(clmnLanguageName.Index).DefaultCellStyle.BackColor = System.Drawing.Color.Gainsboro
        dgvLanguageStrings.Columns(clmnButtonDescription.Index).DefaultCellStyle.BackColor = System.Drawing.Color.Gainsboro
        SetNextPage()
        Cursor.Current = Cursors.Default
    End Sub

    Private Sub ButtonEnterLanguageText_WizardPageLeave(ByVal sender As Object, ByVal e As TorreTo.Shell.Wizard.PageEventArgs) Handles Me.WizardPageLeave

        ' If evaluates only the chosen branch, so ScreenButton is not read when a Button is
        ' present. In item-list mode no row writes to the owner's dictionary, so after this Clear
        ' it stays empty.
        Dim ownerStrings As Dictionary(Of System.Guid, Dictionary(Of String, String)) = If(Me.Button IsNot Nothing, Button.LanguageStrings, ScreenButton.LanguageStrings)
        ' The dictionaries are rebuilt from the grid on every leave. A row whose Name cell is
        ' empty adds no entry, so clearing a name in the grid removes that language's
        ' translation.
        ownerStrings.Clear()
        ' Every item's translations are cleared before any row is written, so an item whose rows
        ' were all left blank ends with no entries.
        If ButtonItemList IsNot Nothing Then
            For Each item As Button In ButtonItemList.Values
                item.LanguageStrings.Clear()
            Next
        End If
        'copies text from the grid to the LanguageStrings dictionary
        For Each row As DataGridViewRow In dgvLanguageStrings.Rows
            If row.Cells(clmnItemName.Index).Value.ToString().Length > 0 Then
                ' With an item list, each row's text goes to the Button in ButtonItemList whose
                ' key matches the row's ItemId, not to the session Button or ScreenButton. The
                ' ItemId and LanguageId cells must hold Guid text because they are parsed back
                ' with New Guid. Each entry is keyed by language, with an empty Description.
                Dim rowStrings As Dictionary(Of System.Guid, Dictionary(Of String, String)) = ownerStrings
                ' Precondition: the row's ItemId must be a key of ButtonItemList, or the Item
                ' lookup throws KeyNotFoundException.
                If ButtonItemList IsNot Nothing Then rowStrings = ButtonItemList.Item(New System.Guid(row.Cells(clmnItemId.Index).Value.ToString)).LanguageStrings
                ' Dictionary.Add throws on a duplicate key. LoadData makes one row per item and
                ' language, and the dictionaries were cleared above, so each language key is added
                ' once per owner.
                rowStrings.Add(New System.Guid(row.Cells(clmnLanguageId.Index).Value.ToString()), New Dictionary(Of String, String))
                ' LoadData later reads back only the Name key of each language entry.
                rowStrings.Item(New System.Guid(row.Cells(clmnLanguageId.Index).Value.ToString())).Add("Name", row.Cells(clmnItemName.Index).Value.ToString())
                rowStrings.Item(New System.Guid(row.Cells(clmnLanguageId.Index).Value.ToString())).Add("Description", String.Empty)
            End If
        Next

    End Sub

    Private Sub lnkHelpText_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkHelpText.LinkClicked
        Me.Frame.HelpDialog.Show()
    End Sub
#End Region

#Region "Data Operation Methods"
    ''' <summary>
    ''' Fills the grid with one row per item and per active, non-default language. Example: 3 items
    ''' and 4 active languages, one of them default, give 3 × 3 = 9 rows; without an item list, the
    ''' same languages give 3 rows.
    ''' </summary>
    Private Sub LoadData()
        ' Needed because LoadData runs on every page entry; without it rows would pile up each
        ' time the user returns.
        dgvLanguageStrings.Rows.Clear()
        If ButtonItemList IsNot Nothing Then
            Dim table As New DataTable("ButtonItemList")
            With table
                .Columns.Add("ButtonName")
                .Columns.Add("ButtonDescription")
                .Columns.Add("ItemNumber", Type.GetType("System.Int32"))
                .Columns.Add("ItemName")
                .Columns.Add("ItemDescription")
                .Columns.Add("ItemId")
            End With
            With table
                For Each cap As Button In ButtonItemList.Values
                    ' The default language gets no row, so the leave handler never writes an entry
                    ' for it.
                    For Each obj As Language In Concept.Languages.GetActive
                        If Not obj.IsDefault Then
                            If Button IsNot Nothing Then
                                If Not cap.LanguageStrings.ContainsKey(obj.ID) Then
                                    ' Rows.Add fills cells in column order, so these six values
                                    ' must follow the designer's column order. A language with no
                                    ' stored entry starts with an empty name. In item-list mode
                                    ' every item row shows the parent button's description, not
                                    ' the item's.
                                    dgvLanguageStrings.Rows.Add(cap.ItemID, cap.Name.ToString, obj.ID, obj.Name, String.Empty, Button.Description)
                                Else
                                    dgvLanguageStrings.Rows.Add(cap.ItemID, cap.Name.ToString, obj.ID, obj.Name, cap.LanguageStrings(obj.ID)("Name"), Button.Description)
                                End If
                            Else
                                If Not cap.LanguageStrings.ContainsKey(obj.ID) Then
                                    ' Without a Button, the description comes from the Button
                                    ' wrapped by the ScreenButton.
                                    dgvLanguageStrings.Rows.Add(cap.ItemID, cap.Name.ToString, obj.ID, obj.Name, String.Empty, ScreenButton.Button.Description)
                                Else
                                    dgvLanguageStrings.Rows.Add(cap.ItemID, cap.Name.ToString, obj.ID, obj.Name, cap.LanguageStrings(obj.ID)("Name"), ScreenButton.Button.Description)
                                End If
                            End If
                        End If
                    Next
                Next
            End With
        Else
            For Each obj As Language In Concept.Languages.GetActive()
                If Not obj.IsDefault Then
                    If Button IsNot Nothing Then
                        If Not Button.LanguageStrings.ContainsKey(obj.ID) Then
                            dgvLanguageStrings.Rows.Add(Button.ItemID, Button.Name.ToString, obj.ID, obj.Name, String.Empty, Button.Description)
                        Else
                            dgvLanguageStrings.Rows.Add(Button.ItemID, Button.Name.ToString, obj.ID, obj.Name, Button.LanguageStrings(obj.ID)("Name"), Button.Description)
                        End If
                    Else
                        If Not ScreenButton.LanguageStrings.ContainsKey(obj.ID) Then
                            ' ItemID and description come from the ScreenButton's wrapped Button,
                            ' but the name shown is the ScreenButton's own Name.
                            dgvLanguageStrings.Rows.Add(ScreenButton.Button.ItemID, ScreenButton.Name.ToString, obj.ID, obj.Name, String.Empty, ScreenButton.Button.Description)
                        Else
                            dgvLanguageStrings.Rows.Add(ScreenButton.Button.ItemID, ScreenButton.Name.ToString, obj.ID, obj.Name, ScreenButton.LanguageStrings(obj.ID)("Name"), ScreenButton.Button.Description)
                        End If
                    End If
                End If
            Next
        End If

    End Sub

#End Region

#Region " Wizard Page Methods "

    ''' <summary>
    ''' Sets the page title, the header naming the button being edited, and the help dialog
    ''' contents.
    ''' </summary>
    Private Sub SetPropertiesFromResource()

        Me.Title = "Assign a new name for each language"

        ' Modify mode uses the Managing header; any other mode value falls to the Adding header.
        Select Case WizardMode
            Case WizardUtilities.WizardMode.WizardModify
                If Button IsNot Nothing Then
                    Me.HeaderTitle = String.Format(Resources.Generic.Text.WizardHeader_Managing, Me.ButtonName)
                Else
                    Me.HeaderTitle = String.Format(Resources.Generic.Text.WizardHeader_Managing, ScreenButton.Name)
                End If
            Case Else
                If Button IsNot Nothing Then
                    Me.HeaderTitle = String.Format(Resources.Generic.Text.WizardHeader_Adding, Me.ButtonName)
                Else
                    Me.HeaderTitle = String.Format(Resources.Generic.Text.WizardHeader_Adding, ScreenButton.Name)
                End If
        End Select

        ' The help dialog title is taken from the link label, so the two always show the same
        ' text.
        Me.Frame.HelpDialog.Title = lnkHelpText.Text
        Me.Frame.HelpDialog.HelpText = Buttons.Text.ButtonEnterLanguageText_HelpText
    End Sub

    ''' <summary>
    ''' Chooses the page after this one from the session ButtonType. In modify mode it also uses the
    ''' stored ButtonProperties function. Outside modify mode it sends the user to a page that picks
    ''' that function.
    ''' </summary>
    Private Sub SetNextPage()
        Select Case Me.Frame.GetSession(Of Button.ButtonTypes)("ButtonType")
            Case Button.ButtonTypes.ItemFunction
                NextPage = GetType(ButtonChooseTaxType)
            Case Button.ButtonTypes.Modifier
                NextPage = GetType(ButtonChooseModifierType)
            Case Button.ButtonTypes.ModifierFunction
                If WizardMode = WizardUtilities.WizardMode.WizardModify Then
                    ' Modifier functions not listed here leave NextPage as it already was.
                    Select Case ButtonProperties.ModifierFunction
                        Case ButtonProperties.ModifierFunctions.LinkMemos, ButtonProperties.ModifierFunctions.Memos
                            NextPage = GetType(ButtonFunctionChooseMemoOption)
                        Case ButtonProperties.ModifierFunctions.UserMessage, ButtonProperties.ModifierFunctions.Prompt, ButtonProperties.ModifierFunctions.Amount
                            ' Records ButtonSaveExit in the session under ButtonNextPage before
                            ' routing to ButtonSelectProject; the Modifier function type below
                            ' routes there without setting it.
                            Me.Frame.WizardSession("ButtonNextPage") = GetType(ButtonSaveExit)
                            NextPage = GetType(ButtonSelectProject)
                        Case ButtonProperties.ModifierFunctions.PrepSequence
                            NextPage = GetType(ButtonSelectPrepSequence)
                        Case ButtonProperties.ModifierFunctions.Ordering
                            NextPage = GetType(ButtonFunctionChooseOrdering)
                    End Select
                Else
                    NextPage = GetType(ButtonFunctionSelectModifierFunctionType)
                End If
            Case Button.ButtonTypes.Function
                If WizardMode = WizardUtilities.WizardMode.WizardModify Then
                    Select Case ButtonProperties.FunctionType
                        ' These function types need no further settings page, so they go straight
                        ' to project selection.
                        Case ButtonProperties.FunctionTypes.PrintRemove, ButtonProperties.FunctionTypes.PrintSelectively, ButtonProperties.FunctionTypes.Finalize, ButtonProperties.FunctionTypes.FloorPlan, ButtonProperties.FunctionTypes.Timer, ButtonProperties.FunctionTypes.Void, ButtonProperties.FunctionTypes.ZeroTax, ButtonProperties.FunctionTypes.Import
                            Me.Frame.WizardSession("ButtonNextPage") = GetType(ButtonSaveExit)
                            NextPage = GetType(ButtonSelectProject)
                        Case ButtonProperties.FunctionTypes.Modifier
                            ' A Button goes on to choose a modifier action; a ScreenButton skips
                            ' that step and goes to project selection.
                            If Not Button Is Nothing Then
                                NextPage = GetType(ButtonModifierSelectAction)
                            Else
                                NextPage = GetType(ButtonSelectProject)
                            End If
                        Case ButtonProperties.FunctionTypes.Menu
                            NextPage = GetType(ButtonFunctionSelectMenu)
                        Case ButtonProperties.FunctionTypes.Screen
                            NextPage = GetType(ButtonFunctionSelectScreen)
                        Case ButtonProperties.FunctionTypes.FunctionTimedPrice
                            NextPage = GetType(ButtonFunctionEnterTimedPrice)
                        Case ButtonProperties.FunctionTypes.FunctionAdjustment
                            NextPage = GetType(ButtonFunctionEnterAdjustments)
                        Case ButtonProperties.FunctionTypes.PriceLevel
                            NextPage = GetType(ButtonFunctionSelectPriceLevel)
                        Case ButtonProperties.FunctionTypes.Print
                            NextPage = GetType(ButtonChoosePrintOptions)
                    End Select
                Else
                    NextPage = GetType(ButtonFunctionSelectType)
                End If
            ' Any other button type, including one not set in the session, goes directly to
            ' ButtonSaveExit.
            Case Else
                NextPage = GetType(ButtonSaveExit)
        End Select
    End Sub
#End Region

End Class
