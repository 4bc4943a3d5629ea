''' <summary>
''' The tables read from install.cfg and the language file, and the install settings that the
''' wizard's pages share.
''' </summary>
Public Module Globals
    Public infoTable As New List(Of info)
    Public themeTable As New List(Of info)
    Public files As New List(Of file)
    Public regList As New List(Of reg)
    Public linkList As New List(Of shortcut)
    Public regFiles As New List(Of String)
    Public sections As New List(Of section)

    Public infoLang, commonLang, aboutLang, welcomeLang, eulaLang, logLang, locLang, oldVLang, uOldVLang, musicLang, instLang, finLang As New List(Of info)

    Public dbgBln As Boolean = False
    Public instLoc As String = ""
    Public shDir As String = ""
    Public langPath As String = ""
    Public musicStr As String = ""
    ''' <summary>
    ''' 1 shows the wizard, 0 installs without pages (quiet) and -1 also hides the progress (silent).
    ''' </summary>
    Public noiseLvl As Integer = 1
    Public musicPlayer As New WMPLib.WindowsMediaPlayer

    ''' <summary>
    ''' Fills the placeholders of designer texts and install.cfg values: %NAME% and %VERSION% from the
    ''' information entries, %INSTALLDIR%, %PROGGROUP%, and /n as a line break.
    ''' </summary>
    Public Function textRep(ByVal text As String) As String
        If text Is Nothing Then Return ""
        ' Line breaks go in first, so a path put in below keeps any "/n" of its own.
        text = text.Replace("/n", vbNewLine)
        For Each entry As info In infoTable
            Select Case entry.name
                Case "name" : text = text.Replace("%NAME%", entry.value)
                Case "version" : text = text.Replace("%VERSION%", entry.value)
            End Select
        Next
        Return text.Replace("%INSTALLDIR%", instLoc).Replace("%PROGGROUP%", shDir)
    End Function

    ''' <summary>
    ''' Reads a value under HKEY_LOCAL_MACHINE as Registry.GetValue does, then closes the key. Mono keeps
    ''' a key that is still open as it first read it, so a product key that the uninstaller deleted
    ''' would still be found, and written back later to a folder that is gone.
    ''' </summary>
    Public Function regValue(ByVal key As String, ByVal name As String) As Object
        Using regKey As Microsoft.Win32.RegistryKey = My.Computer.Registry.LocalMachine.OpenSubKey(key.Substring(key.IndexOf("\") + 1))
            If regKey Is Nothing Then Return Nothing
            Return regKey.GetValue(name)
        End Using
    End Function

    ''' <summary>
    ''' Applies install.cfg's theme block to a page: colours (a name or #rrggbb) and images (a file).
    ''' Without a theme block the designer look stays.
    ''' </summary>
    Public Sub setTheme(ByVal form As Form, ByVal header As Control, ByVal side As Control, ByVal body As Control)
        For Each entry As info In themeTable
            Select Case entry.name
                Case "headerColor" : header.BackColor = ColorTranslator.FromHtml(entry.value)
                Case "headerImage" : header.BackgroundImage = Image.FromFile(textRep(entry.value))
                Case "sideColor" : side.BackColor = ColorTranslator.FromHtml(entry.value)
                Case "sideImage" : side.BackgroundImage = Image.FromFile(textRep(entry.value))
                Case "backColor"
                    form.BackColor = ColorTranslator.FromHtml(entry.value)
                    body.BackColor = form.BackColor
            End Select
        Next
    End Sub
End Module

Public Structure info
    Dim name As String
    Dim value As String
End Structure

Public Structure file
    Dim source As String
    Dim destination As String
End Structure

Public Structure reg
    Dim key As String
    Dim valueName As String
    Dim value As String
End Structure

Public Structure shortcut
    Dim location As String
    Dim link As String
    Dim args As String
    Dim workingDir As String
    Dim icon As String
End Structure

''' <summary>
''' An optional part of the product, with its own files, registry values and shortcuts.
''' </summary>
Public Structure section
    Dim name As String
    Dim descr As String
    Dim files As List(Of file)
    Dim linkList As List(Of shortcut)
    Dim regFiles As List(Of String)
    Dim regList As List(Of reg)
    Dim selected As Boolean
    Dim required As Boolean
    Dim imageIcon As Image

    ''' <summary>
    ''' Sets imageIcon from "file,index": the icon that the file shows (the first one; the index is
    ''' kept for the format).
    ''' </summary>
    Public Sub LoadIconFromFile(ByVal location As String)
        imageIcon = Icon.ExtractAssociatedIcon(location.Substring(0, location.LastIndexOf(","))).ToBitmap()
    End Sub
End Structure
