' Start checks that the search file exists under the source directory and that the target
' directory does not look system-related. It then calls Glide, turns GUI into an installing view,
' and starts the GUI.Wizard worker. Glide places three embedded DLLs in GUI.SysWOW64 unless all
' three already exist. Zeichnen paints an image onto GUI, and crtVerknuepfung builds a .lnk file
' through WScript.Shell.
Imports System.IO
Imports System.Security.Permissions
Module Setup
    Public Sub Zeichnen()
        ' CreateGraphics output is not kept across repaints, so Start calls this right after
        ' GUI.Refresh. The \ operator is integer division, placing the 594x201 image at 200,150.
        Dim gr As Graphics = GUI.CreateGraphics
        gr.DrawImage(My.Resources.SCRN01, 600 \ 3, 450 \ 3, 594, 201)
        gr.Dispose()
    End Sub
    Public Sub Start()
        ' Prüfen ob Suchdatei existiert
        If My.Computer.FileSystem.FileExists(GUI.Quellverzeichnis & GUI.Suchdatei) Then
            ' Prüfen ob Zielordner OK ist
            If Not ((GUI.Zielverzeichnis.ToUpper.Contains("WINDOWS")) Or (GUI.Zielverzeichnis.Contains("System")) Or (GUI.Zielverzeichnis = "C:\") Or (GUI.Zielverzeichnis = GUI.SysWOW64)) Then

                Glide()
                'Hauptmenü invisible machen & Inistallieren
                GUI.Disc.Enabled = False
                GUI.Status.Enabled = True
                GUI.Status.Start()
                GUI.lblWelcome.Text = "Installing ..."
                GUI.lblWelcome.Height = 20
                GUI.lblText.Height = 50
                GUI.lblText.Text = "Please wait while installing " + GUI.Spielname + ". Got problems with other classics? Visit http://www.classic-games.example and our forums!"

                ' These controls are taken off the form for the rest of the run; nothing here adds
                ' them back.
                GUI.Controls.Remove(GUI.lblInfo)
                GUI.Controls.Remove(GUI.lblTarget)
                GUI.Controls.Remove(GUI.lblSpeicher)
                GUI.Controls.Remove(GUI.lblDesktop)
                GUI.Controls.Remove(GUI.chkNGLIDE)
                GUI.Controls.Remove(GUI.cbLanguage)
                GUI.Controls.Remove(GUI.imgOrdner)
                GUI.Controls.Remove(GUI.imgDisc)
                GUI.Controls.Remove(GUI.btnCancel)
                GUI.Controls.Remove(GUI.btnBrowse)
                GUI.Controls.Remove(GUI.btnStart)
                GUI.Controls.Remove(GUI.txtZiel)

                GUI.BackgroundImage = My.Resources.Hintergrund_2
                GUI.ProgressBar1.Visible = True
                GUI.Refresh()
                Zeichnen()
                GUI.HasFinished = False
                GUI.Wizard.RunWorkerAsync()
            Else
                MsgBox("You selected an invalid installation directory which is probably system related.")
            End If
        Else
            MsgBox("The " + GUI.Spielname + " installation disc couldn't be found.")
        End If
    End Sub
    Public Sub Glide()
        Try
            ' The writes run only when at least one of the three files is missing. Any exception
            ' is shown as text, and Start continues.
            If ((My.Computer.FileSystem.FileExists(GUI.SysWOW64 & "\glide.dll")) And (My.Computer.FileSystem.FileExists(GUI.SysWOW64 & "\glide2x.dll")) And (My.Computer.FileSystem.FileExists(GUI.SysWOW64 & "\glide3x.dll"))) Then

            Else
                My.Computer.FileSystem.WriteAllBytes(GUI.SysWOW64 & "\glide.dll", My.Resources.glide, True)
                My.Computer.FileSystem.WriteAllBytes(GUI.SysWOW64 & "\glide2x.dll", My.Resources.glide2x, True)
                My.Computer.FileSystem.WriteAllBytes(GUI.SysWOW64 & "\glide3x.dll", My.Resources.glide3x, True)
                MsgBox("Finished! You are able to play Need for Speed II in 3dfx!")
            End If
        Catch ex As Exception
            MessageBox.Show(ex.ToString)
        End Try
    End Sub
    ''' <summary>
    ''' Always returns True once Save runs. The icon comes from index 0 of the target file, and
    ''' WindowStyle 1 is the normal-window setting.
    ''' </summary>
    Public Function crtVerknuepfung(File As String, ShortcutFolder As String, Name As String, WorkDirectory As String, Command As String)
        Dim cmdLink As Object = CreateObject("WScript.Shell")
        Dim mklLink As Object = cmdLink.CreateShortcut(ShortcutFolder & "\" & Name & ".lnk")
        mklLink.TargetPath = File
        mklLink.WindowStyle = 1
        mklLink.IconLocation = File & ",0"
        mklLink.WorkingDirectory = WorkDirectory
        mklLink.Arguments = Command
        mklLink.Save()
        Return True
    End Function
End Module
