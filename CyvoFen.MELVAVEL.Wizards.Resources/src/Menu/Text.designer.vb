Namespace Menu
Public Class Text
    Private Shared m_InnerResourceManager As System.Resources.ResourceManager = Nothing


    Shared Sub New()
        m_InnerResourceManager = New System.Resources.ResourceManager("CyvoFen.MELVAVEL.Wizards.Resources.Resources", GetType(CyvoFen.MELVAVEL.Wizards.Resources.Menu.Text).Assembly)
    End Sub


    Public Shared ReadOnly Property MenuSelectAction_HelpText() As String
        Get
            Return DirectCast(m_InnerResourceManager.GetObject("MenuSelectAction_HelpText"), String)
        End Get
    End Property


    Public Shared ReadOnly Property MenuSelectCreateAction_HelpText() As String
        Get
            Return DirectCast(m_InnerResourceManager.GetObject("MenuSelectCreateAction_HelpText"), String)
        End Get
    End Property


    Public Shared ReadOnly Property MenuSelectScreen_HelpText() As String
        Get
            Return DirectCast(m_InnerResourceManager.GetObject("MenuSelectScreen_HelpText"), String)
        End Get
    End Property


    Public Shared ReadOnly Property MenuSortScreens_HelpText() As String
        Get
            Return DirectCast(m_InnerResourceManager.GetObject("MenuSortScreens_HelpText"), String)
        End Get
    End Property


    Public Shared ReadOnly Property MenuSelectPriceLevels_HelpText() As String
        Get
            Return DirectCast(m_InnerResourceManager.GetObject("MenuSelectPriceLevels_HelpText"), String)
        End Get
    End Property


    Public Shared ReadOnly Property MenuEnterPriceLevelPerShift_HelpText() As String
        Get
            Return DirectCast(m_InnerResourceManager.GetObject("MenuEnterPriceLevelPerShift_HelpText"), String)
        End Get
    End Property


    Public Shared ReadOnly Property MenuSelectTaxTier_HelpText() As String
        Get
            Return DirectCast(m_InnerResourceManager.GetObject("MenuSelectTaxTier_HelpText"), String)
        End Get
    End Property


    Public Shared ReadOnly Property MenuEnterTaxes_HelpText() As String
        Get
            Return DirectCast(m_InnerResourceManager.GetObject("MenuEnterTaxes_HelpText"), String)
        End Get
    End Property
End Class
End Namespace
