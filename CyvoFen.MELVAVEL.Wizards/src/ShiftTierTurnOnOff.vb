''' <summary>
''' Wizard page that switches on or off the shift tier held in the wizard session under
''' "ShiftTierRef". On entry, it reads the tier's Disabled flag and words the title and command
''' button for whichever change applies. Clicking the button reads the same session object, flips
''' the flag and saves it. Turning a tier on moves to the ShiftTierSelectModifyAction page. Turning
''' one off first saves the session's copies of the tier's sites, then finishes the wizard.
''' </summary>
Public Class ShiftTierTurnOnOff
    Inherits TorreTo.Shell.Wizard.SegoeUIWizardPage

    Private Sub ShiftTierTurnOnOff_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Me.Dock = DockStyle.Fill
    End Sub

    Private Sub ShiftTierTurnOnOff_WizardPageEnter(ByVal sender As Object, _
        ByVal e As TorreTo.Shell.Wizard.PageEventArgs) Handles MyBase.WizardPageEnter
        ' Expects an earlier page to have put the tier in the session, since the Disabled check
        ' below uses it directly.
        Dim shiftTier As Cyvofen.MELVAVEL.DataObjects.ShiftTier = Me.Frame.GetSession(Of Cyvofen.MELVAVEL.DataObjects.ShiftTier)("ShiftTierRef")

        If shiftTier.Disabled Then
            Me.Title = String.Format("Would you like to turn on {0}?", shiftTier.Name)
            Me.cmdTurnShiftTierOnOff.Text = "Yes, turn on this shift tier"
            Me.cmdTurnShiftTierOnOff.Description = "Sites can now subscribe to this shift tier. All settings have retained thier last known values."
            Me.cmdTurnShiftTierOnOff.Image = Resources.Shifts.Images.time_shield_apply_48x48
        Else
            Me.Title = String.Format("Are you sure you want to turn off {0}?", shiftTier.Name)
            ' HeaderTitle is set only when turning off, so the turn-on branch keeps the header the
            ' page already had.
            Me.HeaderTitle = String.Format("Turning off {0}?", shiftTier.Name)
            Me.cmdTurnShiftTierOnOff.Text = "I'm sure, turn off this shift tier"
            Me.cmdTurnShiftTierOnOff.Description = "Disable this shift tier. I don't want to use it anymore."
            Me.cmdTurnShiftTierOnOff.Image = Resources.Shifts.Images.time_shield_delete_48x48
        End If
    End Sub

    Private Sub cmdTurnShiftTierOnOff_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdTurnShiftTierOnOff.Click
        Dim htSites As Hashtable = Me.Frame.GetSession(Of Hashtable)("htSites")
        Dim shiftTier As Cyvofen.MELVAVEL.DataObjects.ShiftTier = Me.Frame.GetSession(Of Cyvofen.MELVAVEL.DataObjects.ShiftTier)("ShiftTierRef")

        If shiftTier.Disabled Then
            shiftTier.Disabled = False
            shiftTier.Save(False)
            Me.Frame.Go(GetType(ShiftTierSelectModifyAction))
        Else
            ' Only sites that belong to this tier and also appear in the session's htSites table
            ' are saved, and the object saved is the table's copy looked up by SiteNumber. Sites
            ' in the table that are not on this tier are left untouched.
            If Not htSites Is Nothing AndAlso htSites.Count > 0 Then
                For Each site As Cyvofen.MELVAVEL.DataObjects.Site In shiftTier.Sites
                    If htSites.ContainsKey(site.SiteNumber) Then CType(htSites.Item(site.SiteNumber), Cyvofen.MELVAVEL.DataObjects.Site).Save(False)
                Next
            End If
            shiftTier.Disabled = True
            shiftTier.Save(False)
            Me.Frame.Finish()
        End If
        shiftTier = Nothing
    End Sub
End Class
