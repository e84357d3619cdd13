' Supplies help texts, help link texts and one description text for tax tier actions as shared
' String properties. Each resolves its literal key through one ResourceManager created in the
' shared constructor.
Namespace Taxes
    Public Class Text
        ''' <summary>
        ''' Keys group by prefix. Select action, enter tax levels and enter minor category taxes
        ''' each have _HelpText and _HelpLinkText entries, select-create action has only help text,
        ''' and enter tax levels adds a description.
        ''' </summary>
        Public Shared ReadOnly Property TaxTierSelectAction_HelpLinkText() As String
            Get
                ' DirectCast passes Nothing through for an absent key and throws
                ' InvalidCastException for a non-string entry. The string returned is the one for
                ' the current UI culture, with fallback to the neutral resources.
                Return DirectCast(m_InnerResourceManager.GetObject("TaxTierSelectAction_HelpLinkText"), String)
            End Get
        End Property

        Public Shared ReadOnly Property TaxTierSelectAction_HelpText() As String
            Get
                Return DirectCast(m_InnerResourceManager.GetObject("TaxTierSelectAction_HelpText"), String)
            End Get
        End Property

        Public Shared ReadOnly Property TaxTierSelectCreateAction_HelpText() As String
            Get
                Return DirectCast(m_InnerResourceManager.GetObject("TaxTierSelectCreateAction_HelpText"), String)
            End Get
        End Property

        Public Shared ReadOnly Property TaxTierEnterTaxLevels_HelpLinkText() As String
            Get
                Return DirectCast(m_InnerResourceManager.GetObject("TaxTierEnterTaxLevels_HelpLinkText"), String)
            End Get
        End Property

        Public Shared ReadOnly Property TaxTierEnterTaxLevels_HelpText() As String
            Get
                Return DirectCast(m_InnerResourceManager.GetObject("TaxTierEnterTaxLevels_HelpText"), String)
            End Get
        End Property

        Public Shared ReadOnly Property TaxTierEnterMinorCategoryTaxes_HelpLinkText() As String
            Get
                Return DirectCast(m_InnerResourceManager.GetObject("TaxTierEnterMinorCategoryTaxes_HelpLinkText"), String)
            End Get
        End Property

        Public Shared ReadOnly Property TaxTierEnterMinorCategoryTaxes_HelpText() As String
            Get
                Return DirectCast(m_InnerResourceManager.GetObject("TaxTierEnterMinorCategoryTaxes_HelpText"), String)
            End Get
        End Property

        Public Shared ReadOnly Property TaxTierEnterTaxLevels_DescriptionText() As String
            Get
                Return DirectCast(m_InnerResourceManager.GetObject("TaxTierEnterTaxLevels_DescriptionText"), String)
            End Get
        End Property

        Private Shared m_InnerResourceManager As System.Resources.ResourceManager = Nothing

        Shared Sub New()
            ' Uses the same base name as the image classes, so the texts and the bitmaps come from
            ' one embedded resource file.
            m_InnerResourceManager = New System.Resources.ResourceManager("CyvoFen.MELVAVEL.Wizards.Resources.Resources", GetType(Text).Assembly)
        End Sub
    End Class
End Namespace
