' Exposes bitmaps stored in the assembly's embedded resources as shared read-only properties, so
' callers never handle resource keys themselves. A single ResourceManager is built once by the
' shared constructor and held in a shared field, and every property getter goes through it with
' GetObject and a literal key. The properties form two parallel groups of 38 images each: one with
' keys ending in 48x48 and one with keys ending in 24x24, using the same base names in the same
' order. The class has no instance state, and nothing has to be called before the properties,
' because the first property access triggers the shared constructor.
Imports System.Resources

Namespace Languages

    ''' <summary>
    '''    A strongly-typed resource class, for looking up localized strings, etc.
    ''' </summary>
    Public Class Image

        ''' <summary>
        ''' Every property of this class uses this one manager, and only the shared constructor
        ''' below assigns it. The = Nothing initializer runs first, as part of the same type
        ''' initialization, so no getter ever sees the field as Nothing. The field caches no images
        ''' itself; each lookup goes back through the manager.
        ''' </summary>
        Private Shared m_InnerResourceManager As Global.System.Resources.ResourceManager = Nothing

        ''' <summary>
        '''   Creates the ResourceManager instance used by this class.
        ''' </summary>
        Shared Sub New()
            ' The base name is the namespace-qualified name of the embedded .resources file,
            ' without extension or culture suffix. The assembly is whichever one contains this
            ' class, so moving the class to another project changes where lookups go. Text uses
            ' the same base name, so images and strings come from one resource set. The
            ' constructor only records these values. A wrong base name shows up later as a
            ' MissingManifestResourceException from the first GetObject call, and callers receive
            ' it because no getter catches it. The runtime runs this initializer once, even under
            ' concurrent first access.
            m_InnerResourceManager = New Global.System.Resources.ResourceManager("CyvoFen.MELVAVEL.Wizards.Resources.Resources", GetType(Image).Assembly)
        End Sub

        ''' <summary>
        ''' Each getter follows one pattern: GetObject with a literal key and no culture argument.
        ''' The lookup therefore uses the current thread's UI culture and falls back through parent
        ''' cultures to the neutral resources. The key is a separate string literal, not derived
        ''' from the property name, so renaming either one alone breaks the match. Keys are compared
        ''' case-sensitively because IgnoreCase is left at its default.
        ''' </summary>
        Public Shared ReadOnly Property language_48x48() As System.Drawing.Bitmap
            Get
                ' If the key is absent, GetObject returns Nothing, and CType of Nothing to Bitmap
                ' yields Nothing. The property then returns Nothing instead of throwing, so
                ' callers drawing the image must allow for that. A stored value of any other type
                ' makes CType throw InvalidCastException.
                Return CType(m_InnerResourceManager.GetObject("language_48x48"), System.Drawing.Bitmap)
            End Get
        End Property

        ''' <summary>
        ''' The blue arrows come as four keys, Down, Left, Right and Up, at both sizes. The getter
        ''' never checks the bitmap's pixel size, so the 48x48 suffix is only part of the key, and
        ''' whatever image was stored under it is returned.
        ''' </summary>
        Public Shared ReadOnly Property language_Blue_Down_48x48() As System.Drawing.Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("language_Blue_Down_48x48"), System.Drawing.Bitmap)
            End Get
        End Property

        Public Shared ReadOnly Property language_Blue_Left_48x48() As System.Drawing.Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("language_Blue_Left_48x48"), System.Drawing.Bitmap)
            End Get
        End Property

        Public Shared ReadOnly Property language_Blue_Right_48x48() As System.Drawing.Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("language_Blue_Right_48x48"), System.Drawing.Bitmap)
            End Get
        End Property

        Public Shared ReadOnly Property language_Blue_Up_48x48() As System.Drawing.Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("language_Blue_Up_48x48"), System.Drawing.Bitmap)
            End Get
        End Property

        Public Shared ReadOnly Property language_Camera_48x48() As System.Drawing.Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("language_Camera_48x48"), System.Drawing.Bitmap)
            End Get
        End Property

        Public Shared ReadOnly Property language_Copy_48x48() As System.Drawing.Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("language_Copy_48x48"), System.Drawing.Bitmap)
            End Get
        End Property

        Public Shared ReadOnly Property language_Cut_48x48() As System.Drawing.Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("language_Cut_48x48"), System.Drawing.Bitmap)
            End Get
        End Property

        Public Shared ReadOnly Property language_Data_48x48() As System.Drawing.Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("language_Data_48x48"), System.Drawing.Bitmap)
            End Get
        End Property

        Public Shared ReadOnly Property language_Disc_48x48() As System.Drawing.Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("language_Disc_48x48"), System.Drawing.Bitmap)
            End Get
        End Property

        Public Shared ReadOnly Property language_Filter_48x48() As System.Drawing.Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("language_Filter_48x48"), System.Drawing.Bitmap)
            End Get
        End Property

        ''' <summary>
        ''' The green set has Add and Check plus three arrows, Down, Right and Up. No green Left key
        ''' is read anywhere in this class, so the only left arrow here is the blue one.
        ''' </summary>
        Public Shared ReadOnly Property language_Green_Add_48x48() As System.Drawing.Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("language_Green_Add_48x48"), System.Drawing.Bitmap)
            End Get
        End Property

        Public Shared ReadOnly Property language_Green_Check_48x48() As System.Drawing.Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("language_Green_Check_48x48"), System.Drawing.Bitmap)
            End Get
        End Property

        Public Shared ReadOnly Property language_Green_Down_48x48() As System.Drawing.Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("language_Green_Down_48x48"), System.Drawing.Bitmap)
            End Get
        End Property

        Public Shared ReadOnly Property language_Green_Right_48x48() As System.Drawing.Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("language_Green_Right_48x48"), System.Drawing.Bitmap)
            End Get
        End Property

        Public Shared ReadOnly Property language_Green_Up_48x48() As System.Drawing.Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("language_Green_Up_48x48"), System.Drawing.Bitmap)
            End Get
        End Property

        ''' <summary>
        ''' Key, Locked and Unlocked are three independent entries. A caller switching between the
        ''' locked and unlocked pictures makes two separate lookups, and either one can return
        ''' Nothing on its own if its key is missing.
        ''' </summary>
        Public Shared ReadOnly Property language_Key_48x48() As System.Drawing.Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("language_Key_48x48"), System.Drawing.Bitmap)
            End Get
        End Property

        Public Shared ReadOnly Property language_Locked_48x48() As System.Drawing.Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("language_Locked_48x48"), System.Drawing.Bitmap)
            End Get
        End Property

        ''' <summary>
        ''' MultiData and Multiple are separate keys despite the similar names. A lookup of one
        ''' never falls back to the other, because GetObject matches keys exactly and falls back
        ''' only between cultures.
        ''' </summary>
        Public Shared ReadOnly Property language_MultiData_48x48() As System.Drawing.Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("language_MultiData_48x48"), System.Drawing.Bitmap)
            End Get
        End Property

        Public Shared ReadOnly Property language_Multiple_48x48() As System.Drawing.Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("language_Multiple_48x48"), System.Drawing.Bitmap)
            End Get
        End Property

        Public Shared ReadOnly Property language_Pen_48x48() As System.Drawing.Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("language_Pen_48x48"), System.Drawing.Bitmap)
            End Get
        End Property

        ''' <summary>
        ''' Red_Delete and the later Shield_Delete are different keys, so they can hold different
        ''' pictures.
        ''' </summary>
        Public Shared ReadOnly Property language_Red_Delete_48x48() As System.Drawing.Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("language_Red_Delete_48x48"), System.Drawing.Bitmap)
            End Get
        End Property

        ''' <summary>
        ''' Redo and Undo sit apart in this list, Undo coming after the shields, because properties
        ''' follow the alphabetical order of their keys rather than their pairing.
        ''' </summary>
        Public Shared ReadOnly Property language_Redo_48x48() As System.Drawing.Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("language_Redo_48x48"), System.Drawing.Bitmap)
            End Get
        End Property

        Public Shared ReadOnly Property language_Refresh_48x48() As System.Drawing.Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("language_Refresh_48x48"), System.Drawing.Bitmap)
            End Get
        End Property

        Public Shared ReadOnly Property language_Save_48x48() As System.Drawing.Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("language_Save_48x48"), System.Drawing.Bitmap)
            End Get
        End Property

        Public Shared ReadOnly Property language_Search_48x48() As System.Drawing.Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("language_Search_48x48"), System.Drawing.Bitmap)
            End Get
        End Property

        Public Shared ReadOnly Property language_Settings_48x48() As System.Drawing.Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("language_Settings_48x48"), System.Drawing.Bitmap)
            End Get
        End Property

        ''' <summary>
        ''' Eight shield keys follow in alphabetical order: Apply, Blue, Delete, Green, Help, Red,
        ''' Warning and Yellow. The same eight appear again in the 24x24 group.
        ''' </summary>
        Public Shared ReadOnly Property language_Shield_Apply_48x48() As System.Drawing.Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("language_Shield_Apply_48x48"), System.Drawing.Bitmap)
            End Get
        End Property

        Public Shared ReadOnly Property language_Shield_Blue_48x48() As System.Drawing.Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("language_Shield_Blue_48x48"), System.Drawing.Bitmap)
            End Get
        End Property

        Public Shared ReadOnly Property language_Shield_Delete_48x48() As System.Drawing.Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("language_Shield_Delete_48x48"), System.Drawing.Bitmap)
            End Get
        End Property

        Public Shared ReadOnly Property language_Shield_Green_48x48() As System.Drawing.Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("language_Shield_Green_48x48"), System.Drawing.Bitmap)
            End Get
        End Property

        Public Shared ReadOnly Property language_Shield_Help_48x48() As System.Drawing.Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("language_Shield_Help_48x48"), System.Drawing.Bitmap)
            End Get
        End Property

        Public Shared ReadOnly Property language_Shield_Red_48x48() As System.Drawing.Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("language_Shield_Red_48x48"), System.Drawing.Bitmap)
            End Get
        End Property

        Public Shared ReadOnly Property language_Shield_Warning_48x48() As System.Drawing.Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("language_Shield_Warning_48x48"), System.Drawing.Bitmap)
            End Get
        End Property

        Public Shared ReadOnly Property language_Shield_Yellow_48x48() As System.Drawing.Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("language_Shield_Yellow_48x48"), System.Drawing.Bitmap)
            End Get
        End Property

        Public Shared ReadOnly Property language_Undo_48x48() As System.Drawing.Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("language_Undo_48x48"), System.Drawing.Bitmap)
            End Get
        End Property

        Public Shared ReadOnly Property language_Unlocked_48x48() As System.Drawing.Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("language_Unlocked_48x48"), System.Drawing.Bitmap)
            End Get
        End Property

        ''' <summary>
        ''' World is the last entry of the 48x48 group, which holds 38 properties.
        ''' </summary>
        Public Shared ReadOnly Property language_World_48x48() As System.Drawing.Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("language_World_48x48"), System.Drawing.Bitmap)
            End Get
        End Property

        ''' <summary>
        ''' The 24x24 group starts here and repeats the 48x48 base names one for one, so a caller
        ''' can switch size by choosing the property with the other suffix. Adding an image to only
        ''' one group breaks that pairing for its name. The shared manager needs no change for new
        ''' images, since any key present in the resource set can be read.
        ''' </summary>
        Public Shared ReadOnly Property language_24x24() As System.Drawing.Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("language_24x24"), System.Drawing.Bitmap)
            End Get
        End Property

        Public Shared ReadOnly Property language_Blue_Down_24x24() As System.Drawing.Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("language_Blue_Down_24x24"), System.Drawing.Bitmap)
            End Get
        End Property

        Public Shared ReadOnly Property language_Blue_Left_24x24() As System.Drawing.Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("language_Blue_Left_24x24"), System.Drawing.Bitmap)
            End Get
        End Property

        Public Shared ReadOnly Property language_Blue_Right_24x24() As System.Drawing.Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("language_Blue_Right_24x24"), System.Drawing.Bitmap)
            End Get
        End Property

        Public Shared ReadOnly Property language_Blue_Up_24x24() As System.Drawing.Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("language_Blue_Up_24x24"), System.Drawing.Bitmap)
            End Get
        End Property

        Public Shared ReadOnly Property language_Camera_24x24() As System.Drawing.Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("language_Camera_24x24"), System.Drawing.Bitmap)
            End Get
        End Property

        Public Shared ReadOnly Property language_Copy_24x24() As System.Drawing.Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("language_Copy_24x24"), System.Drawing.Bitmap)
            End Get
        End Property

        Public Shared ReadOnly Property language_Cut_24x24() As System.Drawing.Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("language_Cut_24x24"), System.Drawing.Bitmap)
            End Get
        End Property

        Public Shared ReadOnly Property language_Data_24x24() As System.Drawing.Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("language_Data_24x24"), System.Drawing.Bitmap)
            End Get
        End Property

        Public Shared ReadOnly Property language_Disc_24x24() As System.Drawing.Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("language_Disc_24x24"), System.Drawing.Bitmap)
            End Get
        End Property

        Public Shared ReadOnly Property language_Filter_24x24() As System.Drawing.Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("language_Filter_24x24"), System.Drawing.Bitmap)
            End Get
        End Property

        Public Shared ReadOnly Property language_Green_Add_24x24() As System.Drawing.Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("language_Green_Add_24x24"), System.Drawing.Bitmap)
            End Get
        End Property

        Public Shared ReadOnly Property language_Green_Check_24x24() As System.Drawing.Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("language_Green_Check_24x24"), System.Drawing.Bitmap)
            End Get
        End Property

        Public Shared ReadOnly Property language_Green_Down_24x24() As System.Drawing.Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("language_Green_Down_24x24"), System.Drawing.Bitmap)
            End Get
        End Property

        Public Shared ReadOnly Property language_Green_Right_24x24() As System.Drawing.Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("language_Green_Right_24x24"), System.Drawing.Bitmap)
            End Get
        End Property

        Public Shared ReadOnly Property language_Green_Up_24x24() As System.Drawing.Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("language_Green_Up_24x24"), System.Drawing.Bitmap)
            End Get
        End Property

        Public Shared ReadOnly Property language_Key_24x24() As System.Drawing.Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("language_Key_24x24"), System.Drawing.Bitmap)
            End Get
        End Property

        ''' <summary>
        ''' Like its 48x48 twin, this getter neither checks nor converts the image size, so the
        ''' picture has to be stored at 24x24 in the resources.
        ''' </summary>
        Public Shared ReadOnly Property language_Locked_24x24() As System.Drawing.Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("language_Locked_24x24"), System.Drawing.Bitmap)
            End Get
        End Property

        Public Shared ReadOnly Property language_MultiData_24x24() As System.Drawing.Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("language_MultiData_24x24"), System.Drawing.Bitmap)
            End Get
        End Property

        Public Shared ReadOnly Property language_Multiple_24x24() As System.Drawing.Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("language_Multiple_24x24"), System.Drawing.Bitmap)
            End Get
        End Property

        Public Shared ReadOnly Property language_Pen_24x24() As System.Drawing.Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("language_Pen_24x24"), System.Drawing.Bitmap)
            End Get
        End Property

        Public Shared ReadOnly Property language_Red_Delete_24x24() As System.Drawing.Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("language_Red_Delete_24x24"), System.Drawing.Bitmap)
            End Get
        End Property

        Public Shared ReadOnly Property language_Redo_24x24() As System.Drawing.Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("language_Redo_24x24"), System.Drawing.Bitmap)
            End Get
        End Property

        Public Shared ReadOnly Property language_Refresh_24x24() As System.Drawing.Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("language_Refresh_24x24"), System.Drawing.Bitmap)
            End Get
        End Property

        Public Shared ReadOnly Property language_Save_24x24() As System.Drawing.Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("language_Save_24x24"), System.Drawing.Bitmap)
            End Get
        End Property

        Public Shared ReadOnly Property language_Search_24x24() As System.Drawing.Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("language_Search_24x24"), System.Drawing.Bitmap)
            End Get
        End Property

        Public Shared ReadOnly Property language_Settings_24x24() As System.Drawing.Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("language_Settings_24x24"), System.Drawing.Bitmap)
            End Get
        End Property

        ''' <summary>
        ''' The shield keys at this size mirror the eight at 48x48. A missing 24x24 entry returns
        ''' Nothing here even when its 48x48 counterpart exists, because GetObject never substitutes
        ''' one key for another.
        ''' </summary>
        Public Shared ReadOnly Property language_Shield_Apply_24x24() As System.Drawing.Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("language_Shield_Apply_24x24"), System.Drawing.Bitmap)
            End Get
        End Property

        Public Shared ReadOnly Property language_Shield_Blue_24x24() As System.Drawing.Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("language_Shield_Blue_24x24"), System.Drawing.Bitmap)
            End Get
        End Property

        Public Shared ReadOnly Property language_Shield_Delete_24x24() As System.Drawing.Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("language_Shield_Delete_24x24"), System.Drawing.Bitmap)
            End Get
        End Property

        Public Shared ReadOnly Property language_Shield_Green_24x24() As System.Drawing.Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("language_Shield_Green_24x24"), System.Drawing.Bitmap)
            End Get
        End Property

        Public Shared ReadOnly Property language_Shield_Help_24x24() As System.Drawing.Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("language_Shield_Help_24x24"), System.Drawing.Bitmap)
            End Get
        End Property

        Public Shared ReadOnly Property language_Shield_Red_24x24() As System.Drawing.Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("language_Shield_Red_24x24"), System.Drawing.Bitmap)
            End Get
        End Property

        Public Shared ReadOnly Property language_Shield_Warning_24x24() As System.Drawing.Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("language_Shield_Warning_24x24"), System.Drawing.Bitmap)
            End Get
        End Property

        Public Shared ReadOnly Property language_Shield_Yellow_24x24() As System.Drawing.Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("language_Shield_Yellow_24x24"), System.Drawing.Bitmap)
            End Get
        End Property

        Public Shared ReadOnly Property language_Undo_24x24() As System.Drawing.Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("language_Undo_24x24"), System.Drawing.Bitmap)
            End Get
        End Property

        Public Shared ReadOnly Property language_Unlocked_24x24() As System.Drawing.Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("language_Unlocked_24x24"), System.Drawing.Bitmap)
            End Get
        End Property

        ''' <summary>
        ''' World closes the 24x24 group, whose 38 properties match the 48x48 ones name for name and
        ''' in the same order.
        ''' </summary>
        Public Shared ReadOnly Property language_World_24x24() As System.Drawing.Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("language_World_24x24"), System.Drawing.Bitmap)
            End Get
        End Property
    End Class
End Namespace
