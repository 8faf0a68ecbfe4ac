Imports System.Text

Public Module SetupModule
    ' WritePrivateProfileString and GetPrivateProfileString come from the kernel32 stand-in
    ' (stubs/kernel32), which reads and writes INI files through code page 949 as Korean Windows does.
End Module
