' Stand-in for System.Diagnostics.Process.Start(String) off Windows. Debian's Mono 6.8 finds
' xdg-open for a file or an address that is not a program, but never runs it and throws "Cannot
' find the specified file". Here the file or address is handed to xdg-open, the desktop's opener
' (Debian package xdg-utils). Only the member that the program calls.
Namespace Global.System.Diagnostics

    Friend Class Process
        Public Shared Sub Start(archivo As String)
            Shell("xdg-open """ & archivo & """", AppWinStyle.NormalFocus)
        End Sub
    End Class

End Namespace
