''' <summary>
''' Quizzes the user on each card in Playlist in order, showing its question and its image when one
''' is set, and moves on only after an exact answer; after the last card it clears Playlist, closes
''' Background, restores a minimized Main and closes itself.
''' </summary>
Public Class CardWindow
    ''' <summary>
    ''' Position in Playlist; reaching Playlist.Count means every card has been answered.
    ''' </summary>
    Dim curIndex As Integer = 0

    Private Sub CardWindow_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Background.Visible = True
        ' Relative image paths are then looked up from the card set's folder.
        My.Computer.FileSystem.CurrentDirectory = My.Computer.FileSystem.GetParentPath(CurCardSet.path)
        questionLbl.Text = Playlist(curIndex).question
        If Playlist(curIndex).imagePath <> "" Then
            imgBox.ImageLocation = Playlist(curIndex).imagePath
            imgBox.Visible = True
            Me.Size = Me.MaximumSize
        Else
            ' With no image, the height shrinks by the image box's height.
            Me.Size = New System.Drawing.Size(Me.Width, Me.Height - imgBox.Height)
            imgBox.Visible = False

        End If
    End Sub

    Private Sub Button1_Click( _
     ByVal sender As System.Object, ByVal e As System.EventArgs) _
     Handles Button1.Click

        If answerBox.Text = Playlist(curIndex).answer Then
            curIndex += 1
            ' Example: with 3 cards, the third correct answer makes curIndex 3 and ends the
            ' session.
            If curIndex = Playlist.Count Then
                Playlist.Clear()
                ' Mono ignores Close on a disabled form, so the backdrop is enabled first.
                Background.Enabled = True
                Background.Close()
                If Main.Visible And Main.WindowState = FormWindowState.Minimized Then
                    Main.WindowState = FormWindowState.Normal
                    Main.Show()
                End If
                Me.Close()
            Else
                questionLbl.Text = Playlist(curIndex).question
                If Playlist(curIndex).imagePath <> "" Then
                    imgBox.ImageLocation = Playlist(curIndex).imagePath
                    imgBox.Visible = True
                    Me.Size = Me.MaximumSize
                Else
                    Me.Size = New System.Drawing.Size(Me.Width, Me.Height - imgBox.Height)
                    imgBox.Visible = False
                End If
                ' Clears the answer so the next card starts empty.
                answerBox.Text = ""
            End If
        Else
            MsgBox("Wrong answer.", MsgBoxStyle.Critical)
        End If
    End Sub
End Class
