Option Strict On
Option Explicit On


Namespace Items
    Public Class Text

        Private Shared m_InnerResourceManager As System.Resources.ResourceManager = Nothing

        Shared Sub New()
            m_InnerResourceManager = New System.Resources.ResourceManager("CyvoFen.MELVAVEL.Wizards.Resources.Resources", GetType(Text).Assembly)
        End Sub

        Public Shared ReadOnly Property ItemsEnterLanguageStrings_HelpText() As String
            Get
                Return CType(m_InnerResourceManager.GetObject("ItemsEnterLanguageStrings_HelpText"), String)
            End Get
        End Property
        Public Shared ReadOnly Property ItemSelectMajorMinor_HelpText() As String
            Get
                Return CType(m_InnerResourceManager.GetObject("ItemSelectMajorMinor_HelpText"), String)
            End Get
        End Property
        Public Shared ReadOnly Property ItemSelectPriceTierOption_HelpText() As String
            Get
                Return CType(m_InnerResourceManager.GetObject("ItemSelectPriceTierOption_HelpText"), String)
            End Get
        End Property
        Public Shared ReadOnly Property ItemSelectPriceLevelOption_HelpText() As String
            Get
                Return CType(m_InnerResourceManager.GetObject("ItemSelectPriceLevelOption_HelpText"), String)
            End Get
        End Property
        Public Shared ReadOnly Property ItemViewDiscountTiers_HelpText() As String
            Get
                Return CType(m_InnerResourceManager.GetObject("ItemViewDiscountTiers_HelpText"), String)
            End Get
        End Property
        Public Shared ReadOnly Property ItemViewTaxTiers_HelpText() As String
            Get
                Return CType(m_InnerResourceManager.GetObject("ItemViewTaxTiers_HelpText"), String)
            End Get
        End Property
        Public Shared ReadOnly Property ItemEnterDiscounts_Warning() As String
            Get
                Return CType(m_InnerResourceManager.GetObject("ItemEnterDiscounts_Warning"), String)
            End Get
        End Property
        Public Shared ReadOnly Property ItemEnterTaxes_Warning() As String
            Get
                Return CType(m_InnerResourceManager.GetObject("ItemEnterTaxes_Warning"), String)
            End Get
        End Property
        Public Shared ReadOnly Property ItemSelectProject_HelpText() As String
            Get
                Return CType(m_InnerResourceManager.GetObject("ItemSelectProject_HelpText"), String)
            End Get
        End Property
        Public Shared ReadOnly Property ImportSelectInputFile_HelpText() As String
            Get
                Return CType(m_InnerResourceManager.GetObject("ImportSelectInputFile_HelpText"), String)
            End Get
        End Property
    End Class
End Namespace
