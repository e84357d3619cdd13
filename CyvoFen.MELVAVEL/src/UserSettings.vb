' Per-user settings cached in shared fields and stored in the current user's settings. Each getter
' reloads from that store before returning, and each setter stores the value and saves at once.
Imports System
Imports TorreTo.Data.Authentication

Public Class UserSettings

    ''' <summary>
    ''' Default returned while the store has no ShowTaskListOnStartup key.
    ''' </summary>
    Shared m_ShowTaskListOnStartup As Boolean = True
    Public Shared Property ShowTaskListOnStartup() As Boolean
        Get
            LoadShowTaskListOnStartup()
            Return m_ShowTaskListOnStartup
        End Get
        Set(ByVal value As Boolean)
            m_ShowTaskListOnStartup = value
            SaveShowTaskListOnStartup()
        End Set
    End Property

    Private Shared Sub LoadShowTaskListOnStartup()
        If Security.CurrentUser.Settings.ContainsKey("ShowTaskListOnStartup") Then
            ' SaveShowTaskListOnStartup writes Boolean.ToString text ("True" or "False"), which
            ' Boolean.Parse reads back. Any other text makes it throw.
            m_ShowTaskListOnStartup = Boolean.Parse(Security.CurrentUser.Settings("ShowTaskListOnStartup"))
        End If
    End Sub
    Private Shared Sub SaveShowTaskListOnStartup()
        Security.CurrentUser.Settings("ShowTaskListOnStartup") = m_ShowTaskListOnStartup.ToString
        Security.CurrentUser.SaveUserSettings()
    End Sub

    ''' <summary>
    ''' Stays empty until an ExportPath key is stored.
    ''' </summary>
    Shared m_ExportPath As String = String.Empty
    Public Shared Property ExportPath() As String
        Get
            LoadExportPath()
            Return m_ExportPath
        End Get
        Set(ByVal value As String)
            m_ExportPath = value
            SaveExportPath()
        End Set
    End Property
    Private Shared Sub LoadExportPath()
        If Security.CurrentUser.Settings.ContainsKey("ExportPath") Then
            m_ExportPath = Security.CurrentUser.Settings("ExportPath")
        End If
    End Sub
    Private Shared Sub SaveExportPath()
        Security.CurrentUser.Settings("ExportPath") = m_ExportPath
        Security.CurrentUser.SaveUserSettings()
    End Sub

End Class
