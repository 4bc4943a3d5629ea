''' <summary>
''' Shows a form that disables itself on load, so it takes no input.
''' </summary>
Public Class Background
    Private Sub Background_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Enabled = False
    End Sub
End Class
