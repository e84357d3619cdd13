Imports System.Collections.Generic
Imports System.ComponentModel

Imports TorreTo.Shell.Wizard

''' <summary>
''' Wizard page to qualify a Comp by selecting discount levels
''' </summary>
<ToolboxItem(False)>
Partial Public Class CouponSelectDiscountQualifiers

#Region "Events"

    Private Sub CouponSelectDiscountQualifiers_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Initial view setup
        Me.Dock = DockStyle.Fill

        chkDiscountLevels.Items.Clear()
        ' Only the first tier is listed because of the Exit For below; with no tiers the list
        ' stays empty.
        For Each DiscountTier As Cyvofen.MELVAVEL.DataObjects.DiscountTier In Concept.DiscountTiers
            For Each DiscountLevel As Cyvofen.MELVAVEL.DataObjects.DiscountLevel In DiscountTier.DiscountLevels
                chkDiscountLevels.Items.Add(DiscountLevel)
            Next
            ' Let's always only show the discount levels of the first discount tier
            Exit For
        Next
        ' DisplayMember is set only when there are items to show.
        If chkDiscountLevels.Items.Count > 0 Then
            chkDiscountLevels.DisplayMember = "Name"
        End If
    End Sub

    Private Sub CouponSelectDiscountQualifiers_WizardPageEnter(ByVal sender As Object, ByVal e As PageEventArgs) Handles Me.WizardPageEnter
        SetPropertiesFromResources()

        ' Populate the current settings
        Dim QualificationList As New List(Of Guid)
        ' Only the first qualifier is read, which matches page leave writing exactly one.
        For Each Qualification As Cyvofen.MELVAVEL.DataObjects.CouponQualifier In Coupon.Qualifiers
            If Qualification.DiscountLevels.Count > 0 Then
                For Each DiscountLevel As Cyvofen.MELVAVEL.DataObjects.DiscountLevel In Qualification.DiscountLevels
                    QualificationList.Add(DiscountLevel.ID)
                Next
            End If
            Exit For
        Next
        Dim DiscountLevelGuids As New Dictionary(Of Guid, Integer)
        Dim ListIndex As Integer
        ListIndex = 0
        For Each DiscountLevel As Cyvofen.MELVAVEL.DataObjects.DiscountLevel In chkDiscountLevels.Items
            ' Dictionary.Add throws if the same level ID appears twice in the list.
            DiscountLevelGuids.Add(DiscountLevel.ID, ListIndex)
            ListIndex += 1
        Next

        ' Set the qualifiers
        For Each DiscountGuid As KeyValuePair(Of Guid, Integer) In DiscountLevelGuids
            ' Stored levels that are not in the list are not shown, and page leave drops them
            ' because it rebuilds from the checked items.
            If QualificationList.Contains(DiscountGuid.Key) Then
                ' Set to checked
                chkDiscountLevels.SetItemCheckState(DiscountGuid.Value, CheckState.Checked)
            Else
                ' Set to unchecked
                chkDiscountLevels.SetItemCheckState(DiscountGuid.Value, CheckState.Unchecked)
            End If
        Next

        ' Conditionally set next page
        SetNextPage()
    End Sub

    ''' <summary>
    ''' Leaving the page rebuilds qualifiers and overrides from scratch, so earlier settings,
    ''' including any extra qualifiers, are discarded.
    ''' </summary>
    Private Sub CouponSelectDiscountQualifiers_WizardPageLeave(ByVal sender As Object, ByVal e As PageEventArgs) Handles Me.WizardPageLeave
        ' Clear previous settings
        Coupon.Qualifiers.Clear(True)
        Coupon.Button.Item.DiscountOverrides.Clear(True)

        ' Create a new qualifier and set the selected discount levels that came into page
        Dim Qualifier As New Cyvofen.MELVAVEL.DataObjects.CouponQualifier
        For Each DiscountLevel As Cyvofen.MELVAVEL.DataObjects.DiscountLevel In chkDiscountLevels.CheckedItems
            Qualifier.DiscountLevels.Add(DiscountLevel)

            ' During initial Wizard Add phase we will always override the local discount with Specials.
            ' If the discount level is not a Specials then set the Comp to not to contribute Specials
            Coupon.Button.Item.DiscountOverrides.Add(DiscountLevel.DiscountNumber, _
                New Cyvofen.MELVAVEL.DataObjects.ItemDiscountOverride(DiscountLevel.DiscountNumber, True))
        Next
        ' The qualifier is added even when nothing is checked; all 15 overrides are then False.
        Coupon.Qualifiers.Add(Qualifier)

        ' Always add the other discounts with Special=false
        For DiscountNumber As Integer = 1 To Cyvofen.MELVAVEL.DataObjects.DiscountTier.DiscountLevelCount
            ' Fills any number from 1 to 15 not already set. For example, checked levels numbered
            ' 2 and 5 become True and the other 13 become False.
            If Not Coupon.Button.Item.DiscountOverrides.ContainsKey(DiscountNumber) Then
                Coupon.Button.Item.DiscountOverrides.Add(DiscountNumber, _
                    New Cyvofen.MELVAVEL.DataObjects.ItemDiscountOverride(DiscountNumber, False))
            End If
        Next
        Coupon.Button.Item.UseDiscountOverrides = True
    End Sub

#End Region

#Region "Private Properties"

    Private ReadOnly Property Concept() As Cyvofen.MELVAVEL.DataObjects.Concept
        Get
            Return Me.Frame.GetSession(Of Cyvofen.MELVAVEL.DataObjects.Concept)("ConceptRef")
        End Get
    End Property

    Private ReadOnly Property Coupon() As Cyvofen.MELVAVEL.DataObjects.Coupon
        Get
            Return Me.Frame.GetSession(Of Cyvofen.MELVAVEL.DataObjects.Coupon)("CouponRef")
        End Get
    End Property

    Private ReadOnly Property WizardMode() As WizardUtilities.WizardMode
        Get
            Return Me.Frame.GetSession(Of WizardUtilities.WizardMode)("WizardMode")
        End Get
    End Property

#End Region

#Region "Private Methods"

    Private Sub SetNextPage()
        ' The next page is the same in every wizard mode.
        Me.NextPage = GetType(CouponSelectProject)
    End Sub

    Private Sub SetPropertiesFromResources()
        Me.Title = "Add qualifiers by selecting discounts"
        ' Only modify mode shows "Managing"; add and copy both show "Adding".
        If WizardMode = WizardUtilities.WizardMode.WizardModify Then
            Me.HeaderTitle = String.Format("Managing '{0}'", Coupon.Name)
        Else
            Me.HeaderTitle = String.Format("Adding '{0}'", Coupon.Name)
        End If
    End Sub

#End Region

End Class
