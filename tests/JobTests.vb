''' <summary>
''' One test a job of the program, through the forms as My.Forms makes them, then the rules the jobs
''' rest on.
''' </summary>
Public Class JobTests
    ''' <summary>
    ''' Showing the Init splash must lead, within WaitFor's default 15 s, to a visible GUI with no
    ''' Init left open; the main window's defaults are then checked.
    ''' </summary>
    <Fact>
    Public Sub StartAsAdministrator_SplashOpensTheMainWindowAndCloses()
        Run(Sub()
                Forms.Init.Show()
                Assert.True(WaitFor(Function() Application.OpenForms.OfType(Of GUI).Any(Function(f) f.Visible) AndAlso Not Application.OpenForms.OfType(Of Init).Any()))
                Dim gui As GUI = Application.OpenForms.OfType(Of GUI).Single
                Assert.Equal("Need for Speed II # NGI 3.1", gui.lblGame.Text)
                Assert.Equal("Hi " & Environment.UserName & "!", gui.lblWelcome.Text)
                Assert.StartsWith("Welcome to the Need for Speed II setup program.", gui.lblText.Text)
                ' The default target is a Windows-style path even here, and German is preselected.
                Assert.Equal("C:\Games\Need for Speed II", gui.txtZiel.Text)
                Assert.Equal("German", gui.cbLanguage.Text)
            End Sub)
    End Sub

    <Fact>
    Public Sub FreeSpace_ShowsTheTargetDrivesFreeGigabytes()
        Run(Sub()
                Forms.GUI.Show()
                Forms.GUI.txtZiel.Text = "/tmp/games/x"
                Assert.True(WaitFor(Function() Forms.GUI.lblSpeicher.Text.StartsWith("Free space: ")))
                ' 1073741824 bytes are one gigabyte, so the free bytes become gigabytes rounded to
                ' two places; the test expects the free space of / for /tmp/games/x and a green
                ' label.
                Dim free As Decimal = Math.Round(New IO.DriveInfo("/").TotalFreeSpace / 1073741824, 2)
                Assert.Equal("Free space: " & free & " Gb", Forms.GUI.lblSpeicher.Text)
                Assert.Equal(Color.GreenYellow, Forms.GUI.lblSpeicher.ForeColor)
            End Sub)
    End Sub

    <Fact>
    Public Sub FreeSpace_PinkWhenTooLittleOrTheDriveIsUnreadable()
        ' Makes a 4 MB ext2 image that is loop-mounted at /F as a drive with almost no free space.
        Dim image As String = IO.Path.GetTempFileName()
        Shell("truncate", "-s 4M " & image)
        Shell("mkfs.ext2", "-q -F " & image)
        Mounted(image, "/F",
                Sub()
                    Run(Sub()
                            Forms.GUI.Show()
                            Forms.GUI.txtZiel.Text = "/F/games"
                            ' 4 MB is about 0.004 Gb, which rounds to 0; that is too little, so
                            ' the label turns pink.
                            Assert.True(WaitFor(Function() Forms.GUI.lblSpeicher.Text.StartsWith("Free space: 0")))
                            Assert.Equal(Color.LightPink, Forms.GUI.lblSpeicher.ForeColor)
                            ' A C:\ path matches no drive here, so the label reports the drive as
                            ' not accessible, also in pink.
                            Forms.GUI.txtZiel.Text = "C:\Games\Need for Speed II"
                            Assert.True(WaitFor(Function() Forms.GUI.lblSpeicher.Text = "Drive is not accessible."))
                            Assert.Equal(Color.LightPink, Forms.GUI.lblSpeicher.ForeColor)
                        End Sub)
                End Sub)
        ' Runs after Mounted has unmounted /F, so the image is no longer in use.
        IO.File.Delete(image)
    End Sub

    ''' <summary>
    ''' The disc counts as found when a drive root holds NFS2SEA.EXE; imgDisc turns green, and
    ''' clicking it names the folder.
    ''' </summary>
    <Fact>
    Public Sub Disc_FoundOnTheDriveWhoseRootHoldsTheGame()
        Mounted(MakeFolder("NFS2SEA.EXE"), "/E",
                Sub()
                    Run(Sub()
                            Forms.GUI.Show()
                            Assert.True(WaitFor(Function() Forms.GUI.Quellverzeichnis = "/E"))
                            Assert.Equal(Color.GreenYellow, Forms.GUI.imgDisc.ForeColor)
                            Answer("OK")
                            ' Raise calls the protected OnClick through reflection, the way
                            ' Windows Forms does on a real click.
                            Raise(Forms.GUI.imgDisc, "OnClick", EventArgs.Empty)
                            Assert.Equal({"Disc found in /E. You can proceed with the installation."}, Seen)
                        End Sub)
                End Sub)
    End Sub

    <Fact>
    Public Sub Disc_NotFoundSaysSo()
        ' A root holding only NFS2SEN.EXE must not count as the disc.
        Mounted(MakeFolder("NFS2SEN.EXE"), "/E",
                Sub()
                    Run(Sub()
                            Forms.GUI.Show()
                            ' Pumps messages for a full second with a condition that never holds,
                            ' so the search can finish before the test checks that nothing was
                            ' found.
                            WaitFor(Function() False, 1)
                            Assert.Null(Forms.GUI.Quellverzeichnis)
                            Answer("OK")
                            Raise(Forms.GUI.imgDisc, "OnClick", EventArgs.Empty)
                            Assert.Equal({"Couldn't find the Need for Speed II installation disc."}, Seen)
                        End Sub)
                End Sub)
    End Sub

    <Fact>
    Public Sub TargetFolder_BrowseFolderIconAndTyping()
        Run(Sub()
                Forms.GUI.Show()
                ' With Answer clicking OK, the folder dialog's SelectedPath becomes the target
                ' both through Browse and through the folder icon; typing in txtZiel sets
                ' Zielverzeichnis as well.
                Forms.GUI.Ordner.SelectedPath = "/tmp"
                Answer("OK")
                Forms.GUI.btnBrowse.PerformClick()
                Assert.Equal("/tmp", Forms.GUI.txtZiel.Text)
                Assert.Equal("/tmp", Forms.GUI.Zielverzeichnis)
                Forms.GUI.Ordner.SelectedPath = "/usr"
                Answer("OK")
                Raise(Forms.GUI.imgOrdner, "OnClick", EventArgs.Empty)
                Assert.Equal("/usr", Forms.GUI.Zielverzeichnis)
                Forms.GUI.txtZiel.Text = "/tmp/games/typed"
                Assert.Equal("/tmp/games/typed", Forms.GUI.Zielverzeichnis)
            End Sub)
    End Sub

    <Fact>
    Public Sub Options_DesktopShortcutNGlideAndLanguage()
        Run(Sub()
                Forms.GUI.Show()
                Forms.GUI.lblDesktop.Checked = True
                Answer("OK")
                Forms.GUI.chkNGLIDE.Checked = True
                Forms.GUI.cbLanguage.SelectedIndex = 2
                Assert.True(Forms.GUI.Verknüpfung)
                Assert.True(Forms.GUI.nGlide)
                ' Only ticking nGlide opens a dialog; the desktop box sets Verknüpfung silently,
                ' and index 2 gives french.
                Assert.Equal({"3dfx Powered by nGlide - http://www.zeus-software.com"}, Seen)
                Assert.Equal("french", Forms.GUI.Sprache)
            End Sub)
    End Sub

    <Fact>
    Public Sub Options_ClearedAgainAndEachLanguageGoesToSprache()
        Run(Sub()
                Forms.GUI.Show()
                ' One OK for the dialog from the first nGlide tick; unticking opens none.
                Answer("OK")
                Forms.GUI.chkNGLIDE.Checked = True
                Forms.GUI.lblDesktop.Checked = True
                Forms.GUI.chkNGLIDE.Checked = False
                Forms.GUI.lblDesktop.Checked = False
                Assert.False(Forms.GUI.nGlide)
                Assert.False(Forms.GUI.Verknüpfung)
                Dim chosen As New List(Of String)
                ' German at index 0 is the default, so counting down from 4 makes every step a
                ' real change of selection, including the last one back to 0.
                For index As Integer = 4 To 0 Step -1
                    Forms.GUI.cbLanguage.SelectedIndex = index
                    chosen.Add(Forms.GUI.Sprache)
                Next
                Assert.Equal({"italian", "spanish", "french", "english", "german"}, chosen)
            End Sub)
    End Sub

    <Fact>
    Public Sub Exit_QuitsAtOnceWhenNoInstallRuns()
        Run(Sub()
                Forms.GUI.Show()
                Dim gui As GUI = Forms.GUI
                ' With no install running, pbExit disposes the form at once and opens no dialog.
                Raise(gui.pbExit, "OnClick", EventArgs.Empty)
                Assert.True(gui.IsDisposed)
                Assert.Empty(Seen)
            End Sub)
    End Sub

    <Fact>
    Public Sub Exit_DuringAnInstallAsksFirst()
        Run(Sub()
                Forms.GUI.Show()
                Dim gui As GUI = Forms.GUI
                ' HasFinished set to False makes the form act as if an install were running.
                gui.HasFinished = False
                ' No to the abort question is followed by a second dialog, which the test expects
                ' to read "Cool!".
                Answer("No", "OK")
                Raise(gui.pbExit, "OnClick", EventArgs.Empty)
                Assert.Equal({"Setup hasn't finished yet. Do you really want to abort the installation?", "Cool!"}, Seen)
                Assert.False(gui.IsDisposed)
                ' BeforeAnswer sets HasFinished just before Yes is clicked, so the install seems
                ' to finish while the question is open; the form then says it is too late and
                ' stays open.
                BeforeAnswer = Sub() gui.HasFinished = True
                Answer("Yes", "OK")
                Raise(gui.pbExit, "OnClick", EventArgs.Empty)
                Assert.Equal("In the meantime the installation has been completed. Too late!", Seen.Last)
                Assert.False(gui.IsDisposed)
                BeforeAnswer = Nothing
                gui.HasFinished = False
                ' With HasFinished False again, Yes closes the form.
                Answer("Yes")
                Raise(gui.pbExit, "OnClick", EventArgs.Empty)
                Assert.True(gui.IsDisposed)
            End Sub)
    End Sub

    <Fact>
    Public Sub Cancel_AsksAndClosesOnYes()
        Run(Sub()
                Forms.GUI.Show()
                Dim gui As GUI = Forms.GUI
                Answer("No")
                ' Cancel asks every time: No keeps the form, and Yes disposes it.
                gui.btnCancel.PerformClick()
                Assert.False(gui.IsDisposed)
                Answer("Yes")
                gui.btnCancel.PerformClick()
                Assert.Equal({"Are you sure you want to cancel?", "Are you sure you want to cancel?"}, Seen)
                Assert.True(gui.IsDisposed)
            End Sub)
    End Sub

    <Fact>
    Public Sub Window_MovesWhenDraggedAndIconsChangeOnHover()
        Run(Sub()
                Forms.GUI.Show()
                Dim gui As GUI = Forms.GUI
                Dim start As Point = gui.Location
                ' Dragging with the left button from (100,50) to (110,55) moves the window by
                ' (10,5); the later move with no button held must not move it.
                Raise(gui, "OnMouseDown", New MouseEventArgs(MouseButtons.Left, 1, 100, 50, 0))
                Raise(gui, "OnMouseMove", New MouseEventArgs(MouseButtons.Left, 0, 110, 55, 0))
                Raise(gui, "OnMouseMove", New MouseEventArgs(MouseButtons.None, 0, 300, 300, 0))
                Assert.Equal(start + New Size(10, 5), gui.Location)
                Raise(gui.pbExit, "OnMouseEnter", EventArgs.Empty)
                Raise(gui.imgOrdner, "OnMouseEnter", EventArgs.Empty)
                ' Comparing the top-left pixel with each resource shows which image the hover
                ' handlers set.
                Assert.Equal(NFS_2_NGI.My.Resources.exit_2.GetPixel(0, 0), CType(gui.pbExit.BackgroundImage, Bitmap).GetPixel(0, 0))
                Assert.Equal(NFS_2_NGI.My.Resources.ordner_2.GetPixel(0, 0), CType(gui.imgOrdner.BackgroundImage, Bitmap).GetPixel(0, 0))
                Raise(gui.pbExit, "OnMouseLeave", EventArgs.Empty)
                Raise(gui.imgOrdner, "OnMouseLeave", EventArgs.Empty)
                Assert.Equal(NFS_2_NGI.My.Resources._exit.GetPixel(0, 0), CType(gui.pbExit.BackgroundImage, Bitmap).GetPixel(0, 0))
                Assert.Equal(NFS_2_NGI.My.Resources.ordner.GetPixel(0, 0), CType(gui.imgOrdner.BackgroundImage, Bitmap).GetPixel(0, 0))
            End Sub)
    End Sub
End Class
