' Builds a coupon search filter from a free-text phrase and optional major category, minor
' category, project and coupon type choices, and hands it out through the FilterChanged event. The
' constructor stores the Concept and the mode flags, Load fills the combo boxes from that Concept,
' and picking a major category refills the minor box. Find reads the current selections and joins
' them into one text of conditions linked by AND. Coupon types pass between Load and Find only as
' display labels, so both label lists must stay spelled alike. Done hides and disposes the form.
Imports CyvoFen.MELVAVEL.DataObjects

''' <summary>
''' Find leaves the form open, so each press of Find raises FilterChanged again with whatever is
''' selected at that moment.
''' </summary>
Public Class CouponAdvancedSearchForm

#Region " Private Variables "

    ''' <summary>
    ''' When True and LockToAll is False, the coupon type combo is disabled and holds only the label
    ''' of m_EnforceCouponTypeType.
    ''' </summary>
    Private m_EnforceCouponType As Boolean = False
    ''' <summary>
    ''' Overwritten by the constructor, whose default is BOGO; read only in Load when
    ''' m_EnforceCouponType is True.
    ''' </summary>
    Private m_EnforceCouponTypeType As Coupon.CouponTypes = Nothing
    ''' <summary>
    ''' Takes precedence over the enforce flags: Load shows only "All Coupon Types", and Find
    ''' ignores the category, project and type boxes, always limiting results to the CouponValue and
    ''' Link_to_Discount types.
    ''' </summary>
    Private m_LockToAll As Boolean
    ''' <summary>
    ''' Supplies the major categories and projects in Load; if it is Nothing, Load throws.
    ''' </summary>
    Private m_Concept As Concept

#End Region

#Region " Private Properties "

    Private ReadOnly Property Concept() As Concept
        Get
            Return m_Concept
        End Get
    End Property
    Private ReadOnly Property LockToAll() As Boolean
        Get
            Return m_LockToAll
        End Get
    End Property
#End Region

#Region " Constructors "

    ''' <summary>
    ''' InitializeComponent must run before the search box is filled. EnforceCouponTypeType matters
    ''' only when EnforceCouponType is True and LockToAll is False.
    ''' </summary>
    Public Sub New(ByVal WorkingConcept As Concept, ByVal InitialSearchText As String, Optional ByVal EnforceCouponType As Boolean = False, Optional ByVal EnforceCouponTypeType As Coupon.CouponTypes = Coupon.CouponTypes.BOGO, Optional ByVal LockToAll As Boolean = False)

        ' This call is required by the designer.
        InitializeComponent()

        m_Concept = WorkingConcept
        ' The initial phrase is used by Find unless the user edits it first.
        txtSearchText.Text = InitialSearchText
        m_EnforceCouponType = EnforceCouponType
        m_EnforceCouponTypeType = EnforceCouponTypeType
        m_LockToAll = LockToAll

    End Sub

#End Region

#Region " Public Events "

    ''' <summary>
    ''' NewFilter is a text of SQL-style conditions (LIKE and = comparisons joined by AND) built by
    ''' cmdFind_Click; the form never applies it itself.
    ''' </summary>
    Public Event FilterChanged(ByVal NewFilter As String)

#End Region

#Region " Private Events "


    ''' <summary>
    ''' Occurs when the form is loaded, this should populated the select boxes with data
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub CouponAdvancedSearchForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        'Not let's attempt to show the advanced filter
        If Concept Is Nothing Then Throw New NullReferenceException("Concept is nothing")

        'Push the Data Buffer into a sane variable
        With Concept

            'Are we enforcing coupon type? (redeeable coupons for cutting incentives)?
            If Not m_LockToAll Then

                ' Reached only when LockToAll is False.
                If m_EnforceCouponType Then

                    'forcing coupon type so only allow for a certain type
                    cmbCouponType.Enabled = False

                    ' Each case adds one label, which must match the matching Case in
                    ' cmdFind_Click exactly. An enum value with no case here leaves the combo
                    ' empty; Find then reads empty Text and falls to Case Else, searching all
                    ' thirteen types.
                    Select Case m_EnforceCouponTypeType
                        Case Coupon.CouponTypes.BOGO
                            cmbCouponType.Items.Add("BOGO")
                            cmbCouponType.Text = "BOGO"
                        Case Coupon.CouponTypes.Comp
                            cmbCouponType.Items.Add("Comp")
                            cmbCouponType.Text = "Comp"
                        Case Coupon.CouponTypes.Conditional
                            cmbCouponType.Items.Add("Conditional")
                            cmbCouponType.Text = "Conditional"
                        Case Coupon.CouponTypes.CouponValue
                            cmbCouponType.Items.Add("Prevailing Value")
                            cmbCouponType.Text = "Prevailing Value"
                        Case Coupon.CouponTypes.PriceReduction
                            cmbCouponType.Items.Add("Price Reduction")
                            cmbCouponType.Text = "Price Reduction"
                        Case Coupon.CouponTypes.One_Hundred_Percent_Comp
                            cmbCouponType.Items.Add("100% Comp")
                            cmbCouponType.Text = "100% Comp"
                        Case Coupon.CouponTypes.Fixed_Dollar_Amount_Discount
                            cmbCouponType.Items.Add("Open$ Discount w/Max $ Amount")
                            cmbCouponType.Text = "Open$ Discount w/Max $ Amount"
                        Case Coupon.CouponTypes.Fixed_Dollar_Amount_Discount_535
                            cmbCouponType.Items.Add("Open$ Discount 5.35*")
                            cmbCouponType.Text = "Open$ Discount 5.35*"
                        Case Coupon.CouponTypes.Fixed_Percent_Discount
                            cmbCouponType.Items.Add("Fixed% Discount w/Max $ Amount")
                            cmbCouponType.Text = "Fixed% Discount w/Max $ Amount"
                        Case Coupon.CouponTypes.Fixed_Percent_Discount_Screen_Qualifiers
                            cmbCouponType.Items.Add("Fixed% Discount w/Screen Qualifiers")
                            cmbCouponType.Text = "Fixed% Discount w/Screen Qualifiers"
                        Case Coupon.CouponTypes.Non_Qualified_Fixed_Percent_Discount
                            cmbCouponType.Items.Add("Fixed% Discount")
                            cmbCouponType.Text = "Fixed% Discount"
                        Case Coupon.CouponTypes.Open_Percent_Discount
                            cmbCouponType.Items.Add("Open% Discount w/Max $ Amount")
                            cmbCouponType.Text = "Open% Discount w/Max $ Amount"
                        Case Coupon.CouponTypes.Link_to_Discount
                            cmbCouponType.Items.Add("Link to Discount")
                            cmbCouponType.Text = "Link to Discount"
                    End Select

                Else

                    'allow them to choose a specific coupon type
                    cmbCouponType.Items.Add("All Coupon Types")
                    ' The order only sets display order, because Find matches by text, not by
                    ' index. "All Coupon Types" matches no Case in Find, so it yields the
                    ' thirteen-type OR condition.
                    cmbCouponType.Items.Add("BOGO")
                    cmbCouponType.Items.Add("Comp")
                    cmbCouponType.Items.Add("Conditional")
                    cmbCouponType.Items.Add("Prevailing Value")
                    cmbCouponType.Items.Add("Price Reduction")
                    cmbCouponType.Items.Add("100% Comp")
                    cmbCouponType.Items.Add("Open$ Discount w/Max $ Amount")
                    cmbCouponType.Items.Add("Open$ Discount 5.35*")
                    cmbCouponType.Items.Add("Fixed% Discount w/Max $ Amount")
                    cmbCouponType.Items.Add("Fixed% Discount w/Screen Qualifiers")
                    cmbCouponType.Items.Add("Fixed% Discount")
                    cmbCouponType.Items.Add("Open% Discount w/Max $ Amount")
                    cmbCouponType.Items.Add("Link to Discount")
                    cmbCouponType.SelectedIndex = 0

                End If

            Else

                ' Find never reads this label, because its LockToAll branch builds the type
                ' condition directly.
                cmbCouponType.Enabled = False
                cmbCouponType.Items.Add("All Coupon Types")
                cmbCouponType.Text = "All Coupon Types"
            End If


            'make sure we can see all the categories
            cmbMajor.Items.Add("All Major Categories")
            ' The placeholder string comes first, so index 0 means no major filter; the category
            ' objects that follow are shown by their ToString.
            cmbMajor.Items.AddRange(.MajorCategories.ToArray())
            ' Setting the index raises cmbMajor_SelectedIndexChanged, which fills the minor box
            ' and selects an item in it. Find relies on this because it calls GetType on
            ' cmbMinor.SelectedItem.
            cmbMajor.SelectedIndex = 0

            'add all the projects
            cmbProject.Items.Add("All Projects")
            ' Same pattern: a String at index 0 and Project objects after it, which Find tells
            ' apart by type.
            cmbProject.Items.AddRange(.Projects.ToArray())
            cmbProject.SelectedIndex = 0

        End With

    End Sub

    ''' <summary>
    ''' Called when the selected index changes on the major category, this changes the minor category box
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub cmbMajor_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbMajor.SelectedIndexChanged

        'if the major category is valie then lets get cooking
        If cmbMajor.SelectedItem.GetType() Is GetType(MajorCategory) Then

            'enable the minor category
            cmbMinor.Enabled = True

            'empty out the minor cat and get to work
            cmbMinor.Items.Clear()
            ' Placeholder first, so index 0 is a String and Find adds no minor condition for it.
            cmbMinor.Items.Add("All Minor Categories")
            ' Only the minor categories of the chosen major are offered, so any minor filter
            ' belongs to the major filter sent with it.
            cmbMinor.Items.AddRange(CType(cmbMajor.SelectedItem, MajorCategory).MinorCategories.ToArray)
            cmbMinor.SelectedIndex = 0


        Else

            'major Cat is not valid lets kill the minor cat and move on
            'empty out the minor cat and get to work
            cmbMinor.Items.Clear()
            ' The placeholder string fails the exact type test above and so lands here.
            cmbMinor.Items.Add("All Minor Categories")
            ' Disabled so a minor category can't be picked without a major one.
            cmbMinor.Enabled = False
            ' Keeps SelectedItem non-null for Find, which calls GetType on it.
            cmbMinor.SelectedIndex = 0

        End If

    End Sub

    ''' <summary>
    ''' Called when the user hits the find button on the advanced search form
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub cmdFind_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdFind.Click

        'ok in this form we need to do some heavy work of generating filters that we will submit out to the coupon list

        'try to build the filter query
        Dim SB As New System.Text.StringBuilder()

        'start out with the search phrase
        SB.Append(String.Format("(CouponName LIKE '%{0}%' OR CouponDescription LIKE '%{0}%' OR ItemName LIKE '%{0}%' OR ProjectName LIKE '%{0}%')", StringUtilities.GetSQLSafeString(txtSearchText.Text)))

        'major category
        If Not m_LockToAll Then

            ' The exact type test separates real objects from placeholder strings. IDs are quoted,
            ' so a major category with ID 7 adds " AND MajorCategoryId = '7'" after the LIKE
            ' group, which holds the search text as returned by GetSQLSafeString.
            If cmbMajor.SelectedItem.GetType() Is GetType(MajorCategory) Then SB.Append(String.Format(" AND MajorCategoryId = '{0}'", CType(cmbMajor.SelectedItem, MajorCategory).ID))

            'minor category
            If cmbMinor.SelectedItem.GetType() Is GetType(MinorCategory) Then SB.Append(String.Format(" AND MinorCategoryId = '{0}'", CType(cmbMinor.SelectedItem, MinorCategory).ID))

            'project
            If cmbProject.SelectedItem.GetType Is GetType(Project) Then SB.Append(String.Format(" AND ProjectId = '{0}'", CType(cmbProject.SelectedItem, Project).ID))

            'coupon type
            Select Case cmbCouponType.Text
                ' Labels map back to enum values, written as unquoted integers, unlike the quoted
                ' IDs. Some labels differ from the enum names: "Prevailing Value" is CouponValue
                ' and "Fixed% Discount" is Non_Qualified_Fixed_Percent_Discount.
                Case "BOGO"
                    SB.Append(String.Format(" AND CouponType = {0}", Convert.ToInt32(Coupon.CouponTypes.BOGO)))
                Case "Comp"
                    SB.Append(String.Format(" AND CouponType = {0}", Convert.ToInt32(Coupon.CouponTypes.Comp)))
                Case "Conditional"
                    SB.Append(String.Format(" AND CouponType = {0}", Convert.ToInt32(Coupon.CouponTypes.Conditional)))
                Case "Prevailing Value"
                    SB.Append(String.Format(" AND CouponType = {0}", Convert.ToInt32(Coupon.CouponTypes.CouponValue)))
                Case "Price Reduction"
                    SB.Append(String.Format(" AND CouponType = {0}", Convert.ToInt32(Coupon.CouponTypes.PriceReduction)))
                Case "Link to Discount"
                    SB.Append(String.Format(" AND CouponType = {0}", Convert.ToInt32(Coupon.CouponTypes.Link_to_Discount)))
                Case "100% Comp"
                    SB.Append(String.Format(" AND CouponType = {0}", Convert.ToInt32(Coupon.CouponTypes.One_Hundred_Percent_Comp)))
                Case "Open$ Discount w/Max $ Amount"
                    SB.Append(String.Format(" AND CouponType = {0}", Convert.ToInt32(Coupon.CouponTypes.Fixed_Dollar_Amount_Discount)))
                Case "Open$ Discount 5.35*"
                    SB.Append(String.Format(" AND CouponType = {0}", Convert.ToInt32(Coupon.CouponTypes.Fixed_Dollar_Amount_Discount_535)))
                Case "Fixed% Discount"
                    SB.Append(String.Format(" AND CouponType = {0}", Convert.ToInt32(Coupon.CouponTypes.Non_Qualified_Fixed_Percent_Discount)))
                Case "Fixed% Discount w/Max $ Amount"
                    SB.Append(String.Format(" AND CouponType = {0}", Convert.ToInt32(Coupon.CouponTypes.Fixed_Percent_Discount)))
                Case "Fixed% Discount w/Screen Qualifiers"
                    SB.Append(String.Format(" AND CouponType = {0}", Convert.ToInt32(Coupon.CouponTypes.Fixed_Percent_Discount_Screen_Qualifiers)))
                Case "Open% Discount w/Max $ Amount"
                    SB.Append(String.Format(" AND CouponType = {0}", Convert.ToInt32(Coupon.CouponTypes.Open_Percent_Discount)))
                ' Reached for "All Coupon Types", for empty Text, or for any label that matches no
                ' case above.
                Case Else
                    ' Lists the thirteen enum values named in this form, so "all" means these
                    ' thirteen and not any other value the enum may hold.
                    SB.Append(String.Format(" AND (CouponType = {0} OR CouponType = {1} OR CouponType = {2} OR CouponType = {3} OR CouponType = {4} OR CouponType = {5} OR CouponType = {6} OR CouponType = {7} OR CouponType = {8} OR CouponType = {9} OR CouponType = {10} OR CouponType = {11} OR CouponType = {12})", Convert.ToInt32(Coupon.CouponTypes.BOGO), Convert.ToInt32(Coupon.CouponTypes.Comp), Convert.ToInt32(Coupon.CouponTypes.Conditional), Convert.ToInt32(Coupon.CouponTypes.CouponValue), Convert.ToInt32(Coupon.CouponTypes.PriceReduction), Convert.ToInt32(Coupon.CouponTypes.Link_to_Discount), Convert.ToInt32(Coupon.CouponTypes.Fixed_Dollar_Amount_Discount), Convert.ToInt32(Coupon.CouponTypes.Fixed_Dollar_Amount_Discount_535), Convert.ToInt32(Coupon.CouponTypes.One_Hundred_Percent_Comp), Convert.ToInt32(Coupon.CouponTypes.Non_Qualified_Fixed_Percent_Discount), Convert.ToInt32(Coupon.CouponTypes.Fixed_Percent_Discount), Convert.ToInt32(Coupon.CouponTypes.Fixed_Percent_Discount_Screen_Qualifiers), Convert.ToInt32(Coupon.CouponTypes.Open_Percent_Discount)))
            End Select
        Else
            ' In locked mode only these two types pass, and no category or project condition is
            ' added, whatever those boxes show.
            SB.Append(String.Format(" AND (CouponType = {0} OR CouponType = {1})", Convert.ToInt32(Coupon.CouponTypes.CouponValue), Convert.ToInt32(Coupon.CouponTypes.Link_to_Discount)))
        End If

        'fire for any changes
        RaiseEvent FilterChanged(SB.ToString)

        'kill
        SB = Nothing

    End Sub

    ''' <summary>
    ''' Hide removes the form from view and Dispose releases it, so this instance can't be shown
    ''' again; another search needs a new form.
    ''' </summary>
    Private Sub cmdDone_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDone.Click

        'always hid the panel
        Me.Hide()
        ' Filter strings already passed to FilterChanged handlers are unaffected by disposing the
        ' form.
        Me.Dispose()

    End Sub

#End Region

End Class
