Imports Gibraltar
Imports Microsoft.Win32

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' xUnit makes a new instance for each test, so each test gets its own product name and install
''' folder, while setup's shared fields and the registry carry over between tests and are reset in
''' the constructor.
''' </summary>
Public Class SetupTests
    ''' <summary>
    ''' Gives "Gib" plus 8 hex characters, 11 in all, so one test's registry keys, Uninstall entry
    ''' and uninstaller folder never meet another test's leftovers.
    ''' </summary>
    Private ReadOnly name As String = "Gib" & Guid.NewGuid().ToString("N").Substring(0, 8)
    ''' <summary>
    ''' NewFolder creates only the parent; the "app" folder does not exist until setup makes it.
    ''' </summary>
    Private ReadOnly install As String = Path.Combine(NewFolder(), "app")

    Public Sub New()
        ' Prepare has an empty body; calling it makes Machine's Shared Sub New run first, so the
        ' registry folders, PATH and copied build are ready before any page loads.
        Machine.Prepare()
        ' Setup's module-level settings live on in this process from one test to the next, so each
        ' is set back here before the test changes any of them.
        noiseLvl = 1
        dbgBln = False
        instLoc = ""
        shDir = ""
        langPath = ""
        musicStr = ""
        ' A new player each test means MusicIsPlayedDuringTheInstall checks a URL and play state
        ' that this test set.
        musicPlayer = New WMPLib.WindowsMediaPlayer
    End Sub

    Private Function Forms() As Global.Gibraltar.My.MyProject.MyForms
        ' Default form instances: after a page is disposed, the next read of its property gives a
        ' fresh instance, which the failed-install test relies on.
        Return Global.Gibraltar.My.MyProject.Forms
    End Function

    ''' <summary>The wizard page on screen.</summary>
    Private Function Page() As Form
        ' Pending Show and Close messages are handled first, so the form found is the page now on
        ' screen.
        Application.DoEvents()
        ' Single throws when no page or more than one page is visible, so every step also checks
        ' that the wizard shows exactly one page.
        Return Application.OpenForms.Cast(Of Form).Single(Function(form) form.Visible AndAlso Not form.IsDisposed)
    End Function

    Private Sub Press(ByVal button As String)
        ' Find searches nested containers; indexing (0) throws if the page has no control of that
        ' name.
        CType(Page().Controls.Find(button, True)(0), Button).PerformClick()
        Application.DoEvents()
    End Sub

    Private Sub WaitForPage(ByVal pageName As String)
        WaitFor(Function() Application.OpenForms.Cast(Of Form).Any(Function(form) form.Name = pageName AndAlso form.Visible))
    End Sub

    ''' <summary>The restart requests that the shutdown stand-in has logged.</summary>
    Private Function RestartRequests() As String()
        ' The shutdown program on PATH, from the stubs folder, appends to this log; the log is not
        ' cleared here, so tests compare counts taken before and after.
        Dim requests As String = Path.Combine(Machine.Stubs, "shutdown.log")
        Return If(IO.File.Exists(requests), IO.File.ReadAllLines(requests), New String() {})
    End Function

    ''' <summary>The product's files: the program as name.exe, and a card set when the part is chosen.</summary>
    Private Function ProductBlocks() As String()
        ' One program file copied under the product's name, one registry value set to "after", and
        ' one program-group shortcut with the argument -x.
        Return {"start,files", "files\FlashCard.exe,%INSTALLDIR%\" & name & ".exe", "end,files",
                "start,reg", "HKEY_LOCAL_MACHINE\Software\" & name & ",Setting,after", "end,reg",
                "start,shortcuts", "%PROGGROUP%\Program,%INSTALLDIR%\" & name & ".exe,-x", "end,shortcuts"}
    End Function

    <Fact>
    Public Sub StartReadsEveryBlockOfInstallCfgByItsRules()
        ' Besides real blocks, this holds lines that must be ignored: a comment, lines before
        ' start and after end, the unknown "website" key, and a section that never reaches
        ' end,section.
        Machine.UseConfig(String.Join(vbCrLf, {"; a comment", "before,the start", "start,installer",
            "start,information", "name," & name, "description,Has, commas", "end,information",
            "start,theme", "backColor,White", "end,theme",
            "start,files", "files\a.txt,%INSTALLDIR%\a.txt", "end,files",
            "start,reg", "HKEY_LOCAL_MACHINE\Software\" & name & ",Value,Data, with a comma", "end,reg",
            "start,regFiles", "import.reg", "end,regFiles",
            "start,shortcuts", "%PROGGROUP%\A,%INSTALLDIR%\a.exe,-x,%INSTALLDIR%,a.ico,0", "end,shortcuts",
            "start,section", "start,sectionInfo", "name,Extras", "descr,More files", "required,true", "website,dropped", "end,sectionInfo",
            "start,files", "files\b.txt,%INSTALLDIR%\b.txt", "end,files", "end,section",
            "start,section", "start,sectionInfo", "name,Unclosed", "end,sectionInfo",
            "end,installer", "after,the end"}))
        ' Loading S1 reads install.cfg into the shared tables checked below.
        OnUiThread(Sub() Forms.S1.Show())

        ' Only the first comma splits a line, so "description,Has, commas" keeps "Has, commas" as
        ' its value.
        Assert.Equal({"name|" & name, "description|Has, commas"}, infoTable.Select(Function(entry) entry.name & "|" & entry.value))
        Assert.Equal({"backColor|White"}, themeTable.Select(Function(entry) entry.name & "|" & entry.value))
        Assert.Equal({"files\a.txt|%INSTALLDIR%\a.txt"}, files.Select(Function(entry) entry.source & "|" & entry.destination))
        ' A reg line yields key, value name and data; the data takes the rest, commas included.
        Assert.Equal({"HKEY_LOCAL_MACHINE\Software\" & name & "|Value|Data, with a comma"}, regList.Select(Function(entry) entry.key & "|" & entry.valueName & "|" & entry.value))
        Assert.Equal({"import.reg"}, regFiles)
        ' A shortcut line gives location, target, arguments and working folder; the icon takes the
        ' rest, so "a.ico,0" stays whole.
        Assert.Equal({"%PROGGROUP%\A|%INSTALLDIR%\a.exe|-x|%INSTALLDIR%|a.ico,0"}, linkList.Select(Function(entry) String.Join("|", entry.location, entry.link, entry.args, entry.workingDir, entry.icon)))
        ' Only Extras is listed; the unclosed section is dropped, and a required part starts out
        ' selected.
        Assert.Equal({"Extras|More files|True|True|files\b.txt"}, sections.Select(Function(entry) String.Join("|", entry.name, entry.descr, entry.required, entry.selected, entry.files.Single().source)))
    End Sub

    <Fact>
    Public Sub WizardGoesForwardAndBackAndKeepsRequiredPartsChecked()
        Machine.UseConfig(Machine.Config(name, {"eula,eula.txt", "changelog,changelog.txt", "defaultDir," & install},
            "start,section", "start,sectionInfo", "name,Program", "required,true", "end,sectionInfo", "start,files", "files\FlashCard.exe,%INSTALLDIR%\" & name & ".exe", "end,files", "end,section",
            "start,section", "start,sectionInfo", "name,Cards", "end,sectionInfo", "start,files", "files\Cards\Capitals.set,%INSTALLDIR%\Capitals.set", "end,files", "end,section"))
        Dim uninstallKey As String = "HKEY_LOCAL_MACHINE\Software\Microsoft\Windows\CurrentVersion\Uninstall\" & name
        ' An installed 0.9 makes the last page report the earlier version, which is asserted at
        ' Label3.
        Registry.SetValue(uninstallKey, "DisplayVersion", "0.9")
        Dim pages As New List(Of String)
        OnUiThread(Sub()
                       Forms.S1.Show()
                       pages.Add(Page().Name)
                       ' Button1 moves forward and Button3 moves back, giving the order asserted
                       ' at the end: S1, S2, S1, S2, S3 and on to S5.
                       For Each button As String In {"Button1", "Button3", "Button1", "Button1", "Button3", "Button1", "Button1", "Button3", "Button1", "Button1", "Button3", "Button1"}
                           Press(button)
                           pages.Add(Page().Name)
                       Next
                       Assert.Contains("0.9", Page().Controls.Find("Label3", True)(0).Text)
                       Press("Button3")
                       Dim parts As ListView = CType(Page().Controls.Find("ListView2", True)(0), ListView)
                       Press("Button5")
                       parts.Items(0).Checked = False
                       parts.Items(1).Checked = False
                       ' Even with both boxes cleared, the required Program part stays selected
                       ' and the optional Cards part does not.
                       Press("Button6")
                       Assert.Equal({True, False}, sections.Select(Function(part) part.selected))
                       ' With the 0.9 entry gone, the install that follows finds no earlier
                       ' version.
                       Registry.LocalMachine.DeleteSubKey("Software\Microsoft\Windows\CurrentVersion\Uninstall\" & name)
                       ' Button1 on S5 starts the install; the finish page S7 appears only when it
                       ' ends.
                       Press("Button1")
                       WaitForPage("S7")
                       ' S7's button closes it, and no visible form may be left.
                       Press("Button1")
                       Assert.DoesNotContain(Application.OpenForms.Cast(Of Form), Function(form) form.Visible)
                   End Sub)
        Assert.Equal({"S1", "S2", "S1", "S2", "S3", "S2", "S3", "S4", "S3", "S4", "S5", "S4", "S5"}, pages)
        Assert.True(IO.File.Exists(Path.Combine(install, name & ".exe")))
        ' The Cards file is absent because its part was cleared.
        Assert.False(IO.File.Exists(Path.Combine(install, "Capitals.set")))
    End Sub

    <Fact>
    Public Sub InstallCopiesRegistersLinksAndLeavesTheUninstaller()
        Machine.UseConfig(Machine.Config(name, {"readme,%INSTALLDIR%\readme.html", "author,Tester"}, ProductBlocks()))
        ' Setting starts at 5, so the log must record it as changed from 5 to "after".
        Registry.SetValue("HKEY_LOCAL_MACHINE\Software\" & name, "Setting", 5)
        OnUiThread(Sub()
                       Forms.S1.Show()
                       ' These fields are set directly and S6 is shown, so the test skips the
                       ' middle pages.
                       instLoc = install
                       shDir = name
                       Forms.S6.Show()
                       WaitForPage("S7")
                   End Sub)
        Dim program As String = Path.Combine(install, name & ".exe")
        Assert.True(IO.File.Exists(program))
        Assert.True(IO.File.Exists(Path.Combine(install, "readme.html")))
        Assert.Equal("after", Registry.GetValue("HKEY_LOCAL_MACHINE\Software\" & name, "Setting", Nothing))
        Assert.Equal(install & "\" & name & ".exe", Registry.GetValue("HKEY_LOCAL_MACHINE\Software\Microsoft\Windows\CurrentVersion\App Paths\" & name & ".exe", "", Nothing))
        Dim uninstallKey As String = "HKEY_LOCAL_MACHINE\Software\Microsoft\Windows\CurrentVersion\Uninstall\" & name
        Assert.Equal("Tester", Registry.GetValue(uninstallKey, "Publisher", Nothing))
        ' The quiet uninstall command is the copied unsetup.exe with /q.
        Assert.Equal(Machine.WindowsRoot & "\Installer\" & name & "\unsetup.exe /q", Registry.GetValue(uninstallKey, "QuietUninstallString", Nothing))
        Assert.True(IO.File.Exists(Path.Combine(Machine.Uninstaller(name), "unsetup.exe")))
        Dim link As String = Path.Combine(Machine.Programs, name, "Program.lnk")
        ' The shortcut is a text file whose lines name its target and arguments.
        Assert.Contains("Target=" & install & "\" & name & ".exe", IO.File.ReadAllLines(link))
        Assert.Contains("Arguments=-x", IO.File.ReadAllLines(link))
        Dim log() As String = IO.File.ReadAllLines(Path.Combine(Machine.Uninstaller(name), "setup.cfg"))
        ' setup.cfg opens with the install and group folders, then one line for each change in
        ' block order, each with what is needed to undo it, such as the old value 5.
        Assert.Equal({"sDir = " & install, "shDir = " & name, "copyFile,files\FlashCard.exe," & install & "\" & name & ".exe", "reg,change,HKEY_LOCAL_MACHINE\Software\" & name & ",Setting,5,after"}, log.Take(4))
        Assert.Contains("link," & Machine.Programs & "\" & name & "\Program.lnk", log)
    End Sub

    <Fact>
    Public Sub AFailedInstallNeitherFinishesNorRestarts()
        ' A key under an unknown root cannot be written.
        Machine.UseConfig(Machine.Config(name, {"defaultDir," & install, "restart,true"}, "start,reg", "HKLM\Software\" & name & ",Setting,after", "end,reg"))
        Dim before As Integer = RestartRequests().Length
        Dim told As Boolean = False
        OnUiThread(Sub()
                       Forms.S1.Show()
                       ' Any message box is noted and closed, so the failing install can go on to
                       ' its end.
                       WhenShown("MessageBoxForm", Sub(box)
                                                       told = True
                                                       box.Close()
                                                   End Sub)
                       Dim installing As S6 = Forms.S6
                       installing.Show()
                       ' After the failure S6 disposes itself rather than leading to S7.
                       WaitFor(Function() installing.IsDisposed)
                       Assert.True(told)
                       Assert.DoesNotContain(Application.OpenForms.Cast(Of Form), Function(form) form.Name = "S7")
                       noiseLvl = 0
                       ' The first S6 is disposed, so this read makes a new instance for the
                       ' second run with noiseLvl 0.
                       installing = Forms.S6
                       installing.Show()
                       WaitFor(Function() installing.IsDisposed)
                   End Sub)
        ' Three seconds give a wrongly sent restart request time to reach the log; an unchanged
        ' count means no restart, even though restart,true was given.
        Threading.Thread.Sleep(3000)
        Assert.Equal(before, RestartRequests().Length)
    End Sub

    <Fact>
    Public Sub DebugSwitchShowsTheInstallLog()
        Machine.UseConfig(Machine.Config(name, {}, ProductBlocks()))
        Dim shown As String = Nothing
        OnUiThread(Sub()
                       Forms.S1.Show()
                       instLoc = install
                       ' With dbgBln set, S6 shows the Debug dialog holding the install log, which
                       ' is captured and closed.
                       dbgBln = True
                       WhenShown("Debug", Sub(dialog)
                                              shown = CType(dialog, Global.Gibraltar.Debug).TextBox1.Text
                                              dialog.Close()
                                          End Sub)
                       Forms.S6.Show()
                       WaitForPage("S7")
                   End Sub)
        Assert.Contains("copyFile,files\FlashCard.exe," & install & "\" & name & ".exe", shown)
    End Sub

    <Fact>
    Public Sub PathSwitchSetsTheInstallFolderOfASilentInstall()
        ' A path that starts with "/" reads as a switch, so the folder is given with backslashes.
        Dim setup As String = Machine.SetupFolder(Machine.Config(name, {"defaultDir,%NAME%"}, ProductBlocks()))
        ' /s installs silently and /p gives the folder in single quotes, replacing defaultDir
        ' %NAME%.
        Run(setup, "/s /p '" & install.Replace("/", "\") & "'")
        Assert.True(IO.File.Exists(Path.Combine(install, name & ".exe")))
        ' The first setup.cfg line is "sDir = " plus the folder; Substring(7) drops those 7
        ' characters.
        Assert.Equal(install.Replace("/", "\"), IO.File.ReadAllLines(Path.Combine(Machine.Uninstaller(name), "setup.cfg"))(0).Substring(7))
    End Sub

    <Fact>
    Public Sub QuietInstallHonoursTheRestartEntry()
        Dim setup As String = Machine.SetupFolder(Machine.Config(name, {"defaultDir," & install, "restart,true"}, ProductBlocks()))
        Dim before As Integer = RestartRequests().Length
        Run(setup, "/q")
        Assert.True(IO.File.Exists(Path.Combine(install, name & ".exe")))
        ' Waits, with 20 as the limit, until a new restart request appears.
        WaitFor(Function() RestartRequests().Length > before, 20)
        ' "/r /t 0" asks for a restart with no delay.
        Assert.Equal("/r /t 0", RestartRequests().Last())
    End Sub

    <Fact>
    Public Sub UpgradeUninstallsTheInstalledVersionThenInstalls()
        Run(Machine.SetupFolder(Machine.Config(name, {"defaultDir," & install}, "start,files", "files\Cards\Capitals.set,%INSTALLDIR%\old.set", "end,files")), "/s")
        Assert.True(IO.File.Exists(Path.Combine(install, "old.set")))
        ' The same product name with the version Config writes raised from 1.0 to 2.0.
        Dim upgrade As String = Machine.Config(name, {"defaultDir," & install}, ProductBlocks()).Replace("version,1.0", "version,2.0")
        Run(Machine.SetupFolder(upgrade), "/s")
        ' old.set was listed only by the 1.0 install, so its removal shows 1.0 was uninstalled
        ' first.
        Assert.False(IO.File.Exists(Path.Combine(install, "old.set")))
        Assert.True(IO.File.Exists(Path.Combine(install, name & ".exe")))
        Assert.Equal("2.0", GetReg(LM & "Uninstall\" & name, "DisplayVersion"))
        Assert.True(IO.File.Exists(Path.Combine(Machine.Uninstaller(name), "unsetup.exe")))
    End Sub

    <Fact>
    Public Sub SetupAndUnsetupRoundTrip()
        ' "before" is the value that uninstall must put back.
        SetReg("HKEY_LOCAL_MACHINE\Software\" & name, "Setting", "before")
        Run(Machine.SetupFolder(Machine.Config(name, {"defaultDir," & install, "defaultProgGroup," & name}, ProductBlocks())), "/s")
        Dim link As String = Path.Combine(Machine.Programs, name, "Program.lnk")
        Assert.True(IO.File.Exists(link))
        Assert.Equal("after", GetReg("HKEY_LOCAL_MACHINE\Software\" & name, "Setting"))

        ' The uninstaller left in the Installer folder reverses the logged changes: files,
        ' shortcut, App Paths and Uninstall keys removed, and Setting restored.
        Run(Path.Combine(Machine.Uninstaller(name), "unsetup.exe"), "/q")
        Assert.False(IO.File.Exists(Path.Combine(install, name & ".exe")))
        Assert.False(IO.File.Exists(link))
        Assert.False(RegKeyExists(LM & "App Paths\" & name & ".exe"))
        Assert.False(RegKeyExists(LM & "Uninstall\" & name))
        Assert.Equal("before", GetReg("HKEY_LOCAL_MACHINE\Software\" & name, "Setting"))
    End Sub

    <Fact>
    Public Sub RegFilesAreImported()
        ' import.reg is listed both at the top level and inside the Settings part.
        Dim setup As String = Machine.SetupFolder(Machine.Config(name, {"defaultDir," & install}, "start,regFiles", "import.reg", "end,regFiles",
            "start,section", "start,sectionInfo", "name,Settings", "end,sectionInfo", "start,regFiles", "import.reg", "end,regFiles", "end,section"))
        ' The reg file uses escaped quotes and doubled backslashes; "@" names the key's default
        ' value.
        IO.File.WriteAllLines(Path.Combine(Path.GetDirectoryName(setup), "import.reg"), {"Windows Registry Editor Version 5.00", "",
            "[HKEY_LOCAL_MACHINE\Software\" & name & "\Imported]", """Value""=""from \""the\"" file""", "@=""C:\\default"""})
        Run(setup, "/s")
        WaitFor(Function() GetReg("HKEY_LOCAL_MACHINE\Software\" & name & "\Imported", "Value") IsNot Nothing, 20)
        ' The escaped quotes come back as plain quotes, and "C:\\default" as C:\default under the
        ' empty name.
        Assert.Equal("from ""the"" file", GetReg("HKEY_LOCAL_MACHINE\Software\" & name & "\Imported", "Value"))
        Assert.Equal("C:\default", GetReg("HKEY_LOCAL_MACHINE\Software\" & name & "\Imported", ""))
        Assert.True(IO.File.Exists(Path.Combine(Machine.Uninstaller(name), "setup.cfg")))
    End Sub

    <Fact>
    Public Sub LicenceAndChangeLogAreShownAsWritten()
        ' Plus signs, commas and a character outside ASCII must all reach the page unchanged.
        Dim text As String = "Use it with C++, +1 for sharing, 5 " & ChrW(&H20AC) & "."
        IO.File.WriteAllText(Path.Combine(Machine.Here, "terms.txt"), text)
        Machine.UseConfig(Machine.Config(name, {"eula,terms.txt", "changelog,terms.txt"}))
        OnUiThread(Sub()
                       Forms.S1.Show()
                       ' The first Next shows the licence and the second the change log; both read
                       ' terms.txt.
                       Press("Button1")
                       Assert.Equal(text, Page().Controls.Find("RichTextBox1", True)(0).Text)
                       Press("Button1")
                       Assert.Equal(text, Page().Controls.Find("RichTextBox1", True)(0).Text)
                   End Sub)
    End Sub

    <Fact>
    Public Sub LanguageFileTextsReachThePage()
        ' The blank line and the line with no comma must be skipped, and %NAME% in a value is
        ' filled in later.
        IO.File.WriteAllLines(Path.Combine(Machine.Here, "german.lng"), {"; German", "start,language", "start,welcome", "title,Willkommen", "", "no comma", "intro,Willkommen bei %NAME%.", "end,welcome",
                                                                       "start,common", "next,Weiter >", "end,common"})
        Machine.UseConfig(Machine.Config(name, {"language,german.lng"}))
        OnUiThread(Sub()
                       Forms.S1.Show()
                       Assert.Equal("Willkommen", Forms.S1.Label5.Text)
                       Assert.Equal("Willkommen bei " & name & ".", Forms.S1.Label1.Text)
                       Assert.Equal("Weiter >", Forms.S1.Button1.Text)
                       ' The title feeds both Label5 and the window text "%NAME% Setup - ", and
                       ' the placeholder is then replaced.
                       Assert.Equal(name & " Setup - Willkommen", Forms.S1.Text)
                   End Sub)
    End Sub

    <Fact>
    Public Sub ThemeColoursReachThePage()
        Machine.UseConfig(Machine.Config(name, {}, "start,theme", "headerColor,#336699", "sideColor,Red", "backColor,White", "end,theme"))
        OnUiThread(Sub()
                       Forms.S1.Show()
                       ' Colours are compared by ToArgb because Color equality also compares
                       ' names, so Color.Red does not equal the same colour made from numbers.
                       Assert.Equal(Color.FromArgb(&H33, &H66, &H99).ToArgb(), Forms.S1.PictureBox1.BackColor.ToArgb())
                       Assert.Equal(Color.Red.ToArgb(), Forms.S1.Panel1.BackColor.ToArgb())
                       Assert.Equal(Color.White.ToArgb(), Forms.S1.Panel2.BackColor.ToArgb())
                   End Sub)
    End Sub

    <Fact>
    Public Sub MusicIsPlayedDuringTheInstall()
        Machine.UseConfig(Machine.Config(name, {"music,theme.mp3"}, ProductBlocks()))
        OnUiThread(Sub()
                       Forms.S1.Show()
                       instLoc = install
                       Forms.S6.Show()
                       WaitForPage("S7")
                   End Sub)
        ' The music entry becomes the shared player's URL, and it is still playing when S7 shows.
        Assert.Equal("theme.mp3", musicPlayer.URL)
        Assert.True(musicPlayer.controls.playing)
    End Sub

    <Fact>
    Public Sub TextRepFillsThePlaceholders()
        ' textRep reads name and version from infoTable, so leftovers from earlier tests are
        ' cleared.
        infoTable.Clear()
        infoTable.Add(New info With {.name = "name", .value = "Product"})
        infoTable.Add(New info With {.name = "version", .value = "3.1"})
        instLoc = "C:\Program Files\Product"
        shDir = "Product Group"
        ' %NAME% gives Product, %VERSION% 3.1, %INSTALLDIR% instLoc, %PROGGROUP% shDir, and "/n" a
        ' line break.
        Assert.Equal("Product 3.1 in C:\Program Files\Product" & vbNewLine & "Product Group", textRep("%NAME% %VERSION% in %INSTALLDIR%/n%PROGGROUP%"))
    End Sub
End Class
