''' <summary>
''' Status window that ConceptDBMaintenance fills in and shows while repairs run.
''' </summary>
Public Class Progress

#Region "Methods"

#End Region

End Class
