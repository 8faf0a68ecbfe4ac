Imports System.Text

Public Module SetupModule
    ''' <summary>
    ''' The ANSI ("A") entry points convert section, key, value and path text through the system
    ''' code page.
    ''' </summary>
    Friend Declare Function WritePrivateProfileString Lib "kernel32" Alias "WritePrivateProfileStringA" (ByVal lpApplicationName As String, ByVal lpKeyName As String, ByVal lpString As String, ByVal lpFileName As String) As Integer
    ''' <summary>
    ''' The StringBuilder passed in must hold at least nSize characters.
    ''' </summary>
    Friend Declare Function GetPrivateProfileString Lib "kernel32" Alias "GetPrivateProfileStringA" (ByVal lpApplicationName As String, ByVal lpKeyName As String, ByVal lpDefault As String, ByVal lpReturnedString As StringBuilder, ByVal nSize As Integer, ByVal lpFileName As String) As Integer
End Module
