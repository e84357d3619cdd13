Namespace Shell.Wizard

    ''' <summary>
    ''' Hosts the pages of one wizard: keeps one page instance per type, a browser-like history
    ''' (Go, GoBack) and the session table through which pages, and the code that opens the wizard,
    ''' pass their data. The session stays readable after the hosting form has closed.
    ''' </summary>
    Public Class WizardFrame
        Inherits UserControl

        Private ReadOnly m_Session As New Hashtable()
        Private ReadOnly m_Pages As New Dictionary(Of Type, WizardPage)()
        Private ReadOnly m_History As New List(Of Type)()
        Private m_Index As Integer = -1
        Private m_Entering As Boolean
        Private m_HelpDialog As WizardHelpDialog

        ''' <summary>The frame creating a page on this thread, which the page takes as its Frame.</summary>
        <ThreadStatic> Friend Shared Creating As WizardFrame

        ''' <summary>Raised after a page has been entered, and when its titles change.</summary>
        Public Event PageChanged As EventHandler

        Public ReadOnly Property WizardSession As Hashtable
            Get
                Return m_Session
            End Get
        End Property

        ''' <summary>The value under key, or the type's default when the key is absent.</summary>
        Public Function GetSession(Of T)(ByVal key As String) As T
            Dim value As Object = m_Session(key)
            If value Is Nothing Then Return Nothing
            If TypeOf value Is T Then Return DirectCast(value, T)
            Return CType(CTypeDynamic(value, GetType(T)), T)
        End Function

        Public Sub SetSession(Of T)(ByVal key As String, ByVal value As T)
            m_Session(key) = value
        End Sub

        Public ReadOnly Property CurrentPage As WizardPage
            Get
                If m_Index < 0 Then Return Nothing
                Return GetPage(m_History(m_Index))
            End Get
        End Property

        ''' <summary>True after the user went back, while the pages he came from are kept.</summary>
        Public ReadOnly Property CanGoForward As Boolean
            Get
                Return m_Index < m_History.Count - 1
            End Get
        End Property

        Public ReadOnly Property CanGoBack As Boolean
            Get
                Return m_Index > 0
            End Get
        End Property

        ''' <summary>Up to max pages ahead of the current one in the history.</summary>
        Public Function GetForwardPages(ByVal max As Integer) As Type()
            Return m_History.Skip(m_Index + 1).Take(max).ToArray()
        End Function

        ''' <summary>
        ''' Leaves the current page and shows the page of the given type. Called while a page is
        ''' being entered, the new page takes that page's place in the history (the page skips
        ''' itself).
        ''' </summary>
        Public Sub Go(ByVal page As Type)
            If page Is Nothing Then Return
            If m_Index >= 0 Then
                m_History.RemoveRange(m_Index + 1, m_History.Count - m_Index - 1)
                If m_Entering Then
                    m_History.RemoveAt(m_Index)
                    m_Index -= 1
                Else
                    CurrentPage.RaiseLeave()
                End If
            End If
            m_History.Add(page)
            m_Index = m_History.Count - 1
            ShowCurrent()
        End Sub

        Public Sub GoBack()
            If m_Index <= 0 Then Return
            If Not m_Entering Then CurrentPage.RaiseLeave()
            m_Index -= 1
            ShowCurrent()
        End Sub

        ''' <summary>Closes the hosting form with DialogResult.OK.</summary>
        Public Sub Finish()
            CloseForm(DialogResult.OK)
        End Sub

        ''' <summary>Closes the hosting form with DialogResult.Cancel.</summary>
        Public Sub Cancel()
            CloseForm(DialogResult.Cancel)
        End Sub

        Public ReadOnly Property HelpDialog As WizardHelpDialog
            Get
                If m_HelpDialog Is Nothing Then m_HelpDialog = New WizardHelpDialog()
                Return m_HelpDialog
            End Get
        End Property

        Public Sub ShowHelp(ByVal text As String)
            HelpDialog.HelpText = text
            HelpDialog.Show()
        End Sub

        Private Sub CloseForm(ByVal result As DialogResult)
            Dim f As Form = FindForm()
            If f Is Nothing Then Return
            f.DialogResult = result
            f.Close()
        End Sub

        Private Function GetPage(ByVal type As Type) As WizardPage
            Dim page As WizardPage = Nothing
            If Not m_Pages.TryGetValue(type, page) Then
                Creating = Me
                Try
                    page = DirectCast(Activator.CreateInstance(type), WizardPage)
                Finally
                    Creating = Nothing
                End Try
                page.Frame = Me
                page.Visible = False
                m_Pages.Add(type, page)
            End If
            Return page
        End Function

        Private Sub ShowCurrent()
            Dim page As WizardPage = CurrentPage
            For Each other As WizardPage In m_Pages.Values
                If other IsNot page Then other.Visible = False
            Next
            If page.Parent IsNot Me Then Controls.Add(page)
            page.LoadPage()
            If page IsNot CurrentPage Then Return
            page.Visible = True
            page.BringToFront()
            If Not page.IsHandleCreated Then page.CreateHandles()
            Enter(page)
        End Sub

        Private Sub Enter(ByVal page As WizardPage)
            Dim wasEntering As Boolean = m_Entering
            m_Entering = True
            Try
                page.RaiseEnter()
            Finally
                m_Entering = wasEntering
            End Try
            OnHeaderChanged()
        End Sub

        Friend Sub OnHeaderChanged()
            RaiseEvent PageChanged(Me, EventArgs.Empty)
        End Sub

        Protected Overrides Sub Dispose(ByVal disposing As Boolean)
            If disposing Then
                For Each page As WizardPage In m_Pages.Values
                    page.Dispose()
                Next
                m_Pages.Clear()
                If m_HelpDialog IsNot Nothing Then m_HelpDialog.Dispose()
            End If
            MyBase.Dispose(disposing)
        End Sub

    End Class

    ''' <summary>
    ''' The help window of a wizard: pages set Title and HelpText on enter and Show it from a help
    ''' link. Closing only hides it, so it can be shown again.
    ''' </summary>
    Public Class WizardHelpDialog
        Inherits Form

        Private ReadOnly m_Text As New TextBox() With {.Multiline = True, .ReadOnly = True, .Dock = DockStyle.Fill, .ScrollBars = ScrollBars.Vertical}

        Public Sub New()
            Size = New Size(400, 300)
            ShowInTaskbar = False
            FormBorderStyle = FormBorderStyle.SizableToolWindow
            Controls.Add(m_Text)
        End Sub

        Public Property Title As String
            Get
                Return Text
            End Get
            Set(ByVal value As String)
                Text = value
            End Set
        End Property

        Public Property HelpText As String
            Get
                Return m_Text.Text
            End Get
            Set(ByVal value As String)
                m_Text.Text = value
            End Set
        End Property

        Protected Overrides Sub OnFormClosing(ByVal e As FormClosingEventArgs)
            If e.CloseReason = CloseReason.UserClosing Then
                e.Cancel = True
                Hide()
            End If
            MyBase.OnFormClosing(e)
        End Sub

    End Class

End Namespace
