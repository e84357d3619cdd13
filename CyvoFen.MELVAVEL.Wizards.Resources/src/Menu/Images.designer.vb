Namespace Menu
Public Class Images
    Private Shared m_InnerResourceManager As System.Resources.ResourceManager = Nothing


    Shared Sub New()
        m_InnerResourceManager = New System.Resources.ResourceManager("CyvoFen.MELVAVEL.Wizards.Resources.Resources", GetType(CyvoFen.MELVAVEL.Wizards.Resources.Menu.Images).Assembly)
    End Sub


    Public Shared ReadOnly Property Menu_48x48() As System.Drawing.Bitmap
        Get
            Return CType(m_InnerResourceManager.GetObject("Menu_48x48"), System.Drawing.Bitmap)
        End Get
    End Property


    Public Shared ReadOnly Property Menu_Blue_Down_48x48() As System.Drawing.Bitmap
        Get
            Return CType(m_InnerResourceManager.GetObject("Menu_Blue_Down_48x48"), System.Drawing.Bitmap)
        End Get
    End Property


    Public Shared ReadOnly Property Menu_Blue_Left_48x48() As System.Drawing.Bitmap
        Get
            Return CType(m_InnerResourceManager.GetObject("Menu_Blue_Left_48x48"), System.Drawing.Bitmap)
        End Get
    End Property


    Public Shared ReadOnly Property Menu_Blue_Right_48x48() As System.Drawing.Bitmap
        Get
            Return CType(m_InnerResourceManager.GetObject("Menu_Blue_Right_48x48"), System.Drawing.Bitmap)
        End Get
    End Property


    Public Shared ReadOnly Property Menu_Blue_Up_48x48() As System.Drawing.Bitmap
        Get
            Return CType(m_InnerResourceManager.GetObject("Menu_Blue_Up_48x48"), System.Drawing.Bitmap)
        End Get
    End Property


    Public Shared ReadOnly Property Menu_Camera_48x48() As System.Drawing.Bitmap
        Get
            Return CType(m_InnerResourceManager.GetObject("Menu_Camera_48x48"), System.Drawing.Bitmap)
        End Get
    End Property


    Public Shared ReadOnly Property Menu_Copy_48x48() As System.Drawing.Bitmap
        Get
            Return CType(m_InnerResourceManager.GetObject("Menu_Copy_48x48"), System.Drawing.Bitmap)
        End Get
    End Property


    Public Shared ReadOnly Property Menu_Cut_48x48() As System.Drawing.Bitmap
        Get
            Return CType(m_InnerResourceManager.GetObject("Menu_Cut_48x48"), System.Drawing.Bitmap)
        End Get
    End Property


    Public Shared ReadOnly Property Menu_Data_48x48() As System.Drawing.Bitmap
        Get
            Return CType(m_InnerResourceManager.GetObject("Menu_Data_48x48"), System.Drawing.Bitmap)
        End Get
    End Property


    Public Shared ReadOnly Property Menu_Disc_48x48() As System.Drawing.Bitmap
        Get
            Return CType(m_InnerResourceManager.GetObject("Menu_Disc_48x48"), System.Drawing.Bitmap)
        End Get
    End Property


    Public Shared ReadOnly Property Menu_Filter_48x48() As System.Drawing.Bitmap
        Get
            Return CType(m_InnerResourceManager.GetObject("Menu_Filter_48x48"), System.Drawing.Bitmap)
        End Get
    End Property


    Public Shared ReadOnly Property Menu_Green_Add_48x48() As System.Drawing.Bitmap
        Get
            Return CType(m_InnerResourceManager.GetObject("Menu_Green_Add_48x48"), System.Drawing.Bitmap)
        End Get
    End Property


    Public Shared ReadOnly Property Menu_Green_Check_48x48() As System.Drawing.Bitmap
        Get
            Return CType(m_InnerResourceManager.GetObject("Menu_Green_Check_48x48"), System.Drawing.Bitmap)
        End Get
    End Property


    Public Shared ReadOnly Property Menu_Green_Down_48x48() As System.Drawing.Bitmap
        Get
            Return CType(m_InnerResourceManager.GetObject("Menu_Green_Down_48x48"), System.Drawing.Bitmap)
        End Get
    End Property


    Public Shared ReadOnly Property Menu_Green_Right_48x48() As System.Drawing.Bitmap
        Get
            Return CType(m_InnerResourceManager.GetObject("Menu_Green_Right_48x48"), System.Drawing.Bitmap)
        End Get
    End Property


    Public Shared ReadOnly Property Menu_Green_Up_48x48() As System.Drawing.Bitmap
        Get
            Return CType(m_InnerResourceManager.GetObject("Menu_Green_Up_48x48"), System.Drawing.Bitmap)
        End Get
    End Property


    Public Shared ReadOnly Property Menu_Key_48x48() As System.Drawing.Bitmap
        Get
            Return CType(m_InnerResourceManager.GetObject("Menu_Key_48x48"), System.Drawing.Bitmap)
        End Get
    End Property


    Public Shared ReadOnly Property Menu_Locked_48x48() As System.Drawing.Bitmap
        Get
            Return CType(m_InnerResourceManager.GetObject("Menu_Locked_48x48"), System.Drawing.Bitmap)
        End Get
    End Property


    Public Shared ReadOnly Property Menu_MultiData_48x48() As System.Drawing.Bitmap
        Get
            Return CType(m_InnerResourceManager.GetObject("Menu_MultiData_48x48"), System.Drawing.Bitmap)
        End Get
    End Property


    Public Shared ReadOnly Property Menu_Multiple_48x48() As System.Drawing.Bitmap
        Get
            Return CType(m_InnerResourceManager.GetObject("Menu_Multiple_48x48"), System.Drawing.Bitmap)
        End Get
    End Property


    Public Shared ReadOnly Property Menu_Pen_48x48() As System.Drawing.Bitmap
        Get
            Return CType(m_InnerResourceManager.GetObject("Menu_Pen_48x48"), System.Drawing.Bitmap)
        End Get
    End Property


    Public Shared ReadOnly Property Menu_Red_Delete_48x48() As System.Drawing.Bitmap
        Get
            Return CType(m_InnerResourceManager.GetObject("Menu_Red_Delete_48x48"), System.Drawing.Bitmap)
        End Get
    End Property


    Public Shared ReadOnly Property Menu_Redo_48x48() As System.Drawing.Bitmap
        Get
            Return CType(m_InnerResourceManager.GetObject("Menu_Redo_48x48"), System.Drawing.Bitmap)
        End Get
    End Property


    Public Shared ReadOnly Property Menu_Refresh_48x48() As System.Drawing.Bitmap
        Get
            Return CType(m_InnerResourceManager.GetObject("Menu_Refresh_48x48"), System.Drawing.Bitmap)
        End Get
    End Property


    Public Shared ReadOnly Property Menu_Save_48x48() As System.Drawing.Bitmap
        Get
            Return CType(m_InnerResourceManager.GetObject("Menu_Save_48x48"), System.Drawing.Bitmap)
        End Get
    End Property


    Public Shared ReadOnly Property Menu_Search_48x48() As System.Drawing.Bitmap
        Get
            Return CType(m_InnerResourceManager.GetObject("Menu_Search_48x48"), System.Drawing.Bitmap)
        End Get
    End Property


    Public Shared ReadOnly Property Menu_Settings_48x48() As System.Drawing.Bitmap
        Get
            Return CType(m_InnerResourceManager.GetObject("Menu_Settings_48x48"), System.Drawing.Bitmap)
        End Get
    End Property


    Public Shared ReadOnly Property Menu_Shield_Apply_48x48() As System.Drawing.Bitmap
        Get
            Return CType(m_InnerResourceManager.GetObject("Menu_Shield_Apply_48x48"), System.Drawing.Bitmap)
        End Get
    End Property


    Public Shared ReadOnly Property Menu_Shield_Blue_48x48() As System.Drawing.Bitmap
        Get
            Return CType(m_InnerResourceManager.GetObject("Menu_Shield_Blue_48x48"), System.Drawing.Bitmap)
        End Get
    End Property


    Public Shared ReadOnly Property Menu_Shield_Delete_48x48() As System.Drawing.Bitmap
        Get
            Return CType(m_InnerResourceManager.GetObject("Menu_Shield_Delete_48x48"), System.Drawing.Bitmap)
        End Get
    End Property


    Public Shared ReadOnly Property Menu_Shield_Green_48x48() As System.Drawing.Bitmap
        Get
            Return CType(m_InnerResourceManager.GetObject("Menu_Shield_Green_48x48"), System.Drawing.Bitmap)
        End Get
    End Property


    Public Shared ReadOnly Property Menu_Shield_Help_48x48() As System.Drawing.Bitmap
        Get
            Return CType(m_InnerResourceManager.GetObject("Menu_Shield_Help_48x48"), System.Drawing.Bitmap)
        End Get
    End Property


    Public Shared ReadOnly Property Menu_Shield_Red_48x48() As System.Drawing.Bitmap
        Get
            Return CType(m_InnerResourceManager.GetObject("Menu_Shield_Red_48x48"), System.Drawing.Bitmap)
        End Get
    End Property


    Public Shared ReadOnly Property Menu_Shield_Warning_48x48() As System.Drawing.Bitmap
        Get
            Return CType(m_InnerResourceManager.GetObject("Menu_Shield_Warning_48x48"), System.Drawing.Bitmap)
        End Get
    End Property


    Public Shared ReadOnly Property Menu_Shield_Yellow_48x48() As System.Drawing.Bitmap
        Get
            Return CType(m_InnerResourceManager.GetObject("Menu_Shield_Yellow_48x48"), System.Drawing.Bitmap)
        End Get
    End Property


    Public Shared ReadOnly Property Menu_Undo_48x48() As System.Drawing.Bitmap
        Get
            Return CType(m_InnerResourceManager.GetObject("Menu_Undo_48x48"), System.Drawing.Bitmap)
        End Get
    End Property


    Public Shared ReadOnly Property Menu_Unlocked_48x48() As System.Drawing.Bitmap
        Get
            Return CType(m_InnerResourceManager.GetObject("Menu_Unlocked_48x48"), System.Drawing.Bitmap)
        End Get
    End Property


    Public Shared ReadOnly Property Menu_World_48x48() As System.Drawing.Bitmap
        Get
            Return CType(m_InnerResourceManager.GetObject("Menu_World_48x48"), System.Drawing.Bitmap)
        End Get
    End Property


    Public Shared ReadOnly Property Menu_24x24() As System.Drawing.Bitmap
        Get
            Return CType(m_InnerResourceManager.GetObject("Menu_24x24"), System.Drawing.Bitmap)
        End Get
    End Property


    Public Shared ReadOnly Property Menu_Blue_Down_24x24() As System.Drawing.Bitmap
        Get
            Return CType(m_InnerResourceManager.GetObject("Menu_Blue_Down_24x24"), System.Drawing.Bitmap)
        End Get
    End Property


    Public Shared ReadOnly Property Menu_Blue_Left_24x24() As System.Drawing.Bitmap
        Get
            Return CType(m_InnerResourceManager.GetObject("Menu_Blue_Left_24x24"), System.Drawing.Bitmap)
        End Get
    End Property


    Public Shared ReadOnly Property Menu_Blue_Right_24x24() As System.Drawing.Bitmap
        Get
            Return CType(m_InnerResourceManager.GetObject("Menu_Blue_Right_24x24"), System.Drawing.Bitmap)
        End Get
    End Property


    Public Shared ReadOnly Property Menu_Blue_Up_24x24() As System.Drawing.Bitmap
        Get
            Return CType(m_InnerResourceManager.GetObject("Menu_Blue_Up_24x24"), System.Drawing.Bitmap)
        End Get
    End Property


    Public Shared ReadOnly Property Menu_Camera_24x24() As System.Drawing.Bitmap
        Get
            Return CType(m_InnerResourceManager.GetObject("Menu_Camera_24x24"), System.Drawing.Bitmap)
        End Get
    End Property


    Public Shared ReadOnly Property Menu_Copy_24x24() As System.Drawing.Bitmap
        Get
            Return CType(m_InnerResourceManager.GetObject("Menu_Copy_24x24"), System.Drawing.Bitmap)
        End Get
    End Property


    Public Shared ReadOnly Property Menu_Cut_24x24() As System.Drawing.Bitmap
        Get
            Return CType(m_InnerResourceManager.GetObject("Menu_Cut_24x24"), System.Drawing.Bitmap)
        End Get
    End Property


    Public Shared ReadOnly Property Menu_Data_24x24() As System.Drawing.Bitmap
        Get
            Return CType(m_InnerResourceManager.GetObject("Menu_Data_24x24"), System.Drawing.Bitmap)
        End Get
    End Property


    Public Shared ReadOnly Property Menu_Disc_24x24() As System.Drawing.Bitmap
        Get
            Return CType(m_InnerResourceManager.GetObject("Menu_Disc_24x24"), System.Drawing.Bitmap)
        End Get
    End Property


    Public Shared ReadOnly Property Menu_Filter_24x24() As System.Drawing.Bitmap
        Get
            Return CType(m_InnerResourceManager.GetObject("Menu_Filter_24x24"), System.Drawing.Bitmap)
        End Get
    End Property


    Public Shared ReadOnly Property Menu_Green_Add_24x24() As System.Drawing.Bitmap
        Get
            Return CType(m_InnerResourceManager.GetObject("Menu_Green_Add_24x24"), System.Drawing.Bitmap)
        End Get
    End Property


    Public Shared ReadOnly Property Menu_Green_Check_24x24() As System.Drawing.Bitmap
        Get
            Return CType(m_InnerResourceManager.GetObject("Menu_Green_Check_24x24"), System.Drawing.Bitmap)
        End Get
    End Property


    Public Shared ReadOnly Property Menu_Green_Down_24x24() As System.Drawing.Bitmap
        Get
            Return CType(m_InnerResourceManager.GetObject("Menu_Green_Down_24x24"), System.Drawing.Bitmap)
        End Get
    End Property


    Public Shared ReadOnly Property Menu_Green_Right_24x24() As System.Drawing.Bitmap
        Get
            Return CType(m_InnerResourceManager.GetObject("Menu_Green_Right_24x24"), System.Drawing.Bitmap)
        End Get
    End Property


    Public Shared ReadOnly Property Menu_Green_Up_24x24() As System.Drawing.Bitmap
        Get
            Return CType(m_InnerResourceManager.GetObject("Menu_Green_Up_24x24"), System.Drawing.Bitmap)
        End Get
    End Property


    Public Shared ReadOnly Property Menu_Key_24x24() As System.Drawing.Bitmap
        Get
            Return CType(m_InnerResourceManager.GetObject("Menu_Key_24x24"), System.Drawing.Bitmap)
        End Get
    End Property


    Public Shared ReadOnly Property Menu_Locked_24x24() As System.Drawing.Bitmap
        Get
            Return CType(m_InnerResourceManager.GetObject("Menu_Locked_24x24"), System.Drawing.Bitmap)
        End Get
    End Property


    Public Shared ReadOnly Property Menu_MultiData_24x24() As System.Drawing.Bitmap
        Get
            Return CType(m_InnerResourceManager.GetObject("Menu_MultiData_24x24"), System.Drawing.Bitmap)
        End Get
    End Property


    Public Shared ReadOnly Property Menu_Multiple_24x24() As System.Drawing.Bitmap
        Get
            Return CType(m_InnerResourceManager.GetObject("Menu_Multiple_24x24"), System.Drawing.Bitmap)
        End Get
    End Property


    Public Shared ReadOnly Property Menu_Pen_24x24() As System.Drawing.Bitmap
        Get
            Return CType(m_InnerResourceManager.GetObject("Menu_Pen_24x24"), System.Drawing.Bitmap)
        End Get
    End Property


    Public Shared ReadOnly Property Menu_Red_Delete_24x24() As System.Drawing.Bitmap
        Get
            Return CType(m_InnerResourceManager.GetObject("Menu_Red_Delete_24x24"), System.Drawing.Bitmap)
        End Get
    End Property


    Public Shared ReadOnly Property Menu_Redo_24x24() As System.Drawing.Bitmap
        Get
            Return CType(m_InnerResourceManager.GetObject("Menu_Redo_24x24"), System.Drawing.Bitmap)
        End Get
    End Property


    Public Shared ReadOnly Property Menu_Refresh_24x24() As System.Drawing.Bitmap
        Get
            Return CType(m_InnerResourceManager.GetObject("Menu_Refresh_24x24"), System.Drawing.Bitmap)
        End Get
    End Property


    Public Shared ReadOnly Property Menu_Save_24x24() As System.Drawing.Bitmap
        Get
            Return CType(m_InnerResourceManager.GetObject("Menu_Save_24x24"), System.Drawing.Bitmap)
        End Get
    End Property


    Public Shared ReadOnly Property Menu_Search_24x24() As System.Drawing.Bitmap
        Get
            Return CType(m_InnerResourceManager.GetObject("Menu_Search_24x24"), System.Drawing.Bitmap)
        End Get
    End Property


    Public Shared ReadOnly Property Menu_Settings_24x24() As System.Drawing.Bitmap
        Get
            Return CType(m_InnerResourceManager.GetObject("Menu_Settings_24x24"), System.Drawing.Bitmap)
        End Get
    End Property


    Public Shared ReadOnly Property Menu_Shield_Apply_24x24() As System.Drawing.Bitmap
        Get
            Return CType(m_InnerResourceManager.GetObject("Menu_Shield_Apply_24x24"), System.Drawing.Bitmap)
        End Get
    End Property


    Public Shared ReadOnly Property Menu_Shield_Blue_24x24() As System.Drawing.Bitmap
        Get
            Return CType(m_InnerResourceManager.GetObject("Menu_Shield_Blue_24x24"), System.Drawing.Bitmap)
        End Get
    End Property


    Public Shared ReadOnly Property Menu_Shield_Delete_24x24() As System.Drawing.Bitmap
        Get
            Return CType(m_InnerResourceManager.GetObject("Menu_Shield_Delete_24x24"), System.Drawing.Bitmap)
        End Get
    End Property


    Public Shared ReadOnly Property Menu_Shield_Green_24x24() As System.Drawing.Bitmap
        Get
            Return CType(m_InnerResourceManager.GetObject("Menu_Shield_Green_24x24"), System.Drawing.Bitmap)
        End Get
    End Property


    Public Shared ReadOnly Property Menu_Shield_Help_24x24() As System.Drawing.Bitmap
        Get
            Return CType(m_InnerResourceManager.GetObject("Menu_Shield_Help_24x24"), System.Drawing.Bitmap)
        End Get
    End Property


    Public Shared ReadOnly Property Menu_Shield_Red_24x24() As System.Drawing.Bitmap
        Get
            Return CType(m_InnerResourceManager.GetObject("Menu_Shield_Red_24x24"), System.Drawing.Bitmap)
        End Get
    End Property


    Public Shared ReadOnly Property Menu_Shield_Warning_24x24() As System.Drawing.Bitmap
        Get
            Return CType(m_InnerResourceManager.GetObject("Menu_Shield_Warning_24x24"), System.Drawing.Bitmap)
        End Get
    End Property


    Public Shared ReadOnly Property Menu_Shield_Yellow_24x24() As System.Drawing.Bitmap
        Get
            Return CType(m_InnerResourceManager.GetObject("Menu_Shield_Yellow_24x24"), System.Drawing.Bitmap)
        End Get
    End Property


    Public Shared ReadOnly Property Menu_Undo_24x24() As System.Drawing.Bitmap
        Get
            Return CType(m_InnerResourceManager.GetObject("Menu_Undo_24x24"), System.Drawing.Bitmap)
        End Get
    End Property


    Public Shared ReadOnly Property Menu_Unlocked_24x24() As System.Drawing.Bitmap
        Get
            Return CType(m_InnerResourceManager.GetObject("Menu_Unlocked_24x24"), System.Drawing.Bitmap)
        End Get
    End Property


    Public Shared ReadOnly Property Menu_World_24x24() As System.Drawing.Bitmap
        Get
            Return CType(m_InnerResourceManager.GetObject("Menu_World_24x24"), System.Drawing.Bitmap)
        End Get
    End Property
End Class
End Namespace
