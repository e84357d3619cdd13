Option Strict On
Option Explicit On

Imports System.Runtime.InteropServices

''' <summary>
''' Shared read-only facts about the OS, hardware and user, taken from System.Environment, the
''' registry and kernel32.
''' </summary>
Public Class Environment
    ''' <summary>
    ''' Fields are laid out in order so the native call can fill them. The UIntPtr fields are
    ''' pointer-sized, so the byte counts fit in both 32-bit and 64-bit processes.
    ''' </summary>
    <StructLayout(LayoutKind.Sequential)> _
    Private Structure MemoryStatus
        Dim dwLength As Integer
        Dim dwMemoryLoad As Integer
        Dim dwTotalPhys As UIntPtr
        Dim dwAvailPhys As UIntPtr
        Dim dwTotalPageFile As UIntPtr
        Dim dwAvailPageFile As UIntPtr
        Dim dwTotalVirtual As UIntPtr
        Dim dwAvailVirtual As UIntPtr
    End Structure
    ''' <summary>
    ''' ByRef hands the native function the caller's own structure, so the values it writes show up
    ''' in the local variable after the call returns.
    ''' </summary>
    Private Declare Sub GlobalMemoryStatus Lib "kernel32" (ByRef lpBuffer As MemoryStatus)

    Public Shared ReadOnly Property OSName() As String
        Get
            ' Maps platform and version numbers to names. NT versions with a major number of 6
            ' or higher report "Unknown OS".
            Select Case System.Environment.OSVersion.Platform
                Case PlatformID.Win32S
                    Return "Win 3.1"
                Case PlatformID.Win32Windows
                    ' The Win9x family is told apart by minor version alone: 0, 10 and 90.
                    Select Case System.Environment.OSVersion.Version.Minor
                        Case 0
                            Return "Win95"
                        Case 10
                            Return "Win98"
                        Case 90
                            Return "WinME"
                        Case Else
                            Return "Unknown"
                    End Select
                Case PlatformID.Win32NT
                    Select Case System.Environment.OSVersion.Version.Major
                        ' Any NT 3 release reports "NT 3.51" because the minor version is not
                        ' checked here.
                        Case 3
                            Return "NT 3.51"
                        Case 4
                            Return "NT 4.0"
                        Case 5
                            ' An NT 5 minor version outside 0 to 2 leaves this Select without
                            ' a return and reaches the final "Unknown OS".
                            Select Case System.Environment.OSVersion.Version.Minor
                                Case 0
                                    Return "Win2000"
                                Case 1
                                    Return "WinXP"
                                Case 2
                                    Return "Win2003"
                            End Select
                        Case Else
                            Return "Unknown OS"
                    End Select
                Case PlatformID.WinCE
                    Return "Win CE"
                Case Else
                    Return "Unknown OS"
            End Select
            Return "Unknown OS"
        End Get
    End Property
    ''' <summary>
    ''' Each of these version getters reads OSVersion afresh. For example, version 5.1.2600 gives
    ''' major 5, minor 1 and build 2600.
    ''' </summary>
    Public Shared ReadOnly Property OSMajorVersion() As Integer
        Get
            Return System.Environment.OSVersion.Version.Major
        End Get
    End Property
    Public Shared ReadOnly Property OSMinorVersion() As Integer
        Get
            Return System.Environment.OSVersion.Version.Minor
        End Get
    End Property
    Public Shared ReadOnly Property OSBuildNumber() As Integer
        Get
            Return System.Environment.OSVersion.Version.Build
        End Get
    End Property
    ''' <summary>
    ''' Returns the current thread's culture name, such as "en-US". This is the formatting culture,
    ''' which can differ from the language of the OS itself.
    ''' </summary>
    Public Shared ReadOnly Property OSLanguage() As String
        Get
            Return System.Globalization.CultureInfo.CurrentCulture.Name
        End Get
    End Property
    Public Shared ReadOnly Property SystemDirectory() As String
        Get
            Return System.Environment.SystemDirectory
        End Get
    End Property
    Public Shared ReadOnly Property SystemUptime() As Integer
        Get
            ' TickCount is in milliseconds since boot and wraps to negative after about 24.9
            ' days.
            Return System.Environment.TickCount
        End Get
    End Property
    ''' <summary>
    ''' Registry.GetRegKey returns an Object. CStr turns it into the processor's identifier text.
    ''' </summary>
    Public Shared ReadOnly Property CPUModel() As String
        Get
            ' Only processor 0 is read.
            Return CStr(Registry.GetRegKey(Microsoft.Win32.RegistryHive.LocalMachine, "HARDWARE\DESCRIPTION\SYSTEM\CentralProcessor\0", "Identifier"))
        End Get
    End Property
    Public Shared ReadOnly Property CPUSpeed() As String
        Get
            ' Processor 0's speed in MHz as recorded in the registry, converted to text.
            Return CStr(Registry.GetRegKey(Microsoft.Win32.RegistryHive.LocalMachine, "HARDWARE\DESCRIPTION\SYSTEM\CentralProcessor\0", "~MHz"))
        End Get
    End Property
    ''' <summary>
    ''' GlobalMemoryStatus reports sizes in bytes.
    ''' </summary>
    Public Shared ReadOnly Property PageFileSize() As Long
        Get
            ' A newly declared structure starts with every field at zero, and GlobalMemoryStatus
            ' then fills it. Each getter takes its own snapshot, so reading PhysicalMemory and
            ' then AvailableMemory gives two separate moments that need not agree.
            Dim mMem As MemoryStatus
            GlobalMemoryStatus(mMem)
            ' ToUInt64 reads the pointer-sized count as an unsigned value, and CLng then turns it
            ' into the property's signed Long.
            Return CLng(mMem.dwTotalPageFile.ToUInt64())
        End Get
    End Property
    Public Shared ReadOnly Property PhysicalMemory() As Long
        Get
            Dim mMem As MemoryStatus
            GlobalMemoryStatus(mMem)
            Return CLng(mMem.dwTotalPhys.ToUInt64())
        End Get
    End Property
    Public Shared ReadOnly Property AvailableMemory() As Long
        Get
            Dim mMem As MemoryStatus
            GlobalMemoryStatus(mMem)
            ' Available physical memory changes from call to call, so callers should not cache
            ' this value as if it were fixed.
            Return CLng(mMem.dwAvailPhys.ToUInt64())
        End Get
    End Property
    Public Shared ReadOnly Property VidCardModel() As String
        Get
            ' The \Device\Video0 value holds a full registry path beginning
            ' \Registry\Machine\. Stripping that prefix leaves a path relative to
            ' HKEY_LOCAL_MACHINE.
            Dim strRet As String = CStr(Registry.GetRegKey(Microsoft.Win32.RegistryHive.LocalMachine, "HARDWARE\DEVICEMAP\VIDEO", "\Device\Video0"))
            ' String.Replace is case-sensitive. The prefix is removed only when its case matches
            ' exactly. Otherwise the full path is passed on unchanged.
            Return CStr(Registry.GetRegKey(Microsoft.Win32.RegistryHive.LocalMachine, strRet.Replace("\Registry\Machine\", ""), "Device Description"))
        End Get
    End Property
    Public Shared ReadOnly Property VidCardDriver() As String
        Get
            ' Each of the video properties repeats the \Device\Video0 lookup on its own, so they
            ' resolve the same adapter key separately on every read.
            Dim strRet As String = CStr(Registry.GetRegKey(Microsoft.Win32.RegistryHive.LocalMachine, "HARDWARE\DEVICEMAP\VIDEO", "\Device\Video0"))
            ' InstalledDisplayDrivers is a multi-string value, and only its first entry is
            ' returned.
            Return (CType(Registry.GetRegKey(Microsoft.Win32.RegistryHive.LocalMachine, strRet.Replace("\Registry\Machine\", ""), "InstalledDisplayDrivers"), String()))(0)
        End Get
    End Property
    Public Shared ReadOnly Property VidCardVidMemory() As Integer
        Get
            Dim strRet As String = CStr(Registry.GetRegKey(Microsoft.Win32.RegistryHive.LocalMachine, "HARDWARE\DEVICEMAP\VIDEO", "\Device\Video0"))
            ' The first four bytes of the binary value are read as an unsigned byte count.
            ' Dividing by 1024 twice gives MiB as a Double, and CInt rounds it to the nearest
            ' integer, with halves going to the even value. For example, 134217728 bytes gives
            ' 128, 1572864 bytes (1.5) gives 2, and 2621440 bytes (2.5) also gives 2.
            Return CInt(BitConverter.ToUInt32(CType(Registry.GetRegKey(Microsoft.Win32.RegistryHive.LocalMachine, strRet.Replace("\Registry\Machine\", ""), "HardwareInformation.MemorySize"), Byte()), 0) / 1024 / 1024)
        End Get
    End Property
    ''' <summary>
    ''' UserName, DomainName and ComputerName pass straight through to System.Environment. They are
    ''' read again on every call.
    ''' </summary>
    Public Shared ReadOnly Property UserName() As String
        Get
            Return System.Environment.UserName
        End Get
    End Property
    Public Shared ReadOnly Property DomainName() As String
        Get
            Return System.Environment.UserDomainName
        End Get
    End Property
    Public Shared ReadOnly Property ComputerName() As String
        Get
            Return System.Environment.MachineName
        End Get
    End Property
End Class
