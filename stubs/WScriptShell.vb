' Stand-in for Windows Script Host's WScript.Shell shortcuts (no COM here): CreateObject finds
' this class by its ProgId. A shortcut is its own plain file: target, arguments and icon, a line each.
Imports System.IO

Namespace WScript
    <Runtime.InteropServices.ProgId("WScript.Shell")>
    Public Class Shell
        Public Function CreateShortcut(ByVal path As String) As Shortcut
            Return New Shortcut(path)
        End Function
    End Class

    Public Class Shortcut
        Private ReadOnly FilePath As String
        Public Property TargetPath As String = ""
        Public Property Arguments As String = ""
        Public Property IconLocation As String = ""

        Public Sub New(ByVal path As String)
            FilePath = path
            If File.Exists(path) Then
                Dim lines = File.ReadAllLines(path)
                TargetPath = lines.ElementAtOrDefault(0)
                Arguments = lines.ElementAtOrDefault(1)
                IconLocation = lines.ElementAtOrDefault(2)
            End If
        End Sub

        Public Sub Save()
            File.WriteAllLines(FilePath, {TargetPath, Arguments, IconLocation})
        End Sub
    End Class
End Namespace
