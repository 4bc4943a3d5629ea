''' <summary>
''' Finish page: says that setup has installed the product; its button closes it, and with it setup.
''' </summary>
Public Class S7

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Close()
    End Sub

    Private Sub S7_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        setTheme(Me, PictureBox1, Panel1, Me)
        For Each entry As info In finLang
            Select Case entry.name
                Case "title" : Text = "%NAME% Setup - " & entry.value : Label5.Text = entry.value
                Case "info" : Label2.Text = entry.value
            End Select
        Next
        For Each entry As info In commonLang
            If entry.name = "finish" Then Button1.Text = entry.value
        Next
        Text = textRep(Text)
        Label5.Text = textRep(Label5.Text)
        Label2.Text = textRep(Label2.Text)
        Button1.Text = textRep(Button1.Text)
    End Sub
End Class
