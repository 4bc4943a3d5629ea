''' <summary>
''' Older-version page, after the location page: when a version is already installed, says so before
''' S4b removes it; otherwise setup goes straight on to the install.
''' </summary>
Public Class S5

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        S4.Show()
        Me.Close()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        S4b.Show()
        Me.Close()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        End
    End Sub

    Private Sub S5_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The installed version is looked up as S1 does for a quiet install.
        Dim version As String = ""
        For Each entry As info In infoTable
            If entry.name = "name" Then version = CStr(regValue("HKEY_LOCAL_MACHINE\Software\Microsoft\Windows\CurrentVersion\Uninstall\" & entry.value, "DisplayVersion"))
        Next
        If version = "" Then
            S6.Show()
            Me.Close()
            Return
        End If
        setTheme(Me, PictureBox1, Panel1, Me)
        For Each entry As info In oldVLang
            Select Case entry.name
                Case "title" : Text = "%NAME% Setup - " & entry.value : Label5.Text = entry.value
                Case "info" : Label2.Text = entry.value
            End Select
        Next
        For Each entry As info In commonLang
            Select Case entry.name
                Case "back" : Button3.Text = entry.value
                Case "next" : Button1.Text = entry.value
                Case "cancel" : Button2.Text = entry.value
            End Select
        Next
        Text = textRep(Text)
        Label5.Text = textRep(Label5.Text)
        Label2.Text = textRep(Label2.Text)
        Label3.Text = textRep(Label3.Text) & " " & version
        Button3.Text = textRep(Button3.Text)
        Button1.Text = textRep(Button1.Text)
        Button2.Text = textRep(Button2.Text)
    End Sub
End Class
