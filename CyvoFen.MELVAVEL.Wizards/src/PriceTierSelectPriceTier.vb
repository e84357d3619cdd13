' A wizard page that lists the tiers of the price tier group in the session as command buttons and
' routes the chosen tier to the next page. On entry it removes the previous buttons, reloads the
' tiers, and adds one button per tier with the tier in its Tag. If the group has no tiers, it adds
' a single "add" button whose Tag is Nothing. The click handler creates a new tier when the Tag is
' empty. In copy mode it builds a copy of the chosen tier and appends it to the group. Otherwise
' it stores the chosen tier and picks the next page from session flags set by earlier pages.
Imports System.Data.SqlClient
Imports CyvoFen.MELVAVEL.DataObjects
Imports TorreTo.Shell
Imports TorreTo.Shell.Wizard
Imports TorreTo.Data

Public Class PriceTierSelectPriceTier
#Region "Prop"
    ''' <summary>
    ''' Page entry reloads this group's tiers, so "PriceTierGroupRef" must be set before the page is
    ''' shown.
    ''' </summary>
    Public Property PriceTierGroup() As Cyvofen.MELVAVEL.DataObjects.PriceTierGroup
        Get
            Return CType(Me.Frame.WizardSession("PriceTierGroupRef"), Cyvofen.MELVAVEL.DataObjects.PriceTierGroup)
        End Get
        Set(ByVal value As Cyvofen.MELVAVEL.DataObjects.PriceTierGroup)
            Me.Frame.WizardSession("PriceTierGroupRef") = value
        End Set
    End Property
    ''' <summary>
    ''' Holds the selected, copied or newly created tier for the page the click handler moves to
    ''' next.
    ''' </summary>
    Public Property PriceTier() As Cyvofen.MELVAVEL.DataObjects.PriceTier
        Get
            Return CType(Me.Frame.WizardSession("PriceTierRef"), Cyvofen.MELVAVEL.DataObjects.PriceTier)
        End Get
        Set(ByVal value As Cyvofen.MELVAVEL.DataObjects.PriceTier)
            Me.Frame.WizardSession("PriceTierRef") = value
        End Set
    End Property
    ''' <summary>
    ''' Read-only flags set by other pages; any value that CBool cannot convert counts as False.
    ''' </summary>
    Public ReadOnly Property TurnOffTier() As Boolean
        Get
            Try
                Return CBool(Me.Frame.WizardSession("TurnOffTier"))
            Catch ex As Exception
                Return False
            End Try

        End Get
    End Property
    ''' <summary>
    ''' The session key is "ChangeItemPrices", not the property name.
    ''' </summary>
    Public ReadOnly Property ChangePrices() As Boolean
        Get
            Try
                Return CBool(Me.Frame.WizardSession("ChangeItemPrices"))
            Catch ex As Exception
                Return False
            End Try

        End Get
    End Property
    Public Property ChangeTierName() As Boolean
        Get
            Try
                Return CBool(Me.Frame.WizardSession("ChangeTierName"))
            Catch ex As Exception
                Return False
            End Try

        End Get
        Set(ByVal value As Boolean)
            Me.Frame.WizardSession("ChangeTierName") = value
        End Set
    End Property
#End Region

#Region "Form Events"
    Private Sub PriceTierSelectPriceTier_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        '******************************************************************
        'Description: Set the dock property
        '******************************************************************
        Me.Dock = DockStyle.Fill
    End Sub
    ''' <summary>
    ''' The title depends on the mode: copy mode asks which tier to copy, and any other mode asks
    ''' which tier to manage.
    ''' </summary>
    Private Sub PriceTierSelectPriceTier_WizardPageEnter(ByVal sender As System.Object, ByVal e As TorreTo.Shell.Wizard.PageEventArgs) Handles MyBase.WizardPageEnter
        '******************************************************************
        'Description: Update the properties of the Panel
        '******************************************************************

        If Me.Frame.GetSession(Of WizardUtilities.WizardMode)("WizardMode") = WizardUtilities.WizardMode.WizardCopy Then
            Me.Title = "Select the price tier you want to copy"
        Else
            Me.Title = "Select the price tier you want to manage"
        End If

        'Create command buttons for each price tier
        WizardUtilities.DisposeControls(Me.flpPriceTier)
        ' The old buttons are disposed and removed before the list is rebuilt, so returning to
        ' this page does not stack a second set of buttons.
        Me.flpPriceTier.Controls.Clear()
        ' The tiers are reloaded before Count is tested, so the count and the buttons come from
        ' the same list.
        Me.PriceTierGroup.LoadPriceTiers(False)
        If Me.PriceTierGroup.PriceTiers.Count > 0 Then
            For Each oPriceTier As Cyvofen.MELVAVEL.DataObjects.PriceTier In Me.PriceTierGroup.PriceTiers
                ' Enabled and disabled tiers differ only in their image. Both pass the tier as Tag
                ' and share ClickHandler, which uses a non-empty Tag to recognize an existing
                ' tier.
                If oPriceTier.DISABLED = False Then
                    WizardUtilities.CreateCommandButton(oPriceTier.Name, oPriceTier.Description, oPriceTier, _
                    Resources.PriceTiers.Images.price_blue_right_48x48, New EventHandler(AddressOf ClickHandler), Me.flpPriceTier)
                Else
                    WizardUtilities.CreateCommandButton(oPriceTier.Name, oPriceTier.Description, oPriceTier, _
                    Resources.PriceTiers.Images.price_shield_warn_48x48, New EventHandler(AddressOf ClickHandler), Me.flpPriceTier)
                End If
            Next
        Else
            ' With no tiers, the only button has a Nothing Tag, which ClickHandler treats as a
            ' request to create a new tier.
            Me.Title = "Add a new Price Tier"
            WizardUtilities.CreateCommandButton("Add a new Price Tier", "Create a new price tier", Nothing, _
                Resources.PriceTiers.Images.price_add_48x48, New EventHandler(AddressOf ClickHandler), Me.flpPriceTier)
        End If

    End Sub
    ''' <summary>
    ''' Handles clicks from every button built on page entry. Any sender that is not a CommandButton
    ''' is ignored.
    ''' </summary>
    Private Sub ClickHandler(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If Not sender Is Nothing Then
            Dim btn = TryCast(sender, CommandButton)
            If Not btn Is Nothing Then
                If Not btn.Tag Is Nothing Then 'Open the price tier
                    If Me.Frame.GetSession(Of WizardUtilities.WizardMode)("WizardMode") = WizardUtilities.WizardMode.WizardCopy Then
                        ' The copy is built from the selected tier and appended to the session
                        ' group, and the user then names it on PriceTierEnterName.
                        Me.PriceTier = Me.Frame.GetSession(Of Cyvofen.MELVAVEL.DataObjects.PriceTierGroup)("PriceTierGroupRef").CreatePriceTier(CType(btn.Tag, Cyvofen.MELVAVEL.DataObjects.PriceTier))
                        Me.PriceTierGroup.AppendPriceTier(Me.PriceTier)
                        Me.Frame.Go(GetType(PriceTierEnterName))
                    Else
                        ' The button's own tier object is stored, so the next pages work on the
                        ' same instance the group holds.
                        Me.Frame.WizardSession("PriceTierRef") = btn.Tag
                        ' A disabled tier always goes to the on/off page, whatever flags are set.
                        If CType(btn.Tag, Cyvofen.MELVAVEL.DataObjects.PriceTier).DISABLED = True Then
                            Me.Frame.Go(GetType(PriceTierTurnOnOff))
                        Else
                            'Continue if price tier isn't diabled
                            If Me.TurnOffTier = True Then
                                Me.Frame.Go(GetType(PriceTierTurnOnOff))
                            Else
                                ' The flags are checked in a fixed order: TurnOffTier, then
                                ' ChangePrices, then ChangeTierName. For example, if ChangePrices
                                ' and ChangeTierName are both True, the item prices page wins.
                                If Me.ChangePrices = True Then
                                    Me.Frame.Go(GetType(PriceTierEnterItemPrices))
                                Else
                                    If Me.ChangeTierName = True Then
                                        Me.Frame.Go(GetType(PriceTierEnterName))
                                    Else
                                        If Me.Frame.WizardSession("WizardMode") = WizardUtilities.WizardMode.WizardCopy Then
                                            Me.Frame.Go(GetType(PriceTierSaveExit))
                                        Else
                                            ' With no flag set, the user goes on to choose a
                                            ' modify action for the selected tier.
                                            Me.Frame.Go(GetType(PriceTierSelectModifyAction))
                                        End If
                                    End If
                                End If
                            End If
                        End If
                    End If
                Else 'Create a new price tier
                    ' The new tier comes from the session group and is stored as the current tier
                    ' before the user names it.
                    Me.Frame.WizardSession("PriceTierRef") = Me.Frame.GetSession(Of Cyvofen.MELVAVEL.DataObjects.PriceTierGroup)("PriceTierGroupRef").CreatePriceTier(False)
                    Me.Frame.Go(GetType(PriceTierEnterName))
                End If
            End If
        End If
    End Sub
#End Region

End Class
