''' <summary>
''' Main form that finds flash-card set files in several folders, loads the chosen set into
''' CurCardSet and ListView1, and passes add, edit, remove, test and play actions to other forms.
''' Load fills setSelectBox, and selecting an entry raises SelectedIndexChanged, which parses the
''' file and rebuilds both CurCardSet.cardList and the list rows. Rows are added in card-list order,
''' so a row index is also a card index, and the test, edit and remove handlers depend on that.
''' Buttons are switched on and off as sets and rows are selected or cleared.
''' </summary>
Public Class Main
    ''' <summary>
    ''' Split on ';' into two wildcard patterns, so each GetFiles call matches both extensions.
    ''' </summary>
    Dim searchString As String = "*.set;*.FlashCardSet"

    Private Sub Main_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Only the names are shown, without folder or extension. The same name found in two
        ' folders gives two identical entries, and the selection handler settles which file it
        ' means by its own search order.
        For Each file As String In My.Computer.FileSystem.GetFiles(ProgramPath, FileIO.SearchOption.SearchTopLevelOnly, searchString.Split(";"c))
            setSelectBox.Items.Add(System.IO.Path.GetFileNameWithoutExtension(file))
        Next

        If My.Computer.FileSystem.DirectoryExists(ProgramPath & "\Cards") Then
            For Each file As String In My.Computer.FileSystem.GetFiles(ProgramPath & "\Cards", FileIO.SearchOption.SearchTopLevelOnly, searchString.Split(";"c))
                setSelectBox.Items.Add(System.IO.Path.GetFileNameWithoutExtension(file))
            Next
        End If

        If My.Computer.FileSystem.DirectoryExists(AllUsersPath & "\Cards") Then
            For Each file As String In My.Computer.FileSystem.GetFiles(AllUsersPath & "\Cards", FileIO.SearchOption.SearchTopLevelOnly, searchString.Split(";"c))
                setSelectBox.Items.Add(System.IO.Path.GetFileNameWithoutExtension(file))
            Next
        End If
        ' The user Cards folder is created when missing so that the GetFiles call below has a
        ' folder to read.
        If Not My.Computer.FileSystem.DirectoryExists(UserPath & "\Cards") Then
            My.Computer.FileSystem.CreateDirectory(UserPath & "\Cards")
        End If

        For Each file As String In My.Computer.FileSystem.GetFiles(UserPath & "\Cards", FileIO.SearchOption.SearchTopLevelOnly, searchString.Split(";"c))
            setSelectBox.Items.Add(System.IO.Path.GetFileNameWithoutExtension(file))
        Next

        ' Setting SelectedIndex to 0 raises SelectedIndexChanged, which loads the first set
        ' straight away.
        If Not setSelectBox.Items.Count = 0 Then
            setSelectBox.SelectedIndex = 0
        Else
            setSelectBox.SelectedIndex = -1
            DeleteSetBtn.Enabled = False
            TestQuestionBtn.Enabled = False
            AddQuestBtn.Enabled = False
            EditQuestBtn.Enabled = False
            RemQuestBtn.Enabled = False
        End If
    End Sub
   
    Private Sub setSelectBox_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles setSelectBox.SelectedIndexChanged
        ' Mono raises this with no set chosen when the chosen set is removed from the list.
        If setSelectBox.SelectedIndex = -1 Then Exit Sub
        DeleteSetBtn.Enabled = True
        Dim setFileName As String
        Dim preFix As String
        Dim noFile As Boolean = True
        ' Search order is user Cards, all-users Cards, program Cards, then the program folder
        ' itself. Within each folder .FlashCardSet is tried before .set. For example, a .set file
        ' in user Cards wins over a .FlashCardSet file of the same name in all-users Cards,
        ' because counter 1 checks both extensions before moving on.
        For counter As Integer = 1 To 4
            Select Case counter
                Case 1
                    preFix = UserPath & "\Cards\" & setSelectBox.Text
                Case 2
                    preFix = AllUsersPath & "\Cards\" & setSelectBox.Text
                Case 3
                    preFix = ProgramPath & "\Cards\" & setSelectBox.Text
                Case 4
                    preFix = ProgramPath & "\" & setSelectBox.Text
            End Select
            If My.Computer.FileSystem.FileExists(preFix & ".FlashCardSet") Then
                setFileName = (preFix & ".FlashCardSet")
                noFile = False
                Exit For
            ElseIf My.Computer.FileSystem.FileExists(preFix & ".set") Then
                setFileName = (preFix & ".set")
                noFile = False
                Exit For
            End If
        Next
        If noFile Then
            MessageBox.Show("File not found")
            DeleteSetBtn.Enabled = False
            TestQuestionBtn.Enabled = False
            AddQuestBtn.Enabled = False
            EditQuestBtn.Enabled = False
            RemQuestBtn.Enabled = False
        Else
            Using curreader As New System.IO.StreamReader(setFileName)
                Dim inCardSet As Boolean = False
                Dim line As String
                Dim newCard As New Card
                Dim field As String
                Dim value As String
                Dim secType As String
                ' A fresh set replaces the previous one before parsing. Its path is stored so that
                ' delete and SaveSet act on the same file.
                CurCardSet = New CardSet
                CurCardSet.cardList = New List(Of Card)
                ListView1.Items.Clear()
                CurCardSet.path = setFileName
                ' Each line is "field,value", split at the first comma so a value may hold commas.
                ' For example, "question,Is 2,3 a pair?" gives field "question" and value "Is 2,3
                ' a pair?". For a line with no comma, IndexOf returns -1 and Substring(0, -1)
                ' throws, which the Catch below absorbs.
                Do Until curreader.EndOfStream
                    line = curreader.ReadLine
                    Try
                        field = line.Substring(0, line.IndexOf(","))
                        value = line.Substring(line.IndexOf(",") + 1)
                        ' Outside a flashset block, only "start,flashset" has any effect; every
                        ' other line is ignored.
                        If inCardSet Then
                            If field = "version" Then
                                CurCardSet.version = New Version(value)
                            ElseIf field = "start" Then
                                ' Any "start" line sets the section type and begins a blank card.
                                ' A card's fields build up until "end,card" adds it, so a card
                                ' that never reaches "end,card" is not added.
                                secType = value
                                newCard = New Card
                            ElseIf field = "end" And value = "flashset" Then
                                inCardSet = False
                            Else
                                Select Case secType
                                    Case "information"
                                        Select Case field
                                            Case "name"
                                                CurCardSet.name = value
                                            Case "desc"
                                                CurCardSet.descr = value
                                            Case "author"
                                                CurCardSet.author = value
                                        End Select
                                    Case "card"
                                        Select Case field
                                            Case "question"
                                                newCard.question = value
                                            Case "img"
                                                newCard.imagePath = value
                                            Case "answer"
                                                newCard.answer = value
                                            Case "end"
                                                If value = "card" Then
                                                    CurCardSet.cardList.Add(newCard)
                                                    newCard = New Card
                                                End If
                                        End Select
                                End Select
                            End If
                        Else
                            If field = "start" And value = "flashset" Then
                                inCardSet = True
                            End If
                        End If
                    Catch ex As ArgumentOutOfRangeException
                        'lines without a comma are skipped
                    End Try
                Loop
            End Using
            ' Rows are added in card-list order, which keeps row index and card index equal.
            For Each curCard As Card In CurCardSet.cardList
                Dim newItem As New ListViewItem(curCard.question)
                newItem.SubItems.Add(curCard.imagePath)
                newItem.SubItems.Add(curCard.answer)
                ListView1.Items.Add(newItem)
            Next
            ' Test, edit and remove stay disabled until a row is selected, because they read
            ' SelectedIndices(0).
            TestQuestionBtn.Enabled = False
            AddQuestBtn.Enabled = True
            EditQuestBtn.Enabled = False
            RemQuestBtn.Enabled = False
        End If
    End Sub

    Private Sub TestQuestionBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TestQuestionBtn.Click
        ' The selected row index picks the matching card, which is queued on Playlist before
        ' CardWindow opens.
        Playlist.Add(CurCardSet.cardList.Item(ListView1.SelectedIndices(0)))
        CardWindow.Show()
    End Sub

    Private Sub helpBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles helpBtn.Click
        ' The menu opens at the button's left edge, offset down by the button's height, so it
        ' drops just below the button.
        helpMenu.Show(CType(sender, Control), 0, sender.Height)
    End Sub

    Private Sub AboutMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AboutMenuItem.Click
        About.ShowDialog()
    End Sub

    Private Sub NewSetBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NewSetBtn.Click
        ' Disposing after the modal dialog closes means the next use of the default newStack
        ' instance gets a new form.
        newStack.ShowDialog()
        newStack.Dispose()
    End Sub

    Private Sub DeleteSetBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DeleteSetBtn.Click
        ' The file is deleted before its entry is removed. Removing the selected item can raise
        ' SelectedIndexChanged with -1, which that handler exits on.
        My.Computer.FileSystem.DeleteFile(CurCardSet.path)
        Dim removeIndex As Integer = setSelectBox.SelectedIndex
        Me.setSelectBox.Items.RemoveAt(removeIndex)
        ' The selection moves to the previous entry; removing index 2 selects 1, and that reloads
        ' set 1. If index 0 was removed and entries remain, the new first entry is loaded. With
        ' none left, the view is cleared and every action is disabled.
        If Not removeIndex = 0 Then
            setSelectBox.SelectedIndex = removeIndex - 1
        ElseIf Not setSelectBox.Items.Count = 0 Then
            setSelectBox.SelectedIndex = 0
        Else
            setSelectBox.SelectedIndex = -1
            ListView1.Items.Clear()
            DeleteSetBtn.Enabled = False
            TestQuestionBtn.Enabled = False
            AddQuestBtn.Enabled = False
            EditQuestBtn.Enabled = False
            RemQuestBtn.Enabled = False
        End If

    End Sub

    Private Sub ListView1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListView1.SelectedIndexChanged
        ' Row actions are enabled only while at least one row is selected.
        If Not ListView1.SelectedIndices.Count = 0 Then
            TestQuestionBtn.Enabled = True
            EditQuestBtn.Enabled = True
            RemQuestBtn.Enabled = True
        Else
            TestQuestionBtn.Enabled = False
            EditQuestBtn.Enabled = False
            RemQuestBtn.Enabled = False
        End If
    End Sub

    Private Sub AddQuestBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AddQuestBtn.Click, EditQuestBtn.Click
        ' One handler serves both buttons, told apart by sender.Name. For edit, the newCard form
        ' is retitled and given the row index, which is also the card index. Disposing after
        ' ShowDialog means the next Add opens a new form without the edit labels.
        If sender.Name = "EditQuestBtn" Then
            newCard.Text = "Edit Card"
            newCard.HeaderLbl.Text = "Edit Card"
            newCard.submitBtn.Text = "Modify Card"
            newCard.cardIndex = ListView1.SelectedIndices(0)
        End If
        newCard.ShowDialog()
        newCard.Dispose()
    End Sub

    Private Sub RemQuestBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RemQuestBtn.Click

        ' The card is removed first and the row second at the same index. SelectedIndices(0) still
        ' points to that row between the two calls, and SaveSet then rewrites the file from the
        ' updated list.
        CurCardSet.cardList.RemoveAt(ListView1.SelectedIndices(0))
        ListView1.Items.RemoveAt(ListView1.SelectedIndices(0))
        SaveSet(CurCardSet)

    End Sub

    Private Sub playSetBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles playSetBtn.Click
        Dim q As Card
        ' Every card in the set is appended to Playlist in set order, and the main form is
        ' minimized while CardWindow shows them.
        For Each q In CurCardSet.cardList
            Playlist.Add(q)
        Next
        CardWindow.Show()
        Me.WindowState = FormWindowState.Minimized
    End Sub
End Class
