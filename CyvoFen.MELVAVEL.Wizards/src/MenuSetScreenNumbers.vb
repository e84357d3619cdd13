' Lets the user assign screen numbers to the screens of the menu held in the wizard session. On
' page entry, createDataTable builds a table of each menu screen's name, ID and number and binds
' it to the grid. It also adds a combo box column whose choices come from the concept's screen
' number usage dictionary. A session dictionary under "MenuScreensRef" keeps chosen numbers across
' visits to the page. On leaving, validateForm must pass before grid numbers are copied back to
' the menu screens and that dictionary, and the session's manage type decides which page follows.
Imports Cyvofen.MELVAVEL.DataObjects
Imports System
Imports TorreTo.Data
Imports TorreTo.Shell.Framework

Public Class MenuSetScreenNumbers


#Region "Properties"

    ''' <summary>
    ''' Read from the session on every access; setControlText uses it to choose between the modify
    ''' and add header wording.
    ''' </summary>
    Private ReadOnly Property WizardMode() As WizardUtilities.WizardMode
        Get
            Return Frame.GetSession(Of WizardUtilities.WizardMode)("WizardMode")
        End Get
    End Property

    Public Property Menu As DataObjects.Menu
        Get
            Return Frame.GetSession(Of DataObjects.Menu)("MenuRef")
        End Get
        Set(ByVal value As DataObjects.Menu)
            Frame.WizardSession.Item("MenuRef") = value
        End Set
    End Property

    ''' <summary>
    ''' Keyed by screen ID; the screen objects it holds carry the numbers chosen on earlier visits.
    ''' createDataTable creates it on first entry if it is absent from the session.
    ''' </summary>
    Public Property MenuScreensDictionary() As Dictionary(Of Guid, Screen)
        Get
            Return Frame.GetSession(Of Dictionary(Of Guid, Screen))("MenuScreensRef")
        End Get
        Set(ByVal value As Dictionary(Of Guid, Screen))
            Frame.WizardSession.Item("MenuScreensRef") = value
        End Set
    End Property

#End Region


    Private Sub MenuSetScreenNumbers_Load(sender As Object, e As EventArgs) Handles Me.Load

        Dock = DockStyle.Fill

        ' setNextPage reads the manage type from the session each time, so it is called here and
        ' again on page enter to follow the current value.
        setNextPage()
        MustValidateForm = True

    End Sub

    ''' <summary>
    ''' A failure while building the grid is shown both in the error label and in a message box, and
    ''' the next page is still set afterwards.
    ''' </summary>
    Private Sub MenuSetScreenNumbers_WizardPageEnter(sender As System.Object, e As TorreTo.Shell.Wizard.PageEventArgs) Handles Me.WizardPageEnter

        setControlText()
        Try
            createDataTable()

        Catch ex As Exception
            lblErrorText.Text = ex.Message
            MessageBox.Show(ex.Message, Title, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try


        setNextPage()

    End Sub

    ''' <summary>
    ''' Numbers are written back only when validation passes; otherwise the menu screens and the
    ''' dictionary keep their previous values.
    ''' </summary>
    Private Sub MenuSetScreenNumbers_WizardPageLeave(ByVal sender As System.Object, ByVal e As TorreTo.Shell.Wizard.PageEventArgs) Handles Me.WizardPageLeave

        If validateForm() Then
            For Each menuScreen As Screen In Frame.GetSession(Of DataObjects.Menu)("MenuRef").Screens
                For Each gridRow As System.Windows.Forms.DataGridViewRow In dgvScreens.Rows
                    ' If no grid row has this screen's ID, the screen keeps its current Number,
                    ' and that value is still copied into the dictionary below.
                    If menuScreen.ID = gridRow.Cells.Item("ScreenId").Value Then
                        menuScreen.Number = CInt(gridRow.Cells.Item("ScreenNumber").Value)
                    End If

                Next

                ' Indexes by ID without a check, relying on createDataTable having added each menu
                ' screen's ID on page entry.
                MenuScreensDictionary(menuScreen.Id).Number = menuScreen.Number

            Next

        End If


    End Sub

    Private Sub lnkHelp_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkHelp.LinkClicked

        Frame.HelpDialog.Show()

    End Sub

#Region "Table Methods"

    Private Sub createDataTable()

        dgvScreens.Controls.Clear()
        'Here we need to create a new table using the Screen Name and Screen Number columns.
        Dim screensTable As DataTable
        Dim newColumn As New TorreTo.Shell.Wizard.WizardComboBoxColumn


        ' The dictionary is created only on the first entry; later entries reuse it, so earlier
        ' choices are not lost.
        If Not Frame.WizardSession.Contains("MenuScreensRef") Then
            Frame.WizardSession.Add("MenuScreensRef", New Dictionary(Of Guid, DataObjects.Screen))

        End If

        ' Screens already in the dictionary are skipped, so an entry holding a previously chosen
        ' number is not replaced by the menu's own screen object.
        For Each _screen In Frame.GetSession(Of Menu)("MenuRef").Screens
            If MenuScreensDictionary.ContainsKey(_screen.ID) Then
                Continue For

            End If

            MenuScreensDictionary.Add(_screen.ID, _screen)

        Next

        screensTable = New DataTable("Screens")
        screensTable.Columns.Add("ScreenName")
        screensTable.Columns.Add("ScreenId", GetType(Guid))
        screensTable.Columns.Add("ScreenNumber", GetType(Integer))

        ' The dictionary number wins: if a screen has 0 but 12 was chosen on an earlier visit, the
        ' row is built with 12.
        For Each _screen As Screen In Frame.GetSession(Of Menu)("MenuRef").Screens
            If MenuScreensDictionary.ContainsKey(_screen.ID) Then
                _screen.Number = MenuScreensDictionary(_screen.ID).Number
            End If

            screensTable.Rows.Add(_screen.Name, _screen.ID, _screen.Number)

        Next

        ' The grid columns take the table's column names, which the With blocks below look up.
        dgvScreens.DataSource = New DataView(screensTable)

        With (dgvScreens)
            With (.Columns.Item("ScreenName"))
                .ReadOnly = True
                .HeaderText = "Name"
            End With

            With (.Columns.Item("ScreenId"))
                .ReadOnly = True
                .Visible = False

            End With
            ' The raw integer column is hidden; the combo column edits the same field through
            ' DataPropertyName, so "ScreenNumber" cells hold the combo selection that validateForm
            ' reads.
            With (.Columns.Item("ScreenNumber"))
                .Visible = False

            End With

            'Create Screen Numbering Column
            newColumn.DataPropertyName = ("ScreenNumber")
            ' The check uses the name "Screen Number" that refreshScreenListingComboBox assigns,
            ' so the combo column is added to the grid only on the first build.
            If Not dgvScreens.Columns.Contains("Screen Number") Then
                refreshScreenListingComboBox(newColumn)
                .Columns.Add(newColumn)
            Else
                refreshScreenListingComboBox(newColumn)
            End If


            .AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill
            .AutoSize = True

        End With

    End Sub

    ''' <summary>
    ''' A BindingSource over the dictionary exposes KeyValuePair items, so "Key" (the stored number)
    ''' is the value and "Value" (the text) is what the list shows.
    ''' </summary>
    Private Sub refreshScreenListingComboBox(ByVal cmbBox As DataGridViewComboBoxColumn)

        Try
            Dim cmbboxDictionary As New Dictionary(Of Integer, String)
            cmbboxDictionary = Frame.GetSession(Of Concept)("ConceptRef").GetScreenNumberUsageDictionary()

            cmbBox.DataSource = New BindingSource(cmbboxDictionary, Nothing)
            cmbBox.DisplayMember = "Value"
            cmbBox.ValueMember = "Key"
            cmbBox.Name = "Screen Number"
            cmbBox.AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill

        Catch ex As Exception
            Throw ex
        End Try


    End Sub
#End Region

    Private Sub setControlText()

        Title = "Set static screen numbers"


        If WizardMode = WizardUtilities.WizardMode.WizardModify Then
            HeaderTitle = String.Format("Managing '{0}'", Frame.GetSession(Of Menu)("MenuRef").Name)
        Else
            HeaderTitle = String.Format("Adding '{0}'", Frame.GetSession(Of Menu)("MenuRef").Name)
        End If

        Frame.HelpDialog.Title = lnkHelp.Text
        Frame.HelpDialog.HelpText = CyvoFen.MELVAVEL.Wizards.Resources.Menu.Text.MenuSortScreens_HelpText

    End Sub

    Private Sub setNextPage()
        ' Managing only screens ends the wizard at the save page; any other manage type continues
        ' to the fast order table properties page.
        If Frame.GetSession(Of MenuSelectManageAction.ManageType)("ManageType") = MenuSelectManageAction.ManageType.ManageScreens Then
            NextPage = GetType(MenuSaveExit)
        Else
            NextPage = GetType(MenuEnterFastOrderMiscTableProperties)
        End If
    End Sub

    ''' <summary>
    ''' Stops at the first problem and reports only that one; the error label is cleared only when
    ''' every check passes.
    ''' </summary>
    Public Overrides Function validateForm() As Boolean

        Dim sBuilder As New Text.StringBuilder
        'Check for duplicate screen numbers

        '...between menu screens
        For Each row1 As System.Windows.Forms.DataGridViewRow In dgvScreens.Rows
            ' Compares every row with every other row. Zero counts as unassigned, so rows 0 and 0
            ' pass, while rows 5 and 5 fail with "Screen number 5 is in use by two screens."
            For Each row2 As System.Windows.Forms.DataGridViewRow In dgvScreens.Rows
                If row2.Index <> row1.Index Then
                    If Not (row1.Cells.Item("ScreenNumber").Value = 0) Then
                        If row1.Cells.Item("ScreenNumber").Value = row2.Cells.Item("ScreenNumber").Value Then
                            '...can never have the same number twice in the same lookup or page
                            sBuilder.AppendLine("* Screen number " & row1.Cells.Item("ScreenNumber").Value.ToString & " is in use by two screens.")
                            lblErrorText.Text = sBuilder.ToString
                            Return False

                        End If
                    End If
                End If
            Next
        Next
        Dim foundfromgrid As Boolean = False

        For Each MenuGridRow As System.Windows.Forms.DataGridViewRow In dgvScreens.Rows
            ' Only positive numbers are checked against the rest of the concept.
            If MenuGridRow.Cells.Item("ScreenNumber").Value > 0 Then
                For Each _screen As Screen In Frame.GetSession(Of Concept)("ConceptRef").Screens
                    If _screen.Number > 0 Then
                        'Here we check to see if the screen being checked is from the form.
                        'If this is from the form, itself, that's okay, and go to the next check.
                        'If this is from another place, set the desired flag.
                        For Each innerGridRow As System.Windows.Forms.DataGridViewRow In dgvScreens.Rows
                            ' Concept screens that also appear in the grid are skipped, because
                            ' their numbers are the ones being edited here and the first pass has
                            ' already compared them.
                            If innerGridRow.Cells.Item("ScreenId").Value = _screen.ID Then
                                foundfromgrid = True
                                Exit For
                            End If
                        Next

                        If foundfromgrid Then
                            ' The flag is reset so the next concept screen is tested from scratch.
                            foundfromgrid = False
                            Continue For
                        End If

                        If _screen.Number = MenuGridRow.Cells.Item("ScreenNumber").Value Then
                            sBuilder.AppendLine(String.Format("* " & MenuGridRow.Cells.Item("ScreenName").Value & "- Screen number in use by screen {0}", _screen.Name))
                            lblErrorText.Text = sBuilder.ToString
                            Return False
                        End If
                    End If
                Next

                ' Modifier groups share the number range, so a screen number equal to a positive
                ' modifier group number is rejected.
                For Each modGroup In Frame.GetSession(Of Concept)("ConceptRef").ModifierGroups
                    If modGroup.Number > 0 Then
                        If modGroup.Number = MenuGridRow.Cells.Item("ScreenNumber").Value Then
                            sBuilder.AppendLine(String.Format("* " & MenuGridRow.Cells.Item("ScreenName").Value & " - Screen number in use by modifier group {0}", modGroup.Name))
                            lblErrorText.Text = sBuilder.ToString
                            Return False
                        End If
                    End If
                Next
            End If
        Next

        lblErrorText.Text = ""

        Return True

    End Function

End Class
