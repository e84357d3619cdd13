' A wizard page shown after a price tier is added to a price tier group, offering to add another
' tier or to move on to site subscriptions. It reads and writes its state (the concept, group,
' tier and wizard mode) through keys in the frame's shared wizard session. Both buttons first
' require the group to hold at least one price tier.
Imports Cyvofen.MELVAVEL.DataObjects
Imports TorreTo.Shell.Wizard
Imports CyvoFen.MELVAVEL.Wizards.WizardUtilities
Imports System.Text

<System.ComponentModel.ToolboxItem(False)> _
Public Class PriceTierAddNew
#Region " Constructors "
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub
#End Region

    Public ReadOnly Property Concept() As Concept
        Get
            Return Me.Frame.GetSession(Of Concept)("ConceptRef")
        End Get
    End Property


    Public Property PriceTierGroup() As PriceTierGroup
        Get
            ' Whatever is stored under this key is converted implicitly, so it must be a
            ' PriceTierGroup.
            Return Me.Frame.WizardSession("PriceTierGroupRef")
        End Get
        Set(ByVal value As PriceTierGroup)
            Me.Frame.WizardSession("PriceTierGroupRef") = value
        End Set
    End Property

    Public Property PriceTier() As PriceTier
        Get
            Return Me.Frame.WizardSession("PriceTierRef")
        End Get
        Set(ByVal value As PriceTier)
            Me.Frame.WizardSession("PriceTierRef") = value
        End Set
    End Property

    Public Property WizardMode() As WizardUtilities.WizardMode
        Get
            ' The mode is read back through CInt, so the stored value must convert to an Integer.
            Return (CInt(Me.Frame.WizardSession("WizardMode")))
        End Get
        Set(ByVal value As WizardUtilities.WizardMode)
            Me.Frame.WizardSession("WizardMode") = value
        End Set
    End Property
    Private Sub PriceTierAddNew_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Dock = DockStyle.Fill
    End Sub

#Region " Events "
    Private Sub PriceTierAddNew_WizardPageEnter(ByVal sender As Object, _
    ByVal e As TorreTo.Shell.Wizard.PageEventArgs) Handles MyBase.WizardPageEnter
        ' The header is rebuilt on every entry, so it shows the current tier and group from the
        ' session.
        SetPropertiesFromResources()
    End Sub

    Private Sub cmdAddNewPriceTier_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAddNewPriceTier.Click
        If Me.ValidateEntry = True Then
            Me.Frame.Go(GetType(PriceTierSelectCreateAction))
        End If
    End Sub

    Private Sub cmdDoneWithPriceTiers_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDoneWithPriceTiers.Click
        If Me.ValidateEntry = True Then
            ' This flag is set before navigating, so the next page can read it from the session.
            Me.Frame.WizardSession("ViewSubscriptionPage") = True
            Me.Frame.Go(GetType(PriceTierSelectSiteSubscription))
        End If
    End Sub

    ''' <summary>
    ''' Collects messages in a builder and shows the label only when there is at least one. For
    ''' example, a group with 0 tiers returns False with the message shown, while a group with 2
    ''' tiers returns True with the label hidden.
    ''' </summary>
    Public Function ValidateEntry() As Boolean
        Dim mbvalid As Boolean = True
        Dim msg As New System.Text.StringBuilder()
        Me.lblErrorMessage.Text = String.Empty
        If PriceTierGroup.PriceTiers.Count = 0 Then
            msg.AppendLine("Please create or assign at least one price tier to this price tier group to save")
            mbvalid = False
        End If
        Me.lblErrorMessage.Text = msg.ToString
        Me.lblErrorMessage.Visible = lblErrorMessage.Text.Length > 0
        Return mbvalid
    End Function

#End Region
    Private Sub SetPropertiesFromResources()
        Me.Title = "What do you want to do?"
        ' For example, a tier "Gold" in a group "Retail" gives "Adding 'Gold' to Retail".
        Me.HeaderTitle = String.Format("Adding '{0}' to {1}", PriceTier.Name, PriceTierGroup.Name)
        cmdAddNewPriceTier.Image = Resources.PriceTiers.Images.price_check_48x48
        cmdDoneWithPriceTiers.Image = Resources.PriceTiers.Images.price_delete_48x48
    End Sub

End Class
