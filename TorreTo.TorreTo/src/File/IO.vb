' Shared helpers that read a file, or a resource embedded in the executing assembly, into a byte
' array or a stream, and that write a byte array to a file. Both byte readers size the buffer from
' the stream length and fill it with a single Read call. GetFileContents and WriteFileContents
' pass failures on to the caller. The resource getters and GetFileStream return Nothing instead.
Option Explicit On 
Option Strict On
Option Compare Binary

Imports System.IO


Namespace File
    Public Class IO

        ' Provides various functionality / functional wrappers for System.IO.File, System.IO.Directory, and modified "Streaming" I/O
        ' Methods here allow for the reading and writing to files in the file system, and to some extent for resources as well.

        Public Shared Function GetFileContents(ByVal FileName As String) As Byte()

            ' Reads file contents from the file system and imports them into an
            ' internal byte array. Any failure (file missing, access failure, etc.) is thrown to the caller.

            Dim strReader As StreamReader = Nothing
            Dim bytContent() As Byte

            Try
                strReader = New StreamReader(FileName)

                SyncLock strReader
                    ' The upper bound is the length minus one, so a 10-byte file gives indexes 0
                    ' to 9 and an empty file gives an empty array. A length beyond Int32 fails the
                    ' conversion and is thrown to the caller.
                    ReDim bytContent(CType(strReader.BaseStream.Length - 1, Int32))
                    strReader.BaseStream.Read(bytContent, 0, CType(strReader.BaseStream.Length, Integer))
                    strReader.Close()
                End SyncLock

            Catch ex As Exception

                Throw (ex)

            Finally

                If strReader IsNot Nothing Then
                    strReader.Close()
                End If
                strReader = Nothing

            End Try

            Return bytContent

        End Function

        Public Shared Function GetResourceContents(ByVal ResourceName As String) As Byte()

            Dim ownAssembly As System.Reflection.Assembly = Nothing
            Dim bytContent() As Byte = Nothing
            Dim rsStream As Stream = Nothing


            Try
                ownAssembly = System.Reflection.Assembly.GetExecutingAssembly()
                ' GetManifestResourceStream returns Nothing for an unknown name. Reading Length
                ' then throws, the Catch swallows it, and the method returns Nothing.
                rsStream = ownAssembly.GetManifestResourceStream(ResourceName)

                ReDim bytContent(CType(rsStream.Length - 1, Int32))
                rsStream.Read(bytContent, 0, CType(rsStream.Length, Integer))
                rsStream.Close()

            Catch ex As Exception

                rsStream = Nothing

            Finally

                ownAssembly = Nothing
                rsStream = Nothing

            End Try

            Return bytContent

        End Function

        Public Shared Function GetResourceStream(ByVal ResourceName As String) As Stream

            Dim ownAssembly As System.Reflection.Assembly

            Try

                ownAssembly = System.Reflection.Assembly.GetExecutingAssembly()
                ' The caller receives an open stream and is responsible for closing it.
                Return ownAssembly.GetManifestResourceStream(ResourceName)

            Catch ex As Exception

                Return Nothing

            Finally

                ownAssembly = Nothing

            End Try

        End Function

        Public Shared Function GetFileStream(ByVal FileName As String) As Stream

            Dim strReader As StreamReader


            Try
                ' Only the underlying stream is returned, so closing it is up to the caller and
                ' releases the file. Any failure to open the file gives Nothing.
                strReader = New StreamReader(FileName)
                Return strReader.BaseStream
            Catch ex As Exception
                Return Nothing
            End Try


        End Function

        Public Shared Function WriteFileContents(ByVal FileName As String, ByVal Contents() As Byte, ByVal Append As Boolean) As Boolean

            Dim strWriter As StreamWriter = Nothing
            Dim Success As Boolean = False

            Try
                ' With Append True, bytes are added after the existing content; with False, the
                ' file is created or overwritten.
                strWriter = New StreamWriter(FileName, Append)

                SyncLock strWriter

                    If strWriter.BaseStream.CanWrite = True Then

                        ' Success is set before writing, but a failing Write is rethrown, so True
                        ' only reaches the caller after the bytes are flushed. False means the
                        ' stream refused writing.
                        Success = True
                        ' Writing to BaseStream bypasses the writer's text encoding, so the bytes
                        ' land in the file exactly as given.
                        strWriter.BaseStream.Write(Contents, 0, Contents.Length)

                        strWriter.Flush()

                    End If

                End SyncLock

            Catch ex As Exception

                Throw (ex)

            Finally

                If strWriter IsNot Nothing Then
                    strWriter.Close()
                    strWriter = Nothing
                End If

            End Try

            Return Success

        End Function


    End Class
End Namespace
