' Hands out shield bitmaps at 16x16 and 32x32, plus generic images at 24x24 and 32x32, by casting
' the object each key returns from the embedded resource file. Every getter goes through the one
' shared ResourceManager, so lookups follow the current UI culture and fall back to the neutral
' resources. An absent key yields Nothing. An entry stored as anything other than a Bitmap makes
' CType throw InvalidCastException. Keys are matched case-sensitively, so each key string must
' stay identical to the resource entry's name.
Option Strict On
Option Explicit On 

Imports System.Resources
Imports System.Windows.Forms
Imports System.Drawing
Imports System.Drawing.Image

''' <summary>
''' Sits outside any namespace block, so callers reach it by class name under the project's root
''' namespace, unlike the Screens and Shifts classes.
''' </summary>
Public Class Shields

    ''' <summary>
    ''' The shared initializer runs once before first use. GetType(Shields).Assembly ties the lookup
    ''' to the assembly compiled with this class, where the resource file must be embedded under
    ''' this base name, or the first GetObject call raises MissingManifestResourceException.
    ''' </summary>
    Private Shared m_InnerResourceManager As New ResourceManager("CyvoFen.MELVAVEL.Wizards.Resources.Resources", GetType(Shields).Assembly)


    ''' <summary>
    ''' Secure Apply Icon
    ''' </summary>
    Public Shared ReadOnly Property secure_apply_16x16() As System.Drawing.Bitmap
        Get
            ' The 16x16 block pairs key for key with the 32x32 block further down. The exceptions
            ' are secure_24x24 and secure_32x32, which have no 16x16 match.
            Return CType(m_InnerResourceManager.GetObject("secure_apply_16x16"), System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    ''' Secure Clock Icon
    ''' </summary>
    Public Shared ReadOnly Property secure_at_16x16() As System.Drawing.Bitmap
        Get
            Return CType(m_InnerResourceManager.GetObject("secure_at_16x16"), System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    ''' Secure Blue Icon
    ''' </summary>
    Public Shared ReadOnly Property secure_blud_16x16() As System.Drawing.Bitmap
        Get
            ' The key is spelled blud, matching the property name, and lookups need that exact
            ' spelling.
            Return CType(m_InnerResourceManager.GetObject("secure_blud_16x16"), System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    ''' Secure Close Icon
    ''' </summary>
    Public Shared ReadOnly Property secure_close_16x16() As System.Drawing.Bitmap
        Get
            Return CType(m_InnerResourceManager.GetObject("secure_close_16x16"), System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    ''' Secure Green Icon
    ''' </summary>
    Public Shared ReadOnly Property secure_green_16x16() As System.Drawing.Bitmap
        Get
            Return CType(m_InnerResourceManager.GetObject("secure_green_16x16"), System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    ''' Secure Help Icon
    ''' </summary>
    Public Shared ReadOnly Property secure_help_16x16() As System.Drawing.Bitmap
        Get
            Return CType(m_InnerResourceManager.GetObject("secure_help_16x16"), System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    ''' Secure Red Icon
    ''' </summary>
    Public Shared ReadOnly Property secure_red_16x16() As System.Drawing.Bitmap
        Get
            Return CType(m_InnerResourceManager.GetObject("secure_red_16x16"), System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    ''' Secure Yellow Icon
    ''' </summary>
    Public Shared ReadOnly Property secure_yellow_16x16() As System.Drawing.Bitmap
        Get
            Return CType(m_InnerResourceManager.GetObject("secure_yellow_16x16"), System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    ''' Secure Generic Icon
    ''' </summary>
    Public Shared ReadOnly Property secure_24x24() As System.Drawing.Bitmap
        Get
            ' This is the only shield image at this size; no coloured or action variant is exposed
            ' at 24x24.
            Return CType(m_InnerResourceManager.GetObject("secure_24x24"), System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    ''' Secure Apply Icon
    ''' </summary>
    Public Shared ReadOnly Property secure_apply_32x32() As System.Drawing.Bitmap
        Get
            ' Each 32x32 getter differs from its 16x16 twin only in the key suffix, so both sizes
            ' must exist in the resource file for both properties to return an image.
            Return CType(m_InnerResourceManager.GetObject("secure_apply_32x32"), System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    ''' Secure Clock Icon
    ''' </summary>
    Public Shared ReadOnly Property secure_at_32x32() As System.Drawing.Bitmap
        Get
            Return CType(m_InnerResourceManager.GetObject("secure_at_32x32"), System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    ''' Secure Blue Icon
    ''' </summary>
    Public Shared ReadOnly Property secure_blud_32x32() As System.Drawing.Bitmap
        Get
            Return CType(m_InnerResourceManager.GetObject("secure_blud_32x32"), System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    ''' Secure Close Icon
    ''' </summary>
    Public Shared ReadOnly Property secure_close_32x32() As System.Drawing.Bitmap
        Get
            Return CType(m_InnerResourceManager.GetObject("secure_close_32x32"), System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    ''' Secure Green Icon
    ''' </summary>
    Public Shared ReadOnly Property secure_green_32x32() As System.Drawing.Bitmap
        Get
            Return CType(m_InnerResourceManager.GetObject("secure_green_32x32"), System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    ''' Secure Help Icon
    ''' </summary>
    Public Shared ReadOnly Property secure_help_32x32() As System.Drawing.Bitmap
        Get
            Return CType(m_InnerResourceManager.GetObject("secure_help_32x32"), System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    ''' Secure Red Icon
    ''' </summary>
    Public Shared ReadOnly Property secure_red_32x32() As System.Drawing.Bitmap
        Get
            Return CType(m_InnerResourceManager.GetObject("secure_red_32x32"), System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    ''' Secure Yellow Icon
    ''' </summary>
    Public Shared ReadOnly Property secure_yellow_32x32() As System.Drawing.Bitmap
        Get
            Return CType(m_InnerResourceManager.GetObject("secure_yellow_32x32"), System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    ''' Secure Generic Icon
    ''' </summary>
    Public Shared ReadOnly Property secure_32x32() As System.Drawing.Bitmap
        Get
            ' Returns Nothing, not an exception, if secure_32x32 is missing from every culture's
            ' resources.
            Return CType(m_InnerResourceManager.GetObject("secure_32x32"), System.Drawing.Bitmap)
        End Get
    End Property


End Class
