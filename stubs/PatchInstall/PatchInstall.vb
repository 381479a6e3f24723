' Stand-in for the game patch's batch file, the PatchInstall resource that the install writes as
' PATCH.BAT in the game folder and starts. Mono starts programs, not batch files, so this is a .NET
' program. It patches nothing; it writes PATCH.LOG in its working folder, so that a run shows it
' ran there. Built, it is src/My/Resources/PATCH.BAT.
Module PatchInstall
    Sub Main()
        IO.File.WriteAllText("PATCH.LOG", "PATCH.BAT ran in " & Environment.CurrentDirectory)
    End Sub
End Module
