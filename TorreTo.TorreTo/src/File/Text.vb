Option Strict On
Option Explicit On

Imports System.IO

Namespace File
    ''' <summary>
    ''' Wraps one file path and opens nothing itself, so Dispose has nothing to release.
    ''' </summary>
    Public Class Text
        Implements IDisposable
        Dim m_FileName As String = ""

#Region "Methods"
        Public Sub New(ByVal FileName As String)
            MyBase.New()
            m_FileName = FileName
        End Sub
        Public Function Read() As String
            ' ASCII decoding turns every byte above 127 into "?", so non-ASCII text does not
            ' survive a read and write round trip.
            Return System.Text.Encoding.ASCII.GetString(File.IO.GetFileContents(m_FileName))
        End Function
        ''' <summary>
        ''' When Append is False the file contents are replaced. When it is True, Text is added to
        ''' the end.
        ''' </summary>
        Public Function Write(ByVal Text As String, ByVal Append As Boolean) As Boolean
            Return File.IO.WriteFileContents(m_FileName, System.Text.Encoding.ASCII.GetBytes(Text), Append)
        End Function
#End Region
#Region " IDisposable Support "
        Private disposedValue As Boolean = False        ' To detect redundant calls
        ' IDisposable
        Protected Overridable Sub Dispose(ByVal disposing As Boolean)
            If Not Me.disposedValue Then
                If disposing Then
                End If
            End If
            Me.disposedValue = True
        End Sub
        ' This code added by Visual Basic to correctly implement the disposable pattern.
        Public Sub Dispose() Implements IDisposable.Dispose
            ' Do not change this code.  Put cleanup code in Dispose(ByVal disposing As Boolean) above.
            Dispose(True)
            GC.SuppressFinalize(Me)
        End Sub
#End Region
    End Class
End Namespace
