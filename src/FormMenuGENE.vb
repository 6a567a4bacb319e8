' Partial half of the menu form that holds its public state: directory path strings, the INI file
' name and Boolean flags, plus Declare bindings to the Win32 INI profile functions for reading and
' writing settings.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class FormMenuGENE
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Public fields, so any code holding this form instance can read or set them; each starts as
    ''' Nothing until assigned.
    ''' </summary>
    Public sGlobalDirectoryPathApp As String
    Public sGlobalDirectoryPathImage As String
    Public sGlobalDirectoryPathINI As String
    Public sGlobalDirectoryPathDATA As String
    Public sGlobalDirectoryPathOUTFIC As String
    Public sGlobalDirectoryPathINFIC As String
    Public sGlobalDirectoryPathSECOURS As String
    Public bGlobalCdImportCoureur As Boolean ' CONTROL FLAG IF THE IMPORT HAS BEEN MADE
    Public sGlobalFullNameINI As String
    Public bTropheeRegional As Boolean ' CONTROL FLAG IF THE TROPHEE REGIONAL IS ACTIVATED
    Public bArbitrage As Boolean
    Public bLockLogiciel As Boolean

    ''' <summary>
    ''' Declare Ansi binds the A variant, so strings are converted to the system ANSI code page;
    ''' returns nonzero on success.
    ''' </summary>
    Public Declare Ansi Function WritePrivateProfileString Lib "kernel32" Alias "WritePrivateProfileStringA" (ByVal lpApplicationName As String, ByVal lpKeyName As String, ByVal lpString As String, ByVal lpFileName As String) As Integer
    ''' <summary>
    ''' The value is written into lpReturnedString, so the caller must pass a string already nSize
    ''' characters long; the return is the count of characters copied, and lpDefault is used when
    ''' the key is absent.
    ''' </summary>
    Public Declare Ansi Function GetPrivateProfileString Lib "kernel32" Alias "GetPrivateProfileStringA" (ByVal lpApplicationName As String, ByVal lpKeyName As String, ByVal lpDefault As String, ByVal lpReturnedString As String, ByVal nSize As Integer, ByVal lpFileName As String) As Integer

End Class
