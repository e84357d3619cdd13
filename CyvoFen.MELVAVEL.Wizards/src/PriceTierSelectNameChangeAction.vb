' A wizard page that lets the user choose between renaming the current price tier group and
' renaming one of its price tiers. All of its state lives in the frame's wizard session, so an
' earlier page must store the group under "PriceTierGroupRef" before this page is entered. On each
' entry the page clears both rename flags and enables the tier button only when the group has
' tiers. Each button puts the wizard in modify mode and sets its own flag. It then moves to the
' group name page or to tier selection, where PriceTierSelectPriceTier reads "ChangeTierName" to
' route the chosen tier to name entry.
Imports CyvoFen.MELVAVEL.DataObjects
Imports TorreTo.Shell
Imports TorreTo.Shell.Wizard

Public Class PriceTierSelectNameChangeAction
#Region "Properties"

    Public ReadOnly Property Concept() As Concept
        Get
            Return Me.Frame.GetSession(Of Concept)("ConceptRef")
        End Get
    End Property
    ''' <summary>
    ''' The page enter handler reads PriceTiers.Count through this property, so the group must
    ''' already be in the session when the page is shown.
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
    ''' The enum is stored in the session, and the getter converts it with CInt, so the stored value
    ''' must be numeric or convertible to a number.
    ''' </summary>
    Public Property WizardMode() As WizardUtilities.WizardMode
        Get
            Return CInt(Me.Frame.WizardSession("WizardMode"))
        End Get
        Set(ByVal value As WizardUtilities.WizardMode)
            Me.Frame.WizardSession("WizardMode") = value
        End Set
    End Property
    ''' <summary>
    ''' A failed conversion returns False instead of throwing, so a flag that was never set reads as
    ''' off.
    ''' </summary>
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
    Public Property ChangeGroupName() As Boolean
        Get
            Try
                Return CBool(Me.Frame.WizardSession("ChangeGroupName"))
            Catch ex As Exception
                Return False
            End Try

        End Get
        Set(ByVal value As Boolean)
            Me.Frame.WizardSession("ChangeGroupName") = value
        End Set
    End Property
#End Region

#Region "Form Events"
    Private Sub PriceTierSelectNameChangeAction_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        '******************************************************************
        'Description: Set the dock property
        '******************************************************************
        Me.Dock = DockStyle.Fill
    End Sub
    Private Sub PriceTierSelectNameChangeAction_WizardPageEnter(ByVal sender As System.Object, ByVal e As TorreTo.Shell.Wizard.PageEventArgs) Handles MyBase.WizardPageEnter
        '******************************************************************
        'Description: Update the properties of the Panel
        '******************************************************************

        SetPropertiesFromResources()
        ' A group with no tiers has nothing to rename, so the button is disabled. For example, if
        ' Count is 0 the button is disabled, and if Count is 1 it is enabled.
        Me.cmdChangePTName.Enabled = Me.PriceTierGroup.PriceTiers.Count > 0
        ' Both flags are cleared on every entry. Otherwise, going back and then choosing the group
        ' option could leave ChangeTierName True from an earlier choice, and tier selection would
        ' still route to name entry.
        Me.ChangeTierName = False
        Me.ChangeGroupName = False
    End Sub
    Private Sub cmdChangePTGName_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdChangePTGName.Click
        'Set the session variables
        Me.Frame.WizardSession("WizardMode") = WizardUtilities.WizardMode.WizardModify
        ' Session values are written before Go so they are already in place when the next page is
        ' entered.
        Me.Frame.WizardSession("ViewSubscriptionPage") = False

        Me.ChangeGroupName = True

        Me.Frame.Go(GetType(PriceTierEnterGroupName))
    End Sub
    Private Sub cmdChangePTName_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdChangePTName.Click
        'Set the session variables
        Me.Frame.WizardSession("WizardMode") = WizardUtilities.WizardMode.WizardModify
        Me.Frame.WizardSession("ViewSubscriptionPage") = False

        ' PriceTierSelectPriceTier tests TurnOffTier and ChangeItemPrices before this flag, so
        ' this flag leads to PriceTierEnterName only when those two are off.
        Me.ChangeTierName = True

        Me.Frame.Go(GetType(PriceTierSelectPriceTier))
    End Sub
#End Region

#Region "Private Methods"
    ''' <summary>
    ''' Sets the fixed title and gives both buttons the same image.
    ''' </summary>
    Private Sub SetPropertiesFromResources()
        '******************************************************************
        'Description: Set properties of wizard page from the resources
        '******************************************************************

        Me.Title = String.Format("What do you want to do?")

        ' Command buttons
        Me.cmdChangePTGName.Image = Resources.PriceTiers.Images.price_settings_48x48
        Me.cmdChangePTName.Image = Resources.PriceTiers.Images.price_settings_48x48
    End Sub
#End Region

End Class
