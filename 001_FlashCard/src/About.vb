Public NotInheritable Class About

    Private Sub About_Load(sender As Object, e As System.EventArgs) Handles Me.Load
        ' Set the title of the form.
        If My.Application.Info.Title <> "" Then
            ApplicationTitle.Text = My.Application.Info.Title
        Else
            ' Fallback for an assembly with no title set.
            ApplicationTitle.Text =
                                    System.IO.Path.GetFileNameWithoutExtension(My.Application.Info.AssemblyName)
        End If

        'Formulate and set the version information
        Version.Text = [String].Format(Version.Text, My.Application.Info.Version.Major, My.Application.Info.Version.Minor, My.Application.Info.Version.Build)

        'Set the copyright text
        Copyright.Text = My.Application.Info.Copyright

        'Appends Additional text to the copyright label depending on the version revision

        Dim assemblyInfo As Version = My.Application.Info.Version
        Select Case assemblyInfo.Revision
            Case Is < 100
                Copyright.Text = "Pre-Release (Revision " & My.Application.Info.Version.Revision.ToString & ")" & vbNewLine & Copyright.Text
            Case Is > 100
                ' Drops the first two digits, so revision 1203 shows as "Update 03" and 101 as
                ' "Update 1".
                Copyright.Text = "Update " & My.Application.Info.Version.Revision.ToString.Remove(0, 2) & vbNewLine & Copyright.Text
        End Select

    End Sub

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Me.Close()
    End Sub

End Class
