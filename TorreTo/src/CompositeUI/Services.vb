Imports System.IO
Imports System.Reflection

Namespace CompositeUI.Services

    ''' <summary>Finds the assemblies that hold modules (ModuleInit classes).</summary>
    Public Interface IModuleEnumerator
        ''' <summary>
        ''' Implementations return the assemblies that hold modules; FormShellApplication then asks
        ''' ModuleTypes of each assembly for the classes it creates.
        ''' </summary>
        Function EnumerateModules() As Assembly()
    End Interface

    ''' <summary>
    ''' Loads every assembly (.dll) in BasePath and returns those that declare a public
    ''' ModuleInit class. Assemblies they need are looked up in the same folder.
    ''' </summary>
    Public Class ReflectionModuleEnumerator
        Implements IModuleEnumerator

        ''' <summary>
        ''' Defaults to the application's base directory, so module DLLs placed next to the
        ''' executable are found without setting BasePath.
        ''' </summary>
        Private m_BasePath As String = AppDomain.CurrentDomain.BaseDirectory

        Public Property BasePath() As String
            Get
                Return m_BasePath
            End Get
            Set(ByVal value As String)
                m_BasePath = value
            End Set
        End Property

        Public Function EnumerateModules() As Assembly() Implements IModuleEnumerator.EnumerateModules
            ' Backslashes become the platform separator, so a Windows-style path still works where
            ' the separator is "/". A folder that does not exist gives an empty array rather than
            ' an exception.
            Dim folder As String = m_BasePath.Replace("\"c, Path.DirectorySeparatorChar)
            Dim found As New List(Of Assembly)
            If Not Directory.Exists(folder) Then Return found.ToArray()
            ' When a loaded assembly needs another one, this handler looks for its simple name
            ' plus ".dll" in the same folder. It returns Nothing when no such file exists, so the
            ' load fails as it otherwise would.
            AddHandler AppDomain.CurrentDomain.AssemblyResolve,
                Function(sender As Object, e As ResolveEventArgs) As Assembly
                    Dim candidate As String = Path.Combine(folder, New AssemblyName(e.Name).Name & ".dll")
                    Return If(File.Exists(candidate), Assembly.LoadFrom(candidate), Nothing)
                End Function
            For Each file As String In Directory.GetFiles(folder, "*.dll")
                Dim asm As Assembly
                Try
                    ' Files that are not .NET assemblies, such as native DLLs, throw
                    ' BadImageFormatException and are skipped; other load errors propagate to the
                    ' caller.
                    asm = Assembly.LoadFrom(file)
                Catch ex As BadImageFormatException
                    Continue For
                End Try
                If ModuleTypes(asm).Length > 0 Then found.Add(asm)
            Next
            Return found.ToArray()
        End Function

        ''' <summary>
        ''' Shared so the loader can list the same module types that decided whether an assembly was
        ''' returned. IsSubclassOf walks the whole base chain, so indirect subclasses of ModuleInit
        ''' count too; abstract ones are left out.
        ''' </summary>
        Friend Shared Function ModuleTypes(ByVal asm As Assembly) As Type()
            Dim types As Type()
            Try
                ' Any failure to read the exported types, for example a referenced assembly that
                ' cannot be loaded, counts as "no modules". One broken DLL therefore does not stop
                ' the enumeration.
                types = asm.GetExportedTypes()
            Catch ex As Exception
                Return New Type() {}
            End Try
            Return Array.FindAll(types, Function(t) t.IsSubclassOf(GetType(ModuleInit)) AndAlso Not t.IsAbstract)
        End Function
    End Class

End Namespace
