' Final wizard page that saves global items and items held in the wizard session, then finishes
' the wizard. If either the generated global item list or the generated item list is in the
' session, it saves those objects directly; otherwise it reads the edited GlobalItems table and
' either creates every row (add mode) or creates new rows and updates dirty existing rows (modify
' mode). In modify mode, numbers rejected by VerifyAndSave collect in m_ErrorMessage and are shown
' in a message box. Either way the concept's GlobalItemsDataTable is cleared and Frame.Finish is
' called.
Imports System.Data
Imports Cyvofen.MELVAVEL.DataObjects
Imports TorreTo.Shell
Imports TorreTo.Shell.Wizard
Imports TorreTo.Data

''' <summary>
''' the last control shown to the user where the option to save or not is given.
''' </summary>
Public Class GlobalItemSaveExit
    Inherits SegoeUIWizardPage

    ''' <summary>
    ''' Comma-terminated list of rejected global item numbers built during cmdSave_Click, then
    ''' trimmed, shown and reset there; an empty value means nothing was rejected.
    ''' </summary>
    Private m_ErrorMessage As String = ""

#Region "Session Properties"
    ''' <summary>
    ''' Generated items kept under the "ItemList" session key; it is the only property here with a
    ''' setter, though this page only reads it.
    ''' </summary>
    Private Property ConceptItems() As ItemList(Of Global.Cyvofen.MELVAVEL.DataObjects.Item)
        Get
            Return Frame.GetSession(Of ItemList(Of Item))("ItemList")
        End Get
        Set(ByVal Value As ItemList(Of Item))
            Frame.WizardSession("ItemList") = Value
        End Set
    End Property
    ''' <summary>
    ''' Generated global items; this list or ConceptItems being present selects the generated path
    ''' in both cmdSave_Click and SetPropertiesFromResources.
    ''' </summary>
    Private ReadOnly Property NewGlobalItems() As GlobalItemList(Of Global.Cyvofen.MELVAVEL.DataObjects.GlobalItem)
        Get
            Return Frame.GetSession(Of GlobalItemList(Of GlobalItem))("NewGlobalItemList")
        End Get
    End Property
    Private ReadOnly Property ResolvedItemsByName() As List(Of Item)
        Get
            Return Frame.GetSession(Of List(Of Item))("ResolvedItemsByName")
        End Get
    End Property
    ''' <summary>
    ''' The edited table; modify mode also needs GlobalItemId, IsDirty and OriginalGlobalItemNumber
    ''' columns besides the name, description and number columns used in add mode.
    ''' </summary>
    Private ReadOnly Property GlobalItemsTable() As DataTable
        Get
            Return Frame.GetSession(Of DataTable)("GlobalItems")
        End Get
    End Property
    Private ReadOnly Property Concept() As Concept
        Get
            Return Frame.GetSession(Of Concept)("ConceptRef")
        End Get
    End Property

    ''' <summary>
    ''' Only WizardAdd and WizardModify save anything from the table; any other mode skips to the
    ''' finish step.
    ''' </summary>
    Private ReadOnly Property WizardMode() As WizardUtilities.WizardMode
        Get
            Return Frame.GetSession(Of WizardUtilities.WizardMode)("WizardMode")
        End Get
    End Property
#End Region

    Private Sub GlobalItemSaveExit_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Me.Dock = DockStyle.Fill
    End Sub
    Private Sub GlobalItemSaveExit_WizardPageEnter(ByVal sender As System.Object, ByVal e As TorreTo.Shell.Wizard.PageEventArgs) Handles MyBase.WizardPageEnter
        ' Titles are recomputed on each entry, so they reflect the session as it stands when the
        ' page is reached.
        SetPropertiesFromResources()
    End Sub
    ''' <summary>
    ''' when yes is hit, will update objects based on the type of wizard, for add, it saves the global items from the table, for modify
    ''' it saves the new and the changed global items along with their items.
    ''' </summary>
    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        ' When this branch runs, the table and WizardMode are not consulted at all.
        If Not NewGlobalItems Is Nothing OrElse Not ConceptItems Is Nothing Then
            If Not ResolvedItemsByName Is Nothing AndAlso ResolvedItemsByName.Count > 0 Then
                For Each oItem As Item In ResolvedItemsByName
                    oItem.Save(False)
                Next
            End If
            If Not NewGlobalItems Is Nothing Then
                ' New global items are saved before the concept items, which read
                ' oItem.GlobalItem.ID only afterwards.
                For Each oGlobalItem As GlobalItem In NewGlobalItems
                    oGlobalItem.Save(True)
                Next
            End If
            If Not ConceptItems Is Nothing Then
                For Each oItem As Item In ConceptItems
                    ' Each concept item must have its GlobalItem set; its ID is copied into the
                    ' key field just before saving.
                    oItem.GlobalItemID = oItem.GlobalItem.ID
                    oItem.Save(True)
                Next
            End If
        Else
            If WizardMode = WizardUtilities.WizardMode.WizardAdd Then
                ' Add mode uses plain Save, so duplicate numbers are never checked or reported on
                ' this path.
                For Each oRow As DataRow In GlobalItemsTable.Rows
                    Dim oGlobalItem As New GlobalItem
                    oGlobalItem.Name = oRow.Item("GlobalItemName").ToString
                    oGlobalItem.Description = oRow.Item("GlobalItemDescription").ToString
                    ' GlobalItemNumber must be non-null here, while the alternate number below is
                    ' optional and left unset when null.
                    oGlobalItem.Number = CInt(oRow.Item("GlobalItemNumber"))

                    If Not IsDBNull(oRow.Item("GlobalItemAlternateNumber")) Then
                        oGlobalItem.AlternateNumber = CInt(oRow.Item("GlobalItemAlternateNumber"))
                    End If

                    oGlobalItem.Save(False)
                Next
            ElseIf WizardMode = WizardUtilities.WizardMode.WizardModify Then
                ' Rows without a GlobalItemId are treated as new global items.
                Dim rows() As DataRow = GlobalItemsTable.Select("GlobalItemId IS NULL")

                For Each oRow As DataRow In rows
                    Dim num As Integer = 0
                    Dim oGlobalItem As New GlobalItem
                    oGlobalItem.Name = oRow.Item("GlobalItemName").ToString
                    oGlobalItem.Description = oRow.Item("GlobalItemDescription").ToString

                    oGlobalItem.Number = CInt(oRow.Item("GlobalItemNumber"))

                    If Not IsDBNull(oRow.Item("GlobalItemAlternateNumber")) Then
                        oGlobalItem.AlternateNumber = CInt(oRow.Item("GlobalItemAlternateNumber"))
                    End If

                    ' A positive result means the number was rejected; for example, rejected
                    ' numbers 12 and 40 leave m_ErrorMessage as "12,40,".
                    num = oGlobalItem.VerifyAndSave(False)
                    If num > 0 Then m_ErrorMessage = m_ErrorMessage & CStr(oGlobalItem.Number) & ","  'records the number of the global item that could not be added along with every number that could not be added due to the same #
                Next

                ' Existing rows not marked dirty are skipped entirely.
                rows = GlobalItemsTable.Select("GlobalItemId IS NOT NULL AND IsDirty = TRUE")
                For Each aRow As DataRow In rows
                    Dim num As Integer = 0

                    ' Each row's Guid must be a key in Concept.GlobalItems; every field is written
                    ' through a lookup with the same key.
                    Concept.GlobalItems(CType(aRow.Item("GlobalItemId"), Guid)).Name = aRow.Item("GlobalItemName").ToString
                    Concept.GlobalItems(CType(aRow.Item("GlobalItemId"), Guid)).Description = aRow.Item("GlobalItemDescription").ToString
                    Concept.GlobalItems(CType(aRow.Item("GlobalItemId"), Guid)).Number = CInt(aRow.Item("GlobalItemNumber"))
                    If Not IsDBNull(aRow.Item("GlobalItemAlternateNumber")) Then
                        Concept.GlobalItems(CType(aRow.Item("GlobalItemId"), Guid)).AlternateNumber = CInt(aRow.Item("GlobalItemAlternateNumber"))
                    End If

                    'saves the global item in case the number specified isnot already in the db or if the # hasnt changed, if the # had changed and
                    'the number already exists in another row of the database then processing is skipped for this global group and the number is recorded
                    'into the m_ErrorMessage to be reported in the msgbox.
                    num = 0
                    ' VerifyAndSave finds the item's own number taken, so an unchanged number is saved as is.
                    If aRow.Item("GlobalItemNumber").ToString = aRow.Item("OriginalGlobalItemNumber").ToString Then
                        ' num stays 0 on this path, so the changes below are passed down to the
                        ' items.
                        Concept.GlobalItems(CType(aRow.Item("GlobalItemId"), Guid)).Save(False)
                    Else
                        num = Concept.GlobalItems(CType(aRow.Item("GlobalItemId"), Guid)).VerifyAndSave(False)
                    End If
                    If num > 0 Then
                        ' DirectCast needs the column to hold a boxed Integer, unlike the CInt
                        ' conversions used elsewhere.
                        m_ErrorMessage = m_ErrorMessage & DirectCast(aRow.Item("GlobalItemNumber"), Integer).ToString() & ","
                    Else
                        ' The global item's fields reach its items only after a successful save,
                        ' so the items keep their old number when it is rejected.
                        For Each oItem In Concept.GlobalItems(CType(aRow.Item("GlobalItemId"), Guid)).Items
                            oItem.Name = Concept.GlobalItems(CType(aRow.Item("GlobalItemId"), Guid)).Name
                            oItem.Description = Concept.GlobalItems(CType(aRow.Item("GlobalItemId"), Guid)).Description
                            oItem.Number = Concept.GlobalItems(CType(aRow.Item("GlobalItemId"), Guid)).Number
                            oItem.AlternateNumber = Concept.GlobalItems(CType(aRow.Item("GlobalItemId"), Guid)).AlternateNumber

                            oItem.Save(False)
                        Next
                    End If

                Next

            End If
        End If

        If m_ErrorMessage <> "" Then
            ' Drops the trailing comma, turning "12,40," into "12,40" for the message.
            m_ErrorMessage = m_ErrorMessage.Substring(0, m_ErrorMessage.Length - 1)
            m_ErrorMessage = "The following GlobalItemNumber(s) could not be saved since they already exist in the database:" & vbNewLine & vbNewLine & m_ErrorMessage & vbNewLine & vbNewLine & "Every other change made not included above was correctly saved."
            MsgBox(m_ErrorMessage)
            ' Cleared so the list does not carry over into a later save on this page.
            m_ErrorMessage = ""
            ' Both branches clear the table and finish; successful saves are kept even when some
            ' numbers were rejected.
            Concept.GlobalItemsDataTable = Nothing
            Frame.Finish()
        Else
            Concept.GlobalItemsDataTable = Nothing
            Frame.Finish()
        End If
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        ' Nothing is saved from this page when the user leaves through cancel.
        Frame.Cancel()
    End Sub
    Private Sub SetPropertiesFromResources()
        If Not NewGlobalItems Is Nothing OrElse Not ConceptItems Is Nothing Then
            ' When only ConceptItems is present, the count shows 0, for example "Generated 0 new
            ' global item(s), save changes?".
            Title = String.Format("Generated {0} new global item(s), save changes?", If(NewGlobalItems Is Nothing, 0, NewGlobalItems.Count))
            HeaderTitle = "Saving new global Items"
        Else
            Title = "Set up is complete, save changes to global item list?"
            HeaderTitle = "Saving global Items"
        End If
        Me.cmdSave.Image = Wizards.Resources.Items.Images.items_check_48x48
        Me.cmdCancel.Image = Wizards.Resources.Items.Images.items_delete_48x48
    End Sub

End Class
