' Stand-in for Windows Script Host's WScript.Shell, which Setup.crtVerknuepfung makes with
' CreateObject to write shortcuts. There is no COM here: CreateObject finds this class by its ProgId
' in the DLL next to NFS2NGI.exe. Save writes a text file at the shortcut's path with its values.
<Runtime.InteropServices.ProgId("WScript.Shell")>
Public Class Shell
    Public Function CreateShortcut(path As String) As Shortcut
        Return New Shortcut With {.FullName = path}
    End Function
End Class

Public Class Shortcut
    Public Property FullName As String
    Public Property TargetPath As String
    Public Property WindowStyle As Integer
    Public Property IconLocation As String
    Public Property WorkingDirectory As String
    Public Property Arguments As String

    Public Sub Save()
        IO.File.WriteAllLines(FullName, {"TargetPath=" & TargetPath, "WindowStyle=" & WindowStyle, "IconLocation=" & IconLocation,
                                         "WorkingDirectory=" & WorkingDirectory, "Arguments=" & Arguments})
    End Sub
End Class
