Namespace Utilities
    ''' <summary>
    ''' Zip archive helpers.
    ''' </summary>
    Public Class Compression
        ''' <summary>
        ''' Packs every file below SourceDirectory into the zip file ZipFile, replacing an existing one.
        ''' </summary>
        Public Shared Sub ZipDirectory(ByVal SourceDirectory As String, ByVal ZipFile As String)
            If System.IO.File.Exists(ZipFile) Then System.IO.File.Delete(ZipFile)
            System.IO.Compression.ZipFile.CreateFromDirectory(SourceDirectory, ZipFile)
        End Sub
    End Class
End Namespace
