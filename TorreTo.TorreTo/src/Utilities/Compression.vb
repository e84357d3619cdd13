Namespace Utilities
    ''' <summary>
    ''' Zip archive helpers.
    ''' </summary>
    Public Class Compression
        ''' <summary>
        ''' Packs every file below SourceDirectory into the zip file ZipFile (its folder made if missing), replacing an existing one.
        ''' </summary>
        Public Shared Sub ZipDirectory(ByVal SourceDirectory As String, ByVal ZipFile As String)
            System.IO.Directory.CreateDirectory(System.IO.Path.GetDirectoryName(System.IO.Path.GetFullPath(ZipFile)))
            If System.IO.File.Exists(ZipFile) Then System.IO.File.Delete(ZipFile)
            System.IO.Compression.ZipFile.CreateFromDirectory(SourceDirectory, ZipFile)
        End Sub
    End Class
End Namespace
