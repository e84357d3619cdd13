' Writes entries to the Windows event log under a named event source, registering that source on
' first use, and can remove the source again. Logger packs separate arguments into an EventItem
' and forwards them to WriteEvent or ClearEvents.
Option Strict On
Option Explicit On

Public Class [Event]
    Structure EventItem
        Dim Code As Integer
        Dim Type As EventType
        Dim Description As String
    End Structure
    Public Enum EventType As Integer
        Application = 0
        System = 1
        Security = 2
    End Enum
    Shared Function WriteEvent(ByVal NewEvent As EventItem, Optional ByVal AppName As String = "TorreTo.Net") As Boolean
        ' Only the system may write to the Security log, so Security events go to the Application log.
        Dim strLog As String = If(NewEvent.Type = EventType.Security, EventType.Application, NewEvent.Type).ToString
        ' The enum name, "Application" or "System", doubles as the log name here.
        Using elNewEvent As New EventLog(strLog)
        ' A new source is bound to strLog, while an existing source keeps the log it was first
        ' registered with, so a source first used for System keeps writing there.
        If EventLog.SourceExists(AppName) = False Then
            EventLog.CreateEventSource(AppName, strLog)
        Else
            elNewEvent.Log = EventLog.LogNameFromSourceName(AppName, ".")
        End If
        elNewEvent.Source = AppName
        ' Entries are always Information, and Code becomes the event ID.
        elNewEvent.WriteEntry(NewEvent.Description, EventLogEntryType.Information, NewEvent.Code)
        End Using
        Return True
    End Function
    ''' <summary>
    ''' Section is not used; the whole source registration is removed.
    ''' </summary>
    Shared Function ClearEvents(ByVal Section As EventType, Optional ByVal AppName As String = "TorreTo.Net") As Boolean
        If EventLog.SourceExists(AppName) Then
            EventLog.DeleteEventSource(AppName)
        End If
        Return True
    End Function
    Class Logger
        Shared Function LogEvent(ByVal Description As String, ByVal Section As EventType, ByVal Code As Integer, Optional ByVal AppName As String = "TorreTo.Net") As Boolean
            Dim objEvent As New [Event].EventItem
            objEvent.Description = Description
            objEvent.Type = Section
            objEvent.Code = Code

            [Event].WriteEvent(objEvent, AppName)
            Return True
        End Function
        Shared Function ClearLoggedEvents(ByVal Section As EventType, Optional ByVal AppName As String = "TorreTo.Net") As Boolean
            [Event].ClearEvents(Section, AppName)
            Return True
        End Function
    End Class
End Class
