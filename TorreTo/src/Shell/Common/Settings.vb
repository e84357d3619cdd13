Imports System.IO

Namespace Shell.Common

    ''' <summary>
    ''' Application settings kept as named tables in an XML file (FileName, relative to the
    ''' application folder).
    ''' </summary>
    Public NotInheritable Class Settings
        ''' <summary>
        ''' A relative name is resolved against ApplicationPath; Path.Combine returns an absolute
        ''' name unchanged.
        ''' </summary>
        Private Shared m_FileName As String = "Settings.xml"

        Public Shared Property FileName() As String
            Get
                Return m_FileName
            End Get
            Set(ByVal value As String)
                m_FileName = value
            End Set
        End Property

        ''' <summary>The folder of the application, without a trailing separator.</summary>
        Public Shared ReadOnly Property ApplicationPath() As String
            Get
                ' Both separator forms are trimmed, so the result never ends in a separator.
                Return AppDomain.CurrentDomain.BaseDirectory.TrimEnd(Path.DirectorySeparatorChar, "\"c)
            End Get
        End Property

        Private Shared Function FullName() As String
            Return Path.Combine(ApplicationPath, m_FileName)
        End Function

        ''' <summary>
        ''' The whole file is read again on each call; a missing file gives an empty DataSet, not an
        ''' error.
        ''' </summary>
        Private Shared Function ReadAll() As Global.System.Data.DataSet
            Dim ds As New Global.System.Data.DataSet("Settings")
            If File.Exists(FullName()) Then ds.ReadXml(FullName())
            Return ds
        End Function

        ''' <summary>The named table, or Nothing when the file holds none.</summary>
        Public Shared Function Load(ByVal name As String) As Global.System.Data.DataTable
            Dim ds As Global.System.Data.DataSet = ReadAll()
            If Not ds.Tables.Contains(name) Then Return Nothing
            Dim table As Global.System.Data.DataTable = ds.Tables(name)
            ' A DataTable can belong to only one DataSet, so the table is detached before it is
            ' returned.
            ds.Tables.Remove(table)
            Return table
        End Function

        Public Shared Sub Save(ByVal name As String, ByVal data As Global.System.Data.DataTable)
            Dim ds As Global.System.Data.DataSet = ReadAll()
            ' Every other table read from the file is kept; only the one with this name is
            ' replaced.
            If ds.Tables.Contains(name) Then ds.Tables.Remove(name)
            ' A copy is stored, so the caller's table is neither renamed nor moved into this
            ' DataSet.
            Dim table As Global.System.Data.DataTable = data.Copy()
            table.TableName = name
            ds.Tables.Add(table)
            ' WriteSchema stores column types with the data, so Load reads the values back with
            ' their types.
            ds.WriteXml(FullName(), Global.System.Data.XmlWriteMode.WriteSchema)
        End Sub
    End Class

End Namespace
