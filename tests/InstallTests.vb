''' <summary>
''' The install (Start) and its two refusals, through Setup.Start as the Start button calls it.
''' </summary>
Public Class InstallTests
    ''' <summary>
    ''' Runs one full install from a disc bind-mounted at /E, then checks what it leaves behind:
    ''' copied files, registry values, the replaced executable, the extra DLLs, the patch run,
    ''' install.win and the shortcuts.
    ''' </summary>
    <Fact>
    Public Sub Install_CopiesRegistersPatchesAndMakesShortcuts()
        ' MakeFolder writes each file's relative name as its text, so the ReadAllText checks below
        ' show which source file each copy came from; DIRECTX is a folder the test expects the
        ' install to skip.
        Dim disc As String = MakeFolder("NFS2SEA.EXE", "NFS2SEN.EXE", "FEDATA/CONFIG/CONFIG.DAT", "GAMEDATA/TRACKS/SE/TR00.TRI", "DIRECTX/DX.EXE")
        File.WriteAllText(Path.Combine(disc, "INSTALL.NFS"), "path=E:\GAMEDATA" & vbLf & "lang=4nnenglish")
        For Each name As String In Directory.GetFiles(disc, "*", SearchOption.AllDirectories)
            ' Every source file gets one fixed old timestamp, so the test can see that copies keep
            ' the source's last-write time instead of the copy time.
            File.SetLastWriteTime(name, New Date(1997, 3, 31))
        Next
        ' Path.Combine only builds the path, so nothing exists at the target until the install
        ' creates it.
        Dim target As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName(), "nfs")
        Mounted(disc, "/E",
                Sub()
                    Run(Sub()
                            Forms.GUI.Show()
                            ' The disc is searched for after the form shows; until
                            ' Quellverzeichnis reads "/E", Start would refuse as in the test
                            ' below.
                            Assert.True(WaitFor(Function() Forms.GUI.Quellverzeichnis = "/E"))
                            Forms.GUI.txtZiel.Text = target
                            Forms.GUI.lblDesktop.Checked = True
                            ' Queues the OK for the single dialog that ticking nGlide opens;
                            ' ticking the desktop box opens none.
                            Answer("OK")
                            Forms.GUI.chkNGLIDE.Checked = True
                            Forms.GUI.cbLanguage.SelectedIndex = 2
                            Answer("OK")
                            Forms.GUI.btnStart.PerformClick()
                            ' Right after the click the progress bar shows and Start is gone from
                            ' the form while the copy runs on; both labels read Finished! only at
                            ' the end, allowed up to 60 s.
                            Assert.True(Forms.GUI.ProgressBar1.Visible)
                            Assert.False(Forms.GUI.Controls.Contains(Forms.GUI.btnStart))
                            Assert.True(WaitFor(Function() Forms.GUI.lblWelcome.Text = "Finished!" AndAlso Forms.GUI.lblStatus.Text = "Finished!", 60))
                            Assert.Equal("Finished! You are able to play Need for Speed II in 3dfx!", Seen.Last)
                            ' Mono saves both keys 3 s after they change; none may be left to save when the run ends.
                            Assert.True(WaitFor(Function() Directory.GetFiles(Environment.GetEnvironmentVariable("MONO_REGISTRY_PATH"), "values.xml", SearchOption.AllDirectories).Length = 2))
                        End Sub)
                End Sub)
        ' NFS2SEA.EXE is left out because the install replaces it with the nfs2sea resource,
        ' checked below.
        For Each name As String In {"NFS2SEN.EXE", "FEDATA/CONFIG/CONFIG.DAT", "GAMEDATA/TRACKS/SE/TR00.TRI"}
            Assert.Equal(name, File.ReadAllText(Path.Combine(target, name)))
            Assert.Equal(New Date(1997, 3, 31), File.GetLastWriteTime(Path.Combine(target, name)))
        Next
        Assert.False(Directory.Exists(Path.Combine(target, "DIRECTX")))
        Dim key As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.LocalMachine.OpenSubKey("SOFTWARE\Wow6432Node\Electronic Arts\Need For Speed II SE\1.0\")
        Assert.Equal({"Need For Speed II SE", 1, 3}, {key.GetValue("DisplayName"), key.GetValue("Components"), key.GetValue("Language")})
        Assert.Equal(NFS_2_NGI.My.Resources.nfs2sea, File.ReadAllBytes(Path.Combine(target, "NFS2SEA.EXE")))
        ' The last entry is built from WINDIR; when the second part is rooted, Path.Combine
        ' ignores target, so this checks glide3x.dll in that SysWOW64 folder.
        For Each name As String In {"NFS2SEA.SDB", "NFS2SEN.SDB", "DDRAW/atiumdag.dll", "aqrit.cfg", "ddraw.dll", "glide.dll", "glide2x.dll", "glide3x.dll",
                                    Environment.GetEnvironmentVariable("WINDIR") & "/SysWOW64/glide3x.dll"}
            Assert.True(File.Exists(Path.Combine(target, name)), name)
        Next
        Assert.False(File.Exists(Path.Combine(target, "PATCH.BAT")))
        Assert.Equal("PATCH.BAT ran in " & target, File.ReadAllText(Path.Combine(target, "PATCH.LOG")))
        ' From INSTALL.NFS, "path=E:\GAMEDATA" becomes "path=/EGAMEDATA" for the /E root, and
        ' "4nnenglish" becomes "4nnfrench" from combo index 2.
        Assert.Equal("path=/EGAMEDATA" & vbLf & "lang=4nnfrench", File.ReadAllText(Path.Combine(target, "install.win")))
        Dim desktop As String = Environment.GetFolderPath(Environment.SpecialFolder.DesktopDirectory)
        For Each shortcut As String() In {({target, "Start 3dfx", "NFS2SEA"}), ({target, "Start DD", "NFS2SEN"}),
                                          ({desktop, "Need for Speed II (3dfx)", "NFS2SEA"}), ({desktop, "Need for Speed II (DD)", "NFS2SEN"})}
            Assert.Contains("TargetPath=" & target & "\" & shortcut(2) & ".EXE", File.ReadAllLines(Path.Combine(shortcut(0), shortcut(1) & ".lnk")))
        Next
    End Sub

    ''' <summary>
    ''' With no disc mounted, Start shows one message and keeps the Start button on the form, so the
    ''' install never began.
    ''' </summary>
    <Fact>
    Public Sub Install_RefusedWithoutTheDisc()
        Run(Sub()
                Forms.GUI.Show()
                Forms.GUI.txtZiel.Text = "/tmp/games/refused"
                Answer("OK")
                Forms.GUI.btnStart.PerformClick()
                Assert.Equal({"The Need for Speed II installation disc couldn't be found."}, Seen)
                Assert.True(Forms.GUI.Controls.Contains(Forms.GUI.btnStart))
            End Sub)
    End Sub

    <Fact>
    Public Sub Install_RefusedIntoASystemFolder()
        Mounted(MakeFolder("NFS2SEA.EXE"), "/E",
                Sub()
                    Run(Sub()
                            Forms.GUI.Show()
                            Assert.True(WaitFor(Function() Forms.GUI.Quellverzeichnis = "/E"))
                            ' The test expects a path with a Windows folder in it to be refused as
                            ' a system folder.
                            Forms.GUI.txtZiel.Text = "/tmp/Windows/games"
                            Answer("OK")
                            Forms.GUI.btnStart.PerformClick()
                            Assert.Equal({"You selected an invalid installation directory which is probably system related."}, Seen)
                            Assert.True(Forms.GUI.Controls.Contains(Forms.GUI.btnStart))
                        End Sub)
                End Sub)
        ' The refusal comes before anything is created, so the target folder must not exist
        ' afterwards.
        Assert.False(Directory.Exists("/tmp/Windows/games"))
    End Sub
End Class
