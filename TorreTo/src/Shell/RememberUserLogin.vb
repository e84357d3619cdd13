Imports System.IO
Imports System.Security.Cryptography
Imports System.Text

Namespace Shell

    ''' <summary>
    ''' Keeps a login (protected for the current Windows/Unix user) so that the next start signs
    ''' in without the dialog.
    ''' </summary>
    Public NotInheritable Class RememberUserLogin
        Private Shared ReadOnly FileName As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), "CyvoFen", "Login.dat")

        ''' <summary>Signs in with the remembered login; True when that gives a valid user.</summary>
        Public Shared Function Load() As Boolean
            If Not File.Exists(FileName) Then Return False
            Dim values As String() = Encoding.UTF8.GetString(ProtectedData.Unprotect(File.ReadAllBytes(FileName), Nothing, DataProtectionScope.CurrentUser)).Split(ControlChars.NullChar)
            SignIn(values(0), values(1))
            Return Global.TorreTo.Data.Authentication.Security.CurrentUser.ValidUser
        End Function

        Friend Shared Sub Save(ByVal userName As String, ByVal password As String)
            Directory.CreateDirectory(Path.GetDirectoryName(FileName))
            File.WriteAllBytes(FileName, ProtectedData.Protect(Encoding.UTF8.GetBytes(userName & ControlChars.NullChar & password), Nothing, DataProtectionScope.CurrentUser))
        End Sub

        ''' <summary>Forgets the remembered login.</summary>
        Public Shared Sub Reset()
            If File.Exists(FileName) Then File.Delete(FileName)
        End Sub

        ''' <summary>
        ''' Signs in against the database of the settings file's Connection table (Server,
        ''' Database, and UserID/Password of the SQL login).
        ''' </summary>
        Friend Shared Sub SignIn(ByVal userName As String, ByVal password As String)
            Dim db As Global.System.Data.DataRow = Common.Settings.Load("Connection").Rows(0)
            Dim cs As New Global.System.Data.SqlClient.SqlConnectionStringBuilder
            cs.DataSource = CStr(db("Server"))
            cs.InitialCatalog = CStr(db("Database"))
            cs.UserID = CStr(db("UserID"))
            cs.Password = CStr(db("Password"))
            Global.TorreTo.Data.Authentication.Security.Connection = New Global.TorreTo.Data.Connectivity.Connection(cs.ConnectionString)
            Global.TorreTo.Data.Authentication.Security.Login(userName, password)
        End Sub
    End Class

End Namespace
