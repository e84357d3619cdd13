Option Strict On
Option Explicit On

Namespace ModifierGroup
''' <summary>
''' Read-only access to the modifier-group icons, one property per resource key. Every icon exists
''' twice, once in the 48x48 set and once in the 24x24 set, with the same name apart from the size
''' suffix. A screen can switch sizes by changing only the suffix, so adding or removing an icon
''' should touch both sets and the resource file together.
''' </summary>
Public Class Images
    ''' <summary>
    ''' The base name must match the manifest name of the resources embedded in this assembly. The
    ''' constructor looks nothing up, so a wrong name only shows up as a
    ''' MissingManifestResourceException on the first property read. The field is created once, when
    ''' the class is first used, and every property goes through it. The Text class uses the same
    ''' base name, so image keys and text keys share one resource set and must not collide.
    ''' </summary>
    Private Shared m_InnerResourceManager As New Global.System.Resources.ResourceManager("CyvoFen.MELVAVEL.Wizards.Resources.Resources", GetType(Images).Assembly)
    ''' <summary>
    ''' The large (48x48) set starts here and runs through Modifier_World_48x48. The small set below
    ''' follows the same order, which keeps each pair easy to match.
    ''' </summary>
    Public Shared ReadOnly Property Modifier_48x48() As System.Drawing.Bitmap
        Get
            ' The key is matched exactly and case-sensitively, using the current UI culture and
            ' falling back to the neutral resources. A missing key gives Nothing rather than an
            ' exception, and CType passes Nothing through, so a caller sees no error until it uses
            ' the image. A resource under this key that is not a Bitmap throws
            ' InvalidCastException here. The property caches nothing, so each read goes back to
            ' the resource manager. These rules hold for every property in the class.
            Return CType(m_InnerResourceManager.GetObject("Modifier_48x48"), System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    ''' The four blue arrows are ordered by key name (Down, Left, Right, Up), not by direction
    ''' around a circle. Both sets follow ordinal order of their keys, so a new icon goes at its
    ''' sorted position here and at the matching position in the small set.
    ''' </summary>
    Public Shared ReadOnly Property Modifier_Blue_Down_48x48() As System.Drawing.Bitmap
        Get
            ' The key string does not depend on the property name. Renaming the property leaves
            ' the lookup unchanged, but renaming the key in the resource file means this string
            ' has to change to match.
            Return CType(m_InnerResourceManager.GetObject("Modifier_Blue_Down_48x48"), System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    ''' Blue_Left has no green twin in either set. Code that picks an arrow by colour and direction
    ''' must handle a green left arrow itself: the resource manager field is private, so callers can
    ''' reach images only through these named properties, with no lookup by name.
    ''' </summary>
    Public Shared ReadOnly Property Modifier_Blue_Left_48x48() As System.Drawing.Bitmap
        Get
            ' Because the field is Shared and read-only in practice, every property shares the one
            ' resource manager. Reading this property from several places never creates another
            ' manager or reloads the resource set definition.
            Return CType(m_InnerResourceManager.GetObject("Modifier_Blue_Left_48x48"), System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    ''' Right, Down and Up exist in both blue and green. A caller that toggles colour for the same
    ''' direction swaps only the colour word, Blue_Right to Green_Right, and that works for these
    ''' three directions only.
    ''' </summary>
    Public Shared ReadOnly Property Modifier_Blue_Right_48x48() As System.Drawing.Bitmap
        Get
            Return CType(m_InnerResourceManager.GetObject("Modifier_Blue_Right_48x48"), System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    ''' Up ends the blue run because "Up" sorts after "Right" in ordinal order. Keeping that order
    ''' makes a missing or extra blue arrow easy to spot against the matching run in the small set.
    ''' </summary>
    Public Shared ReadOnly Property Modifier_Blue_Up_48x48() As System.Drawing.Bitmap
        Get
            Return CType(m_InnerResourceManager.GetObject("Modifier_Blue_Up_48x48"), System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    ''' The property type is Bitmap, which derives from Image, so the result can be assigned
    ''' straight to anything that takes an Image without a further cast.
    ''' </summary>
    Public Shared ReadOnly Property Modifier_Camera_48x48() As System.Drawing.Bitmap
        Get
            Return CType(m_InnerResourceManager.GetObject("Modifier_Camera_48x48"), System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    ''' Copy and Cut are separate keys with separate images. Replacing one in the resource file
    ''' leaves the other unchanged, and each needs its 24x24 partner replaced as well to keep the
    ''' sizes matching.
    ''' </summary>
    Public Shared ReadOnly Property Modifier_Copy_48x48() As System.Drawing.Bitmap
        Get
            Return CType(m_InnerResourceManager.GetObject("Modifier_Copy_48x48"), System.Drawing.Bitmap)
        End Get
    End Property

    Public Shared ReadOnly Property Modifier_Cut_48x48() As System.Drawing.Bitmap
        Get
            Return CType(m_InnerResourceManager.GetObject("Modifier_Cut_48x48"), System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    ''' Data and MultiData are distinct keys, not one image at two sizes. A screen that switches
    ''' between single and multiple data must read the two properties separately.
    ''' </summary>
    Public Shared ReadOnly Property Modifier_Data_48x48() As System.Drawing.Bitmap
        Get
            Return CType(m_InnerResourceManager.GetObject("Modifier_Data_48x48"), System.Drawing.Bitmap)
        End Get
    End Property

    Public Shared ReadOnly Property Modifier_Disc_48x48() As System.Drawing.Bitmap
        Get
            Return CType(m_InnerResourceManager.GetObject("Modifier_Disc_48x48"), System.Drawing.Bitmap)
        End Get
    End Property

    Public Shared ReadOnly Property Modifier_Filter_48x48() As System.Drawing.Bitmap
        Get
            Return CType(m_InnerResourceManager.GetObject("Modifier_Filter_48x48"), System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    ''' The green run has five keys: Add, Check, Down, Right and Up. Add and Check sort before the
    ''' arrows, so the green arrows are split from the action icons only by name, not by position.
    ''' </summary>
    Public Shared ReadOnly Property Modifier_Green_Add_48x48() As System.Drawing.Bitmap
        Get
            Return CType(m_InnerResourceManager.GetObject("Modifier_Green_Add_48x48"), System.Drawing.Bitmap)
        End Get
    End Property

    Public Shared ReadOnly Property Modifier_Green_Check_48x48() As System.Drawing.Bitmap
        Get
            Return CType(m_InnerResourceManager.GetObject("Modifier_Green_Check_48x48"), System.Drawing.Bitmap)
        End Get
    End Property

    Public Shared ReadOnly Property Modifier_Green_Down_48x48() As System.Drawing.Bitmap
        Get
            Return CType(m_InnerResourceManager.GetObject("Modifier_Green_Down_48x48"), System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    ''' The green arrows have no Left variant, unlike the blue ones, so Modifier_Blue_Left_48x48 is
    ''' the only left arrow in the large set.
    ''' </summary>
    Public Shared ReadOnly Property Modifier_Green_Right_48x48() As System.Drawing.Bitmap
        Get
            Return CType(m_InnerResourceManager.GetObject("Modifier_Green_Right_48x48"), System.Drawing.Bitmap)
        End Get
    End Property

    Public Shared ReadOnly Property Modifier_Green_Up_48x48() As System.Drawing.Bitmap
        Get
            Return CType(m_InnerResourceManager.GetObject("Modifier_Green_Up_48x48"), System.Drawing.Bitmap)
        End Get
    End Property

    Public Shared ReadOnly Property Modifier_Key_48x48() As System.Drawing.Bitmap
        Get
            Return CType(m_InnerResourceManager.GetObject("Modifier_Key_48x48"), System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    ''' Locked and Unlocked sit far apart because of sort order, even though a toggle would use them
    ''' as a pair. Since nothing is cached, each toggle does a fresh lookup, so a control that flips
    ''' often can keep both Bitmaps after the first read.
    ''' </summary>
    Public Shared ReadOnly Property Modifier_Locked_48x48() As System.Drawing.Bitmap
        Get
            Return CType(m_InnerResourceManager.GetObject("Modifier_Locked_48x48"), System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    ''' MultiData sorts before Multiple because uppercase D comes before lowercase p in ordinal
    ''' order. The two keys differ in only a few letters, and a mistyped key gives Nothing with no
    ''' error, so this pair deserves care when edited.
    ''' </summary>
    Public Shared ReadOnly Property Modifier_MultiData_48x48() As System.Drawing.Bitmap
        Get
            Return CType(m_InnerResourceManager.GetObject("Modifier_MultiData_48x48"), System.Drawing.Bitmap)
        End Get
    End Property

    Public Shared ReadOnly Property Modifier_Multiple_48x48() As System.Drawing.Bitmap
        Get
            Return CType(m_InnerResourceManager.GetObject("Modifier_Multiple_48x48"), System.Drawing.Bitmap)
        End Get
    End Property

    Public Shared ReadOnly Property Modifier_Pen_48x48() As System.Drawing.Bitmap
        Get
            Return CType(m_InnerResourceManager.GetObject("Modifier_Pen_48x48"), System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    ''' Red_Delete sorts before Redo because the underscore comes before lowercase letters in
    ''' ordinal order. It is a different key from Shield_Delete, so the two delete icons can differ
    ''' and each must be updated on its own.
    ''' </summary>
    Public Shared ReadOnly Property Modifier_Red_Delete_48x48() As System.Drawing.Bitmap
        Get
            Return CType(m_InnerResourceManager.GetObject("Modifier_Red_Delete_48x48"), System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    ''' Redo here and Undo near the end form a pair split by sort order. Adding a size or replacing
    ''' one image means finding both by name, since they are not next to each other.
    ''' </summary>
    Public Shared ReadOnly Property Modifier_Redo_48x48() As System.Drawing.Bitmap
        Get
            Return CType(m_InnerResourceManager.GetObject("Modifier_Redo_48x48"), System.Drawing.Bitmap)
        End Get
    End Property

    Public Shared ReadOnly Property Modifier_Refresh_48x48() As System.Drawing.Bitmap
        Get
            Return CType(m_InnerResourceManager.GetObject("Modifier_Refresh_48x48"), System.Drawing.Bitmap)
        End Get
    End Property

    Public Shared ReadOnly Property Modifier_Save_48x48() As System.Drawing.Bitmap
        Get
            Return CType(m_InnerResourceManager.GetObject("Modifier_Save_48x48"), System.Drawing.Bitmap)
        End Get
    End Property

    Public Shared ReadOnly Property Modifier_Search_48x48() As System.Drawing.Bitmap
        Get
            Return CType(m_InnerResourceManager.GetObject("Modifier_Search_48x48"), System.Drawing.Bitmap)
        End Get
    End Property

    Public Shared ReadOnly Property Modifier_Settings_48x48() As System.Drawing.Bitmap
        Get
            Return CType(m_InnerResourceManager.GetObject("Modifier_Settings_48x48"), System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    ''' Eight keys start with Shield: four colours (Blue, Green, Red, Yellow) and four others
    ''' (Apply, Delete, Help, Warning), interleaved alphabetically. Shield_Apply opens the group
    ''' because "Apply" sorts first.
    ''' </summary>
    Public Shared ReadOnly Property Modifier_Shield_Apply_48x48() As System.Drawing.Bitmap
        Get
            Return CType(m_InnerResourceManager.GetObject("Modifier_Shield_Apply_48x48"), System.Drawing.Bitmap)
        End Get
    End Property

    Public Shared ReadOnly Property Modifier_Shield_Blue_48x48() As System.Drawing.Bitmap
        Get
            Return CType(m_InnerResourceManager.GetObject("Modifier_Shield_Blue_48x48"), System.Drawing.Bitmap)
        End Get
    End Property

    Public Shared ReadOnly Property Modifier_Shield_Delete_48x48() As System.Drawing.Bitmap
        Get
            Return CType(m_InnerResourceManager.GetObject("Modifier_Shield_Delete_48x48"), System.Drawing.Bitmap)
        End Get
    End Property

    Public Shared ReadOnly Property Modifier_Shield_Green_48x48() As System.Drawing.Bitmap
        Get
            Return CType(m_InnerResourceManager.GetObject("Modifier_Shield_Green_48x48"), System.Drawing.Bitmap)
        End Get
    End Property

    Public Shared ReadOnly Property Modifier_Shield_Help_48x48() As System.Drawing.Bitmap
        Get
            Return CType(m_InnerResourceManager.GetObject("Modifier_Shield_Help_48x48"), System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    ''' Shield_Red and Red_Delete both carry "Red" but sit under different prefixes. Only this one
    ''' belongs to the shield group, so a search by colour word finds both.
    ''' </summary>
    Public Shared ReadOnly Property Modifier_Shield_Red_48x48() As System.Drawing.Bitmap
        Get
            Return CType(m_InnerResourceManager.GetObject("Modifier_Shield_Red_48x48"), System.Drawing.Bitmap)
        End Get
    End Property

    Public Shared ReadOnly Property Modifier_Shield_Warning_48x48() As System.Drawing.Bitmap
        Get
            Return CType(m_InnerResourceManager.GetObject("Modifier_Shield_Warning_48x48"), System.Drawing.Bitmap)
        End Get
    End Property

    Public Shared ReadOnly Property Modifier_Shield_Yellow_48x48() As System.Drawing.Bitmap
        Get
            Return CType(m_InnerResourceManager.GetObject("Modifier_Shield_Yellow_48x48"), System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    ''' Undo sorts between Shield_Yellow and Unlocked because "Und" comes before "Unl". The same
    ''' holds in the small set, where Modifier_Undo_24x24 sits just before Modifier_Unlocked_24x24.
    ''' </summary>
    Public Shared ReadOnly Property Modifier_Undo_48x48() As System.Drawing.Bitmap
        Get
            Return CType(m_InnerResourceManager.GetObject("Modifier_Undo_48x48"), System.Drawing.Bitmap)
        End Get
    End Property

    Public Shared ReadOnly Property Modifier_Unlocked_48x48() As System.Drawing.Bitmap
        Get
            Return CType(m_InnerResourceManager.GetObject("Modifier_Unlocked_48x48"), System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    ''' World is the last large icon. A new icon whose name sorts after World goes here, just before
    ''' Modifier_24x24, so the large set still ends before the small set begins.
    ''' </summary>
    Public Shared ReadOnly Property Modifier_World_48x48() As System.Drawing.Bitmap
        Get
            Return CType(m_InnerResourceManager.GetObject("Modifier_World_48x48"), System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    ''' The small (24x24) set begins here, with one property for each large icon above, in the same
    ''' order. A screen that shows both sizes reads the two properties that share a base name, for
    ''' example Modifier_Save_48x48 and Modifier_Save_24x24.
    ''' </summary>
    Public Shared ReadOnly Property Modifier_24x24() As System.Drawing.Bitmap
        Get
            ' Modifier_24x24 heads the small set because the digit 2 sorts before any letter, just
            ' as the 4 in Modifier_48x48 put that key first in the large set. These two are the
            ' only keys with no word between the prefix and the size.
            Return CType(m_InnerResourceManager.GetObject("Modifier_24x24"), System.Drawing.Bitmap)
        End Get
    End Property

    Public Shared ReadOnly Property Modifier_Blue_Down_24x24() As System.Drawing.Bitmap
        Get
            ' The 24x24 suffix is only part of the key. The code checks neither width nor height,
            ' so a resource of another size stored under this key comes back unchanged and is
            ' drawn at whatever size it really has.
            Return CType(m_InnerResourceManager.GetObject("Modifier_Blue_Down_24x24"), System.Drawing.Bitmap)
        End Get
    End Property

    Public Shared ReadOnly Property Modifier_Blue_Left_24x24() As System.Drawing.Bitmap
        Get
            ' The small set also lacks a green left arrow, so the same gap holds at both sizes. A
            ' pair lookup that works for one size works for the other.
            Return CType(m_InnerResourceManager.GetObject("Modifier_Blue_Left_24x24"), System.Drawing.Bitmap)
        End Get
    End Property

    Public Shared ReadOnly Property Modifier_Blue_Right_24x24() As System.Drawing.Bitmap
        Get
            Return CType(m_InnerResourceManager.GetObject("Modifier_Blue_Right_24x24"), System.Drawing.Bitmap)
        End Get
    End Property

    Public Shared ReadOnly Property Modifier_Blue_Up_24x24() As System.Drawing.Bitmap
        Get
            ' Each small property mirrors its large twin line for line, with only the suffix in
            ' the key string changed. When adding an icon, copying the large property and editing
            ' both the property name and the key string keeps the pair matched.
            Return CType(m_InnerResourceManager.GetObject("Modifier_Blue_Up_24x24"), System.Drawing.Bitmap)
        End Get
    End Property

    Public Shared ReadOnly Property Modifier_Camera_24x24() As System.Drawing.Bitmap
        Get
            Return CType(m_InnerResourceManager.GetObject("Modifier_Camera_24x24"), System.Drawing.Bitmap)
        End Get
    End Property

    Public Shared ReadOnly Property Modifier_Copy_24x24() As System.Drawing.Bitmap
        Get
            Return CType(m_InnerResourceManager.GetObject("Modifier_Copy_24x24"), System.Drawing.Bitmap)
        End Get
    End Property

    Public Shared ReadOnly Property Modifier_Cut_24x24() As System.Drawing.Bitmap
        Get
            Return CType(m_InnerResourceManager.GetObject("Modifier_Cut_24x24"), System.Drawing.Bitmap)
        End Get
    End Property

    Public Shared ReadOnly Property Modifier_Data_24x24() As System.Drawing.Bitmap
        Get
            Return CType(m_InnerResourceManager.GetObject("Modifier_Data_24x24"), System.Drawing.Bitmap)
        End Get
    End Property

    Public Shared ReadOnly Property Modifier_Disc_24x24() As System.Drawing.Bitmap
        Get
            Return CType(m_InnerResourceManager.GetObject("Modifier_Disc_24x24"), System.Drawing.Bitmap)
        End Get
    End Property

    Public Shared ReadOnly Property Modifier_Filter_24x24() As System.Drawing.Bitmap
        Get
            Return CType(m_InnerResourceManager.GetObject("Modifier_Filter_24x24"), System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    ''' The small green run mirrors the large one: Add, Check, Down, Right and Up, in the same
    ''' ordinal order.
    ''' </summary>
    Public Shared ReadOnly Property Modifier_Green_Add_24x24() As System.Drawing.Bitmap
        Get
            Return CType(m_InnerResourceManager.GetObject("Modifier_Green_Add_24x24"), System.Drawing.Bitmap)
        End Get
    End Property

    Public Shared ReadOnly Property Modifier_Green_Check_24x24() As System.Drawing.Bitmap
        Get
            Return CType(m_InnerResourceManager.GetObject("Modifier_Green_Check_24x24"), System.Drawing.Bitmap)
        End Get
    End Property

    Public Shared ReadOnly Property Modifier_Green_Down_24x24() As System.Drawing.Bitmap
        Get
            Return CType(m_InnerResourceManager.GetObject("Modifier_Green_Down_24x24"), System.Drawing.Bitmap)
        End Get
    End Property

    Public Shared ReadOnly Property Modifier_Green_Right_24x24() As System.Drawing.Bitmap
        Get
            Return CType(m_InnerResourceManager.GetObject("Modifier_Green_Right_24x24"), System.Drawing.Bitmap)
        End Get
    End Property

    Public Shared ReadOnly Property Modifier_Green_Up_24x24() As System.Drawing.Bitmap
        Get
            Return CType(m_InnerResourceManager.GetObject("Modifier_Green_Up_24x24"), System.Drawing.Bitmap)
        End Get
    End Property

    Public Shared ReadOnly Property Modifier_Key_24x24() As System.Drawing.Bitmap
        Get
            Return CType(m_InnerResourceManager.GetObject("Modifier_Key_24x24"), System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    ''' If a caller holds a Bitmap from one read and later reads the same property again, it should
    ''' treat the two results as separate references. The property gives no promise about whether
    ''' they are the same object.
    ''' </summary>
    Public Shared ReadOnly Property Modifier_Locked_24x24() As System.Drawing.Bitmap
        Get
            Return CType(m_InnerResourceManager.GetObject("Modifier_Locked_24x24"), System.Drawing.Bitmap)
        End Get
    End Property

    Public Shared ReadOnly Property Modifier_MultiData_24x24() As System.Drawing.Bitmap
        Get
            Return CType(m_InnerResourceManager.GetObject("Modifier_MultiData_24x24"), System.Drawing.Bitmap)
        End Get
    End Property

    Public Shared ReadOnly Property Modifier_Multiple_24x24() As System.Drawing.Bitmap
        Get
            Return CType(m_InnerResourceManager.GetObject("Modifier_Multiple_24x24"), System.Drawing.Bitmap)
        End Get
    End Property

    Public Shared ReadOnly Property Modifier_Pen_24x24() As System.Drawing.Bitmap
        Get
            Return CType(m_InnerResourceManager.GetObject("Modifier_Pen_24x24"), System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    ''' As in the large set, Red_Delete_24x24 sorts before Redo_24x24 because the underscore comes
    ''' before the letter o.
    ''' </summary>
    Public Shared ReadOnly Property Modifier_Red_Delete_24x24() As System.Drawing.Bitmap
        Get
            Return CType(m_InnerResourceManager.GetObject("Modifier_Red_Delete_24x24"), System.Drawing.Bitmap)
        End Get
    End Property

    Public Shared ReadOnly Property Modifier_Redo_24x24() As System.Drawing.Bitmap
        Get
            Return CType(m_InnerResourceManager.GetObject("Modifier_Redo_24x24"), System.Drawing.Bitmap)
        End Get
    End Property

    Public Shared ReadOnly Property Modifier_Refresh_24x24() As System.Drawing.Bitmap
        Get
            Return CType(m_InnerResourceManager.GetObject("Modifier_Refresh_24x24"), System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    ''' Save at both sizes is the example in the small-set summary. The 48x48 and 24x24 keys differ
    ''' only in the final size part, and any other difference between them shows up as Nothing at
    ''' one size.
    ''' </summary>
    Public Shared ReadOnly Property Modifier_Save_24x24() As System.Drawing.Bitmap
        Get
            Return CType(m_InnerResourceManager.GetObject("Modifier_Save_24x24"), System.Drawing.Bitmap)
        End Get
    End Property

    Public Shared ReadOnly Property Modifier_Search_24x24() As System.Drawing.Bitmap
        Get
            Return CType(m_InnerResourceManager.GetObject("Modifier_Search_24x24"), System.Drawing.Bitmap)
        End Get
    End Property

    Public Shared ReadOnly Property Modifier_Settings_24x24() As System.Drawing.Bitmap
        Get
            Return CType(m_InnerResourceManager.GetObject("Modifier_Settings_24x24"), System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    ''' The small shield group repeats the large one exactly: eight keys in the same order, from
    ''' Apply to Yellow.
    ''' </summary>
    Public Shared ReadOnly Property Modifier_Shield_Apply_24x24() As System.Drawing.Bitmap
        Get
            Return CType(m_InnerResourceManager.GetObject("Modifier_Shield_Apply_24x24"), System.Drawing.Bitmap)
        End Get
    End Property

    Public Shared ReadOnly Property Modifier_Shield_Blue_24x24() As System.Drawing.Bitmap
        Get
            Return CType(m_InnerResourceManager.GetObject("Modifier_Shield_Blue_24x24"), System.Drawing.Bitmap)
        End Get
    End Property

    Public Shared ReadOnly Property Modifier_Shield_Delete_24x24() As System.Drawing.Bitmap
        Get
            Return CType(m_InnerResourceManager.GetObject("Modifier_Shield_Delete_24x24"), System.Drawing.Bitmap)
        End Get
    End Property

    Public Shared ReadOnly Property Modifier_Shield_Green_24x24() As System.Drawing.Bitmap
        Get
            Return CType(m_InnerResourceManager.GetObject("Modifier_Shield_Green_24x24"), System.Drawing.Bitmap)
        End Get
    End Property

    Public Shared ReadOnly Property Modifier_Shield_Help_24x24() As System.Drawing.Bitmap
        Get
            Return CType(m_InnerResourceManager.GetObject("Modifier_Shield_Help_24x24"), System.Drawing.Bitmap)
        End Get
    End Property

    Public Shared ReadOnly Property Modifier_Shield_Red_24x24() As System.Drawing.Bitmap
        Get
            Return CType(m_InnerResourceManager.GetObject("Modifier_Shield_Red_24x24"), System.Drawing.Bitmap)
        End Get
    End Property

    Public Shared ReadOnly Property Modifier_Shield_Warning_24x24() As System.Drawing.Bitmap
        Get
            Return CType(m_InnerResourceManager.GetObject("Modifier_Shield_Warning_24x24"), System.Drawing.Bitmap)
        End Get
    End Property

    Public Shared ReadOnly Property Modifier_Shield_Yellow_24x24() As System.Drawing.Bitmap
        Get
            Return CType(m_InnerResourceManager.GetObject("Modifier_Shield_Yellow_24x24"), System.Drawing.Bitmap)
        End Get
    End Property

    Public Shared ReadOnly Property Modifier_Undo_24x24() As System.Drawing.Bitmap
        Get
            Return CType(m_InnerResourceManager.GetObject("Modifier_Undo_24x24"), System.Drawing.Bitmap)
        End Get
    End Property

    Public Shared ReadOnly Property Modifier_Unlocked_24x24() As System.Drawing.Bitmap
        Get
            Return CType(m_InnerResourceManager.GetObject("Modifier_Unlocked_24x24"), System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    ''' World_24x24 closes both the small set and the class. Each set now has 38 properties, 76 in
    ''' all, so a count mismatch between the sets means a pair was broken. All members are Shared
    ''' and no constructor is declared, so the default public constructor exists, but an instance
    ''' adds nothing.
    ''' </summary>
    Public Shared ReadOnly Property Modifier_World_24x24() As System.Drawing.Bitmap
        Get
            Return CType(m_InnerResourceManager.GetObject("Modifier_World_24x24"), System.Drawing.Bitmap)
        End Get
    End Property

End Class
End Namespace
