Option Strict On
Option Explicit On

Imports System

Namespace Project
    
    '''<summary>
    '''  A strongly-typed resource class, for looking up localized strings, etc.
    '''</summary>
    Public Class Text
        
        Private Shared m_InnerResourceManager As System.Resources.ResourceManager
        
        Public Sub New()
            MyBase.New
        End Sub
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Public Shared ReadOnly Property ProjectSelectCreateAction_HelpText() As String
            Get
                Return CType(m_InnerResourceManager.GetObject("ProjectSelectCreateAction_HelpText"),String)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Public Shared ReadOnly Property ProjectSelectAction_HelpText() As String
            Get
                Return CType(m_InnerResourceManager.GetObject("ProjectSelectAction_HelpText"),String)
            End Get
        End Property
        
        Shared Sub New()
            m_InnerResourceManager = New System.Resources.ResourceManager("CyvoFen.MELVAVEL.Wizards.Resources.Resources", GetType(Text).Assembly)
        End Sub
    End Class
End Namespace
