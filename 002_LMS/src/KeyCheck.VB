Option Strict Off
Option Explicit On 

Imports System
Imports System.Runtime.InteropServices
Imports System.Text

Public Class KeyCheck

#Region "Constants"

    ' === Error Code Returned ===
    Public Const SUCCESS As Integer = 0&

    Public Const EXCEPTION_ERR As Integer = 90
    Public Const UNKNOWN_ERR As Integer = 99

#Region "Enumerantd Type"

    Public Enum TRegIDFormat
        fmtDefault = 0
        fmtShowHDDSig = &H1
        fmtShowCPUSig = &H2
        fmtShowBIOSSig = &H4
        fmtShowEthernetSig = &H8
        fmtExtraLarge = &HF
        fmtDiskSerial = &HF
    End Enum

    Public Enum TErrType
        errSuccess = 0
        errError
        errExpire
        errSystemChange
    End Enum
#End Region

    Public Const MAX_REGID As Integer = 140
    Public Const MAX_LICKEY As Integer = 140

    Public Const LOCAL_SRV As Integer = 0
    Public Const NETWORK_SRV As Integer = 1
    ' ==== 

    Public Const DEFAULT_KEY_LOCATION As Integer = 0 'Both local/ network key method

    Public Const DEFAULT_DIALOG_BOX As Integer = 0
    Public Const HTML_DIALOG_BOX As Integer = 1

    Public Const RESTRICT_TERMINAL_SERVER As Integer = 1

    Public Const NETKEY_TIMEOUT As Integer = 60000
    ' === 'Protection Options' ===
    '==== for post initial protection ====
    Public Const BLOCK_MULTI_PROCESSES As Integer = &H1
    Public Const BLOCK_TERMINAL_SERVER As Integer = &H2
    Public Const DETECTION_PROMPT As Integer = &H20

    'Editted on July 23, 2012
    ' === 'Protection Options' ===
    '==== for local & network key settings ====
    Public Const LOCAL_RESTRICT_TERMINAL_SERVER As Integer = &H100
    Public Const LOCAL_RKU As Integer = &H200

    Public Const NETWORK_RESTRICT_TERMINAL_SERVER As Integer = &H10000
    Public Const NETWORK_RKU As Integer = &H20000

    'Editted on Dec 3, 2019
    Public Const SILENT_MODE_FLAG As Integer = &H1
    '==== for local & network key settings ==== 

    Public Const EXPIRED_DATE As Integer = 37
    Public Const EXPIRED_EXEC As Integer = 53
    Public Const ERR_LOAD_KEYDEVICE As Integer = &H13B 'Load of LMS Library failed.
    Public Const ERR_KEYDEVICE As Integer = &H13C 'Device error.
    Public Const ERR_MATCH_KEYDEVICE As Integer = &H13D 'LMS file(s) error.
    Public Const ERR_DISK As Integer = 6
    'Just a dummy variable to indicate that a Windows services soes not update it's execution count(e.g. Outlook.exe, Word.exe, PowerPoint.exe, Excel.exe, and ect.)
    Public Const NO_UPDATING_EXEC_COUNT As UInteger = &H1UI

#End Region

    Public Delegate Sub cbResultProc(ByVal nType As Short, ByVal nErrCode As Short, ByVal strErrStr As String)
    Public Delegate Sub evResultProc(ByVal nType As Integer, ByVal nErrCode As Integer, ByVal strErrStr As String)

    Public Event OnResult As evResultProc
    Public Event OnClientResult As evResultProc

#Region "DLL Definitions"

    Public Structure KeyPropertiesStrc
        <VBFixedString(3), MarshalAs(UnmanagedType.ByValArray, sizeconst:=3)> Public KeyType() As Char
        <VBFixedString(3), MarshalAs(UnmanagedType.ByValArray, sizeconst:=3)> Public LicenseMode() As Char
        <VBFixedString(11), MarshalAs(UnmanagedType.ByValArray, sizeconst:=11)> Public UserID() As Char
        <VBFixedString(4), MarshalAs(UnmanagedType.ByValArray, sizeconst:=4)> Public Reserved1() As Char
        <VBFixedString(4), MarshalAs(UnmanagedType.ByValArray, sizeconst:=4)> Public Reserved2() As Char
        <VBFixedString(4), MarshalAs(UnmanagedType.ByValArray, sizeconst:=4)> Public MaxUser() As Char
        <VBFixedString(5), MarshalAs(UnmanagedType.ByValArray, sizeconst:=5)> Public MaxExec() As Char
        <VBFixedString(5), MarshalAs(UnmanagedType.ByValArray, sizeconst:=5)> Public ExecCount() As Char
        <VBFixedString(4), MarshalAs(UnmanagedType.ByValArray, sizeconst:=4)> Public MaxDay() As Char
        <VBFixedString(4), MarshalAs(UnmanagedType.ByValArray, sizeconst:=4)> Public DayCount() As Char
        <VBFixedString(5), MarshalAs(UnmanagedType.ByValArray, sizeconst:=5)> Public ExpYear() As Char
        <VBFixedString(3), MarshalAs(UnmanagedType.ByValArray, sizeconst:=3)> Public ExpMonth() As Char
        <VBFixedString(3), MarshalAs(UnmanagedType.ByValArray, sizeconst:=3)> Public ExpDay() As Char
        <VBFixedString(9), MarshalAs(UnmanagedType.ByValArray, sizeconst:=9)> Public Options() As Char
        <VBFixedString(9), MarshalAs(UnmanagedType.ByValArray, sizeconst:=9)> Public Modules() As Char
        <VBFixedString(64), MarshalAs(UnmanagedType.ByValArray, sizeconst:=64)> Public KeyData() As Char
        <VBFixedString(1), MarshalAs(UnmanagedType.ByValArray, sizeconst:=1)> Public Null_Renamed() As Char
        <VBFixedString(26), MarshalAs(UnmanagedType.ByValArray, sizeconst:=26)> Public Reserved() As Char
    End Structure

    Private Declare Ansi Function H33 Lib "EKC3220.DLL" (ByVal nSrvIdx As Short, ByVal lKeyID As Integer, ByVal nProgramID As Short) As Short
    Private Declare Ansi Function H33_X64 Lib "EKC6420.DLL" Alias "H33" (ByVal nSrvIdx As Short, ByVal lKeyID As Integer, ByVal nProgramID As Short) As Short
    Private Declare Ansi Function H34 Lib "EKC3220.DLL" (ByVal nSrvIdx As Short) As Short
    Private Declare Ansi Function H34_X64 Lib "EKC6420.DLL" Alias "H34" (ByVal nSrvIdx As Short) As Short
    Private Declare Ansi Function H99 Lib "EKC3220.DLL" (ByVal nSrvIdx As Short) As Short
    Private Declare Ansi Function H99_X64 Lib "EKC6420.DLL" Alias "H99" (ByVal nSrvIdx As Short) As Short

    Private Declare Ansi Function H11 Lib "EKC3220.DLL" (ByVal nSrvIdx As Short, ByVal nCacheFlag As Short) As Short
    Private Declare Ansi Function H11_X64 Lib "EKC6420.DLL" Alias "H11" (ByVal nSrvIdx As Short, ByVal nCacheFlag As Short) As Short

    Private Declare Ansi Function H36 Lib "EKC3220.DLL" (ByVal nSrvIdx As Short, ByVal lKeyID As Integer, ByVal nProgramID As Short, ByVal nModuleID As Short, ByVal nKeyLocation As Short) As Short
    Private Declare Ansi Function H36_X64 Lib "EKC6420.DLL" Alias "H36" (ByVal nSrvIdx As Short, ByVal lKeyID As Integer, ByVal nProgramID As Short, ByVal nModuleID As Short, ByVal nKeyLocation As Short) As Short

    Private Declare Ansi Function H3A Lib "EKC3220.DLL" (ByVal nSrvIdx As Short, ByVal lKeyID As Integer, ByVal nProgramID As Short, ByVal nModuleID As Short, ByVal nKeyLocation As Short, ByVal nDataAddr As Short, ByVal nDataCount As Short, ByVal strKeyData As StringBuilder) As Short
    Private Declare Ansi Function H3A_X64 Lib "EKC6420.DLL" Alias "H3A" (ByVal nSrvIdx As Short, ByVal lKeyID As Integer, ByVal nProgramID As Short, ByVal nModuleID As Short, ByVal nKeyLocation As Short, ByVal nDataAddr As Short, ByVal nDataCount As Short, ByVal strKeyData As StringBuilder) As Short
    Private Declare Ansi Function H3B Lib "EKC3220.DLL" (ByVal nSrvIdx As Short, ByVal lKeyID As Integer, ByVal nProgramID As Short, ByVal nModuleID As Short, ByVal nKeyLocation As Short, ByVal nDataAddr As Short, ByVal nDataCount As Short, ByRef strDataIn As String) As Short
    Private Declare Ansi Function H3B_X64 Lib "EKC6420.DLL" Alias "H3B" (ByVal nSrvIdx As Short, ByVal lKeyID As Integer, ByVal nProgramID As Short, ByVal nModuleID As Short, ByVal nKeyLocation As Short, ByVal nDataAddr As Short, ByVal nDataCount As Short, ByRef strDataIn As String) As Short
    Private Declare Ansi Function H3C Lib "EKC3220.DLL" (ByVal nSrvIdx As Short, ByVal lKeyID As Integer, ByVal nProgramID As Short, ByVal nModuleID As Short, ByVal nKeyLocation As Short, ByVal dwCmd As Short, ByRef KeyProp As KeyPropertiesStrc) As Short
    Private Declare Ansi Function H3C_X64 Lib "EKC6420.DLL" Alias "H3C" (ByVal nSrvIdx As Short, ByVal lKeyID As Integer, ByVal nProgramID As Short, ByVal nModuleID As Short, ByVal nKeyLocation As Short, ByVal dwCmd As Short, ByRef KeyProp As KeyPropertiesStrc) As Short
    Private Declare Ansi Function H3D Lib "EKC3220.DLL" (ByVal nSrvIdx As Short, ByVal lKeyID As Integer, ByVal nProgramID As Short, ByVal nModuleID As Short, ByVal nKeyLocation As Short, ByRef strRKUFile As String, ByVal dwReserved As Short, ByRef KeyProp As KeyPropertiesStrc) As Short
    Private Declare Ansi Function H3D_X64 Lib "EKC6420.DLL" Alias "H3D" (ByVal nSrvIdx As Short, ByVal lKeyID As Integer, ByVal nProgramID As Short, ByVal nModuleID As Short, ByVal nKeyLocation As Short, ByRef strRKUFile As String, ByVal dwReserved As Short, ByRef KeyProp As KeyPropertiesStrc) As Short

    Private Declare Ansi Sub H35 Lib "EKC3220.DLL" (ByVal nSrvIdx As Short, ByVal nErrCode As Short, ByVal strErrStr As StringBuilder)
    Private Declare Sub H35_X64 Lib "EKC6420.DLL" Alias "H35" (ByVal nSrvIdx As Short, ByVal nErrCode As Short, ByVal strErrStr As StringBuilder)

    Private Declare Ansi Function H39 Lib "EKC3220.DLL" (ByVal nSrvIdx As Short, ByVal lKeyID As Integer, ByVal nProgramID As Short, ByVal nModuleID As Short, ByVal nKeyLocation As Short, ByRef KeyProp As KeyPropertiesStrc) As Short
    Private Declare Ansi Function H39_X64 Lib "EKC6420.DLL" Alias "H39" (ByVal nSrvIdx As Short, ByVal lKeyID As Integer, ByVal nProgramID As Short, ByVal nModuleID As Short, ByVal nKeyLocation As Short, ByRef KeyProp As KeyPropertiesStrc) As Short

    Private Declare Ansi Function H5F Lib "EKC3220.DLL" (ByVal nSrvIdx As Short, ByVal lKeyID As Integer, ByVal nProgramID As Short, ByVal nKeyLocation As Short, ByVal strDestroyCode As StringBuilder) As Short
    Private Declare Ansi Function H5F_X64 Lib "EKC6420.DLL" Alias "H5F" (ByVal nSrvIdx As Short, ByVal lKeyID As Integer, ByVal nProgramID As Short, ByVal nKeyLocation As Short, ByVal strDestroyCode As StringBuilder) As Short

    Private Declare Ansi Function H5E Lib "EKC3220.DLL" (ByVal nSrvIdx As Short, ByVal lKeyID As Integer, ByVal nProgramID As Short, ByVal nKeyLocation As Short, ByRef strRegIDTran As String, ByVal strLicKey As StringBuilder) As Short
    Private Declare Ansi Function H5E_X64 Lib "EKC6420.DLL" Alias "H5E" (ByVal nSrvIdx As Short, ByVal lKeyID As Integer, ByVal nProgramID As Short, ByVal nKeyLocation As Short, ByRef strRegIDTran As String, ByVal strLicKey As StringBuilder) As Short

    Private Declare Ansi Function H67 Lib "EKC3220.DLL" (ByVal nSrvIdx As Short, ByVal lKeyID As Integer, ByVal nProgramID As Short, ByVal nModuleID As Short, ByVal nKeyLocation As Short, ByRef strInitLicKey As String, ByVal strRegID As StringBuilder, ByVal dwCmd As Short, ByVal dwRegIDFormat As Short) As Short
    Private Declare Ansi Function H67_X64 Lib "EKC6420.DLL" Alias "H67" (ByVal nSrvIdx As Short, ByVal lKeyID As Integer, ByVal nProgramID As Short, ByVal nModuleID As Short, ByVal nKeyLocation As Short, ByRef strInitLicKey As String, ByVal strRegID As StringBuilder, ByVal dwCmd As Short, ByVal dwRegIDFormat As Short) As Short

    Private Declare Ansi Function H37 Lib "EKC3220.DLL" (ByVal nSrvIdx As Short, ByVal lKeyID As Integer, ByVal nProgramID As Short, ByVal nModuleID As Short, ByVal nKeyLocation As Short, ByVal nIntervals As Integer, ByVal dwCmd As Short, ByVal fnCallback As cbResultProc) As Short
    Private Declare Ansi Function H37_X64 Lib "EKC6420.DLL" Alias "H37" (ByVal nSrvIdx As Short, ByVal lKeyID As Integer, ByVal nProgramID As Short, ByVal nModuleID As Short, ByVal nKeyLocation As Short, ByVal nIntervals As Integer, ByVal dwCmd As Short, ByVal fnCallback As cbResultProc) As Short

    Private Declare Ansi Function H78 Lib "EKC3220.DLL" (ByVal nSrvIdx As Short, ByVal lKeyID As Integer, ByVal nProgramID As Short, ByVal nModuleID As Short, ByVal nKeyLocation As Short, ByRef strKeyValueCode As String) As Short
    Private Declare Ansi Function H78_X64 Lib "EKC6420.DLL" Alias "H78" (ByVal nSrvIdx As Short, ByVal lKeyID As Integer, ByVal nProgramID As Short, ByVal nModuleID As Short, ByVal nKeyLocation As Short, ByRef strKeyValueCode As String) As Short

    Private Declare Ansi Function H79 Lib "EKC3220.DLL" (ByVal nSrvIdx As Short, ByVal lKeyID As Integer, ByVal nProgramID As Short, ByVal nModuleID As Short, ByVal nKeyLocation As Short, ByVal wKey As Integer) As Integer
    Private Declare Ansi Function H79_X64 Lib "EKC6420.DLL" Alias "H79" (ByVal nSrvIdx As Short, ByVal lKeyID As Integer, ByVal nProgramID As Short, ByVal nModuleID As Short, ByVal nKeyLocation As Short, ByVal wKey As Integer) As Integer

    Private Declare Ansi Function H46 Lib "EKC3220.DLL" (ByVal nType As Short, ByRef strFileName As String, ByVal dwCodeSize As Integer, ByRef strKey As String, ByRef strIV As String, ByVal dwReserved As Integer, ByVal dwCmd As Short) As Short
    Private Declare Ansi Function H46_X64 Lib "EKC6420.DLL" Alias "H46" (ByVal nType As Short, ByRef strFileName As String, ByVal dwCodeSize As Integer, ByRef strKey As String, ByRef strIV As String, ByVal dwReserved As Integer, ByVal dwCmd As Short) As Short

    Private Declare Ansi Function H4C Lib "EKC3220.DLL" (ByVal nSrvIdx As Short, ByRef strConfigFile As String) As Short
    Private Declare Ansi Function H4C_X64 Lib "EKC6420.DLL" Alias "H4C" (ByVal nSrvIdx As Short, ByRef strConfigFile As String) As Short

    Private Declare Ansi Function H4D Lib "EKC3220.DLL" (ByVal nSrvIdx As Short, ByRef strServerAddress As String, ByVal nServerPort As Integer, ByRef strServerHost As String, ByRef strReserved As String, ByRef strServerAddress2 As String, ByVal nServerPort2 As Integer, ByRef strServerHost2 As String, ByRef strReserved2 As String, ByRef strServerAddress3 As String, ByVal nServerPort3 As Integer, ByRef strServerHost3 As String, ByRef strReserved3 As String, ByRef strServerAddress4 As String, ByVal nServerPort4 As Integer, ByRef strServerHost4 As String, ByRef strReserved4 As String, ByVal nTimeOut As Integer, ByVal dwCmd As Short) As Short
    Private Declare Ansi Function H4D_X64 Lib "EKC6420.DLL" Alias "H4D" (ByVal nSrvIdx As Short, ByRef strServerAddress As String, ByVal nServerPort As Integer, ByRef strServerHost As String, ByRef strReserved As String, ByRef strServerAddress2 As String, ByVal nServerPort2 As Integer, ByRef strServerHost2 As String, ByRef strReserved2 As String, ByRef strServerAddress3 As String, ByVal nServerPort3 As Integer, ByRef strServerHost3 As String, ByRef strReserved3 As String, ByRef strServerAddress4 As String, ByVal nServerPort4 As Integer, ByRef strServerHost4 As String, ByRef strReserved4 As String, ByVal nTimeOut As Integer, ByVal dwCmd As Short) As Short

    Private Declare Ansi Function H47 Lib "EKC3220.DLL" (ByVal nSrvIdx As Short) As Short
    Private Declare Ansi Function H47_X64 Lib "EKC6420.DLL" Alias "H47" (ByVal nSrvIdx As Short) As Short

    Private Declare Ansi Function H48 Lib "EKC3220.DLL" (ByVal nSrvIdx As Short, ByVal lKeyID As Integer, ByVal nProgramID As Short, ByVal nModuleID As Short, ByVal nKeyLocation As Short, ByRef strAppName As String, ByRef strModuleName As String, ByVal dwCmd As Short) As Short
    Private Declare Ansi Function H48_X64 Lib "EKC6420.DLL" Alias "H48" (ByVal nSrvIdx As Short, ByVal lKeyID As Integer, ByVal nProgramID As Short, ByVal nModuleID As Short, ByVal nKeyLocation As Short, ByRef strAppName As String, ByRef strModuleName As String, ByVal dwCmd As Short) As Short

    Private Declare Ansi Function H49 Lib "EKC3220.DLL" (ByVal nSrvIdx As Short, ByVal lKeyID As Integer, ByVal nProgramID As Short, ByVal nModuleID As Short, ByVal nKeyLocation As Short) As Short
    Private Declare Ansi Function H49_X64 Lib "EKC6420.DLL" Alias "H49" (ByVal nSrvIdx As Short, ByVal lKeyID As Integer, ByVal nProgramID As Short, ByVal nModuleID As Short, ByVal nKeyLocation As Short) As Short

    Private Declare Ansi Function H55 Lib "EKC3220.DLL" (ByVal nSrvIdx As Short, ByVal lKeyID As Integer, ByVal nProgramID As Short, ByVal nModuleID As Short, ByVal nIntervals As Integer, ByVal wReserved As Short) As Short
    Private Declare Ansi Function H55_X64 Lib "EKC6420.DLL" Alias "H55" (ByVal nSrvIdx As Short, ByVal lKeyID As Integer, ByVal nProgramID As Short, ByVal nModuleID As Short, ByVal nIntervals As Integer, ByVal wReserved As Short) As Short

    Private Declare Ansi Function H6A Lib "EKC3220.DLL" (ByVal nSrvIdx As Short, ByVal lKeyID As Integer, ByVal nProgramID As Short, ByVal nModuleID As Short, ByVal nKeyLocation As Short, ByRef strInitLicKey As String, ByVal strRegID As StringBuilder, ByVal dwRegIDFormat As Short) As Short
    Private Declare Ansi Function H6A_X64 Lib "EKC6420.DLL" Alias "H6A" (ByVal nSrvIdx As Short, ByVal lKeyID As Integer, ByVal nProgramID As Short, ByVal nModuleID As Short, ByVal nKeyLocation As Short, ByRef strInitLicKey As String, ByVal strRegID As StringBuilder, ByVal dwRegIDFormat As Short) As Short

    Private Declare Ansi Function H5B Lib "EKC3220.DLL" (ByVal nSrvIdx As Short, ByVal lKeyID As Integer, ByVal nProgramID As Short, ByVal nModuleID As Short, ByVal nKeyLocation As Short, ByRef strLicKey As String) As Short
    Private Declare Ansi Function H5B_X64 Lib "EKC6420.DLL" Alias "H5B" (ByVal nSrvIdx As Short, ByVal lKeyID As Integer, ByVal nProgramID As Short, ByVal nModuleID As Short, ByVal nKeyLocation As Short, ByRef strLicKey As String) As Short

    Private Declare Ansi Function H5C Lib "EKC3220.DLL" (ByVal nSrvIdx As Short, ByVal lKeyID As Integer, ByVal nProgramID As Short, ByVal nModuleID As Short, ByVal nKeyLocation As Short, ByRef strLicKey As String) As Short
    Private Declare Ansi Function H5C_X64 Lib "EKC6420.DLL" Alias "H5C" (ByVal nSrvIdx As Short, ByVal lKeyID As Integer, ByVal nProgramID As Short, ByVal nModuleID As Short, ByVal nKeyLocation As Short, ByRef strLicKey As String) As Short

    Private Declare Ansi Function H81 Lib "EKC3220.DLL" (ByVal hWnd As Integer, ByRef strAppPath As String, ByVal lKeyID As Integer, ByVal nProgramID As Short, ByVal nModuleID As Short, ByRef strSystemImageFile As String) As Boolean
    Private Declare Ansi Function H81_X64 Lib "EKC6420.DLL" Alias "H81" (ByVal hWnd As Integer, ByRef strAppPath As String, ByVal lKeyID As Integer, ByVal nProgramID As Short, ByVal nModuleID As Short, ByRef strSystemImageFile As String) As Boolean

    Private Declare Ansi Function H82 Lib "EKC3220.DLL" (ByVal hWnd As Integer, ByRef strAppPath As String, ByVal lKeyID As Integer, ByVal nProgramID As Short, ByVal nModuleID As Short, ByVal nKeyLocation As Short, ByRef strInitLicKey As String, ByRef strLicText As String, ByRef strPmtText As String, ByRef strRegText As String, ByRef strLimText As String, ByRef strExpText As String, ByRef strInfMsg As String, ByVal dwTextOptions As Integer, ByVal dwLockOptions As Integer, ByVal dwLocalIntervals As Integer, ByRef strLocalRKUFile As String, ByRef strModuleName As String) As Boolean
    Private Declare Ansi Function H82_X64 Lib "EKC6420.DLL" Alias "H82" (ByVal hWnd As Integer, ByRef strAppPath As String, ByVal lKeyID As Integer, ByVal nProgramID As Short, ByVal nModuleID As Short, ByVal nKeyLocation As Short, ByRef strInitLicKey As String, ByRef strLicText As String, ByRef strPmtText As String, ByRef strRegText As String, ByRef strLimText As String, ByRef strExpText As String, ByRef strInfMsg As String, ByVal dwTextOptions As Integer, ByVal dwLockOptions As Integer, ByVal dwLocalIntervals As Integer, ByRef strLocalRKUFile As String, ByRef strModuleName As String) As Boolean

    Private Declare Ansi Function H83 Lib "EKC3220.DLL" (ByVal hWnd As Integer, ByRef strAppPath As String, ByVal lKeyID As Integer, ByVal nProgramID As Short, ByVal nModuleID As Short, ByVal nKeyLocation As Short, ByRef strLimText As String, ByRef strExpText As String, ByRef strInfMsg As String, ByVal dwTextOptions As Integer, ByVal dwLockOptions As Integer, ByVal dwServerIntervals As Integer, ByRef strServerRKUFile As String, ByRef strModuleName As String, ByRef strNetConfigFile As String) As Boolean
    Private Declare Ansi Function H83_X64 Lib "EKC6420.DLL" Alias "H83" (ByVal hWnd As Integer, ByRef strAppPath As String, ByVal lKeyID As Integer, ByVal nProgramID As Short, ByVal nModuleID As Short, ByVal nKeyLocation As Short, ByRef strLimText As String, ByRef strExpText As String, ByRef strInfMsg As String, ByVal dwTextOptions As Integer, ByVal dwLockOptions As Integer, ByVal dwServerIntervals As Integer, ByRef strServerRKUFile As String, ByRef strModuleName As String, ByRef strNetConfigFile As String) As Boolean

    Private Declare Ansi Function H84 Lib "EKC3220.DLL" (ByVal hWnd As Integer, ByRef strAppPath As String, ByVal lKeyID As Integer, ByVal nProgramID As Short, ByVal nModuleID As Short, ByVal nLocalKeyLocation As Short, ByVal nServerKeyLocation As Short, ByRef strInitLicKey As String, ByRef strLicText As String, ByRef strLocalPmtText As String, ByRef strLocalRegText As String, ByRef strLimText As String, ByRef strExpText As String, ByRef strInfMsg As String, ByVal dwTextOptions As Integer, ByVal dwLockOptions As Integer, ByVal dwLocalIntervals As Integer, ByVal dwServerIntervals As Integer, ByRef strLocalRKUFile As String, ByRef strServerRKUFile As String, ByRef strModuleName As String, ByRef strNetConfigFile As String) As Boolean
    Private Declare Ansi Function H84_X64 Lib "EKC6420.DLL" Alias "H84" (ByVal hWnd As Integer, ByRef strAppPath As String, ByVal lKeyID As Integer, ByVal nProgramID As Short, ByVal nModuleID As Short, ByVal nLocalKeyLocation As Short, ByVal nServerKeyLocation As Short, ByRef strInitLicKey As String, ByRef strLicText As String, ByRef strLocalPmtText As String, ByRef strLocalRegText As String, ByRef strLimText As String, ByRef strExpText As String, ByRef strInfMsg As String, ByVal dwTextOptions As Integer, ByVal dwLockOptions As Integer, ByVal dwLocalIntervals As Integer, ByVal dwServerIntervals As Integer, ByRef strLocalRKUFile As String, ByRef strServerRKUFile As String, ByRef strModuleName As String, ByRef strNetConfigFile As String) As Boolean

    Private Declare Ansi Function H42 Lib "EKC3220.DLL" (ByVal nSrvIdx As Short, ByVal lKeyID As Integer, ByVal nProgramID As Short, ByVal nModuleID As Short, ByRef strModuleName As String, ByVal dwCmd As Short) As Short
    Private Declare Ansi Function H42_X64 Lib "EKC6420.DLL" Alias "H42" (ByVal nSrvIdx As Short, ByVal lKeyID As Integer, ByVal nProgramID As Short, ByVal nModuleID As Short, ByRef strModuleName As String, ByVal dwCmd As Short) As Short

    Private Declare Ansi Sub H9A Lib "EKC3220.DLL" (ByRef strAppPath As String)
    Private Declare Sub H9A_X64 Lib "EKC6420.DLL" Alias "H9A" (ByRef strAppPath As String)
    Private Declare Ansi Sub H9B Lib "EKC3220.DLL" (ByVal nIntervals As Integer)
    Private Declare Sub H9B_X64 Lib "EKC6420.DLL" Alias "H9B" (ByVal nIntervals As Integer)
    Private Declare Ansi Sub H9C Lib "EKC3220.DLL" (ByRef strWebServiceURL As String)
    Private Declare Sub H9C_X64 Lib "EKC6420.DLL" Alias "H9C" (ByRef strWebServiceURL As String)

    Private Declare Ansi Sub HFB Lib "EKC3220.DLL" (ByVal nSrvIdx As Short, ByVal lKeyIDEx1 As UInteger, ByRef lUserIdEx1 As String, ByVal dwCmd As Short)
    Private Declare Sub HFB_X64 Lib "EKC6420.DLL" Alias "HFB" (ByVal nSrvIdx As Short, ByVal lKeyIDEx1 As UInteger, ByRef lUserIdEx1 As String, ByVal dwCmd As Short)
    Private Declare Ansi Sub HA0 Lib "EKC3220.DLL" (ByVal nSrvIdx As Short, ByRef strWebServiceURL As String)
    Private Declare Sub HA0_X64 Lib "EKC6420.DLL" Alias "HA0" (ByVal nSrvIdx As Short, ByRef strWebServiceURL As String)
#End Region


#Region "DLL Class Wrapper"

    Protected m_strInitLicenseKey As String

    'Methods for HPKIR_OpenKeySrv
    Public Function OpenKeySrv(ByVal nSrvType As Integer) As Boolean
        OpenKeySrv = False
        Try
            InitResProp()

            If EnvironmentIsInWin64Bit() = True Then
                m_nErrCode = H33_X64(nSrvType, m_lKeyID, m_nProgramID)
            Else
                m_nErrCode = H33(nSrvType, m_lKeyID, m_nProgramID)
            End If

            m_strErrStr = GetErrStr(m_nErrCode)
            If m_nErrCode = SUCCESS Then OpenKeySrv = True
        Catch exp As Exception
            HandleException(exp.Message)
        End Try
    End Function

    'Methods for H11_X64
    Public Function SetKeyCache(ByVal dwFlag As Integer) As Integer
        If EnvironmentIsInWin64Bit() = True Then
            SetKeyCache = H11_X64(m_nSrvIdx, dwFlag)
        Else
            SetKeyCache = H11(m_nSrvIdx, dwFlag)
        End If
    End Function

    'Methods for HPKIR_CloseKeySrv
    Public Sub CloseKeySrv(ByVal nSrvType As Integer)

        Try
            InitResProp()

            If EnvironmentIsInWin64Bit() = True Then
                m_nErrCode = H34_X64(nSrvType)
            Else
                m_nErrCode = H34(nSrvType)
            End If

            m_strErrStr = GetErrStr(m_nErrCode)
        Catch exp As Exception
            HandleException(exp.Message)
        End Try
    End Sub

    'Methods for HPKIR_TerminateKeySrv
    'Not Operational. Don't use it.
    Public Function TerminateKeySrv(ByVal nSrvType As Integer) As Boolean

        TerminateKeySrv = False
        Try
            InitResProp()

            If EnvironmentIsInWin64Bit() = True Then
                m_nErrCode = H99_X64(nSrvType)
            Else
                m_nErrCode = H99(nSrvType)
            End If

            m_strErrStr = GetErrStr(m_nErrCode)
            If m_nErrCode = SUCCESS Then TerminateKeySrv = True
        Catch exp As Exception
            HandleException(exp.Message)
        End Try
    End Function

    'Methods for HPKIR_UpdateLimitKey
    Public Function UpdateLimitKey(Optional ByVal dwCmd As Integer = 0) As Boolean
        Dim KeyProp As KeyPropertiesStrc

        UpdateLimitKey = False
        Try
            InitResProp()

            If EnvironmentIsInWin64Bit() = True Then
                m_nErrCode = H3C_X64(m_nSrvIdx, m_lKeyID, m_nProgramID, m_nModuleID, m_nKeyLocation, dwCmd, KeyProp)
            Else
                m_nErrCode = H3C(m_nSrvIdx, m_lKeyID, m_nProgramID, m_nModuleID, m_nKeyLocation, dwCmd, KeyProp)
            End If

            m_strErrStr = GetErrStr(m_nErrCode)
            If m_nErrCode = SUCCESS Then
                KeyPropStrcToKeyProp(KeyProp)
                UpdateLimitKey = True
            End If
        Catch exp As Exception
            HandleException(exp.Message)
            UpdateLimitKey = False
        End Try
    End Function

    'Methods for HPKIR_UpdateRemoteKey
    Public Function UpdateRemoteKey(ByVal strRKUFile As String, Optional ByVal dwReserved As Integer = 0) As Boolean
        Dim KeyProp As KeyPropertiesStrc

        UpdateRemoteKey = False
        Try
            InitResProp()

            If EnvironmentIsInWin64Bit() = True Then
                m_nErrCode = H3D_X64(m_nSrvIdx, m_lKeyID, m_nProgramID, m_nModuleID, m_nKeyLocation, strRKUFile, dwReserved, KeyProp)
            Else
                m_nErrCode = H3D(m_nSrvIdx, m_lKeyID, m_nProgramID, m_nModuleID, m_nKeyLocation, strRKUFile, dwReserved, KeyProp)
            End If

            m_strErrStr = GetErrStr(m_nErrCode)
            If m_nErrCode = SUCCESS Then
                KeyPropStrcToKeyProp(KeyProp)
                UpdateRemoteKey = True
            End If
        Catch exp As Exception
            HandleException(exp.Message)
            UpdateRemoteKey = False
        End Try
    End Function

    'Methods for HPKIR_GetKeyValue
    Public Function GetKeyValue(ByVal wKey As Integer) As Integer
        Try
            InitResProp()

            If EnvironmentIsInWin64Bit() = True Then
                GetKeyValue = H79_X64(m_nSrvIdx, m_lKeyID, m_nProgramID, m_nModuleID, m_nKeyLocation, wKey)
            Else
                GetKeyValue = H79(m_nSrvIdx, m_lKeyID, m_nProgramID, m_nModuleID, m_nKeyLocation, wKey)
            End If

        Catch exp As Exception
            GetKeyValue = 0
            HandleException(exp.Message)
        End Try
    End Function

    'Methods for HPKIR_SetKeyValue
    Public Function SetKeyValue() As Boolean
        SetKeyValue = False
        Try
            InitResProp()

            If EnvironmentIsInWin64Bit() = True Then
                m_nErrCode = H78_X64(m_nSrvIdx, m_lKeyID, m_nProgramID, m_nModuleID, m_nKeyLocation, m_strKeyValueCode)
            Else
                m_nErrCode = H78(m_nSrvIdx, m_lKeyID, m_nProgramID, m_nModuleID, m_nKeyLocation, m_strKeyValueCode)
            End If

            m_strErrStr = GetErrStr(m_nErrCode)
            If m_nErrCode = SUCCESS Then SetKeyValue = True
        Catch exp As Exception
            SetKeyValue = False
            HandleException(exp.Message)
        End Try
    End Function

    'Methods for HPKIR_CheckProcess
    Public Function CheckProcess(ByVal strModuleName As String, ByVal dwCmd As Integer) As Integer
        Try
            InitResProp()

            If EnvironmentIsInWin64Bit() = True Then
                m_nErrCode = H42_X64(m_nSrvIdx, m_lKeyID, m_nProgramID, m_nModuleID, strModuleName, dwCmd)
            Else
                m_nErrCode = H42(m_nSrvIdx, m_lKeyID, m_nProgramID, m_nModuleID, strModuleName, dwCmd)
            End If

            m_strErrStr = GetErrStr(m_nErrCode)
            CheckProcess = m_nErrCode
        Catch exp As Exception
            HandleException(exp.Message)
            CheckProcess = EXCEPTION_ERR
        End Try
    End Function

    'Methods for H81
    Public Function InstantProtection(ByVal hWnd As Integer) As Boolean
        Try
            InitResProp()

            If EnvironmentIsInWin64Bit() = True Then
                InstantProtection = H81_X64(hWnd, m_strAppPath, m_lKeyID, m_nProgramID, m_nModuleID, m_strSystemImageFile)
            Else
                InstantProtection = H81(hWnd, m_strAppPath, m_lKeyID, m_nProgramID, m_nModuleID, m_strSystemImageFile)
            End If

        Catch exp As Exception
            HandleException(exp.Message)
            InstantProtection = False
        End Try
    End Function

    'Methods for HPKIL_InstantLocalKey
    Public Function InstantLocalKey(ByVal hWnd As Integer, ByVal nDialogBoxStyle As Integer, ByVal nKeyLocation As Integer, Optional ByVal strLicText As String = "", Optional ByVal strPmtText As String = "", Optional ByVal strRegText As String = "", Optional ByVal strLimText As String = "", Optional ByVal strExpText As String = "", Optional ByVal strInfMsg As String = "", Optional ByVal dwTextOptions As Integer = 0, Optional ByVal dwLockOptions As Integer = 0, Optional ByVal dwLocalIntervals As Integer = 0, Optional ByVal strLocalRKUFile As String = "UPDATE.ENC", Optional ByVal strModuleName As String = "") As Boolean
        Dim dwHTMLDialog As Integer
        Try
            InitResProp()
            If nDialogBoxStyle = HTML_DIALOG_BOX Then
                dwHTMLDialog = SILENT_MODE_FLAG << 24 'Editted on Dec 3, 2019
            Else
                dwHTMLDialog = DEFAULT_DIALOG_BOX
            End If

            If EnvironmentIsInWin64Bit() = True Then
                InstantLocalKey = H82_X64(hWnd, m_strAppPath, m_lKeyID, m_nProgramID, m_nModuleID, nKeyLocation, m_strInitLicenseKey, strLicText, strPmtText, strRegText, strLimText, strExpText, strInfMsg, dwTextOptions Or dwHTMLDialog, dwLockOptions, dwLocalIntervals, strLocalRKUFile, strModuleName)
            Else
                InstantLocalKey = H82(hWnd, m_strAppPath, m_lKeyID, m_nProgramID, m_nModuleID, nKeyLocation, m_strInitLicenseKey, strLicText, strPmtText, strRegText, strLimText, strExpText, strInfMsg, dwTextOptions Or dwHTMLDialog, dwLockOptions, dwLocalIntervals, strLocalRKUFile, strModuleName)
            End If

        Catch exp As Exception
            HandleException(exp.Message)
            InstantLocalKey = False
        End Try
    End Function

    'Methods for HPKIP_InstantNetworkKey
    Public Function InstantNetworkKey(ByVal hWnd As Integer, ByVal nDialogBoxStyle As Integer, ByVal nKeyLocation As Integer, Optional ByVal strLimText As String = "", Optional ByVal strExpText As String = "", Optional ByVal strInfMsg As String = "", Optional ByVal dwTextOptions As Integer = 0, Optional ByVal dwLockOptions As Integer = 0, Optional ByVal dwServerIntervals As Integer = 0, Optional ByVal strServerRKUFile As String = "UPDATE.ENC", Optional ByVal strModuleName As String = "", Optional ByVal strNetConfigFile As String = "NETKEY.INI") As Boolean
        Dim dwHTMLDialog As Integer
        Try
            InitResProp()
            If nDialogBoxStyle = HTML_DIALOG_BOX Then
                dwHTMLDialog = SILENT_MODE_FLAG << 24 'Editted on Dec 3, 2019
            Else
                dwHTMLDialog = DEFAULT_DIALOG_BOX
            End If

            If EnvironmentIsInWin64Bit() = True Then
                InstantNetworkKey = H83_X64(hWnd, m_strAppPath, m_lKeyID, m_nProgramID, m_nModuleID, nKeyLocation, strLimText, strExpText, strInfMsg, dwTextOptions Or dwHTMLDialog, dwLockOptions, dwServerIntervals, strServerRKUFile, strModuleName, strNetConfigFile)
            Else
                InstantNetworkKey = H83(hWnd, m_strAppPath, m_lKeyID, m_nProgramID, m_nModuleID, nKeyLocation, strLimText, strExpText, strInfMsg, dwTextOptions Or dwHTMLDialog, dwLockOptions, dwServerIntervals, strServerRKUFile, strModuleName, strNetConfigFile)
            End If

        Catch exp As Exception
            HandleException(exp.Message)
            InstantNetworkKey = False
        End Try
    End Function

    'Methods for HPKIL_InstantNetworkKey

    Public Function InstantLocalNetworkKey(ByVal hWnd As Integer, ByVal nDialogBoxStyle As Integer, ByVal nLocalKeyLocation As Integer, ByVal nServerKeyLocation As Integer, Optional ByVal strLicText As String = "", Optional ByVal strLocalPmtText As String = "", Optional ByVal strLocalRegText As String = "", Optional ByVal strLimText As String = "", Optional ByVal strExpText As String = "", Optional ByVal strInfMsg As String = "", Optional ByVal dwTextOptions As Integer = 0, Optional ByVal dwLockOptions As Integer = 0, Optional ByVal dwLocalIntervals As Integer = 0, Optional dwServerIntervals As Integer = 0, Optional ByVal strLocalRKUFile As String = "UPDATE.ENC", Optional ByVal strServerRKUFile As String = "UPDATE.ENC", Optional ByVal strModuleName As String = "", Optional ByVal strNetConfigFile As String = "NETKEY.INI") As Boolean
        Dim dwHTMLDialog As Integer
        Try
            InitResProp()
            If nDialogBoxStyle = HTML_DIALOG_BOX Then
                dwHTMLDialog = SILENT_MODE_FLAG << 24 'Editted on Dec 3, 2019
            Else
                dwHTMLDialog = DEFAULT_DIALOG_BOX
            End If

            If EnvironmentIsInWin64Bit() = True Then
                InstantLocalNetworkKey = H84_X64(hWnd, m_strAppPath, m_lKeyID, m_nProgramID, m_nModuleID, nLocalKeyLocation, nServerKeyLocation, m_strInitLicenseKey, strLicText, strLocalPmtText, strLocalRegText, strLimText, strExpText, strInfMsg, dwTextOptions Or dwHTMLDialog, dwLockOptions, dwLocalIntervals, dwServerIntervals, strLocalRKUFile, strServerRKUFile, strModuleName, strNetConfigFile)
            Else
                InstantLocalNetworkKey = H84(hWnd, m_strAppPath, m_lKeyID, m_nProgramID, m_nModuleID, nLocalKeyLocation, nServerKeyLocation, m_strInitLicenseKey, strLicText, strLocalPmtText, strLocalRegText, strLimText, strExpText, strInfMsg, dwTextOptions Or dwHTMLDialog, dwLockOptions, dwLocalIntervals, dwServerIntervals, strLocalRKUFile, strServerRKUFile, strModuleName, strNetConfigFile)
            End If

        Catch exp As Exception
            HandleException(exp.Message)
            InstantLocalNetworkKey = False
        End Try
    End Function

    'Methods for HPKIR_SetServerBackgroudCheck
    Public Function SetServerBackgroundCheck(ByVal nIntervals As Integer, ByVal nReserved As Integer) As Boolean
        SetServerBackgroundCheck = False
        Try
            InitResProp()

            If EnvironmentIsInWin64Bit() = True Then
                m_nErrCode = H55_X64(NETWORK_SRV, m_lKeyID, m_nProgramID, m_nKeyLocation, nIntervals, nReserved)
            Else
                m_nErrCode = H55(NETWORK_SRV, m_lKeyID, m_nProgramID, m_nKeyLocation, nIntervals, nReserved)
            End If

            m_strErrStr = GetErrStr(m_nErrCode)
            If m_nErrCode = SUCCESS Then SetServerBackgroundCheck = True
        Catch exp As Exception
            HandleException(exp.Message)
            SetServerBackgroundCheck = False
        End Try
    End Function

    'Methods for HPKIR_NetKeyLogout
    Public Function NetKeyLogout() As Boolean
        NetKeyLogout = False
        Try
            InitResProp()

            If EnvironmentIsInWin64Bit() = True Then
                m_nErrCode = H49_X64(NETWORK_SRV, m_lKeyID, m_nProgramID, m_nModuleID, m_nKeyLocation)
            Else
                m_nErrCode = H49(NETWORK_SRV, m_lKeyID, m_nProgramID, m_nModuleID, m_nKeyLocation)
            End If

            m_strErrStr = GetErrStr(m_nErrCode)
            If m_nErrCode = SUCCESS Then NetKeyLogout = True
        Catch exp As Exception
            HandleException(exp.Message)
            NetKeyLogout = False
        End Try
    End Function

    'Methods for HPKIR_NetKeyLogin
    Public Function NetKeyLogin(ByVal strAppName As String, ByVal strModuleName As String, ByVal dwCmd As Integer) As Boolean

        NetKeyLogin = False
        Try
            InitResProp()

            If EnvironmentIsInWin64Bit() = True Then
                m_nErrCode = H48_X64(NETWORK_SRV, m_lKeyID, m_nProgramID, m_nModuleID, m_nKeyLocation, strAppName, strModuleName, dwCmd)
            Else
                m_nErrCode = H48(NETWORK_SRV, m_lKeyID, m_nProgramID, m_nModuleID, m_nKeyLocation, strAppName, strModuleName, dwCmd)
            End If

            m_strErrStr = GetErrStr(m_nErrCode)
            If m_nErrCode = SUCCESS Then NetKeyLogin = True
        Catch exp As Exception
            HandleException(exp.Message)
            NetKeyLogin = False
        End Try
    End Function

    'Methods for HPKIR_NetKeyDisconnect
    Public Sub NetKeyDisconnect()
        Try
            InitResProp()

            If EnvironmentIsInWin64Bit() = True Then
                H47_X64(NETWORK_SRV)
            Else
                H47(NETWORK_SRV)
            End If
        Catch exp As Exception
            HandleException(exp.Message)
        End Try
    End Sub

    'Methods for HPKIR_NetKeyConnect
    Public Function NetKeyConnect(Optional ByVal nTimeOut As Integer = NETKEY_TIMEOUT) As Boolean
        NetKeyConnect = False
        Try
            InitResProp()

            If EnvironmentIsInWin64Bit() = True Then
                m_nErrCode = H4D_X64(NETWORK_SRV, m_strServerAddress, m_nServerPort, m_strServerHost, String.Empty, m_strServerAddress2, m_nServerPort2, m_strServerHost2, String.Empty, m_strServerAddress3, m_nServerPort3, m_strServerHost3, String.Empty, m_strServerAddress4, m_nServerPort4, m_strServerHost4, String.Empty, nTimeOut, 0)
            Else
                m_nErrCode = H4D(NETWORK_SRV, m_strServerAddress, m_nServerPort, m_strServerHost, String.Empty, m_strServerAddress2, m_nServerPort2, m_strServerHost2, String.Empty, m_strServerAddress3, m_nServerPort3, m_strServerHost3, String.Empty, m_strServerAddress4, m_nServerPort4, m_strServerHost4, String.Empty, nTimeOut, 0)
            End If

            m_strErrStr = GetErrStr(m_nErrCode)
            If m_nErrCode = SUCCESS Then NetKeyConnect = True
        Catch exp As Exception
            HandleException(exp.Message)
            NetKeyConnect = False
        End Try
    End Function

    'Methods for HPKIR_NetKeyConnect
    Public Function NetKeyConnect(ByVal strConfigFile As String) As Boolean
        NetKeyConnect = False
        Try
            InitResProp()

            If EnvironmentIsInWin64Bit() = True Then
                m_nErrCode = H4C_X64(NETWORK_SRV, strConfigFile)
            Else
                m_nErrCode = H4C(NETWORK_SRV, strConfigFile)
            End If

            m_strErrStr = GetErrStr(m_nErrCode)
            If m_nErrCode = SUCCESS Then NetKeyConnect = True
        Catch exp As Exception
            HandleException(exp.Message)
            NetKeyConnect = False
        End Try
    End Function

    'Methods for HPKIR_DestroyLicense
    Public Function DestroyLicense() As Boolean
        Dim strDestroyCode As New StringBuilder(MAX_REGID + 1)

        DestroyLicense = False
        Try
            InitResProp()
            m_strDestroyCode = String.Empty

            If EnvironmentIsInWin64Bit() = True Then
                m_nErrCode = H5F_X64(m_nSrvIdx, m_lKeyID, m_nProgramID, m_nKeyLocation, strDestroyCode)
            Else
                m_nErrCode = H5F(m_nSrvIdx, m_lKeyID, m_nProgramID, m_nKeyLocation, strDestroyCode)
            End If

            m_strErrStr = GetErrStr(m_nErrCode)
            If m_nErrCode = SUCCESS Then
                m_strDestroyCode = strDestroyCode.ToString
                DestroyLicense = True
            End If
        Catch exp As Exception
            HandleException(exp.Message)
            DestroyLicense = False
        End Try
    End Function

    Public Function RemakeLicense(Optional ByVal dwCmd As Integer = 0) As Boolean
        Dim strRegID As New StringBuilder(MAX_REGID + 1)

        RemakeLicense = False
        Try
            InitResProp()
            m_strRegistrationID = String.Empty

            If EnvironmentIsInWin64Bit() = True Then
                m_nErrCode = H67_X64(m_nSrvIdx, m_lKeyID, m_nProgramID, m_nModuleID, m_nKeyLocation, m_strInitLicenseKey, strRegID, dwCmd, m_dwRegIDFormat)
            Else
                m_nErrCode = H67(m_nSrvIdx, m_lKeyID, m_nProgramID, m_nModuleID, m_nKeyLocation, m_strInitLicenseKey, strRegID, dwCmd, m_dwRegIDFormat)
            End If

            m_strErrStr = GetErrStr(m_nErrCode)
            If m_nErrCode = SUCCESS Then
                m_strRegistrationID = strRegID.ToString()
                RemakeLicense = True
            End If
        Catch exp As Exception
            HandleException(exp.Message)
            RemakeLicense = False
        End Try
    End Function

    Public Sub ResultProc(ByVal nType As Short, ByVal nErrCodeIn As Short, ByVal ptrIn As String)
        RaiseEvent OnResult(nType, nErrCodeIn, ptrIn)
    End Sub
    Public Sub ClientResultProc(ByVal nType As Short, ByVal nErrCodeIn As Short, ByVal ptrIn As String)
        RaiseEvent OnClientResult(nType, nErrCodeIn, ptrIn)
    End Sub
    'Methods for HPKIR_SetBackgroundCheck
    Private m_PrevResultProc As evResultProc = Nothing
    Private m_PrevClientResultProc As evResultProc = Nothing
    Public Function SetBackgroundCheck(ByVal nIntervals As Integer, ByVal dwCmd As Integer, Optional ByVal EventProc As evResultProc = Nothing, Optional ByVal strWebServiceURL As String = "", Optional ByVal lKeyIDEx1 As UInteger = 0, Optional ByVal lUserID As Integer = 0) As Boolean
        Try
            InitResProp()
            If strWebServiceURL <> Nothing And strWebServiceURL <> String.Empty Then
                Dim strUserId As String
                If EnvironmentIsInWin64Bit() = True Then
                    HA0_X64(m_nSrvIdx, strWebServiceURL)
                    strUserId = lUserID.ToString
                    HFB_X64(m_nSrvIdx, lKeyIDEx1, strUserId, 1)
                Else
                    HA0(m_nSrvIdx, strWebServiceURL)
                    strUserId = lUserID.ToString
                    HFB(m_nSrvIdx, lKeyIDEx1, strUserId, 1)
                End If
            End If
            If (EventProc Is Nothing) Then
                If EnvironmentIsInWin64Bit() = True Then
                    m_nErrCode = H37_X64(m_nSrvIdx, m_lKeyID, m_nProgramID, m_nModuleID, m_nKeyLocation, nIntervals, dwCmd, Nothing)
                Else
                    m_nErrCode = H37(m_nSrvIdx, m_lKeyID, m_nProgramID, m_nModuleID, m_nKeyLocation, nIntervals, dwCmd, Nothing)
                End If
            Else
                If m_PrevResultProc Is Nothing Then
                    m_PrevResultProc = EventProc
                Else
                    RemoveHandler OnResult, m_PrevResultProc
                End If
                AddHandler OnResult, EventProc
                If EnvironmentIsInWin64Bit() = True Then
                    m_nErrCode = H37_X64(m_nSrvIdx, m_lKeyID, m_nProgramID, m_nModuleID, m_nKeyLocation, nIntervals, dwCmd, fnCallBack)
                Else
                    m_nErrCode = H37(m_nSrvIdx, m_lKeyID, m_nProgramID, m_nModuleID, m_nKeyLocation, nIntervals, dwCmd, fnCallBack)
                End If

            End If
            m_strErrStr = GetErrStr(m_nErrCode)
            If m_nErrCode = SUCCESS Then
                Return True
            Else
                Return False
            End If

        Catch exp As Exception
            HandleException(exp.Message)
            Return False
        End Try

    End Function

    Public Function SetClientBackgroundCheck(ByVal nIntervals As Integer, ByVal dwCmd As Integer, Optional ByVal EventProc As evResultProc = Nothing, Optional ByVal strWebServiceURL As String = "", Optional ByVal lKeyIDEx1 As UInteger = 0, Optional ByVal lUserID As Integer = 0) As Boolean
        Try
            InitResProp()
            If strWebServiceURL <> Nothing And strWebServiceURL <> String.Empty Then
                Dim strUserId As String
                If EnvironmentIsInWin64Bit() = True Then
                    HA0_X64(NETWORK_SRV, strWebServiceURL)
                    strUserId = lUserID.ToString
                    HFB_X64(NETWORK_SRV, lKeyIDEx1, strUserId, 1)
                Else
                    HA0(NETWORK_SRV, strWebServiceURL)
                    strUserId = lUserID.ToString
                    HFB(NETWORK_SRV, lKeyIDEx1, strUserId, 1)
                End If
            End If

            If (EventProc Is Nothing) Then
                If EnvironmentIsInWin64Bit() = True Then
                    m_nErrCode = H37_X64(NETWORK_SRV, m_lKeyID, m_nProgramID, m_nModuleID, m_nKeyLocation, nIntervals, dwCmd, Nothing)
                Else
                    m_nErrCode = H37(NETWORK_SRV, m_lKeyID, m_nProgramID, m_nModuleID, m_nKeyLocation, nIntervals, dwCmd, Nothing)
                End If
            Else
                If m_PrevClientResultProc Is Nothing Then
                    m_PrevClientResultProc = EventProc
                Else
                    RemoveHandler OnClientResult, m_PrevClientResultProc
                End If
                AddHandler OnClientResult, EventProc
                If EnvironmentIsInWin64Bit() = True Then
                    m_nErrCode = H37_X64(NETWORK_SRV, m_lKeyID, m_nProgramID, m_nModuleID, m_nKeyLocation, nIntervals, dwCmd, fnClientCallBack)
                Else
                    m_nErrCode = H37(NETWORK_SRV, m_lKeyID, m_nProgramID, m_nModuleID, m_nKeyLocation, nIntervals, dwCmd, fnClientCallBack)
                End If
            End If
            m_strErrStr = GetErrStr(m_nErrCode)
            If m_nErrCode = SUCCESS Then
                Return True
            Else
                Return False
            End If
        Catch exp As Exception
            HandleException(exp.Message)
            Return False
        End Try
    End Function

    'Methods for HPKIR_PutKeyData
    Public Function PutKeyData(ByVal nDataAddr As Integer, ByVal nDataCount As Integer, ByVal strDataIn As String) As Boolean
        PutKeyData = False
        Try
            InitResProp()

            If EnvironmentIsInWin64Bit() = True Then
                m_nErrCode = H3B_X64(m_nSrvIdx, m_lKeyID, m_nProgramID, m_nModuleID, m_nKeyLocation, nDataAddr, nDataCount, strDataIn)
            Else
                m_nErrCode = H3B(m_nSrvIdx, m_lKeyID, m_nProgramID, m_nModuleID, m_nKeyLocation, nDataAddr, nDataCount, strDataIn)
            End If

            If m_nErrCode = SUCCESS Then PutKeyData = True
            m_strErrStr = GetErrStr(m_nErrCode)
        Catch exp As Exception
            HandleException(exp.Message)
            PutKeyData = False
        End Try
    End Function


    'Methods for HPKIR_GetKeyData
    Public Function GetKeyData(ByVal nDataAddr As Integer, ByVal nDataCount As Integer) As String
        Dim strKeyData As New StringBuilder(65)

        GetKeyData = String.Empty
        Try
            InitResProp()

            If EnvironmentIsInWin64Bit() = True Then
                m_nErrCode = H3A_X64(m_nSrvIdx, m_lKeyID, m_nProgramID, m_nModuleID, m_nKeyLocation, nDataAddr, nDataCount, strKeyData)
            Else
                m_nErrCode = H3A(m_nSrvIdx, m_lKeyID, m_nProgramID, m_nModuleID, m_nKeyLocation, nDataAddr, nDataCount, strKeyData)
            End If

            m_strErrStr = GetErrStr(m_nErrCode)
            If m_nErrCode = SUCCESS Then GetKeyData = Left(strKeyData.ToString, nDataCount)
        Catch exp As Exception
            HandleException(exp.Message)
            GetKeyData = String.Empty
        End Try
    End Function

    'Methods for HPKIR_GetKeyProperties
    Public Function GetKeyProperties() As Boolean
        Dim KeyProp As KeyPropertiesStrc

        GetKeyProperties = False
        Try
            InitResProp()

            If EnvironmentIsInWin64Bit() = True Then
                m_nErrCode = H39_X64(m_nSrvIdx, m_lKeyID, m_nProgramID, m_nModuleID, m_nKeyLocation, KeyProp)
            Else
                m_nErrCode = H39(m_nSrvIdx, m_lKeyID, m_nProgramID, m_nModuleID, m_nKeyLocation, KeyProp)
            End If

            m_strErrStr = GetErrStr(m_nErrCode)
            If m_nErrCode = SUCCESS Then KeyPropStrcToKeyProp(KeyProp)
            If m_nErrCode = SUCCESS Then GetKeyProperties = True
        Catch exp As Exception
            HandleException(exp.Message)
            GetKeyProperties = False
        End Try
    End Function

    'Methods for HPKIR_CheckKey
    Public Function CheckKey() As Boolean
        CheckKey = False
        Try
            InitResProp()

            If EnvironmentIsInWin64Bit() = True Then
                m_nErrCode = H36_X64(m_nSrvIdx, m_lKeyID, m_nProgramID, m_nModuleID, m_nKeyLocation)
            Else
                m_nErrCode = H36(m_nSrvIdx, m_lKeyID, m_nProgramID, m_nModuleID, m_nKeyLocation)
            End If

            m_strErrStr = GetErrStr(m_nErrCode)
            If m_nErrCode = SUCCESS Then CheckKey = True
        Catch exp As Exception
            HandleException(exp.Message)
            CheckKey = False
        End Try
    End Function

    'Methods for HPKIR_TransferLicense
    Public Function TransferLicense(ByVal strRegIDTran As String) As Boolean
        Dim KeyLicTran As New StringBuilder((MAX_REGID + 1))

        TransferLicense = False
        Try
            InitResProp()
            m_strLicKeyTran = String.Empty

            If EnvironmentIsInWin64Bit() = True Then
                m_nErrCode = H5E_X64(m_nSrvIdx, m_lKeyID, m_nProgramID, m_nKeyLocation, strRegIDTran, KeyLicTran)
            Else
                m_nErrCode = H5E(m_nSrvIdx, m_lKeyID, m_nProgramID, m_nKeyLocation, strRegIDTran, KeyLicTran)
            End If

            m_strErrStr = GetErrStr(m_nErrCode)
            If m_nErrCode = SUCCESS Then
                m_strLicKeyTran = KeyLicTran.ToString
                TransferLicense = True
            End If
        Catch exp As Exception
            HandleException(exp.Message)
            TransferLicense = False
        End Try
    End Function

    'Methods for HPKIR_PutLicKey
    Public Function PutLicKey(ByVal strLicKey As String) As Boolean
        PutLicKey = False

        Try
            InitResProp()

            If EnvironmentIsInWin64Bit() = True Then
                m_nErrCode = H5B_X64(m_nSrvIdx, m_lKeyID, m_nProgramID, m_nModuleID, m_nKeyLocation, strLicKey)
            Else
                m_nErrCode = H5B(m_nSrvIdx, m_lKeyID, m_nProgramID, m_nModuleID, m_nKeyLocation, strLicKey)
            End If

            m_strErrStr = GetErrStr(m_nErrCode)
            If m_nErrCode = SUCCESS Then PutLicKey = True
        Catch exp As Exception
            HandleException(exp.Message)
            PutLicKey = False
        End Try
    End Function

    'Methods for HPKIR_InitLicKey
    Public Function InitLicKey() As Boolean
        Dim strRegID As New StringBuilder(MAX_LICKEY)

        InitLicKey = False
        Try
            InitResProp()
            m_strRegistrationID = String.Empty

            If EnvironmentIsInWin64Bit() = True Then
                m_nErrCode = H6A_X64(m_nSrvIdx, m_lKeyID, m_nProgramID, m_nModuleID, m_nKeyLocation, m_strInitLicenseKey, strRegID, CShort(m_dwRegIDFormat))
            Else
                m_nErrCode = H6A(m_nSrvIdx, m_lKeyID, m_nProgramID, m_nModuleID, m_nKeyLocation, m_strInitLicenseKey, strRegID, CShort(m_dwRegIDFormat))
            End If

            m_strErrStr = GetErrStr(m_nErrCode)
            If m_nErrCode = SUCCESS Then
                m_strRegistrationID = strRegID.ToString
                InitLicKey = True
            End If
        Catch exp As Exception
            HandleException(exp.Message)
            InitLicKey = False
        End Try
    End Function

    Public Function IsRegistered() As Boolean
        If GetKeyProperties() = False Then
            IsRegistered = False
        Else
            If LicenseMode = 0 Then
                IsRegistered = False
            Else
                IsRegistered = True
            End If
        End If
    End Function

    'Methods for HPKIR_CheckLicKey
    Public Function CheckLicKey(ByVal strLicKey As String) As Boolean
        CheckLicKey = False
        Try
            InitResProp()

            If EnvironmentIsInWin64Bit() = True Then
                m_nErrCode = H5C_X64(m_nSrvIdx, m_lKeyID, m_nProgramID, m_nModuleID, m_nKeyLocation, strLicKey)
            Else
                m_nErrCode = H5C(m_nSrvIdx, m_lKeyID, m_nProgramID, m_nModuleID, m_nKeyLocation, strLicKey)
            End If

            m_strErrStr = GetErrStr(m_nErrCode)
            If m_nErrCode = SUCCESS Then CheckLicKey = True
        Catch exp As Exception
            HandleException(exp.Message)
            CheckLicKey = False
        End Try
    End Function

    'Methods for HPKIR_GetErrStr
    Public Function GetErrStr(ByVal nErrCode As Integer) As String
        Dim strOut As String
        Try
            Dim s As New StringBuilder(128)
            If EnvironmentIsInWin64Bit() = True Then
                H35_X64(m_nSrvIdx, nErrCode, s)
            Else
                H35(m_nSrvIdx, nErrCode, s)
            End If
            strOut = s.ToString
            GetErrStr = strOut
        Catch
            GetErrStr = String.Empty
        End Try
    End Function

#End Region

#Region "Public Property"

    Public Property ServerAddress() As String
        Get
            ServerAddress = m_strServerAddress
        End Get
        Set(ByVal Value As String)
            m_strServerAddress = Value
        End Set
    End Property

    Public Property ServerPort() As Integer
        Get
            ServerPort = m_nServerPort
        End Get
        Set(ByVal Value As Integer)
            m_nServerPort = Value
        End Set
    End Property

    Public Property ServerHost() As String
        Get
            ServerHost = m_strServerHost
        End Get
        Set(ByVal Value As String)
            m_strServerHost = Value
        End Set
    End Property

    Public Property ServerAddress2() As String
        Get
            ServerAddress2 = m_strServerAddress2
        End Get
        Set(ByVal Value As String)
            m_strServerAddress2 = Value
        End Set
    End Property

    Public Property ServerPort2() As Integer
        Get
            ServerPort2 = m_nServerPort2
        End Get
        Set(ByVal Value As Integer)
            m_nServerPort2 = Value
        End Set
    End Property

    Public Property ServerHost2() As String
        Get
            ServerHost2 = m_strServerHost2
        End Get
        Set(ByVal Value As String)
            m_strServerHost2 = Value
        End Set
    End Property

    Public Property ServerAddress3() As String
        Get
            ServerAddress3 = m_strServerAddress3
        End Get
        Set(ByVal Value As String)
            m_strServerAddress3 = Value
        End Set
    End Property

    Public Property ServerPort3() As Integer
        Get
            ServerPort3 = m_nServerPort3
        End Get
        Set(ByVal Value As Integer)
            m_nServerPort3 = Value
        End Set
    End Property

    Public Property ServerHost3() As String
        Get
            ServerHost3 = m_strServerHost3
        End Get
        Set(ByVal Value As String)
            m_strServerHost3 = Value
        End Set
    End Property

    Public Property ServerAddress4() As String
        Get
            ServerAddress4 = m_strServerAddress4
        End Get
        Set(ByVal Value As String)
            m_strServerAddress4 = Value
        End Set
    End Property

    Public Property ServerPort4() As Integer
        Get
            ServerPort4 = m_nServerPort4
        End Get
        Set(ByVal Value As Integer)
            m_nServerPort4 = Value
        End Set
    End Property

    Public Property ServerHost4() As String
        Get
            ServerHost4 = m_strServerHost4
        End Get
        Set(ByVal Value As String)
            m_strServerHost4 = Value
        End Set
    End Property

    Public Property KeyValueCode() As String
        Get
            KeyValueCode = m_strKeyValueCode
        End Get
        Set(ByVal Value As String)
            m_strKeyValueCode = Value
        End Set
    End Property

    Public ReadOnly Property ErrStr() As String
        Get
            ErrStr = m_strErrStr
        End Get
    End Property

    Public ReadOnly Property ErrCode() As Integer
        Get
            ErrCode = m_nErrCode
        End Get
    End Property

    Public ReadOnly Property ErrType() As TErrType
        Get

            If ErrCode = SUCCESS Then
                ErrType = TErrType.errSuccess
            ElseIf ErrCode = EXPIRED_DATE Or ErrCode = EXPIRED_EXEC Then
                ErrType = TErrType.errExpire
            ElseIf ErrCode = ERR_LOAD_KEYDEVICE Or ErrCode = ERR_KEYDEVICE Or ErrCode = ERR_MATCH_KEYDEVICE Or ErrCode = ERR_DISK Then
                ErrType = TErrType.errSystemChange
            Else
                ErrType = TErrType.errError
            End If
        End Get
    End Property

#Region "Key Attributes - Hardware Key"

    Public ReadOnly Property KeyData() As String
        Get
            KeyData = m_strKeyData
        End Get
    End Property

#End Region

#Region "KeyProperties"

    Public ReadOnly Property Modules() As Integer
        Get
            Modules = m_lModules
        End Get
    End Property

    Public ReadOnly Property Options() As Integer
        Get
            Options = m_lOptions
        End Get
    End Property

    Public ReadOnly Property ExpDay() As Integer
        Get
            ExpDay = m_nExpDay
        End Get
    End Property

    Public ReadOnly Property ExpMonth() As Integer
        Get
            ExpMonth = m_nExpMonth
        End Get
    End Property

    Public ReadOnly Property ExpYear() As Integer
        Get
            ExpYear = m_nExpYear
        End Get
    End Property

    Public ReadOnly Property DayCount() As Integer
        Get
            DayCount = m_nDayCount
        End Get
    End Property

    Public ReadOnly Property MaxDay() As Integer
        Get
            MaxDay = m_nMaxDay
        End Get
    End Property

    Public ReadOnly Property ExecCount() As Integer
        Get
            ExecCount = m_nExecCount
        End Get
    End Property

    Public ReadOnly Property MaxExec() As Integer
        Get
            MaxExec = m_nMaxExec
        End Get
    End Property

    Public ReadOnly Property MaxUser() As Integer
        Get
            MaxUser = m_nMaxUser
        End Get
    End Property

    Public ReadOnly Property UserID() As Integer
        Get
            UserID = m_lUserID
        End Get
    End Property

    Public ReadOnly Property LicenseMode() As Integer
        Get
            LicenseMode = m_nLicenseMode
        End Get
    End Property

    Public ReadOnly Property KeyType() As Integer
        Get
            KeyType = m_nKeyType
        End Get
    End Property

    Public ReadOnly Property LicKeyTran() As String
        Get
            LicKeyTran = m_strLicKeyTran
        End Get
    End Property

    Public ReadOnly Property DestroyCode() As String
        Get
            DestroyCode = m_strDestroyCode
        End Get
    End Property

    Public ReadOnly Property RegistrationID() As String
        Get
            RegistrationID = m_strRegistrationID
        End Get
    End Property

    Public Property AppPath() As String
        Get
            AppPath = m_strAppPath
        End Get
        Set(ByVal Value As String)
            Try
                If EnvironmentIsInWin64Bit() = True Then
                    H9A_X64(Value)
                Else
                    H9A(Value)
                End If
                m_strAppPath = Value
            Catch
            End Try
        End Set
    End Property

    Public Property InternalFlag() As Integer
        Get
            InternalFlag = m_lInternalFlag
        End Get
        Set(ByVal Value As Integer)
            Try
                If EnvironmentIsInWin64Bit() = True Then
                    H9B_X64(Value)
                Else
                    H9B(Value)
                End If
                m_lInternalFlag = Value
            Catch
            End Try
        End Set
    End Property

    Public Property AgentStartup() As String
        Get
            AgentStartup = m_strAgentStartup
        End Get
        Set(ByVal Value As String)
            Try
                If EnvironmentIsInWin64Bit() = True Then
                    H9C_X64(Value)
                Else
                    H9C(Value)
                End If
                m_strAgentStartup = Value
            Catch
            End Try
        End Set
    End Property

    Public Property SystemImageFile() As String
        Get
            SystemImageFile = m_strSystemImageFile
        End Get
        Set(ByVal Value As String)
            m_strSystemImageFile = Value
        End Set
    End Property

    Public Property KeyLocation() As Integer
        Get
            KeyLocation = m_nKeyLocation
        End Get
        Set(ByVal Value As Integer)
            m_nKeyLocation = Value
        End Set
    End Property

    Public Property RegIDFormat() As TRegIDFormat
        Get
            RegIDFormat = m_dwRegIDFormat
        End Get
        Set(ByVal Value As TRegIDFormat)
            m_dwRegIDFormat = Value
        End Set
    End Property

    Public Property ModuleID() As Integer
        Get
            ModuleID = m_nModuleID
        End Get
        Set(ByVal Value As Integer)
            m_nModuleID = Value
        End Set
    End Property

    Public Property ProgramID() As Integer
        Get
            ProgramID = m_nProgramID
        End Get
        Set(ByVal Value As Integer)
            m_nProgramID = Value
        End Set
    End Property

    Public Property KeyID() As Integer
        Get
            KeyID = m_lKeyID
        End Get
        Set(ByVal Value As Integer)
            m_lKeyID = Value
        End Set
    End Property

    Public Property SrvIdx() As Integer
        Get
            SrvIdx = m_nSrvIdx
        End Get
        Set(ByVal Value As Integer)
            m_nSrvIdx = Value
        End Set
    End Property

    Public Property InitLicenseKey() As String
        Get
            InitLicenseKey = m_strInitLicenseKey
        End Get
        Set(ByVal Value As String)
            m_strInitLicenseKey = Value
        End Set
    End Property

#End Region

#End Region

#Region "Protected Implementation"

    Protected Sub HandleException(ByVal strMessage As String)
        m_nErrCode = EXCEPTION_ERR
        m_strErrStr = strMessage
    End Sub

    Protected Sub KeyPropStrcToKeyProp(ByRef KeyProp As KeyPropertiesStrc)

        m_nKeyType = Val(New String(KeyProp.KeyType))
        m_nLicenseMode = Val(New String(KeyProp.LicenseMode))
        m_lUserID = Val(New String(KeyProp.UserID))
        m_nMaxUser = Val(New String(KeyProp.MaxUser))
        m_nMaxExec = Val(New String(KeyProp.MaxExec))
        m_nExecCount = Val(New String(KeyProp.ExecCount))
        m_nMaxDay = Val(New String(KeyProp.MaxDay))
        m_nDayCount = Val(New String(KeyProp.DayCount))
        m_nExpYear = Val(New String(KeyProp.ExpYear))
        m_nExpMonth = Val(New String(KeyProp.ExpMonth))
        m_nExpDay = Val(New String(KeyProp.ExpDay))
        m_lOptions = Val("&H" & New String(KeyProp.Options))
        m_lModules = Val("&H" & New String(KeyProp.Modules))
        m_strKeyData = New String(KeyProp.KeyData)
    End Sub

    Protected Sub InitProp()
        m_nSrvIdx = 0
        m_lKeyID = 0
        m_nProgramID = 0
        m_nModuleID = 0
        m_nKeyLocation = 0
        m_dwRegIDFormat = TRegIDFormat.fmtDefault
        m_strInitLicenseKey = String.Empty
        m_strRegistrationID = String.Empty
        m_strDestroyCode = String.Empty
        m_strLicKeyTran = String.Empty
        m_strKeyValueCode = String.Empty
        m_strServerAddress = String.Empty
        m_nServerPort = 0
        m_strServerHost = String.Empty
        m_strServerAddress2 = String.Empty
        m_nServerPort2 = 0
        m_strServerHost2 = String.Empty
        m_strServerAddress3 = String.Empty
        m_nServerPort3 = 0
        m_strServerHost3 = String.Empty
        m_strServerAddress4 = String.Empty
        m_nServerPort4 = 0
        m_strServerHost4 = String.Empty
        m_strSystemImageFile = String.Empty
        m_strAppPath = String.Empty
        m_lInternalFlag = 0
        m_strAgentStartup = String.Empty
    End Sub

    Protected Sub InitKeyProp()
        m_nKeyType = 0
        m_nLicenseMode = 0
        m_lUserID = 0
        m_nMaxUser = 0
        m_nMaxExec = 0
        m_nExecCount = 0
        m_nMaxDay = 0
        m_nDayCount = 0
        m_nExpYear = 0
        m_nExpMonth = 0
        m_nExpDay = 0
        m_lOptions = 0
        m_lModules = 0
        m_strKeyData = String.Empty
    End Sub

    Protected Sub InitResProp()
        m_nErrCode = 0
        m_strErrStr = String.Empty
    End Sub

    Private Function EnvironmentIsInWin64Bit() As Boolean
        If IntPtr.Size = 8 Then
            Return True
        End If
        Return False
    End Function

#End Region

#Region "Protected Member Variables"

#Region "Key Information"

    'Each Key Server has different index.
    Protected m_nSrvIdx As Integer

    Protected m_lKeyID As Integer
    Protected m_nProgramID As Integer
    Protected m_nModuleID As Integer
    Protected m_nKeyLocation As Integer
    'Registration ID Format
    Protected m_dwRegIDFormat As TRegIDFormat

    Protected m_strAppPath As String
    Protected m_lInternalFlag As Integer
    Protected m_strAgentStartup As String
    Protected m_strSystemImageFile As String

#End Region

#Region "Output Information"

    Protected m_strRegistrationID As String
    Protected m_strDestroyCode As String
    Protected m_strLicKeyTran As String
    Protected m_strKeyValueCode As String

#End Region

#Region "Key Information - KeyProperties"

    Protected m_nKeyType As Integer
    Protected m_nLicenseMode As Integer
    Protected m_lUserID As Integer
    Protected m_nMaxUser As Integer
    Protected m_nMaxExec As Integer
    Protected m_nExecCount As Integer
    Protected m_nMaxDay As Integer
    Protected m_nDayCount As Integer
    Protected m_nExpYear As Integer
    Protected m_nExpMonth As Integer
    Protected m_nExpDay As Integer
    Protected m_lOptions As Integer
    Protected m_lModules As Integer

#End Region

#Region "Key Information - Hardware Key"

    'For initialized SetKeyData function
    Protected m_strKeyData As String

#End Region

#Region "Error Information"

    Protected m_nErrCode As Integer
    Protected m_strErrStr As String

#End Region

#Region "Server Information"

    Protected m_strServerAddress As String
    Protected m_nServerPort As Integer
    Protected m_strServerHost As String
    Protected m_strServerAddress2 As String
    Protected m_nServerPort2 As Integer
    Protected m_strServerHost2 As String
    Protected m_strServerAddress3 As String
    Protected m_nServerPort3 As Integer
    Protected m_strServerHost3 As String
    Protected m_strServerAddress4 As String
    Protected m_nServerPort4 As Integer
    Protected m_strServerHost4 As String

#End Region

#End Region

    Public fnCallBack As cbResultProc
    Public fnClientCallBack As cbResultProc

    Public Sub New(Optional ByVal lKeyID As Integer = DEFAULT_KEY_LOCATION, Optional ByVal nProgramID As Integer = DEFAULT_KEY_LOCATION, Optional ByVal nModuleID As Integer = DEFAULT_KEY_LOCATION, Optional ByVal nKeyLocation As Integer = DEFAULT_KEY_LOCATION, Optional ByVal strInitLicenseKey As String = "", Optional ByVal strAppPath As String = "")
        MyBase.New()
        InitProp()
        InitKeyProp()
        InitResProp()

        KeyID = lKeyID
        ProgramID = nProgramID
        ModuleID = nModuleID
        KeyLocation = nKeyLocation
        InitLicenseKey = strInitLicenseKey
        AppPath = strAppPath
        m_PrevResultProc = Nothing
        fnCallBack = AddressOf ResultProc

        fnClientCallBack = AddressOf ClientResultProc
    End Sub

End Class
