' Stand-in for Windows' file manager explorer.exe, a host program: the viewer starts it on the PDF folder
' (Process.Start("explorer.exe", "/root," & path)); Mono finds this one in the working folder. It shows nothing and exits.
Module Explorer
    Sub Main()
    End Sub
End Module
