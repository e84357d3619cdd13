Option Strict On
Option Explicit On

''' <summary>
''' Lists all licensed modules to TorreTo so that they can be modified when licensing resources change
''' </summary>
Public Class LicensedObject
    Implements TorreTo.Licensing.ILicensable

    ''' <summary>
    ''' List of all licensed modules (which must correspond to data used in ie)
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public ReadOnly Property Features() As System.Collections.Generic.List(Of TorreTo.Licensing.FeatureItem) Implements TorreTo.Licensing.ILicensable.Features
        Get
            ' A new list is built on every read, so each caller gets its own list and limits.
            Dim oList As New System.Collections.Generic.List(Of TorreTo.Licensing.FeatureItem)
            Dim oLimits As New System.Collections.Generic.Dictionary(Of String, String)
            oLimits.Add("Sites", "5")
            ' This name must match the string passed to HasFeature in ModuleSetup.
            oList.Add(New TorreTo.Licensing.FeatureItem("CyvoFen Change Management", "The enterprise change management solution for POSitouch", True, "http://www.changesuite.example", oLimits))
            Return oList
        End Get
    End Property

End Class
