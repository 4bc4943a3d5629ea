''' <summary>
''' Builds an empty card set from the name, author and description boxes, saves it to a file named
''' after the set, then adds that name to the main form's set list and selects it.
''' </summary>
Public Class newStack

    Private Sub submitBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles submitBtn.Click
        Dim newSet As CardSet = Nothing
        newSet.version = New Version("1.0.03")
        newSet.name = nameBox.Text
        newSet.author = authorBox.Text
        newSet.descr = descrBox.Text

        Dim fileName As String = newSet.name
        ' Characters not allowed in file names are dropped, so "Math/Ch 1" becomes "MathCh 1", and
        ' that stripped name is used for the duplicate check, the file path and the list entry.
        For Each invalidChar As Char In System.IO.Path.GetInvalidFileNameChars()
            fileName = fileName.Replace(invalidChar.ToString(), "")
        Next
        ' A name already listed would overwrite that set's file or list it twice.
        If Main.setSelectBox.FindStringExact(fileName) <> -1 Then
            MsgBox("A card set named " & fileName & " already exists.", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        newSet.path = UserPath & "\Cards\" & fileName & ".FlashCardSet"
        newSet.cardList = New List(Of Card)

        SaveSet(newSet)
        Main.setSelectBox.Items.Add(fileName)
        ' Items.Add appends, so the last index is the set just added.
        Main.setSelectBox.SelectedIndex = Main.setSelectBox.Items.Count - 1
        Me.Close()
    End Sub

    Private Sub newStack_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub
End Class
