' Sizes the splash form two pixels larger than the splash image and shows the image as its
' background, if the file exists under the current working directory.
Imports System.IO
Public NotInheritable Class CyvoFenDesktopSplash

  Private Sub CyvoFenDesktopSplash_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
    ' When the file is absent, the form keeps its designed size and background.
    If File.Exists("./Common2/Images/Jpg/Splash.jpg") Then
      Me.SuspendLayout()
      Dim SplashImage As Image = Image.FromFile("./Common2/Images/Jpg/Splash.jpg")
      Me.Width = SplashImage.Width + 2
      Me.Height = SplashImage.Height + 2
      Me.BackgroundImage = SplashImage
      Me.ResumeLayout()
    End If
  End Sub
End Class
