Namespace Shell.Common

    ''' <summary>
    ''' Shell-wide helpers: the shell form and its sites, rights, help entries and colours.
    ''' </summary>
    Public Module Functions
        Private m_ParentForm As Form
        Private m_RootWorkItem As CompositeUI.WorkItem

        ''' <summary>The shell window, owner of the application's dialogs.</summary>
        Public ReadOnly Property ParentForm() As Form
            Get
                Return m_ParentForm
            End Get
        End Property

        ''' <summary>Registers the shell's UI extension sites and workspaces on the root work item.</summary>
        Public Sub RegisterSites(ByVal root As CompositeUI.WorkItem, ByVal shell As Form)
            m_RootWorkItem = root
            m_ParentForm = shell
            CType(shell, Office2007Shell).RegisterSites(root)
        End Sub

        Public Sub RegisterRight(ByVal name As String, ByVal title As String, ByVal description As String)
            Global.TorreTo.Data.Authentication.Security.RegisterRight(name, title, description)
        End Sub

        ''' <summary>
        ''' Adds an entry to the Help menu that opens the help file; a missing help file is reported
        ''' with the url where help is also found.
        ''' </summary>
        Public Sub RegisterHelpFile(ByVal title As String, ByVal helpFile As String, ByVal url As String, ByVal image As Image)
            m_RootWorkItem.UIExtensionSites("HelpMenuItem").Add(New ToolStripMenuItem(title, image, Sub() ShowHelp(helpFile, url)))
        End Sub

        Friend Sub ShowHelp(ByVal helpFile As String, ByVal url As String)
            If IO.File.Exists(helpFile) Then
                Help.ShowHelp(m_ParentForm, helpFile)
            Else
                MessageBox.Show(m_ParentForm, "The help file " & helpFile & " was not found." & ControlChars.NewLine & "Help is also available at " & url, "Help", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        End Sub

        ''' <summary>True when a licensing work item has taken over the root work item.</summary>
        Public Function IsLicensingLoaded(ByVal root As CompositeUI.WorkItem) As Boolean
            Return root.WorkItems.Contains("Licensing")
        End Function

        Private ReadOnly m_ColorScheme As New DevComponents.DotNetBar.ColorScheme

        ''' <summary>The colours of the Office 2007 (blue) look used by the designers.</summary>
        Public ReadOnly Property Office2007ColorScheme() As DevComponents.DotNetBar.ColorScheme
            Get
                Return m_ColorScheme
            End Get
        End Property

        ''' <summary>Gives the form the Office 2007 panel colour.</summary>
        Public Sub Change2007ColorTable(ByVal form As Form)
            form.BackColor = m_ColorScheme.PanelBackground
        End Sub

        Public Function IsNull(ByVal value As Object, ByVal replacement As Object) As Object
            If value Is Nothing OrElse IsDBNull(value) Then Return replacement
            Return value
        End Function
    End Module

End Namespace
