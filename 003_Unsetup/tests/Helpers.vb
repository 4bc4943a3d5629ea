Imports Microsoft.Win32

''' <summary>
''' Starts the built programs as child processes, as the README starts them, and reaches the registry
''' that they share with the tests.
''' </summary>
Public Module Helpers
    Public Const LM As String = "HKEY_LOCAL_MACHINE\Software\Microsoft\Windows\CurrentVersion\"

    Public Function Run(ByVal exe As String, ByVal args As String, Optional ByVal seconds As Integer = 90) As Process
        Dim info As New ProcessStartInfo("mono", """" & exe & """ " & args)
        info.UseShellExecute = False
        info.WorkingDirectory = Path.GetDirectoryName(exe)
        info.EnvironmentVariables("MONO_IOMAP") = "all"
        Dim proc As Process = Process.Start(info)
        If Not proc.WaitForExit(seconds * 1000) Then
            proc.Kill()
            Throw New TimeoutException(exe & " " & args & " did not end")
        End If
        Return proc
    End Function

    Public Function NewFolder() As String
        Dim dir As String = Path.Combine(Path.GetTempPath(), "gib" & Guid.NewGuid().ToString("N").Substring(0, 8))
        Directory.CreateDirectory(dir)
        Return dir
    End Function

    ' Mono keeps every registry key that an AppDomain has read in memory until the domain ends, and
    ' writes changes back later. So each call below works in a domain of its own, which reads what
    ' the child processes left and writes at once.
    Private Function InNewDomain(ByVal work As CrossAppDomainDelegate, ByVal ParamArray args() As String) As Object
        Dim domain As AppDomain = AppDomain.CreateDomain("registry", Nothing, AppDomain.CurrentDomain.SetupInformation)
        Try
            domain.SetData("args", args)
            domain.DoCallBack(work)
            Return domain.GetData("result")
        Finally
            AppDomain.Unload(domain)
        End Try
    End Function

    Private Function Args() As String()
        Return CType(AppDomain.CurrentDomain.GetData("args"), String())
    End Function

    Private Function SubKey(ByVal key As String) As String
        Return key.Substring(key.IndexOf("\") + 1)
    End Function

    ''' <summary>Sets a string value under HKEY_LOCAL_MACHINE.</summary>
    Public Sub SetReg(ByVal key As String, ByVal name As String, ByVal value As String)
        InNewDomain(AddressOf DoSetReg, key, name, value)
    End Sub

    Private Sub DoSetReg()
        Dim k As RegistryKey = Registry.LocalMachine.CreateSubKey(SubKey(Args()(0)))
        k.SetValue(Args()(1), Args()(2))
        k.Flush()
    End Sub

    Public Function GetReg(ByVal key As String, ByVal name As String) As String
        Return CStr(InNewDomain(AddressOf DoGetReg, key, name))
    End Function

    Private Sub DoGetReg()
        AppDomain.CurrentDomain.SetData("result", Registry.GetValue(Args()(0), Args()(1), Nothing))
    End Sub

    Public Function RegKeyExists(ByVal key As String) As Boolean
        Return CBool(InNewDomain(AddressOf DoRegKeyExists, key))
    End Function

    Private Sub DoRegKeyExists()
        AppDomain.CurrentDomain.SetData("result", Registry.LocalMachine.OpenSubKey(SubKey(Args()(0))) IsNot Nothing)
    End Sub
End Module
