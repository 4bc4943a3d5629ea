' Stand-in for the Windows Script Host shell object (IWshRuntimeLibrary), which setup creates
' shortcuts with. Save writes a small text file at the shortcut's path that names its target,
' arguments, working folder and icon.
Namespace Global.IWshRuntimeLibrary
    Public Class WshShell
        Public Function CreateShortcut(ByVal PathLink As String) As Object
            Return New WshShortcut(PathLink)
        End Function
    End Class

    Public Class WshShortcut
        Public TargetPath As String
        Public Arguments As String
        Public WorkingDirectory As String
        Public IconLocation As String
        Public ReadOnly FullName As String

        Public Sub New(ByVal PathLink As String)
            FullName = PathLink
        End Sub

        Public Sub Save()
            System.IO.File.WriteAllLines(FullName, {"[Shortcut]", "Target=" & TargetPath, "Arguments=" & Arguments, "WorkingDirectory=" & WorkingDirectory, "Icon=" & IconLocation})
        End Sub
    End Class
End Namespace
