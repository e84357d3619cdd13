' Lets the user choose which advanced item fields (master item number, prep minutes, food cost
' from recipe, covers, points) a multi-record change should touch, and what values they take. On
' entering the page, the shared controller's Status flags are reset, every box is unticked, and
' the fields are filled from the first selected item. Each tick box enables its group and sets the
' matching Status flag. ValidateForm checks only the ticked fields. On leaving the page, the
' values are written back to the controller's Item.
Imports System
Imports System.Data
Imports System.Text
Imports TorreTo.Shell.Wizard
Imports TorreTo.Shell
Imports TorreTo.Shell.Desktop
Imports TorreTo.Shell.Desktop.Forms
Imports TorreTo.Data

Public Class MultiRecChangeItemAdvanceOption


    ''' <summary>
    ''' Looks up the controller in the frame session under "WizardController" on each access, so all
    ''' handlers share the one controller's Status and Item.
    ''' </summary>
    Private ReadOnly Property WizardController() As MultiRecChangeWizardController
        Get
            Return Me.Frame.GetSession(Of MultiRecChangeWizardController)("WizardController")
        End Get
    End Property

    Private Sub MultiRecChangeItemAdvanceOption_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Dock = DockStyle.Fill
        ' Flags the page as needing validation; ValidateForm below is the override that supplies
        ' the check.
        Me.MustValidateForm = True
        ' The next page is asked of the controller once, when the page loads, not on each entry.
        NextPage = WizardController.GetNextPage(Me)


    End Sub

    Private Sub MultiRecChangeItemAdvanceOption_WizardPageEnter(ByVal sender As Object, ByVal e As TorreTo.Shell.Wizard.PageEventArgs) Handles Me.WizardPageEnter
        SetPropertiesFromResources()
        ' Status is replaced before the boxes are unticked below, because unticking a ticked box
        ' raises its CheckedChanged handler, which writes to WizardController.Status.
        WizardController.Status = New UpdateStatus
        WizardController.Status.ItemCoversUpdate = False
        WizardController.Status.ItemFoodCostFromRecipeUpdate = False
        WizardController.Status.ItemMasterItemNumberUpdate = False
        WizardController.Status.ItemPointsUpdate = False
        WizardController.Status.ItemPrepMinutesUpdate = False

        Me.ckFoodCostFromRecipeEnabled.Checked = False
        Me.ckMasterItemNumber.Checked = False
        Me.ckPoints.Checked = False
        Me.ckPrepMinutes.Checked = False
        Me.ckCovers.Checked = False

        ' Groups are disabled here as well as by the handlers, since a box that was already
        ' unticked raises no CheckedChanged and so would not disable its group.
        Me.grpCovers.Enabled = False
        Me.grpFoodCostFromRecipe.Enabled = False
        Me.grpMasterItemNumber.Enabled = False
        Me.grpPoints.Enabled = False
        Me.grpPrepMinutes.Enabled = False

        ' Only the first item in Items is used (Exit For). A new Item with that item's ID gets the
        ' name "Multiple Records" and copies of its fields as the values shown. If Items is empty,
        ' the loop never runs and Item keeps whatever it held before.
        For Each DefaultItemValue As Cyvofen.MELVAVEL.DataObjects.Item In WizardController.Items.Values
            WizardController.Item = New DataObjects.Item(DefaultItemValue.ID)

            WizardController.Item.Name = "Multiple Records"
            WizardController.Item.Barcode = DefaultItemValue.Barcode
            WizardController.Item.MasterItemNumber = DefaultItemValue.MasterItemNumber
            WizardController.Item.PrepMinutes = DefaultItemValue.PrepMinutes
            WizardController.Item.FoodCostFromRecipe = DefaultItemValue.FoodCostFromRecipe
            WizardController.Item.FoodCost = DefaultItemValue.FoodCost
            WizardController.Item.Covers = DefaultItemValue.Covers
            WizardController.Item.Points = DefaultItemValue.Points
            WizardController.Item.BatchMultiplier = DefaultItemValue.BatchMultiplier
            Exit For

        Next
        ' The page always opens with no error text; ValidateForm fills the label again later.
        Me.ItemPropertiesToGui(WizardController.Item)
        Me.lblErrorMessage.Text = ""

    End Sub

    Private Sub MultiRecChangeItemAdvanceOption_WizardPageLeave(ByVal sender As Object, ByVal e As TorreTo.Shell.Wizard.PageEventArgs) Handles Me.WizardPageLeave

        ' All fields are written back whether or not their boxes are ticked, but covers and
        ' points are read only when ticked, as ValidateForm checks them only then. The Status
        ' flags record which fields are marked for change.
        Me.GuiToItemProperties(WizardController.Item)

    End Sub

    ''' <summary>
    ''' Each tick handler keeps its group's Enabled state and its Status update flag equal to the
    ''' box, so unticking also clears the flag.
    ''' </summary>
    Private Sub ckMasterItemNumber_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ckMasterItemNumber.CheckedChanged
        If ckMasterItemNumber.Checked = True Then
            Me.grpMasterItemNumber.Enabled = True
            WizardController.Status.ItemMasterItemNumberUpdate = True
        Else
            Me.grpMasterItemNumber.Enabled = False
            WizardController.Status.ItemMasterItemNumberUpdate = False
        End If
    End Sub

    Private Sub ckPrepMinutes_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ckPrepMinutes.CheckedChanged
        If ckPrepMinutes.Checked = True Then
            Me.grpPrepMinutes.Enabled = True
            WizardController.Status.ItemPrepMinutesUpdate = True
        Else
            Me.grpPrepMinutes.Enabled = False
            WizardController.Status.ItemPrepMinutesUpdate = False
        End If
    End Sub

    Private Sub ckFoodCostFromRecipeEnabled_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ckFoodCostFromRecipeEnabled.CheckedChanged
        If ckFoodCostFromRecipeEnabled.Checked = True Then
            Me.grpFoodCostFromRecipe.Enabled = True
            WizardController.Status.ItemFoodCostFromRecipeUpdate = True
        Else
            Me.grpFoodCostFromRecipe.Enabled = False
            WizardController.Status.ItemFoodCostFromRecipeUpdate = False
        End If
    End Sub

    Private Sub ckCovers_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ckCovers.CheckedChanged
        If ckCovers.Checked = True Then
            Me.grpCovers.Enabled = True
            WizardController.Status.ItemCoversUpdate = True
        Else
            Me.grpCovers.Enabled = False
            WizardController.Status.ItemCoversUpdate = False
        End If
    End Sub

    Private Sub ckPoints_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ckPoints.CheckedChanged
        If ckPoints.Checked = True Then
            Me.grpPoints.Enabled = True
            WizardController.Status.ItemPointsUpdate = True
        Else
            Me.grpPoints.Enabled = False
            WizardController.Status.ItemPointsUpdate = False
        End If
    End Sub


    '7/8/09 Q
    Private Sub SetPropertiesFromResources()
        ' Captions are set on each page entry.
        Me.Title = "Set up advanced item properties "
        Me.HeaderTitle = "Managing Multiple Items"
        ' For concepts flagged ExportCoversPre64x, the covers caption states the older range that
        ' ValidateForm enforces for them.
        If Me.Frame.GetSession(Of DataObjects.Concept)("ConceptRef").ExportCoversPre64x Then
            ' Pre 6.4x
            Me.grpCovers.Text = "Cover count - How manay covers add to the cover count? (-9.9 to 12.5)"

        End If
    End Sub

    Private Sub ItemPropertiesToGui(ByVal Properties As DataObjects.Item)
        With Properties

            ' Numeric values are put into the text boxes through implicit conversion.
            Me.txtMasterItemNumber.Text = .MasterItemNumber
            Me.txtPrepMinutes.Text = .PrepMinutes
            Me.ckFoodCostFromRecipe.Checked = .FoodCostFromRecipe
            ' The "##.#" pattern shows at most one decimal and drops the zero before the point, so
            ' a zero value shows as empty text.
            Me.txtCovers.Text = Format(.Covers, "##.#")
            If Me.Frame.GetSession(Of DataObjects.Concept)("ConceptRef").ExportCoversPre64x = True Then
                ' For pre-6.4x concepts, a whole value such as 3, shown without a decimal part,
                ' becomes "3.0" with the current culture's separator. Empty text is left empty.
                If Not Me.txtCovers.Text = String.Empty And Not Me.txtCovers.Text.Contains(Globalization.CultureInfo.CurrentCulture.NumberFormat.NumberDecimalSeparator) Then
                    Me.txtCovers.Text &= Globalization.CultureInfo.CurrentCulture.NumberFormat.NumberDecimalSeparator & "0"
                End If
            End If
            Me.txtPoints.Text = Format(.Points, "##.##")
        End With
    End Sub

    Private Sub GuiToItemProperties(ByVal Properties As DataObjects.Item)

        With Properties

            ' Empty or non-integer text leaves MasterItemNumber unchanged rather than clearing it.
            ' The same holds for PrepMinutes below.
            If Me.txtMasterItemNumber.Text.Length > 0 Then
                Dim numberText As String = Me.txtMasterItemNumber.Text
                Dim number As Integer = 0

                ' The tryParse method does not throw an exception if it cannot parse the
                ' string passed to it. Instead, it returns false.
                If Integer.TryParse(numberText, number) Then
                    ' Yes! It is a number!

                    .MasterItemNumber = CInt(Me.txtMasterItemNumber.Text)
                End If

            End If

            If Me.txtPrepMinutes.Text.Length > 0 Then
                Dim numberText As String = Me.txtPrepMinutes.Text
                Dim number As Integer = 0
                ' The tryParse method does not throw an exception if it cannot parse the
                ' string passed to it. Instead, it returns false.
                If Integer.TryParse(numberText, number) Then
                    ' Yes! It is a number!
                    .PrepMinutes = CInt(Me.txtPrepMinutes.Text)
                End If
            End If

            ' Written whether or not its tick box is set; the Status flag decides whether it is
            ' used.
            .FoodCostFromRecipe = Me.ckFoodCostFromRecipe.Checked

            If Me.ckCovers.Checked AndAlso Me.txtCovers.Text.Length > 0 Then
                ' Decimal.Parse throws on text that is not a number. The value is rounded to one
                ' decimal place, as "##.#" would show it, e.g. "2.46" becomes 2.5.
                .Covers = Decimal.Round(Decimal.Parse(Me.txtCovers.Text), 1, MidpointRounding.AwayFromZero)
            Else
                ' An unticked box or an empty box assigns Nothing, the type's default, to Covers.
                .Covers = Nothing
            End If

            If Me.ckPoints.Checked AndAlso Me.txtPoints.Text.Length > 0 Then
                ' Points keep two decimals, e.g. "3.456" becomes 3.46 and "3.455" rounds away from
                ' zero to 3.46.
                .Points = Decimal.Round(Decimal.Parse(Me.txtPoints.Text), 2, MidpointRounding.AwayFromZero)
            Else
                .Points = Nothing
            End If
        End With


    End Sub

    ''' <summary>
    ''' Every ticked field is checked even after an earlier failure, so all messages are collected
    ''' in sb and shown at once. Empty text in a ticked field is accepted.
    ''' </summary>
    Public Overrides Function ValidateForm() As Boolean
        ' The tryParse method does not throw an exception if it cannot parse the
        ' string passed to it. Instead, it returns false.

        Dim valid As Boolean = True
        Dim sb As New StringBuilder
        If ckMasterItemNumber.Checked Then
            WizardController.Status.ItemMasterItemNumberUpdate = True

            If Me.txtMasterItemNumber.Text.Length > 0 Then
                Dim numberText As String = Me.txtMasterItemNumber.Text
                Dim number As Integer = 0
                If Not Integer.TryParse(numberText, number) Then
                    sb.AppendLine("* Master Item number must be numeric.")
                    valid = False
                End If

            End If
        End If

        If ckPrepMinutes.Checked Then
            If Me.txtPrepMinutes.Text.Length > 0 Then
                Dim numberText As String = Me.txtPrepMinutes.Text
                Dim number As Integer = 0
                If Not Integer.TryParse(numberText, number) Then
                    sb.AppendLine("* Prep Minutes number must be numeric.")
                    valid = False
                End If
            End If
        End If

        If ckCovers.Checked Then
            If Me.txtCovers.Text.Length > 0 Then
                Dim numberText As String = Me.txtCovers.Text
                Dim number As Decimal = 0
                ' TryParse guards the Decimal.Parse calls in the range checks that follow. The
                ' range depends on the concept: pre-6.4x allows -9.9 to 12.5, others -10 to 10. So
                ' 11 passes for a pre-6.4x concept and fails otherwise.
                If Not Decimal.TryParse(numberText, number) Then
                    sb.AppendLine("* Number of covers must be numeric")
                    valid = False
                Else

                    '7/8/09 F
                    If Me.Frame.GetSession(Of DataObjects.Concept)("ConceptRef").ExportCoversPre64x Then
                        ' Pre 6.4x
                        If Convert.ToDouble(Decimal.Parse(Me.txtCovers.Text)) > 12.5 Or Convert.ToDouble(Decimal.Parse(Me.txtCovers.Text)) < -9.9 Then
                            sb.AppendLine("* Number of covers must be between -9.9 and 12.5")
                            '7/9/09 F
                            valid = False
                        End If

                    Else
                        ' JIRA NSECM-1941
                        If Convert.ToDouble(Decimal.Parse(Me.txtCovers.Text)) > 10.0 Or Convert.ToDouble(Decimal.Parse(Me.txtCovers.Text)) < -10 Then
                            sb.AppendLine("* Number of covers must be between -10.0 and 10.0")
                            valid = False


                        End If

                    End If
                End If

                ' Runs even if parsing failed, so a bad value can produce two messages. Only "."
                ' is searched for, not the culture's separator.
                If Me.txtCovers.Text.IndexOf(".") >= 0 Then
                    ' Mid is 1-based, so starting at IndexOf + 1 takes the text from the dot
                    ' itself. For "2.46", IndexOf is 1 and Mid gives ".46", length 3 > 2, so it
                    ' fails; "2.5" gives ".5", length 2, and passes.
                    If Len(Mid(Me.txtCovers.Text, Me.txtCovers.Text.IndexOf(".") + 1)) > 2 Then
                        sb.AppendLine("* Number of covers must have a maximum of one decimal place (##.#).")
                        valid = False
                    End If
                End If

            End If
        End If

        If ckPoints.Checked Then

            If Me.txtPoints.Text.Length > 0 Then
                Dim numberText As String = Me.txtPoints.Text
                Dim number As Decimal = 0
                If Not Decimal.TryParse(numberText, number) Then
                    sb.AppendLine("* Number of points must be numeric")
                    valid = False
                Else

                    ' The accepted range is 0 through 10 inclusive, so 0 and 10 pass and 10.5
                    ' fails.
                    If Decimal.Parse(Me.txtPoints.Text) > 10 Or Decimal.Parse(Me.txtPoints.Text) < 0 Then
                        sb.AppendLine("* Number of points must be between 1 and 10")
                        valid = False
                    End If

                End If
            End If
        End If
        ' The label is shown only when at least one message was collected; otherwise it is hidden
        ' with empty text.
        Me.lblErrorMessage.Text = sb.ToString
        If Me.lblErrorMessage.Text.Length > 0 Then
            Me.lblErrorMessage.Visible = True
        Else
            Me.lblErrorMessage.Visible = False
        End If

        Return valid

    End Function

End Class
