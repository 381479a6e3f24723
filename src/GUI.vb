' Implements a borderless installer window that fades in, finds the install disc, copies its files
' to a chosen folder, patches them and creates shortcuts. Timers drive the background parts. Disc
' scans every drive for the search file and stores the drive root in Quellverzeichnis. FreierSpei
' shows the free space on the target drive, and Status sums the bytes already copied into the
' progress bar. The copy, registry, patch and shortcut steps run in Wizard_DoWork on a
' BackgroundWorker, which reaches the UI only through SetLabelText and a final ReportProgress that
' lets Wizard_ProgressChanged mark the run as finished.
Imports System.IO

Public Class GUI
    Public Spielname As String = "Need for Speed II"
    ''' <summary>
    ''' Relative path that Disc_Tick_1 appends to every drive root to detect the disc.
    ''' </summary>
    Public Suchdatei As String = "\NFS2SEA.EXE"
    Public Quellverzeichnis As String
    ''' <summary>
    ''' Default target. txtZiel_TextChanged and the folder dialogs overwrite it, and the worker
    ''' creates the folder if it is missing.
    ''' </summary>
    Public Zielverzeichnis As String = "C:\Games\" & Spielname
    ''' <summary>
    ''' Word written into install.win in place of english; cbLanguage maps its index to one of five
    ''' values.
    ''' </summary>
    Public Sprache As String = "german"
    Public Finalverzeichnis As Boolean = False
    Public Verknüpfung As Boolean = False
    Public nGlide As Boolean = False
    Public Version As String = "NGI 3.1"
    Public SysWOW64 As String = Environment.GetEnvironmentVariable("WINDIR") & "\SysWOW64"
    ''' <summary>
    ''' Free-space threshold in bytes, about 0.51 GiB, above which FreierSpei_Tick colours the label
    ''' green.
    ''' </summary>
    Public reqSpeicher As Integer = 550000000
    ''' <summary>
    ''' Starts True, so closing before an install exits without asking; Wizard_ProgressChanged sets
    ''' it True again when the worker ends.
    ''' </summary>
    Public HasFinished As Boolean = True

    ''' <summary>
    ''' Writes the three glide DLL resources into the target folder. The True argument makes
    ''' WriteAllBytes append, so if a file of that name was copied from the disc, the resource bytes
    ''' are added after its contents.
    ''' </summary>
    Public Sub setup_nGlide()
        My.Computer.FileSystem.WriteAllBytes(Zielverzeichnis & "\glide.dll", My.Resources.glide, True)
        My.Computer.FileSystem.WriteAllBytes(Zielverzeichnis & "\glide2x.dll", My.Resources.glide2x, True)
        My.Computer.FileSystem.WriteAllBytes(Zielverzeichnis & "\glide3x.dll", My.Resources.glide3x, True)
    End Sub

    ''' <summary>
    ''' Cursor position inside the form at the moment of the left-button press, used as the drag
    ''' anchor.
    ''' </summary>
    Private MausLocation As Point

    Private Sub Form1_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Left Then
            MausLocation = e.Location
        End If
    End Sub

    Private Sub Form1_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseMove
        If e.Button = Windows.Forms.MouseButtons.Left Then
            ' Moves the form by the cursor's offset from the anchor: pressed at (10,10) and now at
            ' (15,12), the form shifts by (5,2).
            Me.Location = e.Location - New Size(MausLocation) + New Size(Me.Location)
        End If
    End Sub

    Public Sub Zeichnen(ByVal sender As Object, _
    ByVal e As PaintEventArgs) _
    Handles Me.Paint
        ' Paints the three decorations on every repaint at fixed client pixel positions, scaled to
        ' the given sizes.
        e.Graphics.DrawImage(My.Resources.setup, 25, 210, 128, 128)
        e.Graphics.DrawImage(My.Resources.gnome_dev_cdrom_audio, 4, 6, 32, 32)
        e.Graphics.DrawImage(My.Resources.install, 10, 50, 170, 170)
    End Sub

    Private Sub imgOrdner_Hover(sender As Object, e As EventArgs) Handles imgOrdner.MouseEnter
        imgOrdner.BackgroundImage = My.Resources.ordner_2
    End Sub
    Private Sub imgOrdner_Leave(sender As Object, e As EventArgs) Handles imgOrdner.MouseLeave
        imgOrdner.BackgroundImage = My.Resources.ordner
    End Sub

    Private Sub pbExit_Hover(sender As Object, e As EventArgs) Handles pbExit.MouseEnter
        pbExit.BackgroundImage = My.Resources.exit_2
    End Sub
    Private Sub pbExit_Leave(sender As Object, e As EventArgs) Handles pbExit.MouseLeave
        pbExit.BackgroundImage = My.Resources._exit
    End Sub

    Private Sub GUI_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Starts fully transparent with the fade timer running, then fills the labels. Putting the
        ' default target into txtZiel also updates Zielverzeichnis through TextChanged. Finally it
        ' starts the free-space timer.
        Me.Refresh() : Me.Opacity = 0 : Me.DoubleBuffered = True : styOpacitySrt.Enabled = True : lblGame.Text = Spielname & " # " + Version : lblWelcome.Text = "Hi " + Environment.UserName + "!" : txtZiel.Text = Zielverzeichnis : lblText.Text = "Welcome to the " + Spielname + " setup program. This new installation wizard is fully compatible with Windows 64-bit computers and also contains every available Update for the game." : Ordner.Description = "Select a directory where you want to install " & Spielname : cbLanguage.Text = "German" : FreierSpei.Enabled = True : FreierSpei.Start() : Me.Refresh()
    End Sub

    Private Sub styOpacitySrt_Tick(sender As Object, e As EventArgs) Handles styOpacitySrt.Tick
        ' Raises opacity by 0.015 per tick, so from 0 it takes 64 ticks to reach 0.95; from then
        ' on each tick calls Init.Close.
        If Me.Opacity < 0.95 Then Me.Opacity = Me.Opacity + 0.015 Else Init.Close()
    End Sub

    Private Sub pbExit_Click(sender As Object, e As EventArgs) Handles pbExit.Click
        Try
            If HasFinished = True Then
                Application.Exit()
            Else
                Dim Antwort As DialogResult = MessageBox.Show("Setup hasn't finished yet. Do you really want to abort the installation?", "Are you sure?", MessageBoxButtons.YesNo)
                ' HasFinished is checked again after a Yes because the worker may report
                ' completion while the dialog is open; in that case the program stays open and
                ' shows a notice.
                If Antwort = DialogResult.No Then MessageBox.Show("Cool!") Else If Antwort = DialogResult.Yes Then If HasFinished = False Then Application.Exit() Else MessageBox.Show("In the meantime the installation has been completed. Too late!")
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub FreierSpei_Tick(sender As Object, e As EventArgs) Handles FreierSpei.Tick
        On Error Resume Next
        ' Takes the first two characters of the target text as the drive, e.g. C: from C:\Games\…;
        ' On Error Resume Next lets a shorter or invalid text skip the update instead of raising
        ' an error.
        Dim strFree As String = txtZiel.Text.Substring(0, 2) : Dim drvFree As DriveInfo = My.Computer.FileSystem.GetDriveInfo(strFree)
        If Not drvFree.IsReady Then
            lblSpeicher.ForeColor = Color.LightPink : lblSpeicher.Text = "Drive is not accessible."
        Else
            If drvFree.TotalFreeSpace > reqSpeicher Then lblSpeicher.ForeColor = Color.GreenYellow Else lblSpeicher.ForeColor = Color.LightPink
            ' Divides by 1073741824 bytes (2^30) and rounds to two places, so 5368709120 free
            ' bytes show as 5 Gb.
            Dim Speicher As Decimal = Math.Round(drvFree.TotalFreeSpace / 1073741824, 2) : lblSpeicher.Text = "Free space: " & Speicher & " Gb"
        End If
    End Sub

    Private Sub imgDisc_Click(sender As Object, e As EventArgs) Handles imgDisc.Click
        ' Quellverzeichnis stays empty until Disc_Tick_1 has found the search file on some drive.
        If Quellverzeichnis = "" Then MsgBox("Couldn't find the " & Spielname & " installation disc.") Else MsgBox("Disc found in " & Quellverzeichnis & ". You can proceed with the installation.")
    End Sub

    Private Sub txtZiel_TextChanged(sender As Object, e As EventArgs) Handles txtZiel.TextChanged
        Zielverzeichnis = txtZiel.Text
    End Sub

    Private Sub browse_button_Click(sender As Object, e As EventArgs) Handles btnBrowse.Click
        If Ordner.ShowDialog() = Windows.Forms.DialogResult.OK Then
            txtZiel.Text = Ordner.SelectedPath : Zielverzeichnis = Ordner.SelectedPath
        End If
    End Sub

    Private Sub imgOrdner_Click(sender As Object, e As EventArgs) Handles imgOrdner.Click
        If Ordner.ShowDialog() = Windows.Forms.DialogResult.OK Then
            txtZiel.Text = Ordner.SelectedPath : Zielverzeichnis = Ordner.SelectedPath
        End If
    End Sub

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        Dim Antwort As MsgBoxResult = MsgBox("Are you sure you want to cancel?", MsgBoxStyle.YesNo) : If Antwort = MsgBoxResult.Yes Then Close()
    End Sub

    Delegate Sub SetLabelTextInvoker(ByVal [Label] As Label, ByVal Text As String)
    ''' <summary>
    ''' Marshals the text to the UI thread when called from the worker. The label argument only
    ''' decides whether Invoke is needed; the text always goes to lblStatus.
    ''' </summary>
    Public Sub SetLabelText(ByVal [Label] As Label, ByVal Text As String)
        If [Label].InvokeRequired Then
            [Label].Invoke(New SetLabelTextInvoker(AddressOf SetLabelText), [Label], Text)
        Else
            Me.lblStatus.Text = Text
        End If
    End Sub

    ''' <summary>
    ''' Runs on the BackgroundWorker thread, and the steps depend on their order. The target must
    ''' exist before copying, files must be copied before their attributes are cleared and they are
    ''' patched, and PATCH.BAT must be written before it runs. A failure to create the target exits
    ''' at once; any later exception shows a message and exits.
    ''' </summary>
    Private Sub Wizard_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles Wizard.DoWork
        Try
            Directory.CreateDirectory(Zielverzeichnis)
        Catch ex As Exception
            MessageBox.Show(ex.Message)
            Application.Exit()
            Exit Sub
        End Try
        Try
            Dim topDatei As String : Dim topDaten As Byte()
            SetLabelText(lblStatus, "Preparing ...")
            ' Copies the files at the disc root, without subfolders, in chunks, updating the
            ' status label for each chunk.
            For Each topQuelldatei As String In My.Computer.FileSystem.GetFiles(Quellverzeichnis, FileIO.SearchOption.SearchTopLevelOnly)
                topDatei = Path.GetFileName(topQuelldatei) : Dim stmQuelle As New FileStream(topQuelldatei, FileMode.Open, FileAccess.Read, FileShare.Read) : Dim stmZiel As New FileStream(Zielverzeichnis & "\" & topDatei, FileMode.Create) : Dim Quellenlaenge As Long = stmQuelle.Length : Dim Summe As Long = 0 : Dim GelesenePuffer As Integer : Dim BlockGroesse As Integer = 65536
                ' New Byte(65536) holds 65537 bytes. Only the count that Read returns is written,
                ' and the loop ends when the written total equals the source length, so an empty
                ' file ends after one pass that reads 0.
                topDaten = New Byte(BlockGroesse) {} : Do : GelesenePuffer = stmQuelle.Read(topDaten, 0, topDaten.Length) : stmZiel.Write(topDaten, 0, GelesenePuffer) : Summe = Summe + GelesenePuffer : SetLabelText(lblStatus, "File: " + topDatei) : Application.DoEvents() : Loop Until Quellenlaenge = Summe
                ' The timestamp is set after stmZiel.Close so that the final flush cannot change
                ' it again.
                Dim SrcDateiinfo As New FileInfo(topQuelldatei) : Dim DestDateiinfo As New FileInfo(Zielverzeichnis & "\" & topDatei) : stmQuelle.Close() : stmZiel.Close() : DestDateiinfo.LastWriteTime = SrcDateiinfo.LastWriteTime : Application.DoEvents()
            Next
            For Each subVerzeichnis As String In My.Computer.FileSystem.GetDirectories(Quellverzeichnis, FileIO.SearchOption.SearchAllSubDirectories, "*")
                ' Any directory whose path contains FEDATA or GAMEDATA is copied, including the
                ' subfolders below them.
                If subVerzeichnis.Contains("FEDATA") Or subVerzeichnis.Contains("GAMEDATA") Then
                    ' Substring(3) strips the drive root, so D:\GAMEDATA\CARS becomes
                    ' GAMEDATA\CARS. CreateDirectory also makes missing parents, so the listing
                    ' order does not matter.
                    Directory.CreateDirectory(Zielverzeichnis & "\" & subVerzeichnis.Substring(3))
                    For Each subDatei As String In My.Computer.FileSystem.GetFiles(subVerzeichnis, FileIO.SearchOption.SearchTopLevelOnly)
                        Dim subBezeichnung As String = Path.GetFileName(subDatei) : Dim stmQuelle As New FileStream(subDatei, FileMode.Open, FileAccess.Read, FileShare.Read) : Dim stmZiel As New FileStream(Zielverzeichnis & "\" & subVerzeichnis.Substring(3) & "\" & subBezeichnung, FileMode.Create) : Dim Quellenlaenge As Long = stmQuelle.Length : Dim Summe As Long = 0 : Dim GelesenePuffer As Integer : Dim BlockGroesse As Integer = 65536
                        Dim subDaten(BlockGroesse) As Byte : Do : GelesenePuffer = stmQuelle.Read(subDaten, 0, subDaten.Length) : stmZiel.Write(subDaten, 0, GelesenePuffer) : Summe = Summe + GelesenePuffer : SetLabelText(lblStatus, "File: " + subBezeichnung) : Application.DoEvents() : Loop Until Quellenlaenge = Summe : Dim subDateiinfo As New FileInfo(subDatei) : Dim subDestDateiinfo As New FileInfo(Zielverzeichnis & "\" & subVerzeichnis.Substring(3) & "\" & subBezeichnung) : stmQuelle.Close() : stmZiel.Close() : subDestDateiinfo.LastWriteTime = subDateiinfo.LastWriteTime : Application.DoEvents()
                    Next
                End If
            Next
            SetLabelText(lblStatus, "Registering components ...")
            ' Each OpenSubKey relies on the key created by the line before. If it returns Nothing,
            ' or writing to HKLM is denied, the exception reaches the catch below and setup exits.
            My.Computer.Registry.LocalMachine.OpenSubKey("SOFTWARE\Wow6432Node\", True).CreateSubKey("Electronic Arts")
            My.Computer.Registry.LocalMachine.OpenSubKey("SOFTWARE\Wow6432Node\Electronic Arts\", True).CreateSubKey("Need For Speed II SE")
            My.Computer.Registry.LocalMachine.OpenSubKey("SOFTWARE\Wow6432Node\Electronic Arts\Need For Speed II SE\", True).CreateSubKey("1.0")
            My.Computer.Registry.LocalMachine.OpenSubKey("SOFTWARE\Wow6432Node\Electronic Arts\Need For Speed II SE\", True).SetValue("DisplayName", "Need For Speed II SE", Microsoft.Win32.RegistryValueKind.String)
            My.Computer.Registry.LocalMachine.OpenSubKey("SOFTWARE\Wow6432Node\Electronic Arts\Need For Speed II SE\1.0\", True).SetValue("DisplayName", "Need For Speed II SE", Microsoft.Win32.RegistryValueKind.String)
            My.Computer.Registry.LocalMachine.OpenSubKey("SOFTWARE\Wow6432Node\Electronic Arts\Need For Speed II SE\1.0\", True).SetValue("Components", "1", Microsoft.Win32.RegistryValueKind.DWord)
            My.Computer.Registry.LocalMachine.OpenSubKey("SOFTWARE\Wow6432Node\Electronic Arts\Need For Speed II SE\1.0\", True).SetValue("Language", "3", Microsoft.Win32.RegistryValueKind.DWord)
            SetLabelText(lblStatus, "Setting file attributes ...")
            ' Resets the attributes of every copied file to Normal, clearing read-only, so the
            ' following File.Delete and overwrites can succeed.
            For Each datei As String In My.Computer.FileSystem.GetFiles(Zielverzeichnis, FileIO.SearchOption.SearchAllSubDirectories, "*.*")
                File.SetAttributes(datei, FileAttributes.Normal)
            Next
            SetLabelText(lblStatus, "Patching ...")
            For Each datei As String In My.Computer.FileSystem.GetFiles(Zielverzeichnis, FileIO.SearchOption.SearchAllSubDirectories, "*.*")
                File.SetAttributes(datei, FileAttributes.Normal)
            Next
            ' Deleted first because WriteAllBytes is called with append True; without this, the
            ' resource bytes would be added to the end of the copied executable.
            File.Delete(Zielverzeichnis & "\NFS2SEA.EXE")
            My.Computer.FileSystem.WriteAllBytes(Zielverzeichnis & "\NFS2SEA.EXE", My.Resources.nfs2sea, True)
            My.Computer.FileSystem.WriteAllBytes(Zielverzeichnis & "\NFS2SEA.SDB", My.Resources.nfs2sea1, True)
            My.Computer.FileSystem.WriteAllBytes(Zielverzeichnis & "\NFS2SEN.SDB", My.Resources.nfs2sen, True)
            My.Computer.FileSystem.WriteAllBytes(Zielverzeichnis & "\PATCH.BAT", My.Resources.PatchInstall, True)
            Directory.CreateDirectory(Zielverzeichnis & "\DDRAW")
            My.Computer.FileSystem.WriteAllBytes(Zielverzeichnis & "\DDRAW\atiumdag.dll", My.Resources.atiumdag, True)
            My.Computer.FileSystem.WriteAllBytes(Zielverzeichnis & "\aqrit.cfg", My.Resources.aqrit, True)
            My.Computer.FileSystem.WriteAllBytes(Zielverzeichnis & "\ddraw.dll", My.Resources.ddraw, True)
            ' The batch file runs with the target folder as its working directory, and WaitForExit
            ' keeps the worker waiting until it ends before the next steps.
            Directory.SetCurrentDirectory(Zielverzeichnis)
            Process.Start(Zielverzeichnis & "\PATCH.BAT").WaitForExit()
            File.Delete(Zielverzeichnis & "\PATCH.BAT")
            My.Computer.FileSystem.RenameFile(Zielverzeichnis & "\INSTALL.NFS", "INSTALL.WIN")
            ' Rewrites the install file. Every E:\ becomes the found drive root, e.g. D:\, and the
            ' english token takes the chosen language word, e.g. german. Windows file names ignore
            ' case, so install.win replaces INSTALL.WIN.
            Dim deInstallation As String = File.ReadAllText(Zielverzeichnis & "\INSTALL.WIN") : deInstallation = deInstallation.Replace("E:\", Quellverzeichnis) : deInstallation = deInstallation.Replace("4nnenglish", "4nn" + Sprache) : File.WriteAllText(Zielverzeichnis & "\install.win", deInstallation) : File.Delete(Zielverzeichnis & "\INSTALL.NFS")
            If nGlide = True Then setup_nGlide()
            SetLabelText(lblStatus, "Creating shortcuts ...")
            Setup.crtVerknuepfung(Zielverzeichnis & "\NFS2SEA.EXE", Zielverzeichnis, "Start 3dfx", Zielverzeichnis, "") : Setup.crtVerknuepfung(Zielverzeichnis & "\NFS2SEN.EXE", Zielverzeichnis, "Start DD", Zielverzeichnis, "")
            If Verknüpfung = True Then Setup.crtVerknuepfung(Zielverzeichnis & "\NFS2SEA.EXE", Environment.GetFolderPath(Environment.SpecialFolder.DesktopDirectory), "Need for Speed II (3dfx)", Zielverzeichnis, "") : Setup.crtVerknuepfung(Zielverzeichnis & "\NFS2SEN.EXE", Environment.GetFolderPath(Environment.SpecialFolder.DesktopDirectory), "Need for Speed II (DD)", Zielverzeichnis, "")
            ' ReportProgress raises Wizard_ProgressChanged on the UI thread, which stops the
            ' progress timer and sets HasFinished.
            Wizard.ReportProgress(1)
            SetLabelText(lblStatus, "Finished!")
            Application.DoEvents() : Wizard.Dispose() : Wizard.CancelAsync()
        Catch ex As Exception
            MsgBox("An error occurred during the installation process: " & ex.Message) : Application.Exit()
        End Try
    End Sub

    Private Sub Wizard_ProgressChanged(sender As Object, e As System.ComponentModel.ProgressChangedEventArgs) Handles Wizard.ProgressChanged
        ' The progress timer is stopped so it no longer rescans the target folder once copying is
        ' over.
        Status.Stop() : Status.Enabled = False
        HasFinished = True
        lblWelcome.Text = "Finished!" : lblText.Text = "Yep, everything is done! If you encounter any problems in DirectDraw, you could try to tweak the aqrit.cfg. Have fun with " + Spielname + "!"
    End Sub

    Private Sub continue_button_Click(sender As Object, e As EventArgs) Handles btnStart.Click
        Setup.Start()
    End Sub

    Private Sub lblDesktop_CheckedChanged(sender As Object, e As EventArgs) Handles lblDesktop.CheckedChanged
        ' The worker reads Verknüpfung to decide whether to add desktop shortcuts besides the two
        ' made in the target folder.
        If lblDesktop.Checked = True Then
            Verknüpfung = True
        Else
            Verknüpfung = False
        End If
    End Sub
    Private Sub Disc_Tick_1(sender As Object, e As EventArgs) Handles Disc.Tick
        For Each objDrive As DriveInfo In DriveInfo.GetDrives
            ' objDrive.ToString gives a root such as D:\. Every drive is tested on each tick, so
            ' with several matches the last drive in the list wins.
            If My.Computer.FileSystem.FileExists(objDrive.ToString & Suchdatei) Then
                imgDisc.Visible = True : imgDisc.Image = My.Resources.design_disc_found : imgDisc.ForeColor = Color.GreenYellow : Quellverzeichnis = objDrive.ToString
                If Audio.Plays = True Then
                End If
            End If
        Next
    End Sub
    Private Sub Status_Tick(sender As Object, e As EventArgs) Handles Status.Tick
        Try
            Dim Size As Long
            ' Sums the sizes of all files under the target, which grows as the worker copies;
            ' errors such as a missing target folder just skip this tick.
            For Each oFile As System.IO.FileInfo In (New IO.DirectoryInfo(Zielverzeichnis)).GetFiles("*", System.IO.SearchOption.AllDirectories)
                Size += oFile.Length
            Next
            ProgressBar1.Value = Size
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' The worker reads nGlide after patching to decide whether setup_nGlide runs.
    ''' </summary>
    Private Sub chkNGLIDE_CheckedChanged(sender As Object, e As EventArgs) Handles chkNGLIDE.CheckedChanged
        If chkNGLIDE.Checked = True Then
            MsgBox("3dfx Powered by nGlide - http://www.zeus-software.com")
            nGlide = True
        Else
            nGlide = False
        End If
    End Sub

    Private Sub ListBox1_SelectedIndexChanged(sender As Object, e As EventArgs)
    End Sub

    Private Sub cbLanguage_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbLanguage.SelectedIndexChanged
        ' Index 0 to 4 picks the word written into install.win; any other index, such as -1 when
        ' nothing is selected, keeps the previous value.
        If cbLanguage.SelectedIndex = 0 Then Sprache = "german"
        If cbLanguage.SelectedIndex = 1 Then Sprache = "english"
        If cbLanguage.SelectedIndex = 2 Then Sprache = "french"
        If cbLanguage.SelectedIndex = 3 Then Sprache = "spanish"
        If cbLanguage.SelectedIndex = 4 Then Sprache = "italian"
    End Sub
End Class

Module Audio
    ''' <summary>
    ''' Whether a sound is playing; Disc_Tick_1 reads it.
    ''' </summary>
    Public Plays As Boolean
End Module
