' Reads one key's value from a section of an INI file through the Windows GetPrivateProfileString
' call, returning an empty string when the key is absent and text cut to fit a 300-character
' buffer.
Imports System.Text
Module modINI

    Public Function GetValueFromINI(ByVal appName As String, ByVal keyName As String, ByVal IniPathNFileName As String) As String
        Dim lpReturnedString As StringBuilder
        lpReturnedString = New StringBuilder(300)
        Dim lpDefault As String
        lpDefault = ""
        GetPrivateProfileString(appName, keyName, lpDefault, lpReturnedString, lpReturnedString.Capacity, IniPathNFileName)
        Return lpReturnedString.ToString
    End Function
End Module
