' Reverses an installation described by a setup.cfg file that sits beside this executable, doing
' the work on a BackgroundWorker so the form can show progress. Main_Load reads the command-line
' switches, may ask the user to confirm, and starts the worker. DoWork parses the config into
' three lists, then closes running programs, removes App Paths entries, deletes files and folders,
' removes the uninstall key, restores changed registry values, deletes shortcuts and writes a
' batch script. ProgressChanged copies each reported percentage onto the form. RunWorkerCompleted
' reports the outcome, starts the batch script and ends the process; every step shares the log
' string and the err flag.
Imports System.IO
Imports Microsoft.VisualBasic.FileIO

Public Class Main
    ''' <summary>
    ''' Quiet level set from the command line. The default of 1 shows the confirmation and result
    ''' message boxes, 0 (/q) suppresses them, and -1 (/s) also hides the form. The code only tests
    ''' "&gt;= 1" and "= -1".
    ''' </summary>
    Dim noiseLvl As Integer = 1
    ''' <summary>
    ''' Name of the folder the uninstaller runs from, set in Main_Load. It is also the name of the
    ''' uninstall registry subkey and appears in the window text.
    ''' </summary>
    Dim progName As String
    ''' <summary>
    ''' Starts True and is cleared only at the last step of DoWork. Any exception that reaches
    ''' DoWork's outer Catch therefore leaves it True, and RunWorkerCompleted reports failure.
    ''' </summary>
    Public err As Boolean = True
    ''' <summary>
    ''' Timestamped text log that every step appends to; it is shown in the Debug form when /d is
    ''' given.
    ''' </summary>
    Dim log As String
    Dim dbgBln As Boolean = False

    ''' <summary>
    ''' Generic name/value pair. For copyFile entries, name holds the source and value the installed
    ''' destination path; for link entries, name stays "link" and value is the shortcut path.
    ''' </summary>
    Structure info
        Dim name As String
        Dim value As String
    End Structure
    ''' <summary>
    ''' One registry entry from the config. Type is "add" or "change", and oldvalue is filled only
    ''' for "change".
    ''' </summary>
    Structure reg
        Dim type As String
        Dim loc As String
        Dim name As String
        Dim oldvalue As String
        Dim value As String
    End Structure
    ''' <summary>
    ''' When this list is empty, the later steps scan the install directory instead of using listed
    ''' files.
    ''' </summary>
    Dim fileList As New List(Of info)
    Dim regList As New List(Of reg)
    Dim linkList As New List(Of info)

    ''' <summary>
    ''' Prefix for log lines on a 24-hour clock, e.g. "[14:05:09] ".
    ''' </summary>
    Public Function dateStr() As String
        Return "[" & Now.ToString("HH:mm:ss") & "] "
    End Function

    ''' <summary>
    ''' Runs on the worker thread, so it never touches controls directly and reports through
    ''' ReportProgress instead. Everything sits inside one Try, so an unexpected failure skips all
    ''' remaining steps.
    ''' </summary>
    Private Sub BackgroundWorker1_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker1.DoWork
        log &= My.Application.Info.Title & " version " & My.Application.Info.Version.ToString & " Debug Log" & vbCrLf

        Try
            log &= dateStr() & "Looking for config file" & vbCrLf
            Dim dir As String = My.Application.Info.DirectoryPath
            If My.Computer.FileSystem.FileExists(dir & "\setup.cfg") Then
                log &= dateStr() & "Config file found (" & dir & "\setup.cfg)" & vbCrLf
            End If
            ' Opened whether or not the existence check passed. A missing file throws here, and
            ' the outer Catch ends the whole uninstall with err still True.
            Dim reader As New StreamReader(dir & "\setup.cfg")

            Dim sDirStr, shDirStr As String
            log &= dateStr() & "Reading config file" & vbCrLf
            ' Lines are matched by prefix. sDir and shDir carry a fixed-width prefix, blank lines
            ' are skipped, and any other line is a comma-separated entry whose first field selects
            ' its kind.
            While reader.EndOfStream = False
                Dim str As String = reader.ReadLine()

                If str.StartsWith("sDir") Then
                    ' Strips exactly seven characters, matching a line such as "sDir =
                    ' C:\Apps\Tool", which yields "C:\Apps\Tool".
                    sDirStr = str.Remove(0, 7)
                    log &= dateStr() & "Install dir found (" & sDirStr & ")" & vbCrLf
                ElseIf str.StartsWith("shDir") Then
                    ' Eight characters fit "shDir = ", so "shDir = Tool" gives "Tool". Since
                    ' "shDir" does not start with "sDir", neither branch catches the other's
                    ' lines.
                    shDirStr = str.Remove(0, 8)
                    log &= dateStr() & "Shortcut dir found (" & shDirStr & ")" & vbCrLf
                ElseIf str = "" Then
                ElseIf Not str = "" Then
                    ' A line with no comma makes IndexOf return -1, so Substring throws and the
                    ' run ends in the outer Catch.
                    Dim section As New info
                    section.name = str.Substring(0, str.IndexOf(","))
                    section.value = str.Substring(str.IndexOf(",") + 1)

                    Select Case section.name
                        Case "copyFile"
                            ' Splits the remainder at its first comma.
                            ' "copyFile,C:\src\a.exe,C:\Apps\Tool\a.exe" ends with name
                            ' "C:\src\a.exe" and value "C:\Apps\Tool\a.exe".
                            section.name = section.value.Substring(0, section.value.IndexOf(","))
                            section.value = section.value.Substring(section.value.IndexOf(",") + 1)
                            log &= dateStr() & "Read copyFile value (from " & section.name & " to " & section.value & ")" & vbCrLf
                            fileList.Add(section)
                        Case "reg"
                            ' Peels off type, location and value name one comma at a time. For
                            ' example, "reg,change,HKEY_CURRENT_USER\Software\X,Mode,1,2" gives
                            ' type change, loc "HKEY_CURRENT_USER\Software\X", name Mode, oldvalue
                            ' "1" and value "2".
                            Dim regInfo As New reg
                            regInfo.type = section.value.Substring(0, section.value.IndexOf(","))
                            section.value = section.value.Substring(section.value.IndexOf(",") + 1)
                            regInfo.loc = section.value.Substring(0, section.value.IndexOf(","))
                            section.value = section.value.Substring(section.value.IndexOf(",") + 1)
                            regInfo.name = section.value.Substring(0, section.value.IndexOf(","))
                            section.value = section.value.Substring(section.value.IndexOf(",") + 1)
                            Select Case regInfo.type
                                Case "add"
                                    ' For add, everything after the name, commas included, becomes
                                    ' the value.
                                    regInfo.value = section.value
                                    log &= dateStr() & "Read reg value (Type: " & regInfo.type & " | Location: " & regInfo.loc & " | Value name: " & regInfo.name & " | Value: " & regInfo.value & ")" & vbCrLf
                                Case "change"
                                    regInfo.oldvalue = section.value.Substring(0, section.value.IndexOf(","))
                                    section.value = section.value.Substring(section.value.IndexOf(",") + 1)
                                    regInfo.value = section.value
                                    log &= dateStr() & "Read reg value (Type: " & regInfo.type & " | Location: " & regInfo.loc & " | Value name: " & regInfo.name & " | Old value: " & regInfo.oldvalue & " | Value: " & regInfo.value & ")" & vbCrLf
                            End Select
                            ' Added even when the type matches neither case, with value and
                            ' oldvalue left unset. The restore step later acts only on "change".
                            regList.Add(regInfo)
                        Case "link"
                            log &= dateStr() & "Read link value (location: " & section.value & ")" & vbCrLf
                            ' The whole remainder after "link," is kept as the shortcut path.
                            linkList.Add(section)
                    End Select
                End If
            End While
            ' Closed before any deletion so the config file itself can be removed at the end.
            reader.Close()
            log &= dateStr() & "Finished reading config file." & vbCrLf

            'Close running programs
            If fileList.Count Then
                Try
                    log &= dateStr() & "Closing open programs" & vbCrLf

                    For Each section As info In fileList
                        ' Only destinations ending exactly in ".exe" count as programs. The
                        ' comparison is case-sensitive, so ".EXE" is skipped.
                        If IO.Path.GetExtension(section.value) = ".exe" Then
                            Dim filePath As String = section.value
                            log &= dateStr() & "Found exe: " & Path.GetFileNameWithoutExtension(filePath) & vbCrLf
                            Dim procList() As System.Diagnostics.Process
                            ' Matches processes by file name without extension, so any running
                            ' process with that name is closed, wherever its executable lives.
                            procList = System.Diagnostics.Process.GetProcessesByName(Path.GetFileNameWithoutExtension(filePath))
                            Dim iInt As Integer
                            For iInt = 0 To (procList.GetLength(0) - 1)
                                log &= dateStr() & "Closing main window of " & Path.GetFileNameWithoutExtension(filePath) & vbCrLf
                                ' Asks the window to close first, waits up to 1.5 seconds, and
                                ' kills the process only if it is still running.
                                procList(iInt).CloseMainWindow()
                                procList(iInt).WaitForExit(1500)
                                If procList(iInt).HasExited = False Then
                                    log &= dateStr() & "Killing " & Path.GetFileNameWithoutExtension(filePath) & vbCrLf
                                    procList(iInt).Kill()
                                End If
                            Next
                        End If
                    Next
                Catch ex As System.IO.DirectoryNotFoundException
                    log &= dateStr() & "Can't close program: Folder not found" & vbCrLf
                End Try
            Else
                Try
                    log &= dateStr() & "Closing open programs" & vbCrLf
                    ' With no listed files, every .exe under the install directory, in all
                    ' subfolders, is treated as a program to close.
                    For Each file As String In My.Computer.FileSystem.GetFiles(sDirStr, FileIO.SearchOption.SearchAllSubDirectories, "*.exe")
                        log &= dateStr() & "Found exe: " & Path.GetFileNameWithoutExtension(file) & vbCrLf
                        Dim procList() As System.Diagnostics.Process
                        procList = System.Diagnostics.Process.GetProcessesByName(Path.GetFileNameWithoutExtension(file))
                        Dim iInt As Integer
                        For iInt = 0 To (procList.GetLength(0) - 1)
                            log &= dateStr() & "Closing main window of " & Path.GetFileNameWithoutExtension(file) & vbCrLf
                            procList(iInt).CloseMainWindow()
                            procList(iInt).WaitForExit(1500)
                            If procList(iInt).HasExited = False Then
                                log &= dateStr() & "Killing " & Path.GetFileNameWithoutExtension(file) & vbCrLf
                                procList(iInt).Kill()
                            End If
                        Next
                    Next
                Catch ex As System.IO.DirectoryNotFoundException
                    log &= dateStr() & "Can't close program: Folder not found" & vbCrLf
                End Try
            End If

            log &= dateStr() & "Finished closing open programs." & vbCrLf

            ' x counts the items processed within each phase and sets that phase's share of the
            ' progress bar.
            Dim x As Integer = 0
            Dim progText As String = "Deregistering applications"
            log &= dateStr() & "Deregistering applications" & vbCrLf
            'Deregister applications
            If fileList.Count Then
                Try
                    For Each section As info In fileList
                        If IO.Path.GetExtension(section.value) = ".exe" Then
                            Dim filePath As String = section.value
                            ' Counts only exe destinations, while the divisor below is the full
                            ' list count, so this phase can finish below 90.
                            x += 1
                            Dim fileName As String = Path.GetFileName(filePath)
                            log &= dateStr() & "Removing App Paths entry for " & fileName & vbCrLf
                            ' Clears the App Paths key's default value, then removes the key
                            ' itself. OpenSubKey returns Nothing for a missing key, so the
                            ' NullReferenceException is caught below, which ends the loop for the
                            ' remaining executables.
                            My.Computer.Registry.LocalMachine.OpenSubKey("Software\Microsoft\Windows\CurrentVersion\App Paths\" & fileName, True).DeleteValue("", False)
                            My.Computer.Registry.LocalMachine.OpenSubKey("Software\Microsoft\Windows\CurrentVersion\App Paths\", True).DeleteSubKey(fileName, False)
                            ' Maps this phase onto 80-90 percent. With 4 listed files and the
                            ' second exe, 10 / 4 * 2 + 80 = 85.
                            BackgroundWorker1.ReportProgress(((10 / fileList.Count * x) + 80), progText)
                            log &= dateStr() & "App Paths entry for " & fileName & " removed" & vbCrLf
                        End If
                    Next
                Catch ex As System.IO.DirectoryNotFoundException
                    log &= dateStr() & "Can't remove App Paths entry: Folder not found" & vbCrLf
                Catch ex As System.NullReferenceException
                    log &= dateStr() & "Can't remove App Paths entry: App Paths entry non-existant" & vbCrLf
                End Try
            Else
                Try
                    For Each file As String In My.Computer.FileSystem.GetFiles(sDirStr, FileIO.SearchOption.SearchAllSubDirectories, "*.exe")
                        x += 1
                        Dim fileName As String = Path.GetFileName(file)
                        log &= dateStr() & "Removing App Paths entry for " & fileName & vbCrLf
                        My.Computer.Registry.LocalMachine.OpenSubKey("Software\Microsoft\Windows\CurrentVersion\App Paths\" & fileName, True).DeleteValue("", False)
                        My.Computer.Registry.LocalMachine.OpenSubKey("Software\Microsoft\Windows\CurrentVersion\App Paths\", True).DeleteSubKey(fileName, False)
                        ' The directory is rescanned on each pass just to get the total. Three
                        ' exes report 83, 87 and 90 after conversion to Integer.
                        BackgroundWorker1.ReportProgress(((10 / My.Computer.FileSystem.GetFiles(sDirStr, FileIO.SearchOption.SearchAllSubDirectories, "*.exe").Count * x) + 80), progText)
                        log &= dateStr() & "App Paths entry for " & fileName & " removed" & vbCrLf
                    Next
                Catch ex As System.IO.DirectoryNotFoundException
                    log &= dateStr() & "Can't remove App Paths entry: Folder not found" & vbCrLf
                Catch ex As System.NullReferenceException
                    log &= dateStr() & "Can't remove App Paths entry: App Paths entry non-existant" & vbCrLf
                End Try
            End If

            log &= dateStr() & "Finished deregistering applications." & vbCrLf

            Dim fileCount As Integer
            x = 0
            progText = "Deleting file "
            log &= dateStr() & "Deleting files" & vbCrLf
            'Deleting files
            If fileList.Count Then
                ' Here progress covers 0-80 percent: 5 files report 16, 32, 48, 64 and 80.
                fileCount = fileList.Count

                For Each section As info In fileList
                    x += 1
                    log &= dateStr() & "Deleting file " & section.value & vbCrLf
                    Try
                        ' Each file has its own Try, so a locked or missing file is logged and the
                        ' rest continue.
                        My.Computer.FileSystem.DeleteFile(section.value)
                        BackgroundWorker1.ReportProgress(80 / fileCount * x, progText & section.value & " from " & Path.GetDirectoryName(section.value))
                        log &= dateStr() & "File " & section.value & " deleted" & vbCrLf
                    Catch ex As Exception
                        log &= dateStr() & "Can't delete file " & section.value & ": " & ex.Message & vbCrLf
                    End Try
                Next
            Else
                ' With no listed files, the entire install directory is emptied, whatever the
                ' config lists.
                fileCount = My.Computer.FileSystem.GetFiles(sDirStr, FileIO.SearchOption.SearchAllSubDirectories).Count
                For Each file As String In My.Computer.FileSystem.GetFiles(sDirStr, FileIO.SearchOption.SearchAllSubDirectories)
                    log &= dateStr() & "Deleting file " & file & vbCrLf
                    x += 1
                    Try
                        My.Computer.FileSystem.DeleteFile(file)
                        BackgroundWorker1.ReportProgress(80 / fileCount * x, progText & file & " from " & sDirStr)
                        log &= dateStr() & "File " & file & " deleted" & vbCrLf
                    Catch ex As Exception
                        log &= dateStr() & "Can't delete file " & file & ": " & ex.Message & vbCrLf
                    End Try
                Next

                log &= dateStr() & "Finished deleting files." & vbCrLf

                progText = "Deleting folder "

                log &= dateStr() & "Deleting folders" & vbCrLf
                'Deleting folders
                For Each folder As String In My.Computer.FileSystem.GetDirectories(sDirStr, FileIO.SearchOption.SearchTopLevelOnly)
                    log &= dateStr() & "Deleting folder " & folder & vbCrLf
                    Try
                        My.Computer.FileSystem.DeleteDirectory(folder, FileIO.DeleteDirectoryOption.DeleteAllContents)
                        ' Every folder reports a flat 80 percent; only the message changes.
                        BackgroundWorker1.ReportProgress(80, progText & folder & " from " & sDirStr)
                        log &= dateStr() & "Folder " & folder & " deleted" & vbCrLf
                    Catch ex As Exception
                        log &= dateStr() & "Can't delete folder " & folder & ": " & ex.Message & vbCrLf
                    End Try
                Next
                Try
                    log &= dateStr() & "Deleting folder " & sDirStr & vbCrLf
                    ' Removes the install directory itself. This happens only in the
                    ' directory-scan branch, so with listed files the folders stay.
                    My.Computer.FileSystem.DeleteDirectory(sDirStr, FileIO.DeleteDirectoryOption.DeleteAllContents)
                    log &= dateStr() & "Folder " & sDirStr & " deleted" & vbCrLf
                Catch ex As Exception
                    log &= dateStr() & "Can't delete folder" & sDirStr & ": " & ex.Message & vbCrLf
                End Try

                log &= dateStr() & "Finished deleting folders." & vbCrLf
            End If

            x = 0
            progText = "Deregistering uninstall information"
            log &= dateStr() & "Deregistering uninstall information" & vbCrLf
            'Deregister uninstall information
            BackgroundWorker1.ReportProgress(80, progText)
            ' The False argument means a missing uninstall key is not an error.
            My.Computer.Registry.LocalMachine.DeleteSubKey("Software\Microsoft\Windows\CurrentVersion\Uninstall\" & progName, False)
            log &= dateStr() & "Finished deregistering uninstall information." & vbCrLf

            log &= dateStr() & "Restoring changed resistry values" & vbCrLf
            'Custom registry values
            For Each section As reg In regList
                x += 1
                Select Case section.type
                    Case "change"
                        progText = "Restoring changed key value "
                        log &= dateStr() & "Restoring value " & section.loc & ": " & section.name & "(" & section.type & ") from " & section.value & " to " & section.oldvalue & vbCrLf
                        Try
                            ' Registry.SetValue takes the full key path starting with the hive
                            ' name and writes the old value as a string.
                            My.Computer.Registry.SetValue(section.loc, section.name, section.oldvalue)
                            ' Progress runs from 80 to 90. Since x also counts "add" entries, two
                            ' entries of which only the second is "change" report just 90.
                            BackgroundWorker1.ReportProgress(10 / regList.Count * x + 80, progText & section.name & " to " & section.oldvalue)
                            log &= dateStr() & "Value " & section.loc & ": " & section.name & " restored" & vbCrLf
                        Catch ex As Exception
                            log &= dateStr() & "Can't restore value" & section.loc & ": " & section.name & ": " & ex.Message & vbCrLf
                        End Try
                End Select
            Next
            Dim shortcutCount As Integer

            log &= dateStr() & "Finished restoring changed resistry values." & vbCrLf

            x = 0
            progText = "Deleting shortcut "
            log &= dateStr() & "Deleting shortcuts" & vbCrLf
            'Delete user shortcuts
            If fileList.Count Then
                shortcutCount = linkList.Count
                For Each section As info In linkList
                    Try
                        log &= dateStr() & "Deleting shortcut " & section.value & vbCrLf
                        x += 1
                        My.Computer.FileSystem.DeleteFile(section.value)
                        ' Progress runs from 90 to 100. The message shows the shortcut name and
                        ' its parent folder's name, e.g. "Tool" in "Programs".
                        BackgroundWorker1.ReportProgress(10 / shortcutCount * x + 90, progText & System.IO.Path.GetFileNameWithoutExtension(section.value) & " in " & System.IO.Path.GetFileName(System.IO.Path.GetDirectoryName(section.value)))
                        log &= dateStr() & "Shortcut " & section.value & " deleted" & vbCrLf
                    Catch ex As System.IO.FileNotFoundException
                        log &= dateStr() & "Can't delete shortcut " & section.value & ": Shortcut not found" & vbCrLf
                    Catch ex As Exception
                        log &= dateStr() & "Can't delete shortcut " & section.value & ": " & ex.Message & vbCrLf
                    End Try
                Next
            Else
                ' Builds the shortcut folder from the all-users Start menu Programs path, read
                ' from the registry, plus the shDir value.
                Dim shortcutPath As String = My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\Software\Microsoft\Windows\CurrentVersion\Explorer\Shell Folders", "Common Programs", Nothing) + "\" + shDirStr
                Try
                    ' A missing folder throws DirectoryNotFoundException here, which skips to the
                    ' .lnk cleanup below.
                    shortcutCount = My.Computer.FileSystem.GetFiles(shortcutPath).Count
                    For Each shortcut As String In My.Computer.FileSystem.GetFiles(shortcutPath)
                        Try
                            log &= dateStr() & "Deleting shortcut " & shortcut & vbCrLf
                            x += 1
                            My.Computer.FileSystem.DeleteFile(shortcut)
                            BackgroundWorker1.ReportProgress(10 / shortcutCount * x + 90, progText & System.IO.Path.GetFileNameWithoutExtension(shortcut) & " in " & System.IO.Path.GetFileName(shortcutPath))
                            log &= dateStr() & "Shortcut " & shortcut & " deleted" & vbCrLf
                        Catch ex As System.IO.FileNotFoundException
                            log &= dateStr() & "Can't delete shortcut " & shortcut & ": Shortcut not found" & vbCrLf
                        Catch ex As Exception
                            log &= dateStr() & "Can't delete shortcut " & shortcut & ": " & ex.Message & vbCrLf
                        End Try
                    Next
                    Try
                        log &= dateStr() & "Deleting shortcut folder (" & shortcutPath & ")" & vbCrLf
                        ' Removes the emptied shortcut folder, along with anything GetFiles did
                        ' not list, such as subfolders.
                        My.Computer.FileSystem.DeleteDirectory(shortcutPath, FileIO.DeleteDirectoryOption.DeleteAllContents)
                        log &= dateStr() & "Shortcut folder deleted." & vbCrLf
                    Catch ex As Exception
                        log &= dateStr() & "Can't delete shortcut folder: " & ex.Message & vbCrLf
                    End Try
                Catch ex As System.IO.DirectoryNotFoundException
                    log &= dateStr() & "Can't delete shortcut(s): folder not found" & vbCrLf
                Catch ex As Exception
                    log &= dateStr() & "Can't delete shortcut(s):" & ex.Message & vbCrLf
                End Try
                Try
                    log &= dateStr() & "Deleting shortcut " & shortcutPath & ".lnk" & vbCrLf
                    ' Also removes a shortcut named after the folder itself, e.g.
                    ' "...\Programs\Tool.lnk".
                    My.Computer.FileSystem.DeleteFile(shortcutPath & ".lnk")
                    log &= dateStr() & "Shortcut " & shortcutPath & ".lnk deleted" & vbCrLf
                Catch ex As Exception
                    log &= dateStr() & "Can't delete shortcut " & shortcutPath & ".lnk: " & ex.Message & vbCrLf
                End Try
            End If

            log &= dateStr() & "Finished deleting shortcuts." & vbCrLf

            'Delete config file
            log &= dateStr() & "Deleting config file (" & dir & "\setup.cfg)" & vbCrLf
            ' This sits outside any inner Try, so a failure here ends the run with err still True.
            My.Computer.FileSystem.DeleteFile(dir & "\setup.cfg")
            log &= dateStr() & "Config file deleted." & vbCrLf

            log &= dateStr() & "Attempting to delete uninstaller" & vbCrLf
            Try
                ' A running executable normally cannot delete its own file, so this failure is
                ' logged and the batch script written next retries the delete.
                My.Computer.FileSystem.DeleteFile(dir & "\unsetup.exe")
                ' Runs only if the previous delete succeeded, and would remove everything else in
                ' this folder.
                My.Computer.FileSystem.DeleteDirectory(dir, FileIO.DeleteDirectoryOption.DeleteAllContents)
            Catch ex As Exception
                log &= dateStr() & "Deleting uninstaller failed: " & ex.Message & vbCrLf
            End Try

            'Create batch file to run on close
            log &= dateStr() & "Writing cleanup script (" & My.Computer.FileSystem.SpecialDirectories.Temp & "\remRem.bat)" & vbCrLf
            ' The script is written to the temp folder, outside the folder being removed, and
            ' deletes itself as its last command.
            Dim sw As New IO.StreamWriter(My.Computer.FileSystem.SpecialDirectories.Temp & "\remRem.bat")
            sw.WriteLine("@echo off")
            ' Five pings to the loopback address give a pause of a few seconds, so this process
            ' can exit before the deletes run.
            sw.WriteLine("ping 127.0.0.1 -n 5 > NUL")
            sw.WriteLine("del """ & dir & "\unsetup.exe""")
            sw.WriteLine("del """ & dir & "\setup.cfg""")
            sw.WriteLine("del """ & My.Computer.FileSystem.SpecialDirectories.Temp & "\remRem.bat""")
            sw.Close()
            log &= dateStr() & "Finished writing cleanup script." & vbCrLf

            ' Reached only when no step threw past its own handler.
            err = False
        Catch ex As Exception
            ' The error box appears only at the default quiet level; the message is always logged.
            If noiseLvl >= 1 Then
                MsgBox(ex.Message)
            End If
            log &= dateStr() & "An unrecoverable error occured: " & ex.Message & vbCrLf
        End Try
    End Sub

    ''' <summary>
    ''' Runs on the UI thread before the form appears. Switches are read first because they decide
    ''' whether to confirm and whether to show the window.
    ''' </summary>
    Private Sub Main_Load(ByVal sender As System.Object, ByVal e As EventArgs) Handles MyBase.Load
        Dim appDir As String = My.Application.Info.DirectoryPath
        ' The folder name is taken as the program name, e.g. "Tool" for "C:\Apps\Tool".
        progName = IO.Path.GetFileName(appDir)
        Dim ret As Integer
        For Each arg As String In My.Application.CommandLineArgs
            ' Switches must match exactly, including case, and unknown arguments are ignored. If
            ' both /q and /s appear, the last one wins.
            Select Case arg
                Case "/q"
                    noiseLvl = 0
                Case "/s"
                    noiseLvl = -1
                Case "/d"
                    dbgBln = True
            End Select
        Next
        If noiseLvl >= 1 Then
            ret = MsgBox("Are you sure you want to uninstall " & progName & "?", MsgBoxStyle.YesNo, "Gibraltar Unsetup")
            ' Declining ends the process at once through End, before any change is made.
            If ret = vbNo Then
                End
            End If
        End If

        If noiseLvl = -1 Then
            Me.Hide()
        End If
        Me.Text = "Gibraltar Unsetup - Uninstalling " & progName & "..."
        Label8.Text = "Uninstalling " & progName & "..."

        ' Starts the uninstall on a background thread; the progress and completion events come
        ' back on this UI thread.
        BackgroundWorker1.RunWorkerAsync()
    End Sub

    ''' <summary>
    ''' Runs on the UI thread for each ReportProgress call. The values DoWork reports stay between 0
    ''' and 100.
    ''' </summary>
    Private Sub BackgroundWorker1_ProgressChanged(ByVal sender As System.Object, ByVal e As System.ComponentModel.ProgressChangedEventArgs) Handles BackgroundWorker1.ProgressChanged
        Label2.Text = e.UserState
        ProgressBar1.Value = e.ProgressPercentage
        Label3.Text = ProgressBar1.Value.ToString & "%"
    End Sub

    ''' <summary>
    ''' Runs after DoWork returns, including after a failure, because DoWork catches its own
    ''' exceptions. err decides which message is shown.
    ''' </summary>
    Private Sub BackgroundWorker1_RunWorkerCompleted(ByVal sender As System.Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorker1.RunWorkerCompleted
        Me.Hide()
        If noiseLvl >= 1 Then
            Select Case err
                Case False
                    MsgBox("Uninstallation completed successfully.", MsgBoxStyle.Information, "Gibraltar Unsetup")
                Case True
                    MsgBox("Uninstallation did not complete successfully. Some components may be left behind.", MsgBoxStyle.Information, "Gibraltar Unsetup")
            End Select
        End If
        Try
            log &= dateStr() & "Running cleanup script" & vbCrLf
            ' Started hidden and not waited on, so the script keeps running after End terminates
            ' this process.
            Shell(My.Computer.FileSystem.SpecialDirectories.Temp & "\remRem.bat", AppWinStyle.Hide)
        Catch ex As Exception
            If noiseLvl >= 1 Then
                MsgBox("Could not delete uninstaller.")
            End If
            log &= dateStr() & "Can't run cleanup script: " & ex.Message & vbCrLf
        End Try
        log &= dateStr() & "Uninstall complete." & vbCrLf
        ' With /d, the log is shown in a modal dialog before the process ends.
        If dbgBln Then
            Dim db As New Debug
            db.TextBox1.Text = log
            db.ShowDialog()
        End If
        End
    End Sub
End Class
