' Stand-in for the game patch's batch file, the PatchInstall resource that the install writes as
' PATCH.BAT in the game folder and starts. Mono starts programs, not batch files, so this is a .NET
' program that does nothing. Built, it is src/My/Resources/PATCH.BAT.
Module PatchInstall
    Sub Main()
    End Sub
End Module
