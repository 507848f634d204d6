' Stand-in for kernel32's GetPrivateProfileString, which cannot be loaded here: reads the value of a
' key in a section of an INI file, as modINI declared it.
Imports System.IO
Imports System.Text

Module Kernel32

    ''' <summary>
    ''' Gives lpDefault when the file, section or key is missing, and cuts the value to nSize - 1
    ''' characters. Section and key names ignore case. Returns the length copied.
    ''' </summary>
    Function GetPrivateProfileString(ByVal lpAppName As String, ByVal lpKeyName As String, ByVal lpDefault As String, ByVal lpReturnedString As StringBuilder, ByVal nSize As Integer, ByVal lpFileName As String) As Integer
        Dim value As String = lpDefault
        If lpFileName IsNot Nothing AndAlso File.Exists(lpFileName) Then
            Dim inSection As Boolean = False
            For Each line As String In File.ReadAllLines(lpFileName)
                Dim text As String = line.Trim()
                Dim eq As Integer = text.IndexOf("="c)
                If text.StartsWith("[") AndAlso text.EndsWith("]") Then
                    inSection = String.Equals(text.Substring(1, text.Length - 2).Trim(), lpAppName, StringComparison.OrdinalIgnoreCase)
                ElseIf inSection AndAlso eq > 0 AndAlso String.Equals(text.Substring(0, eq).Trim(), lpKeyName, StringComparison.OrdinalIgnoreCase) Then
                    value = text.Substring(eq + 1).Trim()
                    Exit For
                End If
            Next
        End If
        If value.Length > nSize - 1 Then value = value.Substring(0, nSize - 1)
        lpReturnedString.Length = 0
        lpReturnedString.Append(value)
        Return value.Length
    End Function

End Module
