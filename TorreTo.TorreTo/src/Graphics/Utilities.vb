' Loads images by file extension from disk or embedded resources, rotates them in place, and
' scales them into new bitmaps.
Option Strict On
Option Explicit On

Imports System.IO
Imports System.Drawing

Namespace Graphics
    Public Class Utilities

        Public Shared Function Load(ByVal FileName As String, Optional ByVal FromResource As Boolean = False) As System.Drawing.Image

            ' InStrRev gives the 1-based position of the last dot, and used as a 0-based Substring
            ' start it skips the dot: "photo.PNG" gives 6 and then "png". With no dot, the whole
            ' name is compared.
            Select Case FileName.Substring((InStrRev(FileName, "."))).ToLower
                Case "jpg", "jpeg", "ico", "bmp", "tga", "png"
                    Dim Strm As Stream
                    If FromResource = True Then
                        Strm = File.IO.GetResourceStream(FileName)
                    Else
                        Strm = File.IO.GetFileStream(FileName)
                    End If
                    Try
                        ' The stream stays open on success because Image.FromStream needs it for
                        ' the image's lifetime. It is disposed only when loading fails.
                        Return System.Drawing.Image.FromStream(Strm)
                    Catch
                        If Strm IsNot Nothing Then Strm.Dispose()
                        Throw
                    End Try

            End Select
            ' Other extensions return Nothing rather than throwing.
            Return Nothing
        End Function
        ''' <summary>
        ''' Alters and returns the same Image, and unknown amounts leave it unchanged.
        ''' </summary>
        Public Shared Function Rotate(ByVal Img As Image, ByVal Amount As RotateAmount) As Image
            Select Case Amount
                Case RotateAmount.Rotate_90
                    Img.RotateFlip(System.Drawing.RotateFlipType.Rotate90FlipNone)
                Case RotateAmount.Rotate_180
                    Img.RotateFlip(System.Drawing.RotateFlipType.Rotate180FlipNone)
                Case RotateAmount.Rotate_270
                    Img.RotateFlip(System.Drawing.RotateFlipType.Rotate270FlipNone)
                Case Else
                    Img.RotateFlip(System.Drawing.RotateFlipType.RotateNoneFlipNone)
            End Select
            Return Img
        End Function
        ''' <summary>
        ''' Height comes before Width here. Drawing from a copy leaves Img untouched, and the caller
        ''' owns the returned bitmap.
        ''' </summary>
        Public Shared Function Resize(ByVal Img As Image, ByVal Height As Integer, ByVal Width As Integer) As Image
            Dim Src As New Bitmap(Img)
            Dim Bmp As New Bitmap(Width, Height)
            Dim tmpGraph As System.Drawing.Graphics = System.Drawing.Graphics.FromImage(Bmp)
            ' The target rectangle is one pixel larger than the bitmap in each direction, and the
            ' overflow is clipped.
            tmpGraph.DrawImage(Src, 0, 0, Bmp.Width + 1, Bmp.Height + 1)
            Src.Dispose()
            tmpGraph.Dispose()
            Return Bmp
        End Function

    End Class
End Namespace
