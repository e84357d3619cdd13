' Lets the user enter a start and end item number for each major category of the concept held in
' the wizard session, and checks those ranges before the wizard moves on. On page enter, the
' header and help texts are set, the grid is filled from Concept.MajorCategories in collection
' order, and the next page is chosen. Cell edits are checked as non-negative integers and then
' written back to the category at the same index, so grid row order must match the collection.
' ValidateForm gathers every range problem into one error label rather than stopping at the first
' one.
<System.ComponentModel.ToolboxItem(False)> _
Partial Public Class ConceptEnterMajorCategoryRanges
    Inherits TorreTo.Shell.Wizard.SegoeUIWizardPage

#Region "Declarations"

    Private ReadOnly Property WizardMode() As WizardUtilities.WizardMode
        Get
            If Not Frame Is Nothing Then
                Return Me.Frame.GetSession(Of WizardUtilities.WizardMode)("WizardMode")
            End If

        End Get
    End Property

    ''' <summary>
    ''' Each read fetches the concept stored under the session key "ConceptRef", or Nothing when no
    ''' frame is attached yet.
    ''' </summary>
    Private ReadOnly Property Concept() As Cyvofen.MELVAVEL.DataObjects.Concept
        Get
            If Not Frame Is Nothing Then
                Return Me.Frame.GetSession(Of Cyvofen.MELVAVEL.DataObjects.Concept)("ConceptRef")
            End If
            Return Nothing
        End Get
    End Property

#End Region


#Region "Wizard Page Events"

    Private Sub ConceptEnterMajorCategoryRanges_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'Set this so the page becomes top-level if added to the WizardPages collection
        Me.Dock = DockStyle.Fill

        'Set that this page requires user input before moving forward.
        Me.MustValidateForm = True

        ' The next page is chosen here and again on page enter, because the session mode and
        ' concept may only be ready on enter.
        SetNextPage()
    End Sub

    Private Sub ConceptEnterMajorCategoryRanges_WizardPageEnter(ByVal sender As Object, ByVal e As TorreTo.Shell.Wizard.PageEventArgs) Handles Me.WizardPageEnter
        SetPropertiesFromResource()

        LoadData()

        SetNextPage()

        lblErrorMessage.Visible = False
    End Sub

    Private Sub lnkHelp_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkHelp.LinkClicked
        Me.Frame.HelpDialog.Show()
    End Sub

    Private Sub dgvMajorRanges_CellValidating(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellValidatingEventArgs) Handles dgvMajorRanges.CellValidating
        ' Column 0 holds the read-only category name, so only the two range columns are checked.
        If e.ColumnIndex <> 0 Then

            Dim orig As String = CStr(e.FormattedValue)
            Dim i As Integer = 0
            If Not Integer.TryParse(orig, i) OrElse _
               e.FormattedValue < 0 Then

                ' Cancelling keeps the user in the cell until the text is a whole number of zero
                ' or more.
                e.Cancel = True
            End If
        End If
    End Sub

    Private Sub dgvMajorRanges_CellValueChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvMajorRanges.CellValueChanged
        Try
            If e.RowIndex > -1 Then
                ' Both bounds are copied back on any change, using the grid row index as the
                ' category index; a value that fails to convert is ignored by the empty Catch.
                Concept.MajorCategories.Item(e.RowIndex).InventoryStart = CInt(Me.dgvMajorRanges.Rows(e.RowIndex).Cells(Me.clmnInventoryStart.Index).Value)
                Concept.MajorCategories.Item(e.RowIndex).InventoryEnd = CInt(Me.dgvMajorRanges.Rows(e.RowIndex).Cells(Me.clmnInventoryEnd.Index).Value)
            End If
        Catch
        End Try
    End Sub

#End Region

#Region "Private Helper Method"

    Private Sub LoadData()
        With Me.dgvMajorRanges
            ' The rows are cleared first so that entering the page again reloads the grid instead
            ' of adding duplicate rows.
            .Rows.Clear()

            For Each mc As Cyvofen.MELVAVEL.DataObjects.MajorCategory In Concept.MajorCategories
                .Rows.Add(New Object() {mc.Name, mc.InventoryStart, mc.InventoryEnd})
            Next

            .Columns(clmnMajorName.Index).ReadOnly = True
            .Columns(clmnMajorName.Index).DefaultCellStyle.BackColor = Color.Gainsboro

        End With

        ' Shows the breakpoint in the header, e.g. "Ending # (500)", because no range may go past
        ' it.
        clmnInventoryEnd.HeaderText = String.Format("Ending # ({0})", Me.Concept.InventoryBreakpoint)

    End Sub

    Private Sub SetNextPage()
        If WizardMode = WizardUtilities.WizardMode.WizardModify Then
            With Concept
                ' In modify mode, ranges already set on the first minor category of the first
                ' major category send the user to minor ranges, otherwise to price levels; this
                ' needs at least one of each.
                If .MajorCategories(0).MinorCategories(0).InventoryStart > 0 AndAlso _
                   .MajorCategories(0).MinorCategories(0).InventoryEnd > 0 Then
                    Me.NextPage = GetType(ConceptEnterMinorCategoryRanges)
                Else
                    Me.NextPage = GetType(ConceptEnterPriceLevels)
                End If
            End With
        Else
            Me.NextPage = GetType(ConceptSelectMinorInventory)
        End If

    End Sub

    Private Sub SetPropertiesFromResource()
        Me.Title = "Set up item ranges for major categories"
        lnkHelp.Text = Resources.Concept.Text.ConceptHelpLink_ShowMeAnExample
        Me.Frame.HelpDialog.Title = Me.lnkHelp.Text
        Me.Frame.HelpDialog.HelpText = Resources.Concept.Text.ConceptEnterMajorRange_HelpText


        If WizardMode = WizardUtilities.WizardMode.WizardModify Then
            Me.HeaderTitle = String.Format("Managing '{0}'", Concept.Name)
        Else
            Me.HeaderTitle = String.Format("Adding '{0}'", Concept.Name)
        End If

    End Sub


    Public Overloads Overrides Function ValidateForm() As Boolean
        Dim isValid As Boolean = True
        Dim sbError As New Text.StringBuilder
        lblErrorMessage.Text = String.Empty

        If Not ValidateItemRanges(sbError) Then
            isValid = False
        End If

        lblErrorMessage.Text = sbError.ToString
        ' The label is shown only when at least one message was collected.
        lblErrorMessage.Visible = lblErrorMessage.Text.Length > 0

        Return isValid
    End Function

    Private Function ValidateItemRanges(ByRef sbError As System.Text.StringBuilder) As Boolean
        ' A table snapshot of every name and range is built first, so the overlap pass can compare
        ' each category with all the others.
        Dim dtTemp As New DataTable
        ValidateItemRanges = True
        With dtTemp
            With .Columns
                .Add("Name", GetType(String))
                .Add("InventoryStart", GetType(Integer))
                .Add("InventoryEnd", GetType(Integer))
            End With
        End With

        For Each mc As Cyvofen.MELVAVEL.DataObjects.MajorCategory In Concept.MajorCategories
            ' A bound of zero counts as not yet entered.
            If mc.InventoryStart = 0 OrElse mc.InventoryEnd = 0 Then
                sbError.AppendLine(String.Format("* The '{0}' category has an item range which is not defined.", mc.Name))
                ValidateItemRanges = False
            End If

            Dim row As DataRow = dtTemp.NewRow
            row("Name") = mc.Name
            row("InventoryStart") = mc.InventoryStart
            row("InventoryEnd") = mc.InventoryEnd
            dtTemp.Rows.Add(row)
        Next

        For Each mc As Cyvofen.MELVAVEL.DataObjects.MajorCategory In Concept.MajorCategories
            If mc.InventoryStart > Concept.InventoryBreakpoint OrElse _
               mc.InventoryEnd > Concept.InventoryBreakpoint Then

                sbError.AppendLine(String.Format("* The '{0}' category has a item range greater than the inventory breakpoint of {1}.", mc.Name, Concept.InventoryBreakpoint))
                ValidateItemRanges = False
            End If

            If mc.InventoryStart = mc.InventoryEnd Then
                sbError.AppendLine(String.Format("* The '{0}' category has an item range where the start and end values are the same.", mc.Name))
                ValidateItemRanges = False
            End If

            ' Equal bounds also meet this test, so a range such as 5 to 5 gets both this message
            ' and the one above.
            If mc.InventoryStart >= mc.InventoryEnd Then
                sbError.AppendLine(String.Format("* The '{0}' category has an item range where the start value is greater than the ending value.", mc.Name))
                ValidateItemRanges = False
            End If

            ' Each item number in the range is tested against every other row; when start is
            ' greater than end, the loop does not run. With A at 1 to 10 and B at 5 to 20, i = 5
            ' lies in both, so "A overlaps B" is reported, and later "B overlaps A".
            For i As Integer = mc.InventoryStart To mc.InventoryEnd
                For Each dr As DataRow In dtTemp.Rows
                    If mc.Name <> dr("Name") Then
                        If i >= dr("InventoryStart") AndAlso _
                           i <= dr("InventoryEnd") Then

                            Dim overlapMessage As String = String.Format("* The '{0}' category has a item range that is either within or overlaps the '{1}' category.", mc.Name, dr("Name").ToString)
                            ' The same pair would match for every shared item number, so the
                            ' message is added only once.
                            If Not sbError.ToString.Contains(overlapMessage) Then
                                sbError.AppendLine(overlapMessage)
                            End If
                            ValidateItemRanges = False
                        End If
                    End If
                Next
            Next
        Next

    End Function

#End Region

End Class
