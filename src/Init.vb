' Splash form: on load it checks whether the current Windows identity is in the built-in
' Administrators role. If it is, the Thread worker plays sndSplsh in the background, marshals
' GUI.Refresh onto the UI thread through Invoke, and sleeps two seconds. Its completion handler
' then shows GUI. If it is not, the form tries to relaunch the program elevated, shows an error
' and exits. A timer fades the form in.
Partial Public Class Init
    Private Sub Init_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If IsAdmin() = True Then
            ' Nicht mit anderen Programmen verwechseln!
            Thread.RunWorkerAsync()
        Else
            ' The relaunch does not replace this instance: this instance still shows the message
            ' and exits either way. Only the elevated copy, if the prompt is accepted, carries on.
            RestartElevated()
            MessageBox.Show(GUI.Version + " requires administrator privileges to run, sorry!", "Error")
            Application.Exit()
        End If
    End Sub
    Private Function IsAdmin() As Boolean
        Return New Security.Principal.WindowsPrincipal(Security.Principal.WindowsIdentity.GetCurrent()).IsInRole(Security.Principal.WindowsBuiltInRole.Administrator)
    End Function
    ''' <summary>
    ''' Starts this program again with administrator rights; a refusal is taken quietly.
    ''' </summary>
    Private Sub RestartElevated()
        Try
            Process.Start(New ProcessStartInfo(Application.ExecutablePath) With {.Verb = "runas", .UseShellExecute = True})
        Catch ex As System.ComponentModel.Win32Exception
        End Try
    End Sub
    Private Sub Thread_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles Thread.DoWork
        My.Computer.Audio.Play(My.Resources.sndSplsh, AudioPlayMode.Background)

        Me.Invoke(Sub() GUI.Refresh())
        Me.DoubleBuffered = True
        System.Threading.Thread.Sleep(2000)
    End Sub

    Private Sub Thread_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles Thread.RunWorkerCompleted
        GUI.Show()
    End Sub

    Private Sub styOpacitySrt_Tick(sender As System.Object, e As System.EventArgs) Handles styOpacitySrt.Tick
        ' Opacity rises 0.03 per tick while under 0.97; from 0.96 it steps to 0.99, and later
        ' ticks fall into the empty branch.
        If Me.Opacity < 0.97 Then
            Me.Opacity = Me.Opacity + 0.03
        Else
            ' For whatever reason I don't want to disable it...
        End If
    End Sub
End Class
