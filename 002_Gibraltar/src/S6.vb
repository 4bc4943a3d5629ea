' Runs the actual install as one setup page, with the work done on a BackgroundWorker so the form
' stays responsive. Load applies the theme, fills missing install defaults from infoTable, and
' localizes labels from instLang. It then starts the worker with instLang. The worker copies
' files, writes registry values, imports .reg files, registers App Paths and creates Start menu
' shortcuts, repeats this for each selected section, then installs the uninstaller and writes
' setup.cfg with a text log of every action. Progress events drive the bar and labels, and the
' shared failed flag tells the completion handler whether to continue to S7, restart, or just
' close.
Imports WMPLib
Imports System.IO
Public Class S6
    ' Set when a step of the install failed.
    Dim failed As Boolean = False

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
       
    End Sub

    ''' <summary>
    ''' Prepares the page and then starts the install; the worker is started last so every label
    ''' already holds its localized, placeholder-replaced text before the first progress event
    ''' overwrites Label2.
    ''' </summary>
    Private Sub S6_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        setTheme(Me, PictureBox1, Panel1, Me)

        ' Defaults apply only when instLoc or shDir is still empty, so a directory or program
        ' group already chosen keeps its value.
        For Each Information As info In infoTable
            Select Case Information.name
                Case "defaultDir"
                    If instLoc = "" Then instLoc = textRep(Information.value)
                Case "defaultProgGroup"
                    If shDir = "" Then shDir = textRep(Information.value)
            End Select
        Next

        ' instLang holds the localized strings; "title" feeds both the caption, prefixed with
        ' "%NAME% Setup - " for textRep to fill in below, and the heading Label8.
        For Each Information As info In instLang
            Select Case Information.name
                Case "title"
                    Me.Text = "%NAME% Setup - " + Information.value
                    Label8.Text = Information.value
                Case "info"
                    Label1.Text = Information.value
                Case "preparing"
                    Label2.Text = Information.value

            End Select
        Next

        'Replace placeholders in form
        Me.Text = textRep(Me.Text)
        Label8.Text = textRep(Label8.Text)
        Label1.Text = textRep(Label1.Text)
        Label2.Text = textRep(Label2.Text)
        Label3.Text = textRep(Label3.Text)

        ' Music plays unless musicStr is empty or the literal "N/A".
        If Not (musicStr = "" Or musicStr = "N/A") Then
            musicPlayer.URL = musicStr
            musicPlayer.controls.play()
        End If

        ' instLang is passed as the worker argument so DoWork can pick its localized status
        ' templates from e.Argument.
        BackgroundWorker1.RunWorkerAsync(instLang)
    End Sub

    ''' <summary>
    ''' Performs every install step in a fixed order: global files, registry values, .reg imports,
    ''' App Paths, shortcuts, then each selected section, then the uninstaller and its registry
    ''' data. It builds a text log in data, one action per line such as "copyFile,src,dest" or
    ''' "link,path". The log is written into setup.cfg and also returned in e.Result. Any exception
    ''' not caught inside a step ends the remaining steps, sets failed, and still returns the
    ''' partial log.
    ''' </summary>
    Private Sub BackgroundWorker1_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker1.DoWork

        'Create a string to be the log data (if the function requests it)
        Dim data As String
        'Declare the variables I need to use
        Dim copy As String
        Dim copyNotFound As String
        Dim copyExists As String
        ' Per-phase step counter used for the progress figures; it starts at 0 and is reset before
        ' the registry and shortcut phases.
        Dim i As Integer
        Dim sCopFil As file
        Dim sRegVal As String
        Dim Information As info
        Dim sRegApp As String
        Dim sLnkFil As String
        Dim sCopUn As String
        Dim sRegUn As String
        Dim statusText As String
        Dim instDir As String
        Try
            ' English status templates; each is replaced below by an entry of the same name in the
            ' argument list. The %...% tokens are filled per step before the text is reported.
            copy = "Copying %FILENAME% to %FILEPARENT%"
            copyNotFound = "The following file could not be located:/n%FILEPATH%"
            copyExists = "This file already exists:/n%FILEPATH%"
            sRegVal = "Registering value %REGVALUENAME% as %REGVALUE% in %REGPARENT%"
            sRegApp = "Registering applications"
            sLnkFil = "Creating shortcut %LINKNAME% to %LINKLOC% in %LINKDIR%"
            sCopUn = "Copying uninstaller"
            sRegUn = "Registering uninstall information"
            For Each Information In e.Argument
                Select Case Information.name
                    Case "copy"
                        copy = Information.value
                    Case "copyNotFound"
                        copyNotFound = Information.value
                    Case "copyExists"
                        copyExists = Information.value
                    Case "regValue"
                        sRegVal = Information.value
                    Case "regApps"
                        sRegApp = Information.value
                    Case "shortCuts"
                        sLnkFil = Information.value
                    Case "copyUn"
                        sCopUn = Information.value
                    Case "regUn"
                        sRegUn = Information.value
                End Select
            Next
            ' The template of the current step's status text.
            statusText = copy
            ' Captured here because it is written to setup.cfg as sDir at the end.
            instDir = instLoc
            'Copy files
            'XXXXXXXXXXXXX------Files------XXXXXXXXXXXXXX
            If files.Count <> 0 Then
                For Each sCopFil In files

                    i = i + 1


                    ' Placeholders are replaced on the loop copy; the App Paths loop below reads
                    ' files again and applies textRep to destination a second time.
                    sCopFil.source = textRep(sCopFil.source)
                    sCopFil.destination = textRep(sCopFil.destination)

                    'Copy Files
                    If My.Computer.FileSystem.DirectoryExists(Path.GetDirectoryName(sCopFil.destination)) = False Then My.Computer.FileSystem.CreateDirectory(Path.GetDirectoryName(sCopFil.destination))
                    ' CopyFile does not overwrite, so an existing destination raises IOException.
                    ' Either error is only shown when noiseLvl is 1 or more, and the install goes
                    ' on. The path is cut from the first quote up to the last quote of the
                    ' message, so "The file 'C:\a.txt' already exists." yields "'C:\a.txt". A
                    ' message with no quote gives Substring(-1, 0), which throws into the outer
                    ' catch.
                    Try
                        My.Computer.FileSystem.CopyFile(sCopFil.source, sCopFil.destination)
                    Catch ex As FileNotFoundException
                        If noiseLvl >= 1 Then MsgBox(textRep(copyNotFound.Replace("%FILEPATH%", ex.FileName)))
                    Catch ex As IOException
                        If noiseLvl >= 1 Then MsgBox(textRep(copyExists.Replace("%FILEPATH%", ex.Message.Substring(ex.Message.IndexOf("'"), ex.Message.LastIndexOf("'") - ex.Message.IndexOf("'")))))
                    End Try
                    'Data
                    data = data + "copyFile," + sCopFil.source + "," + sCopFil.destination + vbNewLine
                    ' Copying fills 0–80 percent. "/" is floating division and the Double is
                    ' converted to Integer with banker's rounding. For 3 files, 26.67, 53.33 and
                    ' 80 become 27, 53 and 80.
                    BackgroundWorker1.ReportProgress((80 / files.Count) * i, statusText.Replace("%FILENAME%", Path.GetFileName(sCopFil.destination)).Replace("%FILEPARENT%", Path.GetDirectoryName(sCopFil.destination)))
                Next
            ElseIf sections.Count = 0 Then
                Dim sCopFil2 As String
                ' Recursive scan of the files folder under the current directory.
                For Each sCopFil2 In My.Computer.FileSystem.GetFiles(My.Computer.FileSystem.CurrentDirectory + "\files", FileIO.SearchOption.SearchAllSubDirectories, "*")
                    i = i + 1
                    Dim sCop As file
                    sCop.source = sCopFil2
                    ' The destination mirrors the folder layout by swapping the files-folder
                    ' prefix for instLoc. With C:\Setup as current directory,
                    ' C:\Setup\files\bin\a.dll goes to instLoc\bin\a.dll.
                    sCop.destination = sCopFil2.Replace(Path.Combine(My.Computer.FileSystem.CurrentDirectory, "files"), instLoc)
                    If My.Computer.FileSystem.DirectoryExists(Path.GetDirectoryName(sCop.destination)) = False Then My.Computer.FileSystem.CreateDirectory(Path.GetDirectoryName(sCop.destination))
                    Try
                        My.Computer.FileSystem.CopyFile(sCop.source, sCop.destination)
                    Catch ex As FileNotFoundException
                        If noiseLvl >= 1 Then MsgBox(textRep(copyNotFound.Replace("%FILEPATH%", ex.FileName)))
                    Catch ex As IOException
                        If noiseLvl >= 1 Then MsgBox(textRep(copyExists.Replace("%FILEPATH%", ex.Message.Substring(ex.Message.IndexOf("'"), ex.Message.LastIndexOf("'") - ex.Message.IndexOf("'")))))
                    End Try
                    ' The denominator rescans the folder on every iteration instead of using a
                    ' stored count.
                    BackgroundWorker1.ReportProgress((80 / My.Computer.FileSystem.GetFiles(My.Computer.FileSystem.CurrentDirectory + "\files", FileIO.SearchOption.SearchAllSubDirectories, "*").Count) * i, statusText.Replace("%FILENAME%", Path.GetFileName(sCop.destination)).Replace("%FILEPARENT%", Path.GetDirectoryName(sCop.destination)))
                    data = data + "copyFile," + sCop.source + "," + sCop.destination + vbNewLine
                Next
            End If
            'XXXXXXXXXXXXX------Registry Values------XXXXXXXXXXXXXX
            statusText = sRegVal
            ' Registry values fill 80–90 percent.
            i = 0
            Dim sReg As reg
            For Each sReg In regList
                i = i + 1
                sReg.key = textRep(sReg.key)
                sReg.valueName = textRep(sReg.valueName)
                sReg.value = textRep(sReg.value)
                ' The old value is read before SetValue so the log can record it. An existing
                ' non-empty value is logged as "reg,change,key,name,old,new", and anything else as
                ' "reg,add,key,name,new". A missing key or value reads as Nothing, which compares
                ' equal to "" and is logged as an add.
                If Not CStr(My.Computer.Registry.GetValue(sReg.key, sReg.valueName, Nothing)) = "" Then
                    data = data + "reg,change," + sReg.key + "," + sReg.valueName + "," + CStr(My.Computer.Registry.GetValue(sReg.key, sReg.valueName, Nothing)) + "," + sReg.value + vbNewLine
                Else
                    data = data + "reg,add," + sReg.key + "," + sReg.valueName + "," + sReg.value + vbNewLine
                End If
                ' My.Computer.Registry.SetValue creates a missing key and stores the text as a
                ' string value.
                My.Computer.Registry.SetValue(sReg.key, sReg.valueName, sReg.value)
                ' For 4 values, 82.5, 85, 87.5 and 90 are reported as 82, 85, 88 and 90 after
                ' banker's rounding.
                BackgroundWorker1.ReportProgress((10 / regList.Count) * i + 80, statusText.Replace("%REGVALUENAME%", sReg.valueName).Replace("%REGVALUE%", sReg.value).Replace("%REGPARENT%", sReg.key))
            Next
            'Register Files
            Dim sRegFil As String
            For Each sRegFil In regFiles
                ' Shell returns without waiting for regedit, whose /s switch suppresses its
                ' prompts. These imports get no line in the log.
                Shell("regedit.exe /s """ + sRegFil + """", AppWinStyle.Hide)
                ' This reuses the last registry-value position, so the bar holds still while .reg
                ' files are imported (at 80 when there are no registry values).
                BackgroundWorker1.ReportProgress((10 / Math.Max(regList.Count, 1)) * i + 80, "Registering file" + sRegFil)
            Next
            'XXXXXXXXXXXXX------Applications------XXXXXXXXXXXXXX
            statusText = sRegApp
            ' App Paths registration is reported as one step at 90 percent.
            BackgroundWorker1.ReportProgress(90, statusText)
            'Register applications to path
            For Each sCopFil In files
                If Path.GetExtension(sCopFil.destination) = ".exe" Then
                    Dim sAppPfn As String
                    Dim sAppPath As String
                    sAppPfn = Path.GetFileName(sCopFil.destination)
                    sAppPath = textRep(sCopFil.destination)
                    ' The App Paths subkey is named after the executable's file name and its
                    ' default value holds the full path. Two files with the same name share one
                    ' key, and the later one wins.
                    My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\Software\Microsoft\Windows\CurrentVersion\App Paths\" + sAppPfn, "", sAppPath)
                End If
            Next
            'XXXXXXXXXXXXX------Create Links------XXXXXXXXXXXXX
            statusText = sLnkFil
            ' Shortcuts fill 90–100 percent.
            i = 0
            Dim sWshShell As IWshRuntimeLibrary.WshShell

            Dim sWAppLnk As IWshRuntimeLibrary.WshShortcut

            For Each sLnkList As shortcut In linkList
                i = i + 1
                'location replacements
                sLnkList.location = textRep(My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\Software\Microsoft\Windows\CurrentVersion\Explorer\Shell Folders", "Common Programs", Nothing) + "\" + sLnkList.location)
                sLnkList.link = textRep(sLnkList.link)
                'create shortcut (to add more info later)
                If sLnkList.workingDir <> "" Then sLnkList.workingDir = textRep(sLnkList.workingDir)
                If sLnkList.args <> "" Then sLnkList.args = textRep(sLnkList.args)
                ' Shortcuts are made through the Windows Script Host COM object, created anew for
                ' each link.
                sWshShell = New IWshRuntimeLibrary.WshShell
                ' ".lnk" is appended to the location. No file exists until Save is called.
                sWAppLnk = CType(sWshShell.CreateShortcut(sLnkList.location + ".lnk"), IWshRuntimeLibrary.WshShortcut)
                sWAppLnk.TargetPath = sLnkList.link
                If sLnkList.icon <> "" Then
                    sLnkList.icon = textRep(sLnkList.icon)
                    sWAppLnk.IconLocation = sLnkList.icon
                Else
                    ' With no icon given, the shortcut uses the first icon of its target (index
                    ' 0).
                    sWAppLnk.IconLocation = sLnkList.link + ",0"
                End If
                sWAppLnk.Arguments = sLnkList.args
                sWAppLnk.WorkingDirectory = sLnkList.workingDir
                ' Creates any sub-folder named in location, such as a program group, before the
                ' shortcut is saved there.
                If My.Computer.FileSystem.DirectoryExists(Path.GetDirectoryName(sWAppLnk.FullName)) = False Then My.Computer.FileSystem.CreateDirectory(Path.GetDirectoryName(sWAppLnk.FullName))
                sWAppLnk.Save()
                'data
                BackgroundWorker1.ReportProgress((10 / linkList.Count) * i + 90, statusText.Replace("%LINKNAME%", Path.GetFileNameWithoutExtension(sWAppLnk.FullName)).Replace("%LINKLOC%", sWAppLnk.TargetPath).Replace("%LINKDIR%", Path.GetDirectoryName(sWAppLnk.FullName)))
                ' The log keeps the full .lnk path.
                data = data + "link," + sWAppLnk.FullName + vbNewLine
            Next
            'Independent sections
            Dim sect As section
            Dim j As Integer
            ' Each selected section repeats the same phases with its own lists. Counters restart
            ' per section, so the bar can move back to low values when the next section starts
            ' copying. Unselected sections are skipped.
            For Each sect In sections
                i = 0
                statusText = copy
                instDir = instLoc
                Dim sCopFil2 As file
                j = j + 1
                If sect.selected Then
                    'XXXXXXXXXXXXX------Files------XXXXXXXXXXXXXX
                    If sect.files.Count <> 0 Then
                        For Each sCopFil2 In sect.files

                            i = i + 1
                            sCopFil2.source = textRep(sCopFil2.source)
                            sCopFil2.destination = textRep(sCopFil2.destination)

                            'Copy Files
                            If My.Computer.FileSystem.DirectoryExists(Path.GetDirectoryName(sCopFil2.destination)) = False Then My.Computer.FileSystem.CreateDirectory(Path.GetDirectoryName(sCopFil2.destination))
                            Try
                                My.Computer.FileSystem.CopyFile(sCopFil2.source, sCopFil2.destination)
                            Catch ex As FileNotFoundException
                                If noiseLvl >= 1 Then MsgBox(textRep(copyNotFound.Replace("%FILEPATH%", ex.FileName)))
                            Catch ex As IOException
                                If noiseLvl >= 1 Then MsgBox(textRep(copyExists.Replace("%FILEPATH%", ex.Message.Substring(ex.Message.IndexOf("'"), ex.Message.LastIndexOf("'") - ex.Message.IndexOf("'")))))
                            End Try
                            'data
                            data = data + "copyFile," + sCopFil2.source + "," + sCopFil2.destination + vbNewLine
                            ' Same 0–80 scale as the global copy, but based on this section's file
                            ' count.
                            BackgroundWorker1.ReportProgress((80 / sect.files.Count) * i, statusText.Replace("%FILENAME%", Path.GetFileName(sCopFil2.destination)).Replace("%FILEPARENT%", Path.GetDirectoryName(sCopFil2.destination)))
                        Next
                    End If
                    'XXXXXXXXXXXXX------Registry Values------XXXXXXXXXXXXXX
                    statusText = sRegVal
                    i = 0
                    Dim sReg2 As reg
                    For Each sReg2 In sect.regList
                        i = i + 1
                        sReg2.key = textRep(sReg2.key)
                        sReg2.valueName = textRep(sReg2.valueName)
                        sReg2.value = textRep(sReg2.value)
                        'data
                        Try
                            If Not CStr(My.Computer.Registry.GetValue(sReg2.key, sReg2.valueName, Nothing)) = "" Then
                                data = data + "reg,change," + sReg2.key + "," + sReg2.valueName + "," + CStr(My.Computer.Registry.GetValue(sReg2.key, sReg2.valueName, Nothing)) + "," + sReg2.value + vbNewLine
                            Else
                                data = data + "reg,add," + sReg2.key + "," + sReg2.valueName + "," + sReg2.value + vbNewLine
                            End If
                        Catch ex As Exception
                            data = data + "reg,add," + sReg2.key + "," + sReg2.valueName + "," + sReg2.value + vbNewLine
                        End Try
                        'Set registry value
                        My.Computer.Registry.SetValue(sReg2.key, sReg2.valueName, sReg2.value)
                        BackgroundWorker1.ReportProgress((10 / sect.regList.Count) * i + 80, statusText.Replace("%REGVALUENAME%", sReg2.valueName).Replace("%REGVALUE%", sReg2.value).Replace("%REGPARENT%", sReg2.key))
                    Next
                    'Register Files
                    Dim sRegFil2 As String
                    For Each sRegFil2 In sect.regFiles
                        Shell("regedit.exe /s """ + sRegFil2 + """", AppWinStyle.Hide)
                        ' Uses the last registry position, as in the global .reg loop, so the bar
                        ' stays still during imports.
                        BackgroundWorker1.ReportProgress((10 / Math.Max(sect.regList.Count, 1)) * i + 80, "Registering file" + sRegFil2)
                    Next

                    'XXXXXXXXXXXXX------Applications------XXXXXXXXXXXXXX
                    statusText = sRegApp
                    BackgroundWorker1.ReportProgress(90, statusText)
                    'Register applications to path
                    For Each sCopFil2 In sect.files
                        If Path.GetExtension(sCopFil2.destination) = ".exe" Then
                            Dim sAppPfn As String
                            Dim sAppPath As String
                            sAppPfn = Path.GetFileName(sCopFil2.destination)
                            sAppPath = textRep(sCopFil2.destination)
                            My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\Software\Microsoft\Windows\CurrentVersion\App Paths\" + sAppPfn, "", sAppPath)
                            'data
                            data = data + "reg,add,HKEY_LOCAL_MACHINE\Software\Microsoft\Windows\CurrentVersion\App Paths\" + sAppPfn + ",," + sAppPath + vbNewLine
                        End If
                    Next
                    'XXXXXXXXXXXXX------Create Links------XXXXXXXXXXXXX
                    statusText = sLnkFil
                    i = 0
                    Dim WshShell As IWshRuntimeLibrary.WshShell
                    Dim WAppLnk As IWshRuntimeLibrary.WshShortcut
                    Dim sLnkList2 As shortcut
                    For Each sLnkList2 In sect.linkList
                        i = i + 1
                        'location replacements
                        sLnkList2.location = textRep(My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\Software\Microsoft\Windows\CurrentVersion\Explorer\Shell Folders", "Common Programs", Nothing) + "\" + sLnkList2.location)
                        sLnkList2.link = textRep(sLnkList2.link)
                        'create shortcut (to add more info later)
                        If sLnkList2.workingDir <> "" Then sLnkList2.workingDir = textRep(sLnkList2.workingDir)
                        If sLnkList2.args <> "" Then sLnkList2.args = textRep(sLnkList2.args)
                        WshShell = New IWshRuntimeLibrary.WshShell
                        WAppLnk = CType(WshShell.CreateShortcut(sLnkList2.location + ".lnk"), IWshRuntimeLibrary.WshShortcut)
                        WAppLnk.TargetPath = sLnkList2.link
                        If sLnkList2.icon <> "" Then
                            sLnkList2.icon = textRep(sLnkList2.icon)
                            WAppLnk.IconLocation = sLnkList2.icon
                        Else
                            WAppLnk.IconLocation = sLnkList2.link + ",0"
                        End If
                        WAppLnk.Arguments = sLnkList2.args
                        WAppLnk.WorkingDirectory = sLnkList2.workingDir
                        If My.Computer.FileSystem.DirectoryExists(Path.GetDirectoryName(WAppLnk.FullName)) = False Then My.Computer.FileSystem.CreateDirectory(Path.GetDirectoryName(WAppLnk.FullName))
                        WAppLnk.Save()
                        'data
                        BackgroundWorker1.ReportProgress((10 / sect.linkList.Count) * i + 90, statusText.Replace("%LINKNAME%", Path.GetFileNameWithoutExtension(WAppLnk.FullName)).Replace("%LINKLOC%", WAppLnk.TargetPath).Replace("%LINKDIR%", Path.GetDirectoryName(WAppLnk.FullName)))
                        data = data + "link," + WAppLnk.FullName + vbNewLine
                    Next
                End If
            Next
            'Create uninstaller

            'Create directory
            statusText = sCopUn
            Dim unDir As String
            ' The uninstaller folder is SystemRoot\Installer\ plus the "name" entry. With
            ' C:\Windows and name "App" this gives C:\Windows\Installer\App. With no "name" entry
            ' it stays the Installer folder itself.
            unDir = My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\Software\Microsoft\Windows NT\CurrentVersion", "SystemRoot", Nothing) + "\Installer\"
            For Each Information In infoTable
                Select Case Information.name
                    Case "name"
                        unDir = unDir + Information.value
                End Select
            Next
            ' My.Computer.FileSystem.CreateDirectory does not fail when the folder already exists.
            My.Computer.FileSystem.CreateDirectory(unDir)
            'Copy file
            Try
                ' unsetup.exe is taken from the current directory and not overwritten. An existing
                ' copy from an earlier install goes to the IOException branch, and 100 percent is
                ' then only reported by the next step.
                My.Computer.FileSystem.CopyFile("unsetup.exe", unDir + "\unsetup.exe")
                BackgroundWorker1.ReportProgress(100, statusText)
            Catch ex As FileNotFoundException
                If noiseLvl >= 1 Then MsgBox(textRep(copyNotFound.Replace("%FILEPATH%", ex.FileName)))
            Catch ex As IOException
                If noiseLvl >= 1 Then MsgBox(textRep(copyExists.Replace("%FILEPATH%", ex.Message.Substring(ex.Message.IndexOf("'"), ex.Message.LastIndexOf("'") - ex.Message.IndexOf("'")))))
            End Try

            'Register information into registry
            statusText = sRegUn
            BackgroundWorker1.ReportProgress(100, statusText)
            Dim unInfo As String
            ' The Uninstall key uses the same "name" suffix as the folder, so the registry entry
            ' and unsetup.exe stay paired.
            unInfo = "HKEY_LOCAL_MACHINE\Software\Microsoft\Windows\CurrentVersion\Uninstall\"
            For Each Information In infoTable
                Select Case Information.name
                    Case "name"
                        unInfo = unInfo + Information.value
                End Select
            Next
            ' The quiet form passes /q to the same uninstaller.
            My.Computer.Registry.SetValue(unInfo, "UninstallString", unDir + "\unsetup.exe")
            My.Computer.Registry.SetValue(unInfo, "QuietUninstallString", unDir + "\unsetup.exe /q")
            ' The date is written in the current culture's short format.
            My.Computer.Registry.SetValue(unInfo, "InstallDate", DateTime.Today.ToShortDateString)
            Dim valueName As String
            ' Maps infoTable entries to Uninstall value names; entries with no mapping leave
            ' valueName empty and are skipped. "description" and "comments" both write Comments,
            ' so the later entry wins.
            For Each Information In infoTable
                valueName = ""
                Select Case Information.name
                    Case "name"
                        valueName = "DisplayName"
                    Case "description", "comments"
                        valueName = "Comments"
                    Case "version"
                        valueName = "DisplayVersion"
                    Case "author"
                        valueName = "Publisher"
                    Case "icon"
                        valueName = "DisplayIcon"
                    Case "readme"
                        valueName = "Readme"
                        ' For readme, the value is a destination path. readme.html from the
                        ' current directory is copied there, and the path is then stored as Readme
                        ' after a second textRep below.
                        Information.value = textRep(Information.value)
                        Try

                            My.Computer.FileSystem.CopyFile("readme.html", Information.value)
                        Catch ex As FileNotFoundException
                            If noiseLvl >= 1 Then MsgBox(textRep(copyNotFound.Replace("%FILEPATH%", ex.FileName)))
                        Catch ex As IOException
                            If noiseLvl >= 1 Then MsgBox(textRep(copyExists.Replace("%FILEPATH%", ex.Message.Substring(ex.Message.IndexOf("'"), ex.Message.LastIndexOf("'") - ex.Message.IndexOf("'")))))
                        End Try
                        'data
                        data = data + "copyFile," + My.Computer.FileSystem.CurrentDirectory + "\readme.html," + Information.value
                    Case "website"
                        valueName = "URLInfoAbout"
                End Select
                If Not valueName = "" Then
                    Information.value = textRep(Information.value)
                    My.Computer.Registry.SetValue(unInfo, valueName, Information.value)
                End If
            Next
            'Create setup.cfg file
            Dim cfgWriter As StreamWriter
            ' setup.cfg is overwritten on each install. It holds the sDir and shDir lines followed
            ' by the whole action log.
            cfgWriter = New StreamWriter(unDir + "\setup.cfg")
            cfgWriter.WriteLine("sDir = " + instDir)
            cfgWriter.WriteLine("shDir = " + shDir)
            cfgWriter.Write(data)
            cfgWriter.Close()
        Catch ex As Exception
            ' Reached by any failure not handled inside a step; the remaining steps are skipped.
            If noiseLvl >= 1 Then MessageBox.Show(ex.Message)
            failed = True
        End Try
        ' Set even after a failure, so the debug view shows the log up to the failing step.
        e.Result = data
    End Sub

    ''' <summary>
    ''' Runs on the UI thread, so the worker's status text and percentage can be put into controls
    ''' here. Every value reported above stays within 0–100.
    ''' </summary>
    Private Sub BackgroundWorker1_ProgressChanged(ByVal sender As System.Object, ByVal e As System.ComponentModel.ProgressChangedEventArgs) Handles BackgroundWorker1.ProgressChanged
        Label2.Text = e.UserState
        ProgressBar1.Value = e.ProgressPercentage
        Label3.Text = ProgressBar1.Value.ToString + "%"
    End Sub

    ''' <summary>
    ''' Runs on the UI thread after DoWork. In debug mode the log is first shown in a modal window,
    ''' and the chosen path continues only after it is closed.
    ''' </summary>
    Private Sub BackgroundWorker1_RunWorkerCompleted(ByVal sender As System.Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorker1.RunWorkerCompleted
        If dbgBln Then
            Dim dbgForm As Debug = New Debug()
            dbgForm.TextBox1.Text = e.Result
            dbgForm.ShowDialog()
        End If
        'Check settings
        If failed Then
            ' A failed install was reported above; it neither shows the finish page nor restarts.
        ElseIf noiseLvl >= 1 Then
            ' In interactive mode the next page S7 is shown, and restarting is not checked here.
            S7.Show()
        Else
            For Each Information As info In infoTable
                Select Case Information.name
                    Case "restart"
                        ' In quiet mode, a "restart" entry of true, yes or y (any case) reboots at
                        ' once through shutdown /r /t 0.
                        Select Case Information.value.ToLower
                            Case "true", "yes", "y"
                                Shell("shutdown /r /t 0", AppWinStyle.Hide)
                        End Select
                End Select
            Next
        End If
        ' This page closes in every case: after failure, after showing S7, or after a restart
        ' request.
        Me.Close()
    End Sub

End Class
