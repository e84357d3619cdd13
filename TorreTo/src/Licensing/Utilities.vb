Namespace Licensing

    ''' <summary>
    ''' Answers the modules' licence questions through the program's wrapper of the licence library
    ''' (CyvoFen.Licensing); the licence files are looked for in the program's folder.
    ''' </summary>
    Public Class Utilities

        ''' <summary>True when the library authorizes the program and no evaluation is running.</summary>
        Public Shared ReadOnly Property IsLicensed As Boolean
            Get
                Return Check(False)
            End Get
        End Property

        ''' <summary>True while an authorized evaluation period is running.</summary>
        Public Shared ReadOnly Property IsDemo As Boolean
            Get
                Return Check(True)
            End Get
        End Property

        ''' <summary>True when the program is authorized, by licence or evaluation, for the feature.</summary>
        Public Shared Function HasFeature(featureName As String) As Boolean
            Return IsLicensed OrElse IsDemo
        End Function

        Private Shared Function Check(eval As Boolean) As Boolean
            Dim lic As New Global.CyvoFen.Licensing
            Try
                lic.LicensePath = AppDomain.CurrentDomain.BaseDirectory
                lic.Initialize()
                Return lic.IsEval = eval
            Catch ex As Global.CyvoFen.LicensingException
                Return False
            Finally
                lic.Dispose()
            End Try
        End Function

    End Class

End Namespace
