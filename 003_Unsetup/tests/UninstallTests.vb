<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Each test builds what setup would leave in its own temp folder, then runs the built unsetup.exe
''' against it.
''' </summary>
Public Class UninstallTests
    ''' <summary>
    ''' Lays out what setup leaves: the uninstaller folder named after the product, holding unsetup.exe
    ''' and, unless cfg is Nothing, setup.cfg, and the product's Uninstall key.
    ''' </summary>
    Private Function Uninstaller(ByVal root As String, ByVal name As String, ByVal cfg As String) As String
        Dim dir As String = Path.Combine(root, name)
        Directory.CreateDirectory(dir)
        Dim exe As String = Path.Combine(dir, "unsetup.exe")
        ' The unsetup.exe built into the test output is copied in for each test.
        File.Copy(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "unsetup.exe"), exe)
        If cfg IsNot Nothing Then File.WriteAllText(Path.Combine(dir, "setup.cfg"), cfg)
        SetReg(LM & "Uninstall\" & name, "DisplayVersion", "1.0")
        Return exe
    End Function

    <Fact>
    Public Sub QuietUninstallRemovesWhatSetupCfgLists()
        Dim root As String = NewFolder()
        ' The new temp folder's name doubles as a unique product name.
        Dim name As String = Path.GetFileName(root)
        Dim app As String = Path.Combine(root, "app")
        Directory.CreateDirectory(app)
        Dim installed As String = Path.Combine(app, name & ".exe")
        File.WriteAllText(installed, "program")
        Dim kept As String = Path.Combine(app, "kept.txt")
        File.WriteAllText(kept, "not listed")
        Dim link As String = Path.Combine(root, "Group", "Program.lnk")
        Directory.CreateDirectory(Path.GetDirectoryName(link))
        File.WriteAllText(link, "shortcut")
        SetReg(LM & "App Paths\" & name & ".exe", "", installed)
        Dim testKey As String = "HKEY_LOCAL_MACHINE\Software\UnsetupTests\" & name
        ' "new" is the value setup is logged as having written over "old".
        SetReg(testKey, "Changed", "new")

        ' The lines of setup.cfg: sDir and shDir first, then one line for each file, registry
        ' change and shortcut to undo.
        Dim exe As String = Uninstaller(root, name, String.Join(vbCrLf, {
            "sDir = " & app,
            "shDir = Group",
            "copyFile,files\" & name & ".exe," & installed,
            "reg,add," & testKey & ",Added,1",
            "reg,change," & testKey & ",Changed,old,new",
            "link," & link}))
        Run(exe, "/q")

        Assert.False(File.Exists(installed))
        ' kept.txt survives because only files listed in setup.cfg are removed.
        Assert.True(File.Exists(kept))
        Assert.False(File.Exists(link))
        Assert.False(RegKeyExists(LM & "App Paths\" & name & ".exe"))
        Assert.False(RegKeyExists(LM & "Uninstall\" & name))
        ' The change line's old value is written back.
        Assert.Equal("old", GetReg(testKey, "Changed"))
        ' setup.cfg is removed along with everything it lists.
        Assert.False(File.Exists(Path.Combine(root, name, "setup.cfg")))
    End Sub

    <Fact>
    Public Sub WithoutSetupCfgNothingIsRemoved()
        Dim root As String = NewFolder()
        Dim name As String = Path.GetFileName(root)
        Dim installed As String = Path.Combine(root, "app.exe")
        File.WriteAllText(installed, "program")

        Dim exe As String = Uninstaller(root, name, Nothing)
        Run(exe, "/q")

        ' Without setup.cfg nothing is removed, not even the uninstaller or its Uninstall key.
        Assert.True(File.Exists(installed))
        Assert.True(File.Exists(exe))
        Assert.True(RegKeyExists(LM & "Uninstall\" & name))
    End Sub

    <Fact>
    Public Sub WithoutFileListTheInstallAndGroupFoldersGo()
        Dim root As String = NewFolder()
        Dim name As String = Path.GetFileName(root)
        Dim app As String = Path.Combine(root, "app")
        Directory.CreateDirectory(Path.Combine(app, "data"))
        File.WriteAllText(Path.Combine(app, name & ".exe"), "program")
        File.WriteAllText(Path.Combine(app, "data", "a.txt"), "data")
        SetReg(LM & "App Paths\" & name & ".exe", "", Path.Combine(app, name & ".exe"))
        Dim programs As String = Path.Combine(root, "Programs")
        Directory.CreateDirectory(Path.Combine(programs, "Group"))
        File.WriteAllText(Path.Combine(programs, "Group", "Program.lnk"), "shortcut")
        SetReg(LM & "Explorer\Shell Folders", "Common Programs", programs)

        ' Only the sDir and shDir lines are given, with no file list.
        Dim exe As String = Uninstaller(root, name, "sDir = " & app & vbCrLf & "shDir = Group" & vbCrLf)
        Run(exe, "/s")

        ' The whole install folder goes, data subfolder included, as does the group folder under
        ' Common Programs.
        Assert.False(Directory.Exists(app))
        Assert.False(Directory.Exists(Path.Combine(programs, "Group")))
        Assert.False(RegKeyExists(LM & "App Paths\" & name & ".exe"))
        Assert.False(RegKeyExists(LM & "Uninstall\" & name))
    End Sub
End Class
