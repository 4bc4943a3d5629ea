''' <summary>
''' Prepares this machine for setup once per test run: the Start Menu and Windows folders that setup
''' reads from the registry, the stand-ins first on PATH, and the test folder laid out as setup's own
''' folder, for the pages that run in the test process.
''' </summary>
Public NotInheritable Class Machine
    Public Shared ReadOnly Programs As String
    Public Shared ReadOnly WindowsRoot As String
    Public Shared ReadOnly Here As String = AppDomain.CurrentDomain.BaseDirectory
    Public Shared ReadOnly SetupBuild As String = Here.Replace(Path.Combine("tests", "bin"), Path.Combine("src", "bin"))
    Public Shared ReadOnly Stubs As String = Path.GetFullPath(Path.Combine(Here, "..", "..", "..", "..", "..", "stubs", "bin"))

    Shared Sub New()
        Dim root As String = NewFolder()
        Programs = Path.Combine(root, "Programs")
        WindowsRoot = Path.Combine(root, "Windows")
        SetReg(LM & "Explorer\Shell Folders", "Common Programs", Programs)
        SetReg("HKEY_LOCAL_MACHINE\Software\Microsoft\Windows NT\CurrentVersion", "SystemRoot", WindowsRoot)
        Environment.SetEnvironmentVariable("PATH", Stubs & Path.PathSeparator & Environment.GetEnvironmentVariable("PATH"))
        CopyFolder(SetupBuild, Here)
    End Sub

    Public Shared Sub Prepare()
    End Sub

    Private Shared Sub CopyFolder(ByVal source As String, ByVal target As String)
        For Each file As String In Directory.GetFiles(source, "*", SearchOption.AllDirectories)
            Dim copy As String = Path.Combine(target, file.Substring(source.Length).TrimStart(Path.DirectorySeparatorChar))
            Directory.CreateDirectory(Path.GetDirectoryName(copy))
            If Not IO.File.Exists(copy) Then IO.File.Copy(file, copy)
        Next
    End Sub

    ''' <summary>install.cfg text: the information block (name, version 1.0 and the given lines), then the blocks.</summary>
    Public Shared Function Config(ByVal name As String, ByVal information() As String, ByVal ParamArray blocks() As String) As String
        Return String.Join(vbCrLf, {"start,installer", "start,information", "name," & name, "version,1.0"}.Concat(information).Concat({"end,information"}).Concat(blocks).Concat({"end,installer"}))
    End Function

    ''' <summary>Writes install.cfg beside the setup that runs in the test process.</summary>
    Public Shared Sub UseConfig(ByVal cfg As String)
        IO.File.WriteAllText(Path.Combine(Here, "install.cfg"), cfg)
    End Sub

    ''' <summary>A copy of setup's folder with the given install.cfg; returns its setup.exe.</summary>
    Public Shared Function SetupFolder(ByVal cfg As String) As String
        Dim folder As String = NewFolder()
        CopyFolder(SetupBuild, folder)
        IO.File.WriteAllText(Path.Combine(folder, "install.cfg"), cfg)
        Return Path.Combine(folder, "setup.exe")
    End Function

    ''' <summary>The folder setup copies a product's uninstaller and setup.cfg to.</summary>
    Public Shared Function Uninstaller(ByVal name As String) As String
        Return Path.Combine(WindowsRoot, "Installer", name)
    End Function
End Class
