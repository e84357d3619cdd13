''' <summary>
''' Declares a class that has no members.
''' </summary>
Public Class DBMaintenance


End Class
