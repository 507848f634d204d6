' Stand-in for Windows Explorer, which a right-click on a file's toolbar button starts as
' "explorer.exe /n, /e, <folder>": it lists the folder it is given. Built to stubs/explorer.exe.
Imports System.IO

Module Explorer

    Sub Main(ByVal args As String())
        Dim first As Integer = 0
        ' The leading switches end with a comma, as "/n," and "/e," do.
        While first < args.Length AndAlso args(first).StartsWith("/") AndAlso args(first).EndsWith(",")
            first += 1
        End While
        Dim folder As String = String.Join(" ", args, first, args.Length - first)
        Console.WriteLine(folder)
        For Each entry As String In Directory.GetFileSystemEntries(folder)
            Console.WriteLine("  " & Path.GetFileName(entry))
        Next
    End Sub

End Module
