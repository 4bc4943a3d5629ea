''' <summary>
''' Change log page, after the licence: shows the file named by the information entry "changelog".
''' </summary>
Public Class S3

    ''' <summary>
    ''' Back: shows the licence page before this one closes.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        S2.Show()
        Me.Close()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        S4.Show()
        Me.Close()
    End Sub

    ''' <summary>
    ''' End stops the whole setup at once, without running any later page.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        End
    End Sub

    Private Sub S3_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        setTheme(Me, PictureBox1, Panel1, Me)
        For Each entry As info In logLang
            Select Case entry.name
                ' The title gets the "%NAME% Setup - " prefix here, and textRep fills in the name
                ' below.
                Case "title" : Text = "%NAME% Setup - " & entry.value : Label5.Text = entry.value
                Case "intro" : Label1.Text = entry.value
            End Select
        Next
        For Each entry As info In commonLang
            Select Case entry.name
                Case "back" : Button3.Text = entry.value
                Case "next" : Button1.Text = entry.value
                Case "cancel" : Button2.Text = entry.value
            End Select
        Next
        ' Placeholders are filled after both language passes, so they also work in designer texts
        ' that no language entry replaced.
        Text = textRep(Text)
        Label5.Text = textRep(Label5.Text)
        Label1.Text = textRep(Label1.Text)
        Button3.Text = textRep(Button3.Text)
        Button1.Text = textRep(Button1.Text)
        Button2.Text = textRep(Button2.Text)
        For Each entry As info In infoTable
            If entry.name = "changelog" Then
                ' Only .rtf and .txt files are loaded, by the path exactly as given, without
                ' textRep. Any other extension leaves the box empty, and a later changelog entry
                ' replaces an earlier one.
                Select Case System.IO.Path.GetExtension(entry.value).ToLower
                    Case ".rtf"
                        RichTextBox1.LoadFile(entry.value)
                    Case ".txt"
                        Dim reader As New System.IO.StreamReader(entry.value)
                        RichTextBox1.Text = reader.ReadToEnd()
                        reader.Close()
                End Select
            End If
        Next
    End Sub
End Class
