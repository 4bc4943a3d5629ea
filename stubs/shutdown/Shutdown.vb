' Stand-in for the Windows shutdown command: it restarts nothing, it only appends the request it was
' given ("/r /t 0") as a line to shutdown.log beside itself.
Module Shutdown
    Sub Main(ByVal args() As String)
        System.IO.File.AppendAllText(System.IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "shutdown.log"), String.Join(" ", args) & vbLf)
    End Sub
End Module
