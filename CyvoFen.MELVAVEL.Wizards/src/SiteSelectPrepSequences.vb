' Shows a site's prep sequences in a grid on one wizard page, where the user can switch each
' sequence between enabled and disabled and edit its number. The site, the concept and related
' values come from the wizard frame's session by key, so edits land directly on the shared Site
' object that other pages read. On each page entry the header is set and LoadData fills the grid,
' seeding the site from the concept's sequences when the site has none. Grid edits write back to
' the site and then refill the grid, and ValidateForm reports duplicate sequence numbers in an
' error label.
Imports Cyvofen.MELVAVEL.DataObjects
Imports System.ComponentModel
Imports TorreTo.Shell.Wizard
Imports System.Text

<ToolboxItem(False)> _
Public Class SiteSelectPrepSequences

#Region "Class Variables"

    ''' <summary>
    ''' Icons for the status column, as chosen by getImage: yellow marks a disabled sequence and
    ''' green an enabled one. Both are disposed when the control is disposed.
    ''' </summary>
    Private m_secure_green_16x16 As New System.Drawing.Bitmap(Global.CyvoFen.MELVAVEL.Wizards.Resources.Shields.secure_green_16x16)
    Private m_secure_yellow_16x16 As New System.Drawing.Bitmap(Global.CyvoFen.MELVAVEL.Wizards.Resources.Shields.secure_yellow_16x16)

    ''' <summary>
    ''' False while LoadData is filling the grid, so CellValueChanged ignores changes raised by the
    ''' fill itself.
    ''' </summary>
    Private isLoadingDone As Boolean

#End Region

#Region "Properties"

    ''' <summary>
    ''' Each property below reads or writes one key of the frame's wizard session, so the value is
    ''' shared with the other wizard pages rather than held by this control.
    ''' </summary>
    Private ReadOnly Property Concept() As Concept
        Get
            Return Frame.GetSession(Of Concept)("ConceptRef")
        End Get
    End Property

    Private Property SiteObject() As Site
        Get
            Return Frame.GetSession(Of Site)("SiteRef")
        End Get
        Set(ByVal value As Site)
            Me.Frame.WizardSession("SiteRef") = value
        End Set
    End Property

    Private Property SitePrepSequences() As List(Of SitePrepSequence)
        Get
            Return Frame.GetSession(Of List(Of SitePrepSequence))("SitePrepSequencesRef")
        End Get
        Set(ByVal value As List(Of SitePrepSequence))
            Me.Frame.WizardSession("SitePrepSequencesRef") = value
        End Set
    End Property

    Private Property WizardMode() As WizardUtilities.WizardMode
        Get
            Return Me.Frame.GetSession(Of WizardUtilities.WizardMode)("WizardMode")
        End Get
        Set(ByVal value As WizardUtilities.WizardMode)
            Me.Frame.WizardSession("WizardMode") = value
        End Set
    End Property

    Private Property ButtonProperties() As ButtonProperties
        Get
            Return Frame.GetSession(Of ButtonProperties)("ButtonPropertiesRef")
        End Get
        Set(ByVal value As ButtonProperties)
            Me.Frame.WizardSession("ButtonPropertiesRef") = value
        End Set
    End Property

#End Region

#Region "Events"

    ''' <summary>
    ''' Fills the host, asks for validation and sets SiteSaveExit as the next page.
    ''' </summary>
    Private Sub SiteSelectPrepSequences_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dock = DockStyle.Fill
        MustValidateForm = True
        NextPage = GetType(SiteSaveExit)
    End Sub

    ''' <summary>
    ''' Runs on every entry, so the header and grid are rebuilt from the current session values each
    ''' time the page is shown.
    ''' </summary>
    Private Sub SiteSelectPrepSequences_WizardPageEnter(ByVal sender As Object, ByVal e As TorreTo.Shell.Wizard.PageEventArgs) Handles Me.WizardPageEnter
        SetPropertiesFromResources()
        LoadData()
    End Sub

    Private Sub SiteSelectPrepSequences_WizardPageLeave(ByVal sender As Object, ByVal e As TorreTo.Shell.Wizard.PageEventArgs) Handles Me.WizardPageLeave
        ' Validation here refreshes the error label; the result does not otherwise change what
        ' happens on leave.
        If (Not ValidateForm()) Then
            Return
        End If
    End Sub

#End Region

    Private Sub dgvPrepSequences_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvPrepSequences.CellClick
        ' Only clicks on the icon column (index 0) of a data row act; RowIndex is -1 for the
        ' header row.
        If e.ColumnIndex = 0 And e.RowIndex > -1 Then
            If dgvPrepSequences.Rows.Count > 0 Then
                Dim PrepSequence As SitePrepSequence
                ' The hidden id and disabled cells identify the row's sequence and its state
                ' before the click.
                Dim PrepSequenceId As Guid = New Guid(dgvPrepSequences.Rows(e.RowIndex).Cells("PrepSequenceId").Value.ToString)
                Dim Disabled As Boolean = CType(dgvPrepSequences.Rows(e.RowIndex).Cells("PrepSequenceDisabled").Value.ToString, Boolean)
                Dim DisabledBySomeOther As Boolean = False
                If DisabledBySomeOther = False Then
                    ' The matching SitePrepSequence in the session's site is flipped, so the
                    ' change is kept on the site and not only in the grid.
                    For Each PrepSequence In SiteObject.PrepSequences
                        If PrepSequence.PrepSequenceId = PrepSequenceId Then
                            PrepSequence.Disabled = Not Disabled
                            dgvPrepSequences.Rows(e.RowIndex).Cells("PrepSequenceDisabled").Value = getImage(Not (Disabled))
                            Exit For
                        End If
                    Next
                Else
                    MsgBox("Cannot make it disabled-at least one of button using this", , dgvPrepSequences.Rows(e.RowIndex).Cells("PrepSequenceName").Value.ToString())
                End If
            End If
        End If
    End Sub

    Private Sub dgvPrepSequences_CellValueChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvPrepSequences.CellValueChanged
        If (Me.isLoadingDone) Then
            Dim PrepSequenceId As Guid = New Guid(dgvPrepSequences.Rows(e.RowIndex).Cells("PrepSequenceId").Value.ToString)
            Dim PrepSequence As SitePrepSequence
            ' The cell text is converted to Int32; input that is not a number is not stored,
            ' and the grid is refilled with the stored numbers.
            Dim PrepSequenceNumber As Int32
            If Not Int32.TryParse(Convert.ToString(dgvPrepSequences.Rows(e.RowIndex).Cells("PrepSequenceNumber").Value), PrepSequenceNumber) Then
                Me.BeginInvoke(New MethodInvoker(AddressOf LoadData))
                Return
            End If
            ' Linear search by id; if no sequence matches, the site is left unchanged.
            For Each PrepSequence In SiteObject.PrepSequences
                If PrepSequence.PrepSequenceId = PrepSequenceId Then
                    PrepSequence.PrepSequenceNumber = PrepSequenceNumber
                    Exit For
                End If
            Next
            ' LoadData is queued with BeginInvoke so it runs after this grid event returns,
            ' instead of clearing rows while the grid is still handling the edit.
            Me.BeginInvoke(New MethodInvoker(AddressOf LoadData))
        End If
    End Sub

    ''' <summary>
    ''' True (disabled) gives the yellow shield and False the green one; the same two bitmap
    ''' instances are reused for every row.
    ''' </summary>
    Private Function getImage(ByVal flag As Boolean) As System.Drawing.Bitmap
        If flag Then
            Return m_secure_yellow_16x16
        Else
            Return m_secure_green_16x16
        End If
    End Function

    ''' <summary>
    ''' Clears and refills the grid; each row holds icon, name, number, id and disabled flag, in
    ''' that order.
    ''' </summary>
    Private Sub LoadData()
        Me.isLoadingDone = False
        dgvPrepSequences.Rows.Clear()

        Dim SitePrepSequence As SitePrepSequence
        Dim PreSequence As PrepSequence
        ' The site's own list wins when it has any entries. If it is empty, each concept sequence
        ' is copied into a new SitePrepSequence added to the site. With 3 concept sequences the
        ' site gains 3 entries, so later entries take the first branch.
        If (SiteObject.PrepSequences.Count > 0) Then
            For Each SitePrepSequence In SiteObject.PrepSequences
                dgvPrepSequences.Rows.Add(New Object() {getImage(SitePrepSequence.Disabled), SitePrepSequence.PrepSequenceName, SitePrepSequence.PrepSequenceNumber, SitePrepSequence.PrepSequenceId, SitePrepSequence.Disabled})
            Next
        Else
            For Each PreSequence In Concept.PrepSequences
                SitePrepSequence = New SitePrepSequence
                SitePrepSequence.SiteID = SiteObject.ID
                SitePrepSequence.PrepSequenceId = PreSequence.ID
                SitePrepSequence.PrepSequenceName = PreSequence.Name
                SitePrepSequence.PrepSequenceNumber = PreSequence.Number
                SitePrepSequence.Disabled = PreSequence.Disabled
                SiteObject.PrepSequences.Add(SitePrepSequence)
                dgvPrepSequences.Rows.Add(New Object() {getImage(PreSequence.Disabled), PreSequence.Name, PreSequence.Number, PreSequence.ID, PreSequence.Disabled})
            Next
        End If
        Me.isLoadingDone = True
    End Sub

    ''' <summary>
    ''' Set the properties from the resource file
    ''' </summary>
    Private Sub SetPropertiesFromResources()

        lblErrorMessage.Visible = False

        'sets the title and page description
        Dim wizMode As WizardUtilities.WizardMode = Frame.GetSession(Of WizardUtilities.WizardMode)("WizardMode")
        ' The "Managing" title is shown only in modify mode for a site that already has an ID. A
        ' new site (Guid.Empty) or any other mode gets the "Adding" title.
        If wizMode = WizardUtilities.WizardMode.WizardModify Then
            If SiteObject.ID <> Guid.Empty Then
                HeaderTitle = String.Format("Managing Prep Sequences for '{0}'", SiteObject.Name)
            Else
                Me.HeaderTitle = String.Format("Adding Prep Sequences for '{0}'", SiteObject.Name)
            End If

        Else
            Me.HeaderTitle = String.Format("Adding Prep Sequences for '{0}'", SiteObject.Name)
        End If

        Me.Title = "Managing Prep Sequences"

    End Sub

    ''' <summary>
    ''' Scans the site's sequences in order and stops at the first number already seen. For example,
    ''' numbers 1, 2, 1 give "Duplicate Numbers are not allowed: 1" and False.
    ''' </summary>
    Public Overrides Function ValidateForm() As Boolean
        Dim Valid As Boolean = True

        Dim message As New StringBuilder

        lblErrorMessage.Text = String.Empty

        Dim PrepSequenceNumbers As New List(Of Int32)
        Dim i As Integer = 0

        For i = 0 To SiteObject.PrepSequences.Count - 1
            If PrepSequenceNumbers.Contains(SiteObject.PrepSequences(i).PrepSequenceNumber) Then
                message.Append("Duplicate Numbers are not allowed: ")
                message.Append(SiteObject.PrepSequences(i).PrepSequenceNumber)
                Valid = False
                Exit For
            Else
                PrepSequenceNumbers.Add(SiteObject.PrepSequences(i).PrepSequenceNumber)
            End If
        Next

        lblErrorMessage.Text = message.ToString
        ' The label is shown only when a message was built, so it is hidden again once the numbers
        ' are unique.
        lblErrorMessage.Visible = lblErrorMessage.Text.Length > 0

        Return Valid
    End Function

    ''' <summary>
    ''' Releases the two bitmaps created in the field initialisers.
    ''' </summary>
    Private Sub SiteSelectPrepSequences_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        m_secure_green_16x16.Dispose()
        m_secure_yellow_16x16.Dispose()
    End Sub

End Class
