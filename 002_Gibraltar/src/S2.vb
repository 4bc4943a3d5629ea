''' <summary>
''' Shows the license-agreement page of a setup wizard: loading applies the theme, sets captions
''' from the eulaLang and commonLang entries, passes every caption through textRep, and then shows
''' the "eula" file from infoTable in a rich text box or a web browser, depending on its extension.
''' Back opens S1, agree opens S3, and disagree only closes this form.
''' </summary>
Public Class S2

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        S1.Show()
        Me.Close()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        S3.Show()
        Me.Close()
    End Sub

    ''' <summary>
    ''' Disagree closes this form and shows no other page.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    Private Sub S2_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        setTheme(Me, PictureBox1, Panel1, Me)
        For Each entry As info In eulaLang
            Select Case entry.name
                Case "title"
                    ' %NAME% stays as a placeholder here and is expanded only by the textRep pass
                    ' below; a repeated name overwrites the earlier value.
                    Me.Text = "%NAME% Setup - " + entry.value
                    Me.Label5.Text = entry.value
                Case "intro"
                    Me.Label1.Text = entry.value
                Case "info"
                    Me.Label2.Text = entry.value
                Case "agree"
                    Me.Button1.Text = entry.value
                Case "disagree"
                    Me.Button2.Text = entry.value
            End Select
        Next
        ' Only the back caption comes from the shared commonLang list.
        For Each entry As info In commonLang
            Select Case entry.name
                Case "back"
                    Me.Button3.Text = entry.value
            End Select
        Next
        ' This runs after both lists, so every caption goes through textRep once, including any
        ' that kept its designer text.
        Me.Text = textRep(Me.Text)
        Me.Label5.Text = textRep(Me.Label5.Text)
        Me.Label1.Text = textRep(Me.Label1.Text)
        Me.Label2.Text = textRep(Me.Label2.Text)
        Me.Button3.Text = textRep(Me.Button3.Text)
        Me.Button1.Text = textRep(Me.Button1.Text)
        Me.Button2.Text = textRep(Me.Button2.Text)
        ' Each eula entry loads the viewer again, so with several entries the last one wins.
        For Each inf As info In infoTable
            Select Case inf.name
                Case "eula"
                    ' The extension matches in any letter case. Any other extension matches no
                    ' case and neither viewer is hidden.
                    Select Case System.IO.Path.GetExtension(inf.value).ToLower
                        Case ".rtf"
                            Me.RichTextBox1.LoadFile(inf.value)
                            Me.RichTextBox1.Show()
                            Me.WebBrowser1.Hide()
                        Case ".txt"
                            Dim reader As New System.IO.StreamReader(inf.value)
                            Me.RichTextBox1.Text = reader.ReadToEnd()
                            reader.Close()
                            Me.RichTextBox1.Show()
                            Me.WebBrowser1.Hide()
                        Case ".html", ".htm"
                            ' Only this case prefixes the current directory, because a bare
                            ' relative name would not parse as a Uri; for example, eula.htm under
                            ' C:\setup becomes C:\setup\eula.htm.
                            Me.WebBrowser1.Url = New System.Uri(My.Computer.FileSystem.CurrentDirectory & "\" & inf.value)
                            Me.WebBrowser1.Show()
                            Me.RichTextBox1.Hide()
                    End Select
            End Select
        Next
    End Sub
End Class
