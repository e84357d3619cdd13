' Serves bitmaps from the same embedded resource set as shared read-only Bitmap properties. Each
' getter looks up one fixed key through a single ResourceManager built by the shared constructor
' and converts the result with CType. Keys ending in 48x48 begin with an upper-case Coupon, keys
' ending in 24x24 begin with a lower-case coupon, and each 48x48 property has a 24x24 counterpart
' with the same theme part. Apart from the shared manager there is no state and no required call
' order, and nothing here caches or disposes the bitmaps it returns.
Option Strict On
Option Explicit On

Imports System.Resources
Imports System.Drawing

Namespace Coupon
    ''' <summary>
    ''' All members are Shared, so the class is used through its type name. No constructor is
    ''' declared, so an instance can still be created, but it gives access to nothing extra.
    ''' </summary>
    Public Class Images

        ''' <summary>
        ''' This manager is separate from the one in Concept.Text, even though both use the same
        ''' base name. Each ResourceManager instance keeps its own loaded resource sets, so images
        ''' and strings are not read through one shared cache.
        ''' </summary>
        Private Shared m_InnerResourceManager As ResourceManager = Nothing
        ''' <summary>
        ''' Runs once, before the first property read. If it threw, every later property read would
        ''' fail with a TypeInitializationException.
        ''' </summary>
        Shared Sub New()
            ' GetType(Images).Assembly makes lookups search this assembly's manifest resources
            ' and, for other cultures, its satellite assemblies. An image missing from a
            ' culture-specific set falls back to the neutral one. The base name must stay in step
            ' with how the resource file is embedded.
            m_InnerResourceManager = New ResourceManager("CyvoFen.MELVAVEL.Wizards.Resources.Resources", GetType(Images).Assembly)
        End Sub

        ''' <summary>
        ''' Key case matters. This entry is read as Coupon_48x48, while its small counterpart
        ''' further down is read with the lower-case prefix coupon_, and a resource stored under the
        ''' other case makes the getter return Nothing.
        ''' </summary>
        Public Shared ReadOnly Property Coupon_48x48() As Bitmap
            Get
                ' CType from Object to a reference type acts as a plain cast here. Nothing comes
                ' back as Nothing, a stored Bitmap is returned as is, and any stored object that
                ' is not a Bitmap throws InvalidCastException.
                Return CType(m_InnerResourceManager.GetObject("Coupon_48x48"), Bitmap)
            End Get
        End Property

        ''' <summary>
        ''' Getters can run on any thread: the shared field is written only once, in the shared
        ''' constructor, and ResourceManager lookups are thread-safe.
        ''' </summary>
        Public Shared ReadOnly Property Coupon_Blue_Down_48x48() As Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("Coupon_Blue_Down_48x48"), Bitmap)
            End Get
        End Property

        Public Shared ReadOnly Property Coupon_Blue_Left_48x48() As Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("Coupon_Blue_Left_48x48"), Bitmap)
            End Get
        End Property

        Public Shared ReadOnly Property Coupon_Blue_Right_48x48() As Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("Coupon_Blue_Right_48x48"), Bitmap)
            End Get
        End Property

        Public Shared ReadOnly Property Coupon_Blue_Up_48x48() As Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("Coupon_Blue_Up_48x48"), Bitmap)
            End Get
        End Property

        Public Shared ReadOnly Property Coupon_Camera_48x48() As Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("Coupon_Camera_48x48"), Bitmap)
            End Get
        End Property

        Public Shared ReadOnly Property Coupon_Copy_48x48() As Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("Coupon_Copy_48x48"), Bitmap)
            End Get
        End Property

        Public Shared ReadOnly Property Coupon_Cut_48x48() As Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("Coupon_Cut_48x48"), Bitmap)
            End Get
        End Property

        Public Shared ReadOnly Property Coupon_Data_48x48() As Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("Coupon_Data_48x48"), Bitmap)
            End Get
        End Property

        Public Shared ReadOnly Property Coupon_Disc_48x48() As Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("Coupon_Disc_48x48"), Bitmap)
            End Get
        End Property

        Public Shared ReadOnly Property Coupon_Filter_48x48() As Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("Coupon_Filter_48x48"), Bitmap)
            End Get
        End Property

        Public Shared ReadOnly Property Coupon_Green_Add_48x48() As Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("Coupon_Green_Add_48x48"), Bitmap)
            End Get
        End Property

        Public Shared ReadOnly Property Coupon_Green_Check_48x48() As Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("Coupon_Green_Check_48x48"), Bitmap)
            End Get
        End Property

        ''' <summary>
        ''' The Green arrow set has Down, Right and Up but no Left entry, in both sizes, unlike the
        ''' Blue set above with its four directions.
        ''' </summary>
        Public Shared ReadOnly Property Coupon_Green_Down_48x48() As Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("Coupon_Green_Down_48x48"), Bitmap)
            End Get
        End Property

        Public Shared ReadOnly Property Coupon_Green_Right_48x48() As Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("Coupon_Green_Right_48x48"), Bitmap)
            End Get
        End Property

        Public Shared ReadOnly Property Coupon_Green_Up_48x48() As Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("Coupon_Green_Up_48x48"), Bitmap)
            End Get
        End Property

        Public Shared ReadOnly Property Coupon_Key_48x48() As Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("Coupon_Key_48x48"), Bitmap)
            End Get
        End Property

        Public Shared ReadOnly Property Coupon_Locked_48x48() As Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("Coupon_Locked_48x48"), Bitmap)
            End Get
        End Property

        ''' <summary>
        ''' MultiData and Multiple are distinct keys. ResourceManager matches whole names and not
        ''' prefixes, so neither property can return the other's image.
        ''' </summary>
        Public Shared ReadOnly Property Coupon_MultiData_48x48() As Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("Coupon_MultiData_48x48"), Bitmap)
            End Get
        End Property

        Public Shared ReadOnly Property Coupon_Multiple_48x48() As Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("Coupon_Multiple_48x48"), Bitmap)
            End Get
        End Property

        Public Shared ReadOnly Property Coupon_Pen_48x48() As Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("Coupon_Pen_48x48"), Bitmap)
            End Get
        End Property

        Public Shared ReadOnly Property Coupon_Red_Delete_48x48() As Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("Coupon_Red_Delete_48x48"), Bitmap)
            End Get
        End Property

        Public Shared ReadOnly Property Coupon_Redo_48x48() As Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("Coupon_Redo_48x48"), Bitmap)
            End Get
        End Property

        Public Shared ReadOnly Property Coupon_Refresh_48x48() As Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("Coupon_Refresh_48x48"), Bitmap)
            End Get
        End Property

        Public Shared ReadOnly Property Coupon_Save_48x48() As Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("Coupon_Save_48x48"), Bitmap)
            End Get
        End Property

        Public Shared ReadOnly Property Coupon_Search_48x48() As Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("Coupon_Search_48x48"), Bitmap)
            End Get
        End Property

        Public Shared ReadOnly Property Coupon_Settings_48x48() As Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("Coupon_Settings_48x48"), Bitmap)
            End Get
        End Property

        ''' <summary>
        ''' In the 48x48 group the Shield entries run Apply, Blue, Delete, Green, Help, Red,
        ''' Warning, Yellow. In the 24x24 group, Red, Warning and Yellow come first, and Apply
        ''' through Help follow coupon_24x24 at the end, so find the pair of a Shield property by
        ''' name rather than by position.
        ''' </summary>
        Public Shared ReadOnly Property Coupon_Shield_Apply_48x48() As Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("Coupon_Shield_Apply_48x48"), Bitmap)
            End Get
        End Property

        Public Shared ReadOnly Property Coupon_Shield_Blue_48x48() As Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("Coupon_Shield_Blue_48x48"), Bitmap)
            End Get
        End Property

        Public Shared ReadOnly Property Coupon_Shield_Delete_48x48() As Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("Coupon_Shield_Delete_48x48"), Bitmap)
            End Get
        End Property

        Public Shared ReadOnly Property Coupon_Shield_Green_48x48() As Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("Coupon_Shield_Green_48x48"), Bitmap)
            End Get
        End Property

        Public Shared ReadOnly Property Coupon_Shield_Help_48x48() As Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("Coupon_Shield_Help_48x48"), Bitmap)
            End Get
        End Property

        Public Shared ReadOnly Property Coupon_Shield_Red_48x48() As Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("Coupon_Shield_Red_48x48"), Bitmap)
            End Get
        End Property

        Public Shared ReadOnly Property Coupon_Shield_Warning_48x48() As Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("Coupon_Shield_Warning_48x48"), Bitmap)
            End Get
        End Property

        Public Shared ReadOnly Property Coupon_Shield_Yellow_48x48() As Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("Coupon_Shield_Yellow_48x48"), Bitmap)
            End Get
        End Property

        Public Shared ReadOnly Property Coupon_Undo_48x48() As Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("Coupon_Undo_48x48"), Bitmap)
            End Get
        End Property

        Public Shared ReadOnly Property Coupon_Unlocked_48x48() As Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("Coupon_Unlocked_48x48"), Bitmap)
            End Get
        End Property

        ''' <summary>
        ''' This is the last 48x48 property. Every property after it reads a key that starts with
        ''' lower-case coupon_ and ends in 24x24.
        ''' </summary>
        Public Shared ReadOnly Property Coupon_World_48x48() As Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("Coupon_World_48x48"), Bitmap)
            End Get
        End Property

        ''' <summary>
        ''' Visual Basic identifiers are case-insensitive, so a caller can write
        ''' Coupon_Blue_Down_24x24 and still reach this property. The key sent to GetObject is still
        ''' the literal below, and its lower-case prefix must match the resource entry. Callers
        ''' written in a case-sensitive language such as C# must use the exact lower-case property
        ''' name.
        ''' </summary>
        Public Shared ReadOnly Property coupon_Blue_Down_24x24() As Bitmap
            Get
                ' As with the 48x48 getters, an absent key returns Nothing rather than throwing. A
                ' missing 24x24 entry is therefore not reported here, and the caller just receives
                ' Nothing.
                Return CType(m_InnerResourceManager.GetObject("coupon_Blue_Down_24x24"), Bitmap)
            End Get
        End Property

        Public Shared ReadOnly Property coupon_Blue_Left_24x24() As Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("coupon_Blue_Left_24x24"), Bitmap)
            End Get
        End Property

        Public Shared ReadOnly Property coupon_Blue_Right_24x24() As Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("coupon_Blue_Right_24x24"), Bitmap)
            End Get
        End Property

        Public Shared ReadOnly Property coupon_Blue_Up_24x24() As Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("coupon_Blue_Up_24x24"), Bitmap)
            End Get
        End Property

        Public Shared ReadOnly Property coupon_Camera_24x24() As Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("coupon_Camera_24x24"), Bitmap)
            End Get
        End Property

        Public Shared ReadOnly Property coupon_Copy_24x24() As Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("coupon_Copy_24x24"), Bitmap)
            End Get
        End Property

        Public Shared ReadOnly Property coupon_Cut_24x24() As Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("coupon_Cut_24x24"), Bitmap)
            End Get
        End Property

        Public Shared ReadOnly Property coupon_Data_24x24() As Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("coupon_Data_24x24"), Bitmap)
            End Get
        End Property

        Public Shared ReadOnly Property coupon_Disc_24x24() As Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("coupon_Disc_24x24"), Bitmap)
            End Get
        End Property

        Public Shared ReadOnly Property coupon_Filter_24x24() As Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("coupon_Filter_24x24"), Bitmap)
            End Get
        End Property

        Public Shared ReadOnly Property coupon_Green_Add_24x24() As Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("coupon_Green_Add_24x24"), Bitmap)
            End Get
        End Property

        Public Shared ReadOnly Property coupon_Green_Check_24x24() As Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("coupon_Green_Check_24x24"), Bitmap)
            End Get
        End Property

        Public Shared ReadOnly Property coupon_Green_Down_24x24() As Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("coupon_Green_Down_24x24"), Bitmap)
            End Get
        End Property

        Public Shared ReadOnly Property coupon_Green_Right_24x24() As Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("coupon_Green_Right_24x24"), Bitmap)
            End Get
        End Property

        Public Shared ReadOnly Property coupon_Green_Up_24x24() As Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("coupon_Green_Up_24x24"), Bitmap)
            End Get
        End Property

        Public Shared ReadOnly Property coupon_Key_24x24() As Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("coupon_Key_24x24"), Bitmap)
            End Get
        End Property

        Public Shared ReadOnly Property coupon_Locked_24x24() As Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("coupon_Locked_24x24"), Bitmap)
            End Get
        End Property

        Public Shared ReadOnly Property coupon_MultiData_24x24() As Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("coupon_MultiData_24x24"), Bitmap)
            End Get
        End Property

        Public Shared ReadOnly Property coupon_Multiple_24x24() As Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("coupon_Multiple_24x24"), Bitmap)
            End Get
        End Property

        Public Shared ReadOnly Property coupon_Pen_24x24() As Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("coupon_Pen_24x24"), Bitmap)
            End Get
        End Property

        Public Shared ReadOnly Property coupon_Red_Delete_24x24() As Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("coupon_Red_Delete_24x24"), Bitmap)
            End Get
        End Property

        Public Shared ReadOnly Property coupon_Redo_24x24() As Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("coupon_Redo_24x24"), Bitmap)
            End Get
        End Property

        Public Shared ReadOnly Property coupon_Refresh_24x24() As Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("coupon_Refresh_24x24"), Bitmap)
            End Get
        End Property

        Public Shared ReadOnly Property coupon_Save_24x24() As Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("coupon_Save_24x24"), Bitmap)
            End Get
        End Property

        Public Shared ReadOnly Property coupon_Search_24x24() As Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("coupon_Search_24x24"), Bitmap)
            End Get
        End Property

        Public Shared ReadOnly Property coupon_Settings_24x24() As Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("coupon_Settings_24x24"), Bitmap)
            End Get
        End Property

        Public Shared ReadOnly Property coupon_Shield_Red_24x24() As Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("coupon_Shield_Red_24x24"), Bitmap)
            End Get
        End Property

        Public Shared ReadOnly Property coupon_Shield_Warning_24x24() As Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("coupon_Shield_Warning_24x24"), Bitmap)
            End Get
        End Property

        Public Shared ReadOnly Property coupon_Shield_Yellow_24x24() As Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("coupon_Shield_Yellow_24x24"), Bitmap)
            End Get
        End Property

        Public Shared ReadOnly Property coupon_Undo_24x24() As Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("coupon_Undo_24x24"), Bitmap)
            End Get
        End Property

        Public Shared ReadOnly Property coupon_Unlocked_24x24() As Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("coupon_Unlocked_24x24"), Bitmap)
            End Get
        End Property

        Public Shared ReadOnly Property coupon_World_24x24() As Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("coupon_World_24x24"), Bitmap)
            End Get
        End Property

        ''' <summary>
        ''' This is the small counterpart of Coupon_48x48. It comes after the themed icons rather
        ''' than first, and its key has no theme part between the prefix and the size.
        ''' </summary>
        Public Shared ReadOnly Property coupon_24x24() As Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("coupon_24x24"), Bitmap)
            End Get
        End Property

        Public Shared ReadOnly Property coupon_Shield_Apply_24x24() As Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("coupon_Shield_Apply_24x24"), Bitmap)
            End Get
        End Property

        Public Shared ReadOnly Property coupon_Shield_Blue_24x24() As Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("coupon_Shield_Blue_24x24"), Bitmap)
            End Get
        End Property

        Public Shared ReadOnly Property coupon_Shield_Delete_24x24() As Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("coupon_Shield_Delete_24x24"), Bitmap)
            End Get
        End Property

        Public Shared ReadOnly Property coupon_Shield_Green_24x24() As Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("coupon_Shield_Green_24x24"), Bitmap)
            End Get
        End Property

        ''' <summary>
        ''' This is the last property of the class. An image added to the resource file can only be
        ''' reached through this class once a getter is added with its exact key, and each getter is
        ''' independent, so its position in the class does not affect the lookup.
        ''' </summary>
        Public Shared ReadOnly Property coupon_Shield_Help_24x24() As Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("coupon_Shield_Help_24x24"), Bitmap)
            End Get
        End Property


    End Class
End Namespace
