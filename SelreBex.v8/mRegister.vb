' Reads a registry key's default value as text, or empty if absent.
Option Explicit On
Imports Microsoft.Win32

Module mRegister

    '--- Read key value ---
    Public Function GetString(ByVal keyName As String) As String
        Return CStr(Registry.GetValue(keyName, "", ""))
    End Function

End Module
