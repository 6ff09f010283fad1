''' <summary>
''' Wraps the ANSI kernel32 GetPrivateProfileString call, which reads one key's value from a section
''' of an INI-style file.
''' </summary>
Public Class clsDLLsImportadas

    Declare Function GetPrivateProfileString Lib "kernel32" Alias "GetPrivateProfileStringA" ( _
        ByVal lpApplicationName As String, _
        ByVal lpKeyName As String, _
        ByVal lpDefault As String, _
        ByVal lpReturnedString As String, _
        ByVal nSize As Integer, _
        ByVal lpFileName As String) As Integer

End Class
