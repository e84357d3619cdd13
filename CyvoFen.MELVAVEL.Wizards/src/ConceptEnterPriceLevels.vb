' Wizard page where the user enters, renames and deletes the price levels of the concept held in
' the wizard session. The grid's event handlers edit Concept.PriceLevels directly. Grid rows and
' list entries share indexes, because LoadData adds rows in list order and new rows are appended,
' so each handler uses a row index as a list index. A session map from price number to an in-use
' flag, built on Load, lets a new row reuse the lowest freed number before going past the highest.
' ValidateForm checks the count and the names, and SetNextPage picks the following page from a
' session flag.
Imports TorreTo.Shell.Wizard
Imports CyvoFen.MELVAVEL.DataObjects
Imports TorreTo.Data

Public Class ConceptEnterPriceLevels
    Inherits SegoeUIWizardPage

#Region "Private Properties"

    ''' <summary>
    ''' The concept being edited, read from the session key "ConceptRef"; every handler reads and
    ''' changes its PriceLevels list in place.
    ''' </summary>
    Private ReadOnly Property Concept() As Concept
        Get
            Return Me.Frame.GetSession(Of Concept)("ConceptRef")
        End Get
    End Property

    ''' <summary>
    ''' Map from price number to True when a level uses it or False once freed; rebuilt on each Load
    ''' and kept current by the add and delete handlers.
    ''' </summary>
    Private ReadOnly Property PriceLevelNumbers() As Hashtable
        Get
            Return Me.Frame.GetSession(Of Hashtable)("PriceLevelNumbers")
        End Get
    End Property

#End Region

#Region "Private Methods"

    Private Sub ConceptEnterPriceLevels_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim priceNumbers As New Hashtable
        Dim cntr As Integer = 1
        ' Starts with an empty map so the add handler finds one even when the concept has no
        ' levels yet.
        Me.Frame.WizardSession("PriceLevelNumbers") = New Hashtable
        With Concept
            If .PriceLevels.Count > 0 Then
                ' Keys run from 1 to the highest level number. Numbers no level uses stay False so
                ' they can be reused, e.g. levels 1 and 3 give {1:True, 2:False, 3:True}.
                For cntr = 1 To .PriceLevels.Max(Function(level) level.PriceNumber)
                    priceNumbers.Add(cntr, False)
                Next

                'Now set the entered values.
                For Each level As PriceLevel In .PriceLevels
                    ' Numbers below 1 have no key and are skipped.
                    If priceNumbers.ContainsKey(level.PriceNumber) Then
                        priceNumbers(level.PriceNumber) = True
                    End If
                Next
                Me.Frame.WizardSession("PriceLevelNumbers") = priceNumbers
            End If
        End With
        'Allow this form to be resized.
        Me.Dock = DockStyle.Fill
        Me.MustValidateForm = True
        SetNextPage()
    End Sub

    ''' <summary>
    ''' Runs on every entry to the page, so the grid is rebuilt from Concept.PriceLevels each time.
    ''' </summary>
    Private Sub ConceptEnterPriceLevels_WizardPageEnter(ByVal sender As Object, ByVal e As TorreTo.Shell.Wizard.PageEventArgs) Handles MyBase.WizardPageEnter
        lblErrorMessage.Visible = False
        SetPropertiesFromResource()
        LoadData()
        SetNextPage()
    End Sub

    Private Sub dgvPriceLevels_CellValueChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvPriceLevels.CellValueChanged
        If Not Me.Frame Is Nothing Then
            ' Counts only real rows: the new-row placeholder is subtracted while adding is
            ' allowed, so adding stays on only while fewer rows than PriceTier.PriceLevelCount
            ' exist.
            Dim intMaxRows As Integer = 0
            'Bug #1381- Set "AllowUserToAddRows" property to false if 10 price levels are added in datagridview.
            intMaxRows = dgvPriceLevels.Rows.Count - CInt(IIf(dgvPriceLevels.AllowUserToAddRows, 1, 0))
            dgvPriceLevels.AllowUserToAddRows = intMaxRows < PriceTier.PriceLevelCount

            Try
                If Not Concept Is Nothing Then
                    With Concept
                        ' The grid row index is used as the list index, relying on rows and
                        ' PriceLevels staying in the same order.
                        If Me.dgvPriceLevels.Rows(e.RowIndex).Cells("clmnPriceLevelName").Value IsNot Nothing Then
                            .PriceLevels(e.RowIndex).Name = Me.dgvPriceLevels.Rows(e.RowIndex).Cells("clmnPriceLevelName").Value.ToString()
                        End If
                    End With
                End If
            Catch ex As Exception
            End Try
        End If
    End Sub


    Private Sub dgvPriceLevels_UserAddedRow(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowEventArgs) Handles dgvPriceLevels.UserAddedRow
        Dim cntr As Integer = 1
        ' Mono also raises this when the current cell enters the new row (e.Row), before anything
        ' is typed; a row was added only when the row above e.Row has no level yet.
        If Concept.PriceLevels.Count >= e.Row.Index Then Exit Sub
        'Bug #1380- Price level number has to be updated properly.
        Concept.PriceLevels.Add(New CyvoFen.MELVAVEL.DataObjects.PriceLevel)

        ' The new level sits at e.Row.Index - 1, just above the placeholder, and gets its number
        ' from the map.
        If PriceLevelNumbers.Count > 0 Then
            'In this case iterate and find a price number to update with this new row
            If PriceLevelNumbers.ContainsValue(False) Then
                'If the control comes, that means the price level was deleted in the middle
                'The next price level number is set or maxmimum+1
                For cntr = 1 To PriceLevelNumbers.Count
                    ' Takes the lowest freed number; e.g. map {1:True, 2:False, 3:True} gives the
                    ' new level 2 and flips key 2 to True.
                    If PriceLevelNumbers(cntr) = False Then
                        Call SyncPriceLevelNumbers(e.Row.Index - 1, cntr, True)
                        Exit Sub
                    End If
                Next
            Else
                ' Rows.Count - 1 is the placeholder and Rows.Count - 2 the row just added, so this
                ' reads the previous row's number and adds one, e.g. 3 becomes 4. If that key
                ' already exists, Count + 1 is used, which lies past the highest key while keys
                ' run from 1 to Count without gaps.
                cntr = dgvPriceLevels.Rows(dgvPriceLevels.Rows.Count - 3).Cells("clmnPriceLevelNumber").Value + 1
                If PriceLevelNumbers.ContainsKey(cntr) Then cntr = PriceLevelNumbers.Count + 1
                Call SyncPriceLevelNumbers(e.Row.Index - 1, cntr, False)
            End If
        Else
            ' No numbers are recorded yet, so the level gets number 1 and the key is added to the
            ' map.
            Call SyncPriceLevelNumbers(e.Row.Index - 1, cntr, False)

        End If
    End Sub

    Private Sub dgvPriceLevels_UserDeletingRow(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowCancelEventArgs) Handles dgvPriceLevels.UserDeletingRow
        Dim priceNumbers As Hashtable = CType(Me.Frame.WizardSession("PriceLevelNumbers"), Hashtable)

        With Concept
            ' Frees the deleted level's number before removing the level, so the next added row
            ' can reuse it; the index check skips the placeholder row, which has no level.
            If Not priceNumbers Is Nothing AndAlso e.Row.Index < .PriceLevels.Count Then
                priceNumbers(.PriceLevels(e.Row.Index).PriceNumber) = False
            End If

            If e.Row.Index < .PriceLevels.Count Then
                'Bug #1385 - Added condition to fix index out of range issue
                .PriceLevels.RemoveAt(e.Row.Index)
            End If
        End With
    End Sub

    Private Sub dgvPriceLevels_UserDeletedRow(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowEventArgs) Handles dgvPriceLevels.UserDeletedRow
        dgvPriceLevels.AllowUserToAddRows = dgvPriceLevels.Rows.Count < PriceTier.PriceLevelCount
    End Sub

    Private Sub linkWhatArePriceTiers_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles linkWhatArePriceLevels.LinkClicked
        Me.Frame.HelpDialog.Show()
    End Sub


    Private Sub SetNextPage()
        ' Any "ManagePriceLevels" entry in the session sends the wizard to the save page instead
        ' of on to cost centers.
        If Me.Frame.WizardSession.Contains("ManagePriceLevels") Then
            Me.NextPage = GetType(ConceptSaveExit)
        Else
            Me.NextPage = GetType(ConceptEnterCostCenters)
        End If

    End Sub

    Private Sub LoadData()
        With Me.dgvPriceLevels
            .Rows.Clear()
            For Each level As PriceLevel In Concept.PriceLevels
                .Rows.Add(New Object() {level.PriceNumber, level.Name})
            Next
            'Bug #1381- Set "AllowUserToAddRows" property to false if 10 price levels are added in datagridview.
            If .Rows.Count > PriceTier.PriceLevelCount Then
                .AllowUserToAddRows = False
            End If
        End With
    End Sub

#Region " Set Properties from Resource "

    Private Sub SetPropertiesFromResource()
        Me.Title = "Set up price levels"
        lblErrorMessage.Visible = False
        linkWhatArePriceLevels.Text = CyvoFen.MELVAVEL.Wizards.Resources.Concept.Text.ConceptEnterPriceLevels_HelpLinkText
        Me.Frame.HelpDialog.Title = linkWhatArePriceLevels.Text
        Me.Frame.HelpDialog.HelpText = CyvoFen.MELVAVEL.Wizards.Resources.Concept.Text.ConceptEnterPriceLevels_HelpText
        ' In modify mode row deletion is off, so existing levels can only be renamed or added to.
        If Me.Frame.GetSession(Of WizardUtilities.WizardMode)("WizardMode") = WizardUtilities.WizardMode.WizardModify Then
            Me.HeaderTitle = String.Format("Managing '{0}'", Concept.Name)
            dgvPriceLevels.AllowUserToDeleteRows = False
        Else
            Me.HeaderTitle = String.Format("Adding '{0}'", Concept.Name)
        End If
    End Sub

#End Region

    ''' <summary>
    ''' Gives the level at the row its number, marks the number used and shows it in the grid.
    ''' blnUpdate chooses between setting an existing key and adding a new one; Hashtable.Add throws
    ''' on a key already present, so callers pass True only for a reused number.
    ''' </summary>
    Private Sub SyncPriceLevelNumbers(ByVal intRowNumber As Integer, ByVal intPriceNumber As Integer, ByVal blnUpdate As Boolean)
        Concept.PriceLevels(intRowNumber).PriceNumber = intPriceNumber
        If blnUpdate Then
            PriceLevelNumbers(intPriceNumber) = True
        Else
            PriceLevelNumbers.Add(intPriceNumber, True)
        End If
        dgvPriceLevels.Rows(intRowNumber).Cells("clmnPriceLevelNumber").Value = intPriceNumber
    End Sub

#End Region

#Region "Overridden Methods "

    ''' <summary>
    ''' The checks are exclusive, so at most one message appears: no levels, too many levels, or a
    ''' duplicate name.
    ''' </summary>
    Public Overrides Function ValidateForm() As Boolean

        Dim blnValid As Boolean
        Dim strError As String = String.Empty

        blnValid = True
        lblErrorMessage.Text = String.Empty
        If Me.Concept.PriceLevels.Count < 1 Then
            blnValid = False
            lblErrorMessage.Text &= "* At least one price level must be entered."

        ElseIf Me.Concept.PriceLevels.Count > PriceTier.PriceLevelCount Then
            blnValid = False
            lblErrorMessage.Text &= "* No more than 10 price levels can be entered."
        Else
            If DuplicatePriceLevelExists(strError) Then
                blnValid = False
                lblErrorMessage.Text &= strError
            End If
        End If
        lblErrorMessage.Visible = Not blnValid
        Return blnValid
    End Function

    ''' <summary>
    ''' Compares names in lower case, so "Bar" and "bar" count as duplicates. Stops at the first
    ''' repeat and appends its message to strError.
    ''' </summary>
    Private Function DuplicatePriceLevelExists(ByRef strError As String) As Boolean
        Dim hTable As New Hashtable
        Dim blnReturn As Boolean = False

        For Each level As PriceLevel In Me.Concept.PriceLevels
            If hTable.ContainsKey(level.Name.ToLower) Then
                strError &= String.Format("* The '{0}' price level name already exists. Please rename one of the duplicates.", level.Name)
                blnReturn = True
                Return blnReturn
            End If
            hTable.Add(level.Name.ToLower, level.Name)
        Next
        Return blnReturn
    End Function

#End Region

End Class
