Namespace Shell

    ''' <summary>The service through which work items show messages to the user.</summary>
    Public Interface IMessagingService
    End Interface

    ''' <summary>Shows messages in message boxes.</summary>
    Public Class MessageBoxService
        Implements IMessagingService
    End Class

    ''' <summary>Loads images from the resources of the loaded assemblies.</summary>
    Public NotInheritable Class ShellHelper
        ''' <summary>The image named name in the resource set resourceBaseName, or Nothing.</summary>
        Public Shared Function GetResImg(ByVal resourceBaseName As String, ByVal name As String) As Image
            For Each asm As Reflection.Assembly In AppDomain.CurrentDomain.GetAssemblies()
                If asm.IsDynamic OrElse Array.IndexOf(asm.GetManifestResourceNames(), resourceBaseName & ".resources") < 0 Then Continue For
                Return TryCast(New Resources.ResourceManager(resourceBaseName, asm).GetObject(name), Image)
            Next
            Return Nothing
        End Function
    End Class

    Public NotInheritable Class Fonts
        ''' <summary>The installed font family of that name, or the default sans serif family.</summary>
        Public Shared ReadOnly Property Families(ByVal name As String) As FontFamily
            Get
                For Each f As FontFamily In FontFamily.Families
                    If String.Equals(f.Name, name, StringComparison.OrdinalIgnoreCase) Then Return f
                Next
                Return FontFamily.GenericSansSerif
            End Get
        End Property
    End Class

End Namespace
