' Stand-in for the Windows registry editor, for "regedit.exe /s <file>": imports the string values of
' a .reg file (REGEDIT4 or "Windows Registry Editor Version 5.00"; [key] lines, "name"="text" and
' @="text" values) into the registry. Other value types are skipped.
Module Regedit
    Function Main(ByVal args() As String) As Integer
        Dim file As String = String.Join(" ", args.Where(Function(arg) arg.ToLower <> "/s"))
        Dim key As String = Nothing
        For Each line As String In System.IO.File.ReadAllLines(file)
            line = line.Trim()
            If line.StartsWith("[") And line.EndsWith("]") Then
                key = line.Substring(1, line.Length - 2)
            ElseIf key IsNot Nothing And line.EndsWith("""") Then
                Dim name As String
                Dim value As String
                If line.StartsWith("@=""") Then
                    name = ""
                    value = line.Substring(2)
                ElseIf line.StartsWith("""") And line.Contains("""=""") Then
                    name = Unquote(line.Substring(0, line.IndexOf("""=""") + 1))
                    value = line.Substring(line.IndexOf("""=""") + 2)
                Else
                    Continue For
                End If
                Microsoft.Win32.Registry.SetValue(key, name, Unquote(value))
            End If
        Next
        Return 0
    End Function

    Function Unquote(ByVal text As String) As String
        Return text.Substring(1, text.Length - 2).Replace("\""", """").Replace("\\", "\")
    End Function
End Module
