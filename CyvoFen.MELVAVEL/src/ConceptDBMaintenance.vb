' Runs one-off database repairs against the single concept handed to the constructor and kept in
' m_CurrentConcept. US481, DE227, TT4465 and DE107 follow the same pattern. Each shows a Progress
' window, loads the concept's buttons or sites, updates and saves each record, reloads, then
' writes a ConceptMaintenance record through SaveConceptMaintenanceRecord and returns its result.
' DE134 and DE183 hand the work to methods on the concept before recording it. DE216 and DE135
' only report problems to the user, through the item maintenance wizard or a message box, and save
' no record. The functions share nothing but the concept, so each can be called on its own.
Imports Cyvofen.MELVAVEL.DataObjects

Public Class ConceptDBMaintenance

#Region "US481 Set ButtonProperties.HideAutoModifierPopUp = N AND ButtonProperties.HideMaySelectPopUp = N WHERE Button.Modifiers.Count = 0"
    ''' <summary>Repair method for US481</summary>
    ''' <remarks>We have come across are double maintenance issues</remarks>
    ''' <returns></returns>
    ''' <history>
    ''' 	9/8/2011	US481 Created
    ''' </history>
    Public Function US481() As Boolean
        ' The Progress form is created for each call and closed in Finally, so it goes away after
        ' the Return, after the normal path and after an exception.
        Dim frmStatus As New Progress()
        Dim item As DataObjects.Button
        Dim screenButton As ScreenButton
        Try
            frmStatus.progBar.Value = 0
            frmStatus.Text = String.Format("Performing database maintenance 481")
            ' The title names the concept being repaired, so the user can tell which concept's
            ' data the window refers to.
            frmStatus.lblTitle.Text = String.Format("Performing database maintenance on {0}", m_CurrentConcept.Name)
            frmStatus.lblStatus.Text = ""
            frmStatus.Show()

            'Let's load all properties for the button properties where button modifiers equal zero 
            frmStatus.lblStatus.Text = "Loading buttons"
            frmStatus.Refresh()
            ' Buttons are loaded before the scan so the loop works on stored data. They are loaded
            ' again after the saves so the concept's in-memory list matches what was written.
            m_CurrentConcept.LoadButtons(False)

            frmStatus.progBar.Minimum = 0
            ' The bar takes one step per button and advances once per outer iteration, so Value
            ' ends equal to Maximum.
            frmStatus.progBar.Maximum = m_CurrentConcept.Buttons.Count

            ' Count is converted to Boolean, so any nonzero count enters the block. An empty list
            ' skips straight to writing the maintenance record.
            If m_CurrentConcept.Buttons IsNot Nothing AndAlso m_CurrentConcept.Buttons.Count Then
                Dim querButtons = From i As DataObjects.Button In m_CurrentConcept.Buttons
                                                 Select i

                ' The query selects every button unfiltered; the modifier test is applied inside
                ' the loop.
                For Each item In querButtons
                    frmStatus.lblStatus.Text = String.Format("Updating button: {0}", item.Name)
                    frmStatus.Refresh()
                    ' A button whose Modifiers is Nothing or empty gets both pop-up hide flags set
                    ' to True and is saved. Buttons that have modifiers are left untouched.
                    If item.Modifiers Is Nothing = True OrElse item.Modifiers.Count = 0 Then
                        item.Properties.HideAutoModifierPopUp = True
                        item.Properties.HideMaySelectPopUp = True
                        item.Save(True)
                        ' DoEvents processes pending window messages, keeping the progress window
                        ' painting while this loop holds the UI thread.
                        System.Windows.Forms.Application.DoEvents()
                    End If

                    'Let's accomodate the new screen button properties modifiers.  
                    For Each screenButton In item.MasterScreenButtons
                        ' Each screen button is tested against the Button it refers to, and its
                        ' own ButtonProperties receives the same two flags.
                        If screenButton.Button.Modifiers Is Nothing = True OrElse screenButton.Button.Modifiers.Count = 0 Then
                            screenButton.ButtonProperties.HideAutoModifierPopUp = True
                            screenButton.ButtonProperties.HideMaySelectPopUp = True
                            screenButton.Save(True)
                        End If
                        System.Windows.Forms.Application.DoEvents()
                    Next

                    ' Tiered screen buttons get exactly the same test and update as master screen
                    ' buttons.
                    For Each screenButton In item.TieredScreenButtons
                        If screenButton.Button.Modifiers Is Nothing = True OrElse screenButton.Button.Modifiers.Count = 0 Then
                            screenButton.ButtonProperties.HideAutoModifierPopUp = True
                            screenButton.ButtonProperties.HideMaySelectPopUp = True
                            screenButton.Save(True)
                        End If
                        System.Windows.Forms.Application.DoEvents()
                    Next

                    ' Advances once per button regardless of whether that button or its screen
                    ' buttons needed changes.
                    frmStatus.progBar.Value = frmStatus.progBar.Value + 1
                    System.Windows.Forms.Application.DoEvents()
                Next
                frmStatus.lblStatus.Text = "Reloading buttons"
                frmStatus.Refresh()
                m_CurrentConcept.LoadButtons(False)

                frmStatus.Hide()
                frmStatus.Close()
            End If
            'Save the concept maintenance record.  
            Return SaveConceptMaintenanceRecord("All Modify and ModifyMay tags need to default to a N unless changed by the wizard.", _
                                                "Sets button properties HideAutoModifierPopUp and HideMaySelectPopUp to N where the button modifiers are null.", _
                                                m_CurrentConcept.ID, "481", #9/19/2011#, True)
        Catch ex As Exception
            ' Exceptions go back to the caller, and no maintenance record is written because the
            ' Return is never reached.
            Throw ex
        Finally
            frmStatus.Hide()
            frmStatus.Close()
            frmStatus = Nothing
        End Try
    End Function

#End Region

#Region "DE227 When adding buttons to the screen, it will not follow the site prep sequence override and site prep category override."
    ''' <summary>Repair method for DE227</summary>
    ''' <remarks>We have come across are double maintenance issues</remarks>
    ''' <returns></returns>
    ''' <history>
    ''' 	9/8/2011	Created
    ''' </history>
    Public Function DE227() As Boolean
        Dim frmStatus As New Progress()
        Dim item As DataObjects.Button
        Dim screenButton As ScreenButton
        Try
            frmStatus.progBar.Value = 0
            frmStatus.Text = String.Format("Performing database maintenance 227")
            frmStatus.lblTitle.Text = String.Format("Performing database maintenance on {0}", m_CurrentConcept.Name)
            frmStatus.lblStatus.Text = ""
            frmStatus.Show()

            frmStatus.lblStatus.Text = "Loading buttons"
            frmStatus.Refresh()
            m_CurrentConcept.LoadButtons(False)

            frmStatus.progBar.Minimum = 0
            frmStatus.progBar.Maximum = m_CurrentConcept.Buttons.Count

            If m_CurrentConcept.Buttons IsNot Nothing AndAlso m_CurrentConcept.Buttons.Count Then
                Dim querButtons = From i As DataObjects.Button In m_CurrentConcept.Buttons
                                                 Select i

                For Each item In querButtons
                    frmStatus.lblStatus.Text = String.Format("Updating button: {0}", item.Name)
                    frmStatus.Refresh()

                    ' Each master screen button takes the prep category and prep sequence
                    ' overrides of its owning button. It is saved unconditionally, even if the
                    ' values already match.
                    For Each screenButton In item.MasterScreenButtons
                        screenButton.ButtonProperties.PrepCategoryOverride = item.Properties.PrepCategoryOverride
                        screenButton.ButtonProperties.PrepSequenceOverride = item.Properties.PrepSequenceOverride
                        screenButton.Save(True)
                        System.Windows.Forms.Application.DoEvents()
                    Next

                    ' Tiered screen buttons are synced from the owning button the same way.
                    For Each screenButton In item.TieredScreenButtons
                        screenButton.ButtonProperties.PrepCategoryOverride = item.Properties.PrepCategoryOverride
                        screenButton.ButtonProperties.PrepSequenceOverride = item.Properties.PrepSequenceOverride
                        screenButton.Save(True)
                        System.Windows.Forms.Application.DoEvents()
                    Next

                    frmStatus.progBar.Value = frmStatus.progBar.Value + 1
                    System.Windows.Forms.Application.DoEvents()
                Next
                frmStatus.lblStatus.Text = "Reloading buttons"
                frmStatus.Refresh()
                ' Reloading after the saves refreshes the concept's buttons with the updated
                ' screen button properties.
                m_CurrentConcept.LoadButtons(False)

                frmStatus.Hide()
                frmStatus.Close()
            End If
            'Save the concept maintenance record.  
            Return SaveConceptMaintenanceRecord("When adding buttons to the screen, it will not follow the site prep sequence override and site prep category override.",
                                                "Applies site prep category and prep sequence override to screen buttons.",
                                                m_CurrentConcept.ID, "227", #9/8/2011#, True)
        Catch ex As Exception
            Throw ex
        Finally
            frmStatus.Hide()
            frmStatus.Close()
            frmStatus = Nothing
        End Try
    End Function
#End Region

#Region "TT4465 Shared Property Records"
    ''' <summary>Repair method for TT4465</summary>
    ''' <remarks>We have come across are double maintenance issues</remarks>
    ''' <returns></returns>
    ''' <history>
    ''' 	12/19/2009	Created
    ''' </history>
    Public Function TT4465() As Boolean
        Dim frmStatus As New Progress
        Try
            frmStatus.progBar.Value = 0
            frmStatus.Text = String.Format("Performing database maintenance 4465")
            frmStatus.lblTitle.Text = String.Format("Performing database maintenance on {0}", m_CurrentConcept.Name)
            frmStatus.lblStatus.Text = ""
            frmStatus.Show()
            'Let's load all properties for buttons
            frmStatus.lblStatus.Text = "Loading buttons"
            frmStatus.Refresh()
            m_CurrentConcept.LoadButtons(False)
            frmStatus.progBar.Minimum = 0
            frmStatus.progBar.Maximum = m_CurrentConcept.Buttons.Count

            ' With an empty list the loop runs zero times and the maintenance record is still
            ' saved.
            For Each item As DataObjects.Button In m_CurrentConcept.Buttons
                ' Each button is given a new ButtonProperties object built from its current one.
                ' After this loop no two buttons hold the same properties instance in memory.
                item.Properties = New ButtonProperties(item.Properties)
                frmStatus.lblStatus.Text = String.Format("Updating button: {0}", item.Name)
                frmStatus.Refresh()
                ' Saved with False, whereas the other repairs here save with True.
                item.Save(False)
                frmStatus.progBar.Value = frmStatus.progBar.Value + 1
                System.Windows.Forms.Application.DoEvents()
            Next
            frmStatus.lblStatus.Text = "Reloading buttons"
            frmStatus.Refresh()
            m_CurrentConcept.LoadButtons(False)

            'Save the concept maintenance record. 
            Return SaveConceptMaintenanceRecord("Shared Property Records", "When adding new buttons, the buttons share one property record.", m_CurrentConcept.ID, "4465", #12/19/2009#, True)
        Catch ex As Exception
            ' Any exception becomes a False result instead of being rethrown, and no maintenance
            ' record is written.
            Return False
        Finally
            frmStatus.Hide()
            frmStatus.Close()
            frmStatus = Nothing
        End Try
    End Function
#End Region

#Region "DE216 Defect"
    ''' <summary>Repair method for DE216</summary>
    ''' <remarks>Minor concern</remarks>
    ''' <returns></returns>
    ''' <history>
    ''' 	1/18/2012	Created
    ''' </history>
    Public Function DE216() As Boolean
        ' Receives every item whose Number is shared with at least one other item.
        Dim dupItems As List(Of DataObjects.Item) = New List(Of DataObjects.Item)
        Try
            'Reload the items for the current concpet. 
            m_CurrentConcept.LoadItems(False)

            'Let's collect all duplicates.
            If m_CurrentConcept.Items IsNot Nothing _
                       AndAlso m_CurrentConcept.Items.Count Then
                ' Example: items numbered 100, 100 and 205 give a group for 100 holding both
                ' items. The 205 group has a Count of 1 and is dropped.
                Dim dupItemGroups = From item In m_CurrentConcept.Items
                    Order By item.Number
                        Group By item.Number Into dup = Group _
                            Where dup.Count > 1 _
                            Select dup

                ' Each group is flattened into dupItems, so the wizard gets every copy of every
                ' duplicated number rather than one entry per group.
                For Each group As Object In dupItemGroups
                    For Each item As DataObjects.Item In group
                        dupItems.Add(item)
                    Next
                Next
                If dupItems.Count > 0 Then
                    ' The wizard opens modally only when duplicates exist, and Using disposes it
                    ' once the dialog closes.
                    Using resolveItemMaint As New CyvoFen.MELVAVEL.Wizards.ItemMaintenance()
                        resolveItemMaint.Items = dupItems
                        resolveItemMaint.CurrentConcept = m_CurrentConcept
                        resolveItemMaint.ShowDuplicatesMessage = True
                        resolveItemMaint.ShowDialog()
                    End Using
                End If
            End If
            ' Reloading after the dialog picks up edits made in the wizard. True is returned
            ' whether or not duplicates were found, and no maintenance record is saved.
            m_CurrentConcept.LoadItems(False)
            Return True
        Catch ex As Exception
            Throw ex
        End Try
    End Function
#End Region

#Region "DE107 Defect"
    ''' <summary>Repair method for DE107</summary>
    ''' <remarks>Minor concern</remarks>
    ''' <returns></returns>
    ''' <history>
    ''' 	4/6/2011	Created
    ''' </history>
    Public Function DE107() As Boolean
        Dim frmStatus As New Progress()
        Try
            frmStatus.progBar.Value = 0
            frmStatus.Text = String.Format("Performing database maintenance 107")
            frmStatus.lblTitle.Text = String.Format("Performing database maintenance on {0}", m_CurrentConcept.Name)
            frmStatus.lblStatus.Text = ""
            frmStatus.Show()
            'Let's load all teh sites
            frmStatus.lblStatus.Text = "Loading Sites"
            frmStatus.Refresh()
            ' Sites are loaded first because their count sizes the progress bar.
            m_CurrentConcept.LoadSites(False)
            frmStatus.progBar.Minimum = 0
            frmStatus.progBar.Maximum = m_CurrentConcept.Sites.Count

            ' The loop changes nothing itself. For each site the price tiers are loaded and saved
            ' straight back, and the work happens in that load and save pair.
            For Each site As Cyvofen.MELVAVEL.DataObjects.Site In m_CurrentConcept.Sites
                'Removed Miscellaneous price tiers from the site.
                site.LoadPriceTiers()
                site.SavePriceTiers()
                ' The status is set after the save, so it names the site just finished.
                frmStatus.lblStatus.Text = String.Format("Updating Price Tiers for {0}", site.Name)
                frmStatus.Refresh()
                frmStatus.progBar.Value = frmStatus.progBar.Value + 1
                System.Windows.Forms.Application.DoEvents()
            Next
            frmStatus.lblStatus.Text = "Reloading Sites"
            frmStatus.Refresh()
            m_CurrentConcept.LoadSites(False)

            'Save the concept maintenance record. 
            Return SaveConceptMaintenanceRecord("Miscellaneous Price Tiers", "Removes miscellaneous Price Tiers associated to a Site.", m_CurrentConcept.ID, "107", #4/6/2011#, True)
        Catch ex As Exception
            Throw ex
        Finally
            frmStatus.Hide()
            frmStatus.Close()
            frmStatus = Nothing
        End Try

    End Function
#End Region

#Region "DE134 Defect"
    ''' <summary>Repair method for DE134</summary>
    ''' <remarks>Minor concern</remarks>
    ''' <returns></returns>
    ''' <history>
    ''' 	5/19/2011	Created
    ''' </history>
    Public Function DE134() As Boolean
        ' A failure in the delete propagates and skips the maintenance record.
        Try
            'Removes all button and screen button records that are associated to nulll for specific item types.
            m_CurrentConcept.DeleteDuplicateCompButtons()

            'Save the concept maintenance record. 
            Return SaveConceptMaintenanceRecord("Ghost Comp button appears in Screen Designer.", "Removes miscellaneous comp buttons in Screen Designer..", m_CurrentConcept.ID, "134", #5/19/2011#, True)
        Catch ex As Exception
            Throw ex
        End Try
    End Function
#End Region

#Region "DE135 Defect"
    ''' <summary>Repair method for DE135</summary>
    ''' <remarks>Minor concern</remarks>
    ''' <returns></returns>
    ''' <history>
    ''' 	5/25/2011	Created
    ''' </history>
    Public Function DE135() As Boolean
        Dim tblDupButtons As DataTable = New DataTable
        Dim strBuilderMessage As System.Text.StringBuilder
        Try
            ' The rows of the returned table are read below by the column names ScreenName,
            ' ScreenTierName, ScreenLayoutColumn and ScreenLayoutRow.
            tblDupButtons = m_CurrentConcept.GetScreenButtonsDups(False)

            ' When there are no rows, nothing is shown and True is still returned.
            If tblDupButtons IsNot Nothing AndAlso tblDupButtons.Rows.Count Then
                strBuilderMessage = New System.Text.StringBuilder()
                strBuilderMessage.AppendLine(String.Format("Database maintenance found a problem that cannot be repaired automatically."))
                strBuilderMessage.AppendLine()
                strBuilderMessage.AppendLine(String.Format("Problem: duplicate buttons found in Screen Tiers."))
                strBuilderMessage.AppendLine()
                strBuilderMessage.AppendLine(String.Format("To remove the duplicate buttons"))
                strBuilderMessage.AppendLine()
                strBuilderMessage.AppendLine(String.Format("  1. From the control panel, click on 'Design a screen'."))
                ' The numbered steps use only the first row as a concrete example; step 6 sends
                ' the user to the full list.
                strBuilderMessage.AppendLine(String.Format("  2. Double click on the '{0}' screen.", tblDupButtons.Rows(0).Item("ScreenName")))
                strBuilderMessage.AppendLine(String.Format("  3. Select the '{0}' screen tier.", tblDupButtons.Rows(0).Item("ScreenTierName")))
                strBuilderMessage.AppendLine(String.Format("  4. Click on the button located at column {0}, row {1}", tblDupButtons.Rows(0).Item("ScreenLayoutColumn"), tblDupButtons.Rows(0).Item("ScreenLayoutRow")))
                strBuilderMessage.AppendLine(String.Format("  5. Click the 'Save' icon."))
                strBuilderMessage.AppendLine(String.Format("  6. Repeat steps 2 thru 5 for each button listed below."))
                strBuilderMessage.AppendLine()
                strBuilderMessage.AppendLine(String.Format("{0}" & vbTab & "{1}" & vbTab & "{2}" & vbTab & "{3}", "[Screen Name]", "[Screen Tier]", "[Column]", "[Row]"))
                For Each row As DataRow In tblDupButtons.Rows
                    ' Names are fixed at 20 characters by TrimString, and numbers are
                    ' right-aligned in 9 and 5 characters so the tab-separated columns line up.
                    ' For example, column 3 becomes eight spaces then "3".
                    strBuilderMessage.AppendLine(String.Format("{0}" & vbTab & "{1}" & vbTab & "{2}" & vbTab & "{3}", TrimString(row("ScreenName").ToString()), TrimString(row("ScreenTierName").ToString()), row("ScreenLayoutColumn").ToString.PadLeft(9), row("ScreenLayoutRow").ToString.PadLeft(5)))
                Next
                strBuilderMessage.AppendLine()
                ' Windows message boxes copy their text to the clipboard on Ctrl+C, which this
                ' note relies on.
                strBuilderMessage.AppendLine("Note: Press Ctrl-C to copy the list of screens to the clipboard.")
                MessageBox.Show(strBuilderMessage.ToString, "Database Maintenance", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If
            ' No maintenance record is saved; the repair itself is left to the user.
            Return True

        Catch ex As Exception
            Throw ex
        End Try
    End Function

#End Region

#Region "DE183 Corrects the button colors to what they represent."
    ''' <summary>Repair method for DE183</summary>
    ''' <remarks>Minor concern</remarks>
    ''' <returns></returns>
    ''' <history>
    ''' 	9/25/2012	Created
    ''' </history>
    Public Function DE183() As Boolean
        ' Both color passes run before the record is saved, so a failure in either one skips the
        ' record and goes back to the caller.
        Try
            'Corrects the colors in the screen button cache to the concept color palette.
            m_CurrentConcept.SetButtonColorsToConceptColors()
            'Corrects the colors on the screen buttons.  
            m_CurrentConcept.SetLayoutButtonColorsToConceptColors()
            'Save the concept maintenance record. 
            Return SaveConceptMaintenanceRecord("Color in the restaurant concepts do not match what is in the colors in adding sales buttons and modifiers.", "Sets button colors to concept colors", m_CurrentConcept.ID, "183", #9/25/2012#, True)
        Catch ex As Exception
            Throw ex
        End Try
    End Function
#End Region

#Region "Private Members"

    ''' <summary>
    ''' Every repair reads and saves through this concept. It is set once in the constructor and
    ''' never replaced.
    ''' </summary>
    Private m_CurrentConcept As Cyvofen.MELVAVEL.DataObjects.Concept

    ''' <summary>
    ''' Each repair function dereferences the concept without checking it, so a concept must be
    ''' supplied.
    ''' </summary>
    Public Sub New(ByVal CurrentConcept As Cyvofen.MELVAVEL.DataObjects.Concept)
        m_CurrentConcept = CurrentConcept
    End Sub

    ''' <summary>
    ''' Builds a ConceptMaintenance for the concept with the repair's name, description, number and
    ''' issue date, saves it and returns True. A failing save throws rather than returning False.
    ''' Callers pass the number as text such as "481", which is converted to the Integer parameter,
    ''' and every caller passes True for Succes.
    ''' </summary>
    Private Function SaveConceptMaintenanceRecord(ByVal Name As String, _
                                                  ByVal Description As String, _
                                                  ByVal ConceptId As Guid, _
                                                  ByVal TestTrackNumber As Integer, _
                                                  ByVal DateIssued As DateTime, _
                                                  ByVal Succes As Boolean) As Boolean
        Try
            Dim conceptMaint As New DataObjects.ConceptMaintenance(Name, Description, ConceptId)
            conceptMaint.TestTrackNumber = TestTrackNumber
            conceptMaint.DateIssued = DateIssued
            conceptMaint.Success = Succes
            conceptMaint.Save(True)
            Return True
        Catch ex As Exception
            Throw ex
        End Try
    End Function

    ''' <summary>
    ''' Fits text to exactly 20 characters for the DE135 table. Shorter input is right-padded, so
    ''' "Lunch" becomes "Lunch" plus 15 spaces. Input of 20 or more characters keeps its first 16
    ''' plus "...", which makes 19, and is padded to 20.
    ''' </summary>
    Private Function TrimString(ByVal input As String) As String
        If input.Length < 20 Then
            Return input.PadRight(20)
        Else
            Return (input.Substring(0, 16) + "...").PadRight(20)
        End If
    End Function

#End Region

End Class
