Namespace My.Resources

    '''<summary>
    '''  A strongly-typed resource class, for looking up localized strings, etc.
    '''</summary>
    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()> _
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If resourceMan Is Nothing Then
                    resourceMan = New Global.System.Resources.ResourceManager("CyvoFen.MELVAVEL.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property MultiRecordChange_24() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("MultiRecordChange_24"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property MultiRecordChange_48() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("MultiRecordChange_48"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property StartupImage() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("StartupImage"), Global.System.Drawing.Bitmap)
            End Get
        End Property
    End Module

End Namespace
