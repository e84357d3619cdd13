' Lists the active coupons of the concept held in the wizard session, lets the user narrow them by
' search text, and records the chosen coupon for the rest of the wizard. The search text can also
' be narrowed through a separate advanced search form. All state shared with other pages sits in
' Frame.WizardSession under string keys, read and written through the private properties below. On
' entering the page, the titles are set, LoadData rebuilds the grid's DataView and ApplyFilter
' then filters it; the filter does nothing until a DataView exists. A double-click stores the
' coupon, its button and button properties, cloning them first in copy mode, then finishes the
' wizard or moves to another page depending on SelectOnly and WizardMode.
Imports System.ComponentModel
Imports System.Data
Imports System.Windows.Forms
Imports TorreTo.Shell
Imports TorreTo.Data
Imports TorreTo.Shell.Wizard
Imports Cyvofen.MELVAVEL.DataObjects

''' <summary>
''' ToolboxItem(False) keeps the page out of the designer toolbox; it is meant to be shown inside a
''' wizard frame.
''' </summary>
<ToolboxItem(False)> Public Class CouponSelectCoupon
    Inherits SegoeUIWizardPage

    ' #################################################################
    ' ################################################# Properties
    ' #################################################################

    Private m_AdvancedSearchForm As CouponAdvancedSearchForm = Nothing
    ''' <summary>
    ''' When True, both the filter and a newly opened advanced search form are limited to the
    ''' session's CouponType.
    ''' </summary>
    Private m_EnforceCouponType As Boolean = False

    ''' <summary>
    ''' Each session-backed property reads a typed value from the frame's session by key, and its
    ''' setter overwrites that key, so later wizard pages see the same objects.
    ''' </summary>
    Private Property Concept() As Concept
        Get
            Return Frame.GetSession(Of Concept)("ConceptRef")
        End Get
        Set(ByVal value As Concept)
            Frame.WizardSession("ConceptRef") = value
        End Set
    End Property

    Private Property Coupon() As Coupon
        Get
            Return Frame.GetSession(Of Coupon)("CouponRef")
        End Get
        Set(ByVal value As Coupon)
            Frame.WizardSession("CouponRef") = value
        End Set
    End Property

    ''' <summary>
    ''' Holds the coupon type; the enter handler seeds this key when it is absent, and the
    ''' double-click handler overwrites it from the chosen row.
    ''' </summary>
    Private Property CouponType() As Coupon.CouponTypes
        Get
            Return Frame.GetSession(Of Coupon.CouponTypes)("CouponType")
        End Get
        Set(ByVal value As Coupon.CouponTypes)
            Frame.WizardSession("CouponType") = value
        End Set
    End Property

    Private Property Button() As DataObjects.Button
        Get
            Return Frame.GetSession(Of DataObjects.Button)("ButtonRef")
        End Get
        Set(ByVal value As DataObjects.Button)
            Frame.WizardSession("ButtonRef") = value
        End Set
    End Property

    Private Property ButtonProperties() As ButtonProperties
        Get
            Return Frame.GetSession(Of ButtonProperties)("ButtonPropertiesRef")
        End Get
        Set(ByVal value As ButtonProperties)
            Frame.WizardSession("ButtonPropertiesRef") = value
        End Set
    End Property

    Private Property WizardMode() As WizardUtilities.WizardMode
        Get
            Return Frame.GetSession(Of WizardUtilities.WizardMode)("WizardMode")
        End Get
        Set(ByVal value As WizardUtilities.WizardMode)
            Frame.WizardSession("WizardMode") = value
        End Set
    End Property

    Private ReadOnly Property SelectOnly() As Boolean
        Get
            Return Frame.GetSession(Of Boolean)("SelectOnly")
        End Get
    End Property

    ' #################################################################
    ' ################################################# Behavior
    ' #################################################################

    Private Sub CouponSelectCoupon_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dock = Windows.Forms.DockStyle.Fill
    End Sub

    ''' <summary>
    ''' The order matters: the session key is seeded, then titles and the add button are set by
    ''' mode, then the grid is rebuilt before being filtered.
    ''' </summary>
    Private Sub CouponSelectCoupon_WizardPageEnter(ByVal sender As Object, ByVal e As PageEventArgs) Handles Me.WizardPageEnter

        If Not Frame.WizardSession.Contains("CouponType") Then
            ' Assigning Nothing to an enum stores its zero value, so the key exists before the add
            ' wizard or the type filter reads it.
            CouponType = Nothing
        End If

        SetPropertiesFromResource()
        LoadData()
        ApplyFilter()
    End Sub

    Private Sub CouponSelectCoupon_WizardPageLeave(ByVal sender As Object, ByVal e As PageEventArgs) Handles Me.WizardPageLeave
        ' Disposing here closes the form, which is shown owned by the parent form, so it does not
        ' outlive the page.
        If Not m_AdvancedSearchForm Is Nothing Then
            m_AdvancedSearchForm.Dispose()
            m_AdvancedSearchForm = Nothing
        End If
    End Sub

    Private Sub txtSearchWords_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSearchWords.TextChanged
        ' Only the DataView's RowFilter changes here; the coupons are not reloaded.
        ApplyFilter()
    End Sub

    Private Sub cmdAddCoupon_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdAddCoupon.Click
        Dim Buffer As String = String.Empty

        ' A nested wizard, seeded with this concept and coupon type, starts at
        ' CouponSelectCreateAction; the Using block disposes it whichever way the dialog closes.
        Using wizard As New TorreTo.Shell.Wizard.AeroWizard
            With wizard
                .Title = "Add a comp"
                .HeaderImage = Resources.Coupon.Images.coupon_24x24
                .Frame.WizardSession.Add("ConceptRef", Concept)
                .Frame.WizardSession.Add("CouponType", CouponType)
                .Frame.Go(GetType(CouponSelectCreateAction))

                If .ShowDialog(ParentForm) = Windows.Forms.DialogResult.OK Then
                    ' The new coupon is read from the nested wizard's own session, not from this
                    ' page's session.
                    Buffer = .Frame.GetSession(Of Coupon)("CouponRef").Name
                    With Concept
                        ' Coupons are reloaded and the grid rebuilt so the new coupon shows up.
                        ' The search text is then set to the new name and the grid filtered by it.
                        .LoadCoupons(False)
                        LoadData()
                        txtSearchWords.Text = Buffer
                        ApplyFilter()
                    End With
                End If
            End With
        End Using
    End Sub

    Private Sub lnkAdvancedSearch_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkAdvancedSearch.LinkClicked

        ' A second click while the form is visible does nothing; a hidden or missing form is
        ' replaced by a new one that is seeded with the current search text.
        If m_AdvancedSearchForm Is Nothing OrElse Not m_AdvancedSearchForm.Visible Then

            If m_EnforceCouponType Then
                m_AdvancedSearchForm = New CouponAdvancedSearchForm(Concept, txtSearchWords.Text, True, CouponType, False)
            Else
                m_AdvancedSearchForm = New CouponAdvancedSearchForm(Concept, txtSearchWords.Text, False, 0, False)
            End If

            m_AdvancedSearchForm.Location = ParentForm.Location
            m_AdvancedSearchForm.Show(ParentForm)

            ' The handler is attached to each new form, so filter changes made there reach the
            ' grid through the ApplyFilter overload that matches the event's delegate signature.
            AddHandler m_AdvancedSearchForm.FilterChanged, AddressOf ApplyFilter
        End If
    End Sub

    Private Sub dgvSearchResults_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvSearchResults.CellDoubleClick
        Dim r As DataGridViewRow

        ' Header clicks give a row index of -1 and are ignored.
        If e.RowIndex >= 0 Then

            Frame.WizardSession("QualifierGroup") = 0

            r = dgvSearchResults.Rows(e.RowIndex)
            ' The type comes from the hidden Int32 CouponType column filled by LoadData.
            Me.CouponType = r.Cells("CouponType").Value

            ' In copy mode a new coupon is created from the selected one and given its own copy of
            ' the button, so edits do not touch the original.
            If WizardMode = WizardUtilities.WizardMode.WizardCopy Then
                ' copy coupon buttons

                ' create a new coupon under this concept
                Me.Coupon = Concept.CreateCoupon(Concept.Coupons(New Guid(r.Cells("CouponId").Value.ToString())))

                ' copy the button
                Me.Button = Concept.CreateButton(Me.Coupon.Button)
                Me.ButtonProperties = Me.Button.Properties

                ' set the coupon button with the new button
                Me.Coupon.Button = Button
                Me.Coupon.Button.ButtonType = Button.ButtonTypes.Coupon
            Else
                Me.Coupon = Concept.Coupons(New Guid(r.Cells("CouponId").Value.ToString()))
                Me.Button = Me.Coupon.Button
                Me.ButtonProperties = Me.Button.Properties
            End If

            ' The IsDisposed check covers a form already disposed by an earlier selection, since
            ' the field is not cleared here.
            If Not m_AdvancedSearchForm Is Nothing AndAlso Not m_AdvancedSearchForm.IsDisposed Then
                m_AdvancedSearchForm.Hide()
                m_AdvancedSearchForm.Dispose()
            End If

            ' Routing: SelectOnly ends the wizard; modify mode goes to the manage page with
            ' CurrentCoupon set; copy mode goes to item selection, which is told to continue to
            ' the description page; any other mode goes straight to the description page.
            If SelectOnly Then
                ' close wizard
                Frame.Finish()
            Else
                ' continue wizard
                If WizardMode = WizardUtilities.WizardMode.WizardModify Then
                    Frame.WizardSession("CurrentCoupon") = Coupon
                    Frame.Go(GetType(CouponSelectManageAction))
                Else
                    If WizardMode = WizardUtilities.WizardMode.WizardCopy Then
                        Frame.WizardSession("ButtonRef") = Me.Coupon.Button
                        Frame.WizardSession("ButtonPropertiesRef") = Me.Coupon.Button.Properties
                        ' This is the same button object just stored under ButtonRef, so its type
                        ' is set on the copy owned by the new coupon.
                        Frame.GetSession(Of DataObjects.Button)("ButtonRef").ButtonType = DataObjects.Button.ButtonTypes.Coupon
                        Frame.WizardSession("SelectCouponItemNextPage") = GetType(ButtonItemButtonEnterDescription)
                        Frame.WizardSession("SelectCouponItemMode") = True

                        Frame.WizardSession("ButtonType") = DataObjects.Button.ButtonTypes.Coupon

                        Frame.Go(GetType(ItemSelectItem))
                    Else
                        Frame.Go(GetType(ButtonItemButtonEnterDescription))
                    End If
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds the grid from scratch: the old DataView is disposed, and a new table is filled from
    ''' the concept's active coupons after reloading them.
    ''' </summary>
    Private Sub LoadData()
        Dim dtCoupons As New DataTable
        Dim Coupon As Coupon
        Dim i As Int32

        If Not dgvSearchResults.DataSource Is Nothing Then
            CType(dgvSearchResults.DataSource, DataView).Dispose()
            dgvSearchResults.DataSource = Nothing
        End If

        With dtCoupons.Columns
            .Add("CouponName")
            .Add("CouponId")
            .Add("ItemName")
            .Add("CouponDescription")
            ' Only CouponType gets an explicit Int32 type, so the filter's "CouponType = n"
            ' compares numbers; the other columns use the DataColumn default of String, including
            ' the ids and dates.
            .Add("CouponType", System.Type.GetType("System.Int32"))
            .Add("CouponTypeName")
            .Add("MajorCategoryId")
            .Add("MinorCategoryId")
            .Add("ProjectName")
            .Add("ProjectId")
            .Add("StartDate")
            .Add("EndDate")
        End With

        With Concept
            .LoadCoupons(False)

            ' Each row reads the coupon's button item and project for the item, category and
            ' project columns.
            For Each Coupon In Concept.Coupons.GetActive()
                dtCoupons.Rows.Add( _
                    Coupon.Name, _
                    Coupon.ID, _
                    Coupon.Button.Item.Name, _
                    Coupon.Description, _
                    Coupon.CouponType, _
                    GetCouponTypeName(Coupon), _
                    Coupon.Button.Item.MajorCategoryID, _
                    Coupon.Button.Item.MinorCategoryID, _
                    Coupon.Project.Name, _
                    Coupon.Project.ID, _
                    Coupon.StartDate.ToShortDateString(), _
                    Coupon.EndDate.ToShortDateString() _
                    )
            Next
        End With

        dgvSearchResults.DataSource = New DataView(dtCoupons)

        ' The grid's columns are generated from the DataView, so they carry the DataTable column
        ' names used below.
        For i = 0 To dgvSearchResults.Columns.Count - 1
            dgvSearchResults.Columns(i).ReadOnly = True
        Next

        With dgvSearchResults
            .Columns("CouponId").Visible = False
            .Columns("CouponName").HeaderText = "Name"
            .Columns("ItemName").HeaderText = "Item"
            .Columns("CouponDescription").HeaderText = "Description"
            .Columns("CouponDescription").AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
            .Columns("CouponType").Visible = False
            .Columns("CouponTypeName").HeaderText = "Type"
            .Columns("MajorCategoryId").Visible = False
            .Columns("MinorCategoryId").Visible = False
            .Columns("ProjectName").HeaderText = "Project"
            .Columns("ProjectId").Visible = False
            .Columns("StartDate").HeaderText = "Start Date"
            .Columns("EndDate").HeaderText = "End Date"
        End With
    End Sub

    ''' <summary>
    ''' Maps a coupon's type to the label shown in the grid's Type column; a price reduction is
    ''' labelled by IsOpenDollar. Any type without a case throws, which stops LoadData, so each new
    ''' enum value needs a case here.
    ''' </summary>
    Private Function GetCouponTypeName(ByVal Coupon As Coupon) As String
        Dim Buffer As String = String.Empty

        Select Case Coupon.CouponType
            Case Coupon.CouponTypes.BOGO ' "Buy X Get Y Free"
                Buffer = "BOGO"

            Case Coupon.CouponTypes.Comp ' "Comp Item"
                Buffer = "Comp"

            Case Coupon.CouponTypes.Conditional ' "Conditional"
                Buffer = "Conditional"

            Case Coupon.CouponTypes.Prevailing ' "Prevailing"
                Buffer = "Prevailing"

            Case Coupon.CouponTypes.PriceReduction
                If Coupon.IsOpenDollar Then
                    Buffer = "Open Dollar"
                Else
                    Buffer = "Price Reduction"
                End If

            Case Coupon.CouponTypes.LinkToDisc
                Buffer = "Link to Disc"

            Case Coupon.CouponTypes.OneHundredPercentComp
                Buffer = "100% Comp"

            Case Coupon.CouponTypes.OpenDollarDiscount
                Buffer = "Open$ Disc"

            Case Coupon.CouponTypes.OpenDollarDiscount535
                Buffer = "Open$ Disc 5.35*"

            Case Coupon.CouponTypes.FixedPercentDiscount
                Buffer = "Fixed% Disc"

            Case Coupon.CouponTypes.FixedPercentDiscountLimited
                Buffer = "Fixed% Disc w/Max $"

                ' NS-1070 - new coupon type for fixed percent discount with screen qualifiers
            Case Coupon.CouponTypes.FixedPercentDiscountScreenQualifiers
                Buffer = "Fixed% Discount w/Screen Qualifiers"

            Case Coupon.CouponTypes.OpenPercentDiscount
                Buffer = "Open% Disc"

            Case Coupon.CouponTypes.SingleItem
                Buffer = "Single Item"
            Case Else
                Throw New Exception("GetCouponTypeName missing coupon type. Check CouponSelectCoupon.vb.GetCouponTypeName(), this is a programming error and must be fixed in code. Grab and espresso and then fix me please...")
        End Select

        Return Buffer
    End Function

    ''' <summary>
    ''' Builds a RowFilter that matches the escaped search text anywhere in the name, description,
    ''' item or project columns. For example, "tea" gives (CouponName LIKE '%tea%' OR
    ''' CouponDescription LIKE '%tea%' OR ...). With the type enforced and a type value of 3, " AND
    ''' CouponType = 3" is appended.
    ''' </summary>
    Private Sub ApplyFilter()
        If m_EnforceCouponType Then
            ' The same escaped text fills every {0} slot, and Convert.ToUInt32 writes the enum as
            ' its numeric value.
            ApplyFilter(String.Format("(CouponName LIKE '%{0}%' OR CouponDescription LIKE '%{0}%' OR " & _
                                      "ItemName LIKE '%{0}%' OR ProjectName LIKE '%{0}%') AND CouponType = {1}", _
                                      StringUtilities.GetSQLSafeString(txtSearchWords.Text), Convert.ToUInt32(CouponType)))
        Else
            ApplyFilter(String.Format("(CouponName LIKE '%{0}%' OR CouponDescription LIKE '%{0}%' OR " & _
                                      "ItemName LIKE '%{0}%' OR ProjectName LIKE '%{0}%')", _
                                      StringUtilities.GetSQLSafeString(txtSearchWords.Text)))
        End If
    End Sub

    Private Sub ApplyFilter(ByVal NewFilter As String)
        ' This does nothing before LoadData has set a DataView, and any expression the DataView
        ' rejects is dropped without a message.
        If Not dgvSearchResults.DataSource Is Nothing Then
            Try
                CType(dgvSearchResults.DataSource, DataView).RowFilter = NewFilter
            Catch ex As Exception
            End Try
        End If
    End Sub

    Private Sub SetPropertiesFromResource()
        ' Only modify mode leaves the add button as it is; every other mode hides it and titles
        ' the page for copying.
        Select Case WizardMode
            Case WizardUtilities.WizardMode.WizardModify
                Title = "Select the comp you would like to manage"
                HeaderTitle = "Managing"
            Case Else
                Title = "Select the comp you would like to copy"
                HeaderTitle = "Adding"
                cmdAddCoupon.Visible = False
        End Select

        ' The generic resource strings are formatted with "comp" as their {0} argument to make
        ' this button's text and description.
        cmdAddCoupon.Text = String.Format(Resources.Generic.Text.CmdAddObjectText, "comp")
        cmdAddCoupon.Description = String.Format(Resources.Generic.Text.CmdAddObjectDescription, "comp")
        cmdAddCoupon.Image = Resources.Coupon.Images.Coupon_Green_Add_48x48
    End Sub
End Class
