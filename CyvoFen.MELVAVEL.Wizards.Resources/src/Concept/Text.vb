' Exposes the localized wizard texts from the embedded resource set named
' CyvoFen.MELVAVEL.Wizards.Resources.Resources as shared read-only String properties. A shared
' constructor builds one ResourceManager before any property is first read. Each getter then asks
' that manager for the entry named by the string literal in the getter and casts the Object it
' gets back to String. There is no other state, so properties can be read in any order and any
' number of times, and each read looks its key up again under the current UI culture.
Option Strict On
Option Explicit On

Imports System.Resources

Namespace Concept
    Public Class Text

        ''' <summary>
        ''' This is the only ResourceManager the getters use. The Nothing initializer runs first and
        ''' the shared constructor replaces it straight away, so getters never run against the
        ''' Nothing value.
        ''' </summary>
        Private Shared m_InnerResourceManager As ResourceManager = Nothing
        ''' <summary>
        ''' Runs once, before the first property access. The ResourceManager constructor only
        ''' records the base name and assembly, so a wrong base name shows up later, as a
        ''' MissingManifestResourceException from GetObject, and not here.
        ''' </summary>
        Shared Sub New()
            ' The base name must equal the full name of the embedded .resources file without its
            ' extension. GetType(Text).Assembly ties lookups to the assembly that holds this
            ' class. Coupon.Images uses the same base name, so strings and images come from one
            ' resource file.
            m_InnerResourceManager = New ResourceManager("CyvoFen.MELVAVEL.Wizards.Resources.Resources", GetType(Text).Assembly)
        End Sub

        ''' <summary>
        ''' The key literal decides what is returned, not the property name, so renaming the
        ''' property changes nothing in the lookup. An edited literal must match the resource entry
        ''' exactly, because lookups are case-sensitive.
        ''' </summary>
        Public Shared ReadOnly Property ConceptWizardTitle() As String
            Get
                ' GetObject tries the current UI culture, then its parent cultures, then the
                ' neutral resources, and returns Nothing if the key is in none of them. DirectCast
                ' passes Nothing through, so callers get Nothing rather than an exception, while
                ' an entry that is not a String makes DirectCast throw InvalidCastException.
                ' Option Strict On is why the Object result needs this explicit cast.
                Return DirectCast(m_InnerResourceManager.GetObject("ConceptWizardTitle"), String)
            End Get
        End Property

        Public Shared ReadOnly Property ConceptSelectAction_Title() As String
            Get
                Return DirectCast(m_InnerResourceManager.GetObject("ConceptSelectAction_Title"), String)
            End Get
        End Property

        Public Shared ReadOnly Property ConceptSelectAction_CmdAddText() As String
            Get
                Return DirectCast(m_InnerResourceManager.GetObject("ConceptSelectAction_CmdAddText"), String)
            End Get
        End Property

        ''' <summary>
        ''' The Text and Description entries of one command are separate keys that are read
        ''' independently, so if one is missing, only its own property returns Nothing.
        ''' </summary>
        Public Shared ReadOnly Property ConceptSelectAction_CmdAddDescription() As String
            Get
                Return DirectCast(m_InnerResourceManager.GetObject("ConceptSelectAction_CmdAddDescription"), String)
            End Get
        End Property

        Public Shared ReadOnly Property ConceptSelectAction_CmdManageText() As String
            Get
                Return DirectCast(m_InnerResourceManager.GetObject("ConceptSelectAction_CmdManageText"), String)
            End Get
        End Property

        Public Shared ReadOnly Property ConceptSelectAction_CmdManageDescription() As String
            Get
                Return DirectCast(m_InnerResourceManager.GetObject("ConceptSelectAction_CmdManageDescription"), String)
            End Get
        End Property

        ''' <summary>
        ''' HelpLinkText and HelpText entries are also separate keys, so the two texts that share a
        ''' prefix can be localized or left out one at a time.
        ''' </summary>
        Public Shared ReadOnly Property ConceptSelectAction_HelpLinkText() As String
            Get
                Return DirectCast(m_InnerResourceManager.GetObject("ConceptSelectAction_HelpLinkText"), String)
            End Get
        End Property

        Public Shared ReadOnly Property ConceptSelectConcept_Title() As String
            Get
                Return DirectCast(m_InnerResourceManager.GetObject("ConceptSelectConcept_Title"), String)
            End Get
        End Property

        Public Shared ReadOnly Property ConceptModifyAction_CmdChangeSettingsText() As String
            Get
                Return DirectCast(m_InnerResourceManager.GetObject("ConceptModifyAction_CmdChangeSettingsText"), String)
            End Get
        End Property

        Public Shared ReadOnly Property ConceptModifyAction_CmdChangeSettingsDescription() As String
            Get
                Return DirectCast(m_InnerResourceManager.GetObject("ConceptModifyAction_CmdChangeSettingsDescription"), String)
            End Get
        End Property

        Public Shared ReadOnly Property ConceptModifyAction_CmdTurnOffText() As String
            Get
                Return DirectCast(m_InnerResourceManager.GetObject("ConceptModifyAction_CmdTurnOffText"), String)
            End Get
        End Property

        Public Shared ReadOnly Property ConceptModifyAction_CmdTurnOffDescription() As String
            Get
                Return DirectCast(m_InnerResourceManager.GetObject("ConceptModifyAction_CmdTurnOffDescription"), String)
            End Get
        End Property

        Public Shared ReadOnly Property ConceptEnterMajor_HelpLinkText() As String
            Get
                Return DirectCast(m_InnerResourceManager.GetObject("ConceptEnterMajor_HelpLinkText"), String)
            End Get
        End Property

        ''' <summary>
        ''' This class sits in the Concept namespace, but this key literal begins with Coupon, and
        ''' the lookup uses the literal exactly as written. The resource file must hold an entry
        ''' with this exact name.
        ''' </summary>
        Public Shared ReadOnly Property CouponEnterMinor_HelpLinkText() As String
            Get
                Return DirectCast(m_InnerResourceManager.GetObject("CouponEnterMinor_HelpLinkText"), String)
            End Get
        End Property

        Public Shared ReadOnly Property CouponSelectAction_HelpText() As String
            Get
                Return DirectCast(m_InnerResourceManager.GetObject("CouponSelectAction_HelpText"), String)
            End Get
        End Property

        Public Shared ReadOnly Property ConceptEnterInventoryBreakpoint_HelpLinkText() As String
            Get
                Return DirectCast(m_InnerResourceManager.GetObject("ConceptEnterInventoryBreakpoint_HelpLinkText"), String)
            End Get
        End Property

        Public Shared ReadOnly Property ConceptEnterInventoryBreakpoint_HelpText() As String
            Get
                Return DirectCast(m_InnerResourceManager.GetObject("ConceptEnterInventoryBreakpoint_HelpText"), String)
            End Get
        End Property

        Public Shared ReadOnly Property ConceptEnterMajor_HelpText() As String
            Get
                Return DirectCast(m_InnerResourceManager.GetObject("ConceptEnterMajor_HelpText"), String)
            End Get
        End Property

        Public Shared ReadOnly Property CouponEnterMinor_HelpText() As String
            Get
                Return DirectCast(m_InnerResourceManager.GetObject("CouponEnterMinor_HelpText"), String)
            End Get
        End Property

        Public Shared ReadOnly Property ConceptEnterPriceLevels_HelpLinkText() As String
            Get
                Return DirectCast(m_InnerResourceManager.GetObject("ConceptEnterPriceLevels_HelpLinkText"), String)
            End Get
        End Property

        Public Shared ReadOnly Property ConceptEnterPriceLevels_HelpText() As String
            Get
                Return DirectCast(m_InnerResourceManager.GetObject("ConceptEnterPriceLevels_HelpText"), String)
            End Get
        End Property

        Public Shared ReadOnly Property ConceptEnterCostCenters_HelpLinkText() As String
            Get
                Return DirectCast(m_InnerResourceManager.GetObject("ConceptEnterCostCenters_HelpLinkText"), String)
            End Get
        End Property

        Public Shared ReadOnly Property ConceptEnterCostCenters_HelpText() As String
            Get
                Return DirectCast(m_InnerResourceManager.GetObject("ConceptEnterCostCenters_HelpText"), String)
            End Get
        End Property

        Public Shared ReadOnly Property ConceptEnterPrepCategories_HelpLinkText() As String
            Get
                Return DirectCast(m_InnerResourceManager.GetObject("ConceptEnterPrepCategories_HelpLinkText"), String)
            End Get
        End Property

        Public Shared ReadOnly Property ConceptEnterPrepCategories_HelpText() As String
            Get
                Return DirectCast(m_InnerResourceManager.GetObject("ConceptEnterPrepCategories_HelpText"), String)
            End Get
        End Property

        Public Shared ReadOnly Property ConceptHelpLink_ShowMeAnExample() As String
            Get
                Return DirectCast(m_InnerResourceManager.GetObject("ConceptHelpLink_ShowMeAnExample"), String)
            End Get
        End Property

        Public Shared ReadOnly Property ConceptEnterMajorRange_HelpText() As String
            Get
                Return DirectCast(m_InnerResourceManager.GetObject("ConceptEnterMajorRange_HelpText"), String)
            End Get
        End Property

        Public Shared ReadOnly Property ConceptEnterMinorRange_HelpText() As String
            Get
                Return DirectCast(m_InnerResourceManager.GetObject("ConceptEnterMinorRange_HelpText"), String)
            End Get
        End Property

        ''' <summary>
        ''' This reads a different key from CouponSelectAction_HelpText above, even though both
        ''' properties belong to this class.
        ''' </summary>
        Public Shared ReadOnly Property ConceptSelectAction_HelpText() As String
            Get
                Return DirectCast(m_InnerResourceManager.GetObject("ConceptSelectAction_HelpText"), String)
            End Get
        End Property

        Public Shared ReadOnly Property ConceptEnterPrepSequence_HelpText() As String
            Get
                Return DirectCast(m_InnerResourceManager.GetObject("ConceptEnterPrepSequence_HelpText"), String)
            End Get
        End Property

        Public Shared ReadOnly Property ConceptItemRanges_HelpLinkText() As String
            Get
                Return DirectCast(m_InnerResourceManager.GetObject("ConceptItemRanges_HelpLinkText"), String)
            End Get
        End Property

        Public Shared ReadOnly Property ConceptItemRanges_HelpText() As String
            Get
                Return DirectCast(m_InnerResourceManager.GetObject("ConceptItemRanges_HelpText"), String)
            End Get
        End Property

        Public Shared ReadOnly Property ConceptEnterPrepCategories_DescriptionText() As String
            Get
                Return DirectCast(m_InnerResourceManager.GetObject("ConceptEnterPrepCategories_DescriptionText"), String)
            End Get
        End Property

        Public Shared ReadOnly Property ConceptEnterPrepSequence_DescriptionText() As String
            Get
                ' Nothing is cached in this class, and every read goes back to the manager. If the
                ' thread's CurrentUICulture changes between two reads, the same property can
                ' therefore return two different strings.
                Return DirectCast(m_InnerResourceManager.GetObject("ConceptEnterPrepSequence_DescriptionText"), String)
            End Get
        End Property


    End Class
End Namespace
