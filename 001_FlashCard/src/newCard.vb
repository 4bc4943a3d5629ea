Public Class newCard
    ''' <summary>
    ''' The card being edited; -1 adds a new card.
    ''' </summary>
    Public cardIndex As Integer = -1

    Private Sub newCard_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If cardIndex <> -1 Then
            questionBox.Text = CurCardSet.cardList(cardIndex).question
            imageBox.Text = CurCardSet.cardList(cardIndex).imagePath
            answerBox.Text = CurCardSet.cardList(cardIndex).answer
        End If
    End Sub

    Private Sub submitBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles submitBtn.Click
        Dim card As New Card
        card.question = questionBox.Text
        card.imagePath = imageBox.Text
        card.answer = answerBox.Text

        Dim item As New ListViewItem(card.question)
        item.SubItems.Add(card.imagePath)
        item.SubItems.Add(card.answer)
        ' The list view rows and the cards stay in the same order.
        If cardIndex = -1 Then
            CurCardSet.cardList.Add(card)
            Main.ListView1.Items.Add(item)
        Else
            CurCardSet.cardList(cardIndex) = card
            ' The edited row takes the new texts and so stays selected.
            For column As Integer = 0 To 2
                Main.ListView1.Items(cardIndex).SubItems(column).Text = item.SubItems(column).Text
            Next
        End If
        SaveSet(CurCardSet)
        Me.Close()
    End Sub
End Class
