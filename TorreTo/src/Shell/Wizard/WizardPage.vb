Imports System.ComponentModel

Namespace Shell.Wizard

    ''' <summary>
    ''' Arguments of WizardPageEnter and WizardPageLeave.
    ''' </summary>
    Public Class PageEventArgs
        Inherits EventArgs
    End Class

    ''' <summary>
    ''' One step of a wizard. The WizardFrame creates one instance per page type, sets Frame before
    ''' the page's Load, raises WizardPageEnter each time the page is shown and WizardPageLeave each
    ''' time the user leaves it (forward or back).
    ''' </summary>
    <ToolboxItem(False)>
    Public Class WizardPage
        Inherits UserControl

        Private m_Title As String = String.Empty
        Private m_HeaderTitle As String = String.Empty

        Public Sub New()
            ' A page created by a frame knows it already while its controls are built.
            Frame = WizardFrame.Creating
        End Sub

        Public Event WizardPageEnter(ByVal sender As Object, ByVal e As PageEventArgs)
        Public Event WizardPageLeave(ByVal sender As Object, ByVal e As PageEventArgs)

        ''' <summary>The frame hosting this page; Nothing until the page is hosted.</summary>
        <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
        Public Property Frame As WizardFrame

        ''' <summary>The page to go to on Next; Nothing on the last page.</summary>
        <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
        Public Property NextPage As Type

        ''' <summary>When True, Next calls ValidateForm first and stays on the page if it fails.</summary>
        Public Property MustValidateForm As Boolean

        ''' <summary>True once the page's Load has run.</summary>
        Friend Property IsLoaded As Boolean

        Public Property Title As String
            Get
                Return m_Title
            End Get
            Set(ByVal value As String)
                m_Title = value
                If Frame IsNot Nothing Then Frame.OnHeaderChanged()
            End Set
        End Property

        Public Property HeaderTitle As String
            Get
                Return m_HeaderTitle
            End Get
            Set(ByVal value As String)
                m_HeaderTitle = value
                If Frame IsNot Nothing Then Frame.OnHeaderChanged()
            End Set
        End Property

        Public Overridable Function ValidateForm() As Boolean
            Return True
        End Function

        Protected Overrides Sub OnLoad(ByVal e As EventArgs)
            If IsLoaded Then Return
            IsLoaded = True
            MyBase.OnLoad(e)
        End Sub

        ''' <summary>
        ''' Raises Load once, before the page's controls get their handles (the frame does this when
        ''' it first shows the page), so that handlers the controls raise while being created see
        ''' what Load has set.
        ''' </summary>
        Friend Sub LoadPage()
            If Not IsLoaded Then OnLoad(EventArgs.Empty)
        End Sub

        ''' <summary>
        ''' Mono's DataGridView makes its new row current when its handle is created and raises
        ''' UserAddedRow for it, which the pages take for a row the user added. The grids' new rows
        ''' are switched off while the page's controls get their handles (from here to
        ''' OnCreateControl).
        ''' </summary>
        Protected Overrides Sub OnHandleCreated(ByVal e As EventArgs)
            MyBase.OnHandleCreated(e)
            m_Grids = New List(Of DataGridView)
            FindGrids(Me)
            For Each grid As DataGridView In m_Grids
                grid.AllowUserToAddRows = False
            Next
        End Sub

        Private m_Grids As List(Of DataGridView)

        Private Sub FindGrids(ByVal parent As Control)
            For Each c As Control In parent.Controls
                Dim grid As DataGridView = TryCast(c, DataGridView)
                If grid IsNot Nothing AndAlso grid.AllowUserToAddRows AndAlso Not grid.IsHandleCreated Then m_Grids.Add(grid)
                FindGrids(c)
            Next
        End Sub

        Protected Overrides Sub OnCreateControl()
            If m_Grids IsNot Nothing Then
                For Each grid As DataGridView In m_Grids
                    grid.AllowUserToAddRows = True
                Next
                m_Grids = Nothing
            End If
            ' UserControl raises Load here; a page loaded by its frame is not loaded twice.
            If Not IsLoaded Then MyBase.OnCreateControl()
        End Sub

        ''' <summary>
        ''' Gives the page and its controls their handles (and the grids their new rows back, as
        ''' OnCreateControl does) before a wizard that is not shown yet enters it, as showing it in a
        ''' shown wizard does: Mono's DataGridView binds again when its handle is made and makes its
        ''' columns anew, losing the headers and hidden columns that the page set up on enter.
        ''' </summary>
        Friend Sub CreateHandles()
            CreateHandles(Me)
            OnCreateControl()
        End Sub

        Private Shared Sub CreateHandles(ByVal parent As Control)
            Dim handle As IntPtr = parent.Handle
            For Each c As Control In parent.Controls
                CreateHandles(c)
            Next
        End Sub

        ''' <summary>
        ''' Mono's DataGridView takes the selected rows off on the Delete key without raising
        ''' UserDeletingRow and UserDeletedRow, in which the pages keep their objects in step. The
        ''' page takes the key before its grid does and deletes the rows as .NET's grid does: each
        ''' selected row gets UserDeletingRow, which may cancel it, is removed, and gets UserDeletedRow.
        ''' The current cell is put on the row first, where .NET's grid puts it on a click on the row's
        ''' header (Mono's leaves it, and a bound row deleted above a row being added lost it).
        ''' </summary>
        Protected Overrides Function ProcessCmdKey(ByRef msg As Message, ByVal keyData As Keys) As Boolean
            Dim grid As DataGridView = TryCast(FromHandle(msg.HWnd), DataGridView)
            If (keyData And Keys.KeyCode) <> Keys.Delete OrElse grid Is Nothing OrElse Not grid.AllowUserToDeleteRows OrElse grid.SelectedRows.Count = 0 Then Return MyBase.ProcessCmdKey(msg, keyData)
            For Each row As DataGridViewRow In grid.SelectedRows.Cast(Of DataGridViewRow)().ToArray()
                If row.IsNewRow Then Continue For
                If grid.CurrentCell IsNot Nothing Then grid.CurrentCell = row.Cells(grid.CurrentCell.ColumnIndex)
                Dim deleting As New DataGridViewRowCancelEventArgs(row)
                RaiseGridEvent(grid, "OnUserDeletingRow", deleting)
                If deleting.Cancel Then Continue For
                If grid.DataSource Is Nothing Then grid.Rows.Remove(row) Else grid.BindingContext(grid.DataSource, grid.DataMember).RemoveAt(row.Index)
                RaiseGridEvent(grid, "OnUserDeletedRow", New DataGridViewRowEventArgs(row))
            Next
            Return True
        End Function

        Private Shared Sub RaiseGridEvent(ByVal grid As DataGridView, ByVal method As String, ByVal e As EventArgs)
            GetType(DataGridView).GetMethod(method, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(grid, New Object() {e})
        End Sub

        Friend Sub RaiseEnter()
            RaiseEvent WizardPageEnter(Me, New PageEventArgs())
        End Sub

        Friend Sub RaiseLeave()
            RaiseEvent WizardPageLeave(Me, New PageEventArgs())
        End Sub

    End Class

    ''' <summary>
    ''' A wizard page in the Segoe UI look (font, grey text, transparent background).
    ''' </summary>
    <ToolboxItem(False)>
    Public Class SegoeUIWizardPage
        Inherits WizardPage

        Public Sub New()
            SetStyle(ControlStyles.SupportsTransparentBackColor, True)
            Font = New Font("Segoe UI", 9.0!)
            ForeColor = Color.FromArgb(87, 87, 87)
            BackColor = Color.Transparent
            Margin = New Padding(0)
        End Sub

    End Class

    ''' <summary>
    ''' Message box of the wizards (only imported by the pages).
    ''' </summary>
    Public Class WizardMessageBox
    End Class

End Namespace
