Imports System.IO
Public Class S1

    ''' <summary>
    ''' Moves to the next screen by showing S2 before this form closes.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        S2.Show()
        Me.Close()
    End Sub

    ''' <summary>
    ''' End stops the whole application at once, not just this form.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        End
    End Sub

    ''' <summary>
    ''' Builds all installer state from the command line and the config and language files, then
    ''' either waits for the user or, in quiet and silent modes, jumps straight to a later screen.
    ''' </summary>
    Private Sub S1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Relative paths below, starting with install.cfg, then resolve against the executable's
        ' folder rather than the folder the installer was launched from.
        My.Computer.FileSystem.CurrentDirectory = My.Application.Info.DirectoryPath
        ' True only while the argument right after a path switch is awaited.
        Dim path As Boolean = False
        ' load configs
        For Each parameter As String In My.Application.CommandLineArgs
            Select Case parameter
                Case "/d", "/debug", "-d", "--debug"
                    dbgBln = True
                Case "/p", "/path", "-p", "--path"
                    path = True
                Case "/q", "/quiet", "-q", "--quiet"
                    noiseLvl = 0
                Case "/s", "/silent", "-s", "--silent"
                    noiseLvl = -1
                Case Else
                    ' A path switch marks the next argument as the install location unless it
                    ' looks like a switch. For "-p -x C:\App" the "-x" lands here, is rejected and
                    ' clears path, so C:\App is ignored. For "-p -q C:\App" the "-q" matches a
                    ' known switch, path stays true, and C:\App becomes instLoc.
                    If path Then
                        If Not (parameter.StartsWith("/") Or parameter.StartsWith("-")) Then instLoc = parameter
                        path = False
                    End If
            End Select
        Next
        Dim cfgReader As StreamReader
        Dim line As String
        Dim key As String
        Dim value As String
        Dim info As info
        Dim thm As info
        Dim file As file
        Dim reg As reg
        Dim shortcuts As shortcut
        ' The shared tables are emptied so a second load does not append to the first.
        infoTable.Clear()
        themeTable.Clear()
        files.Clear()
        regList.Clear()
        linkList.Clear()
        regFiles.Clear()
        sections.Clear()
        ' Read as UTF-7; the relative name depends on the directory set at the start of this
        ' method.
        cfgReader = New StreamReader("install.cfg", System.Text.Encoding.UTF7)
        Dim sect As New section
        ' Each flag is true while the reader is inside the block of that name. A line is routed to
        ' the first true flag in the order info, theme, files, reg, regFiles, shortcuts.
        Dim infoBln As Boolean = False
        Dim startBln As Boolean = False
        Dim filesBln As Boolean = False
        Dim regBln As Boolean = False
        Dim regFilesBln As Boolean = False
        Dim shortcutsBln As Boolean = False
        Dim themeBln As Boolean = False
        Dim startupBln As Boolean = False
        Dim section As Boolean = False 'in section
        ' The lists are created up front because section lines add to them directly. Sections
        ' start selected unless the config says otherwise.
        With sect
            .files = New List(Of file)
            .linkList = New List(Of shortcut)
            .regFiles = New List(Of String)
            .regList = New List(Of reg)
            .selected = True
        End With
        Do Until cfgReader.EndOfStream
            line = cfgReader.ReadLine
            If line.StartsWith(";") Or line = "" Then 'if it's a comment or a blank space
            Else 'if it's not
                key = ""
                value = ""
                ' With no comma, Substring(0, -1) throws before either assignment, so key and
                ' value both stay empty and the line can neither open nor close a block.
                Try
                    key = line.Substring(0, line.IndexOf(","))
                    value = line.Substring(line.IndexOf(",") + 1)
                Catch ex As ArgumentOutOfRangeException
                End Try
                ' Everything before a start,installer line is ignored.
                If Not startBln Then 'if it's not in the installer block
                    If key = "start" And value = "installer" Then startBln = True
                Else 'if it's in the installer block
                    ' While a data block is open, every line except one keyed end is taken as
                    ' data, even start lines. A section can therefore hold blocks, but blocks
                    ' cannot hold anything.
                    If infoBln And Not key = "end" Then
                        info = New info
                        info.name = key : info.value = value
                        ' Outside a section, info entries go to the global table. Inside one, only
                        ' the names below are kept and the rest are dropped.
                        If Not section Then
                            infoTable.Add(info)
                        Else
                            Select Case info.name
                                Case "name" : sect.name = info.value
                                Case "info", "comments", "desc", "descr" : sect.descr = info.value
                                Case "icon"
                                    ' An icon value without a comma gets index 0 appended, so
                                    ' "app.exe" becomes "app.exe,0".
                                    If info.value.Contains(",") Then
                                        sect.LoadIconFromFile(textRep(info.value))
                                    Else
                                        sect.LoadIconFromFile(textRep(info.value) & ",0")
                                    End If
                                Case "image" : sect.imageIcon = Image.FromFile(textRep(info.value))
                                ' Convert.ToBoolean accepts only "True" or "False" in any letter
                                ' case and throws on anything else.
                                Case "required" : sect.required = Convert.ToBoolean(info.value)
                                Case "selected" : sect.selected = Convert.ToBoolean(info.value)
                            End Select
                        End If
                    ElseIf themeBln And Not key = "end" Then
                        ' Theme entries always go to the global table, even inside a section.
                        thm = New info
                        thm.name = key : thm.value = value
                        themeTable.Add(thm)
                    ElseIf filesBln And Not key = "end" Then
                        file = New file
                        file.source = key : file.destination = value
                        If Not section Then
                            files.Add(file)
                        Else
                            sect.files.Add(file)
                        End If
                    ElseIf regBln And Not key = "end" Then
                        ' The value part must hold a second comma: "HKLM\Soft\App,Ver,1.0" gives
                        ' key "HKLM\Soft\App", valueName "Ver" and value "1.0".
                        reg = New reg
                        reg.key = key
                        reg.valueName = value.Substring(0, value.IndexOf(","))
                        reg.value = value.Substring(value.IndexOf(",") + 1)
                        If Not section Then
                            regList.Add(reg)
                        Else
                            sect.regList.Add(reg)
                        End If
                    ElseIf regFilesBln And Not key = "end" Then
                        ' The whole raw line is stored, not the split key and value.
                        If Not section Then
                            regFiles.Add(line)
                        Else
                            sect.regFiles.Add(line)
                        End If
                    ElseIf shortcutsBln And Not key = "end" Then
                        ' Shortcut lines read location,link[,args[,workingDir[,icon]]]. Each
                        ' nested Try splits the last field at its first comma. When none is left,
                        ' Substring throws before assigning, so that field keeps the rest of the
                        ' line. For "desk,app.exe,-x", link becomes "app.exe" and args "-x", with
                        ' workingDir and icon unset. The icon takes everything after the fourth
                        ' comma.
                        shortcuts = New shortcut
                        shortcuts.location = key : shortcuts.link = value
                        Dim scTmp As String = shortcuts.link
                        Try
                            shortcuts.link = scTmp.Substring(0, scTmp.IndexOf(","))
                            shortcuts.args = scTmp.Substring(scTmp.IndexOf(",") + 1)
                            scTmp = shortcuts.args
                            Try 'assume given arguments
                                shortcuts.args = scTmp.Substring(0, scTmp.IndexOf(","))
                                shortcuts.workingDir = scTmp.Substring(scTmp.IndexOf(",") + 1)
                                scTmp = shortcuts.workingDir
                                Try 'guessing more arguments
                                    shortcuts.workingDir = scTmp.Substring(0, scTmp.IndexOf(","))
                                    shortcuts.icon = scTmp.Substring(scTmp.IndexOf(",") + 1)
                                Catch ex As Exception
                                End Try
                            Catch ex As Exception
                            End Try
                        Catch ex As Exception
                        End Try
                        If Not section Then
                            linkList.Add(shortcuts)
                        Else
                            sect.linkList.Add(shortcuts)
                        End If
                    Else
                        ' Only reached when no data block is open. Start and end lines with
                        ' unknown names are ignored.
                        Select Case key
                            Case "start"
                                Select Case value
                                    Case "information", "sectionInfo" : infoBln = True
                                    Case "theme" : themeBln = True
                                    Case "files" : filesBln = True
                                    Case "reg" : regBln = True
                                    Case "regFiles" : regFilesBln = True
                                    Case "shortcuts" : shortcutsBln = True
                                    Case "startup" : startupBln = True
                                    Case "section" : section = True
                                End Select
                            Case "end"
                                ' An end line clears only the flag it names; the others keep their
                                ' state.
                                Select Case value
                                    Case "information", "sectionInfo" : infoBln = False
                                    Case "theme" : themeBln = False
                                    Case "files" : filesBln = False
                                    Case "reg" : regBln = False
                                    Case "regFiles" : regFilesBln = False
                                    Case "shortcuts" : shortcutsBln = False
                                    Case "startup" : startupBln = False
                                    ' After this, lines are ignored again until another
                                    ' start,installer line.
                                    Case "installer" : startBln = False
                                    Case "section"
                                        ' A stray end,section outside a section does nothing.
                                        ' Otherwise the finished section is stored and a fresh one
                                        ' is prepared with the same defaults.
                                        If section Then
                                            section = False : sections.Add(sect)
                                            sect = New section

                                            With sect
                                                .files = New List(Of file)
                                                .linkList = New List(Of shortcut)
                                                .regFiles = New List(Of String)
                                                .regList = New List(Of reg)
                                                .selected = True
                                            End With
                                        End If
                                End Select
                        End Select
                    End If
                End If
            End If
        Loop
        cfgReader.Close()
        ' The language file and the music are named in the information block.
        For Each entry As info In infoTable
            Select Case entry.name
                ' If several entries share a name, the last one wins.
                Case "language" : langPath = entry.value
                Case "music" : musicStr = entry.value
            End Select
        Next
        ' Cleared even when no language file is named; the labels below then keep their designer
        ' text.
        infoLang.Clear()
        commonLang.Clear()
        aboutLang.Clear()
        welcomeLang.Clear()
        eulaLang.Clear()
        logLang.Clear()
        locLang.Clear()
        oldVLang.Clear()
        uOldVLang.Clear()
        musicLang.Clear()
        instLang.Clear()
        finLang.Clear()
        If Not langPath = "" Then
            Dim langReader As StreamReader
            Dim read As String
            Dim part As String
            Dim langValue As String
            Dim langInfo As info
            Dim langSect As String
            Dim langBln As Boolean = False
            Dim langSectBln As Boolean = False
            ' The language file uses the same comma layout and is also read as UTF-7, but blank
            ' lines are not skipped. Inside a section a blank line adds an entry with an empty
            ' name and value.
            langReader = New StreamReader(langPath, System.Text.Encoding.UTF7)
            Do Until langReader.EndOfStream
                read = langReader.ReadLine
                If Not read.StartsWith(";") Then
                    part = ""
                    Try
                        part = read.Substring(0, read.IndexOf(","))

                    Catch ex As ArgumentOutOfRangeException

                    End Try
                    ' IndexOf returns -1 when there is no comma, so langValue is then the whole
                    ' line.
                    langValue = read.Substring(read.IndexOf(",") + 1)
                    ' Nothing counts before start,language, and no line leaves that state once it
                    ' is entered.
                    If Not langBln Then
                        If part = "start" And langValue = "language" Then langBln = True
                    Else
                        ' Entries go to the list named by the last start line. Entries under
                        ' section names not listed below are dropped.
                        If langSectBln And Not part = "end" Then
                            langInfo = New info
                            langInfo.name = part : langInfo.value = langValue
                            Select Case langSect
                                Case "information" : infoLang.Add(langInfo)
                                Case "common" : commonLang.Add(langInfo)
                                Case "about" : aboutLang.Add(langInfo)
                                Case "welcome" : welcomeLang.Add(langInfo)
                                Case "eula" : eulaLang.Add(langInfo)
                                Case "changelog" : logLang.Add(langInfo)
                                Case "loc" : locLang.Add(langInfo)
                                Case "oldVersion" : oldVLang.Add(langInfo)
                                Case "unOldVersion" : uOldVLang.Add(langInfo)
                                Case "music" : musicLang.Add(langInfo)
                                Case "install" : instLang.Add(langInfo)
                                Case "fin" : finLang.Add(langInfo)
                            End Select
                        Else
                            ' Outside a section, only start and end lines matter, and end closes
                            ' the section whatever its value.
                            Select Case part
                                Case "start" : langSectBln = True : langSect = langValue
                                Case "end" : langSect = "" : langSectBln = False
                            End Select
                        End If
                    End If
                End If
            Loop
            langReader.Close()
        End If
        For Each entry As info In welcomeLang
            Select Case entry.name
                ' The welcome title feeds both Label5 and the window caption, where it is prefixed
                ' with "%NAME% Setup - ".
                Case "title" : Text = "%NAME% Setup - " & entry.value : Label5.Text = entry.value
                Case "intro" : Label1.Text = entry.value
                Case "info" : Label2.Text = entry.value
            End Select
        Next
        For Each entry As info In commonLang
            Select Case entry.name
                Case "next" : Button1.Text = entry.value
                Case "cancel" : Button2.Text = entry.value
            End Select
        Next
        setTheme(Me, PictureBox1, Panel1, Panel2)

        ' textRep runs only after the language strings are in place, so text from the language
        ' file passes through it as well as the designer text.
        Text = textRep(Text)
        Label1.Text = textRep(Label1.Text)
        Label2.Text = textRep(Label2.Text)
        Label5.Text = textRep(Label5.Text)
        Button1.Text = textRep(Button1.Text)
        Button2.Text = textRep(Button2.Text)
        ' Level 1 leaves this form open for the user. Quiet (0) and silent (-1) skip straight past
        ' it.
        Select Case noiseLvl
            Case 1
            Case -1, 0
                Dim version As String = ""
                For Each entry As info In infoTable
                    Select Case entry.name
                        ' A missing key or value makes regValue return Nothing, which compares
                        ' equal to "". The last "name" entry wins, and with none the product
                        ' counts as not installed.
                        Case "name" : version = CStr(regValue("HKEY_LOCAL_MACHINE\Software\Microsoft\Windows\CurrentVersion\Uninstall\" & entry.value, "DisplayVersion"))
                    End Select
                Next
                ' No DisplayVersion leads to S6, an existing one to S4b. In silent mode the chosen
                ' form is hidden right after being shown, and this form closes either way.
                If version = "" Then
                    S6.Show()
                    If noiseLvl = -1 Then S6.Hide()
                    Me.Close()
                Else
                    S4b.Show()
                    If noiseLvl = -1 Then S4b.Hide()
                    Me.Close()
                End If
        End Select
    End Sub

End Class
