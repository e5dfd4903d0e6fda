' Stand-in for the outside launcher program (SeldarioLauncher.exe) that starts the program:
' it starts vmmanager.exe /autorun from its own folder.
Imports System.Diagnostics
Imports System.IO

Module Launcher
    Sub Main()
        Dim dir As String = Path.GetDirectoryName(GetType(Launcher).Assembly.Location)
        Process.Start(Path.Combine(dir, "vmmanager.exe"), "/autorun")
    End Sub
End Module
