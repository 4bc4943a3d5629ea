''' <summary>
''' Shows a program's log. The caller fills TextBox1 and calls ShowDialog.
''' </summary>
Public Class Debug

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Close()
    End Sub
End Class
