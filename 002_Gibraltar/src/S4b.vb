''' <summary>
''' Closes running copies of each installed .exe, then starts the uninstaller recorded under the
''' product's Uninstall registry key and waits for it to finish before moving to the next screen.
''' Load applies the theme and localized text, builds regDir and launches the uninstaller. Timer1
''' polls that the uninstaller has exited, then opens S4 or S6 depending on noiseLvl. regDir and
''' uninstaller are the state that Load sets up for the timer.
''' </summary>
Public Class S4b
    ''' <summary>
    ''' The trailing backslash lets the product name be appended directly to form the product's own
    ''' subkey.
    ''' </summary>
    Public regDir As String = "HKEY_LOCAL_MACHINE\Software\Microsoft\Windows\CurrentVersion\Uninstall\"
    ' The uninstaller's process. Mono names a program that Shell starts after its runtime, not after
    ' the uninstaller, so the wait below also watches this process.
    Dim uninstaller As Integer

    Private Sub S4b_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        setTheme(Me, PictureBox1, Panel1, Me)
        Dim windowStyle As AppWinStyle = AppWinStyle.NormalFocus
        ' Silent mode (noiseLvl -1) runs the uninstaller hidden; otherwise it shows normally with
        ' focus.
        If noiseLvl = -1 Then windowStyle = AppWinStyle.Hide

        Dim info As info
        For Each info In uOldVLang
            Select Case info.name
                Case "title" : Text = "%NAME% Setup - " & info.value : Label5.Text = info.value
                Case "info" : Label2.Text = info.value
            End Select

        Next info
        ' Runs after the loop so every title and info value, plus the caption's %NAME% token,
        ' passes through textRep once.
        Text = textRep(Text) : Label5.Text = textRep(Label5.Text) : Label2.Text = textRep(Label2.Text)
        Dim file As file
        Dim f As Integer
        For Each file In files
            If System.IO.Path.GetExtension(file.destination) = ".exe" Then
                Dim MyProcessArray() As Process = System.Diagnostics.Process.GetProcessesByName(System.IO.Path.GetFileNameWithoutExtension(file.destination))
                ' Each matching process is first asked to close its main window and gets up to
                ' 5000 ms to exit; only then is it killed.
                For f = 0 To MyProcessArray.GetLength(0) - 1
                    MyProcessArray(f).CloseMainWindow()
                    MyProcessArray(f).WaitForExit(5000)
                    If MyProcessArray(f).HasExited = False Then MyProcessArray(f).Kill()
                Next
            End If
        Next file

        For Each info In infoTable
            Select Case info.name
                ' Each "name" entry is appended, so more than one would produce a longer key path.
                Case "name" : regDir = regDir + info.value
            End Select
        Next

        Try
            ' Uses the uninstaller's own folder as the working directory while it is launched.
            My.Computer.FileSystem.CurrentDirectory = System.IO.Path.GetDirectoryName(regValue(regDir, "UninstallString"))
            ' An empty QuietUninstallString falls back to UninstallString with " /q" appended.
            If regValue(regDir, "QuietUninstallString") = "" Then
                uninstaller = Shell(regValue(regDir, "UninstallString") + " /q", windowStyle)
            Else
                uninstaller = Shell(regValue(regDir, "QuietUninstallString"), windowStyle)
            End If

        Catch ex As System.IO.FileNotFoundException
            If noiseLvl <> -1 Then MsgBox("The following file could not be located:" + ControlChars.NewLine + ex.FileName)
        Catch ex As System.IO.DirectoryNotFoundException
            If noiseLvl <> -1 Then MsgBox("The following folder could not be located:" + ControlChars.NewLine + ex.Message)
        Catch ex As System.ArgumentException
            ' Any ArgumentException here is reported as a blank uninstall path.
            If noiseLvl <> -1 Then MsgBox("Uninstall path blank.")
        End Try

        ' Restored whether or not the launch succeeded, and the timer starts either way.
        My.Computer.FileSystem.CurrentDirectory = My.Application.Info.DirectoryPath
        Timer1.Start()
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' Polls until no process named after the uninstaller executable remains and the one
        ' started above has ended, so the next screen waits for it to exit.
        Dim MyProcessArray() As Process = System.Diagnostics.Process.GetProcessesByName(System.IO.Path.GetFileNameWithoutExtension(regValue(regDir, "UninstallString")))
        If MyProcessArray.GetLength(0) = 0 And Not Process.GetProcesses().Any(Function(running) running.Id = uninstaller) Then
            If noiseLvl >= 1 Then
                S4.Show()
            Else
                S6.Show()
                If noiseLvl = -1 Then S6.Hide()
            End If
            ' Stopping first keeps a later tick from showing the next screen twice.
            Timer1.Stop() : Me.Close()
        End If
    End Sub
End Class
