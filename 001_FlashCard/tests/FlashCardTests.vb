Imports FlashCard

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Each test points the CardSets folders at its own temporary tree and writes set files there. It
''' then drives Main and its dialogs on the shared UI thread from Ui, and checks the list view, the
''' module state and the files.
''' </summary>
Public Class FlashCardTests
    ''' <summary>
    ''' A new folder per test instance, named "fc" plus the first eight hex digits of a GUID, so no
    ''' test sees another's set files. xUnit makes a new instance for each test, so this runs once
    ''' per test.
    ''' </summary>
    Private ReadOnly root As String = Path.Combine(Path.GetTempPath(), "fc" & Guid.NewGuid().ToString("N").Substring(0, 8))

    ''' <summary>
    ''' ProgramPath, AllUsersPath and UserPath are module fields shared by the whole program, so
    ''' they are rewritten before every test, and the shared Playlist is emptied. This shared state
    ''' is why parallel test runs are turned off. Only the program folder is created here, so the
    ''' other two exist only if a test writes a set there or Main makes them.
    ''' </summary>
    Public Sub New()
        ProgramPath = Path.Combine(root, "program")
        AllUsersPath = Path.Combine(root, "allUsers")
        UserPath = Path.Combine(root, "user")
        Directory.CreateDirectory(ProgramPath)
        Playlist.Clear()
    End Sub

    ''' <summary>
    ''' Default form instances of the FlashCard project. Ui disposes every open form after each
    ''' test, so each test gets a fresh Main.
    ''' </summary>
    Private Function Forms() As Global.FlashCard.My.MyProject.MyForms
        Return Global.FlashCard.My.MyProject.Forms
    End Function

    ''' <summary>Writes a set file; each card is "question|image|answer".</summary>
    Private Shared Sub WriteSet(ByVal file As String, ByVal name As String, ByVal ParamArray cards() As String)
        ' Creates the folder, including a Cards subfolder, when a test writes there first.
        Directory.CreateDirectory(Path.GetDirectoryName(file))
        ' The information section every helper set carries: version 1.0.3, the given name, "About
        ' " plus the name as description, and Tester as author, seven lines in all.
        Dim lines As New List(Of String) From {"start,flashset", "version,1.0.3", "start,information", "name," & name, "desc,About " & name, "author,Tester", "end,information"}
        For Each card As String In cards
            ' Each card string needs two bars. "Capital of Germany?||Berlin" splits into the
            ' question, an empty image and "Berlin"; a card with fewer parts fails on part(2).
            Dim part() As String = card.Split("|"c)
            lines.AddRange({"start,card", "question," & part(0), "img," & part(1), "answer," & part(2), "end,card"})
        Next
        lines.Add("end,flashset")
        IO.File.WriteAllLines(file, lines)
    End Sub

    ''' <summary>Main's card list, each row as "question|image|answer".</summary>
    Private Function Rows() As String()
        ' Joins the texts of every column with "|", so a row reads in the same form as a card
        ' given to WriteSet and the two compare directly.
        Return Forms.Main.ListView1.Items.Cast(Of ListViewItem).Select(Function(row) String.Join("|", row.SubItems.Cast(Of ListViewItem.ListViewSubItem).Select(Function(cell) cell.Text))).ToArray()
    End Function

    Private Sub SelectRow(ByVal index As Integer)
        Forms.Main.ListView1.Items(index).Selected = True
        ' Lets the window handle the messages the selection queued before the test clicks a button
        ' that works on the selected row.
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Three sets spread over the program folder, its Cards subfolder and the all-users Cards
    ''' folder, using both the .set and .FlashCardSet extensions, must be listed by name in that
    ''' order, and the .txt file must not be. The user Cards folder is expected to be created and
    ''' the first set's cards shown.
    ''' </summary>
    <Fact>
    Public Sub StartListsTheSetsOfEveryFolderAndOpensTheFirst()
        WriteSet(Path.Combine(ProgramPath, "Capitals.set"), "Capitals", "Capital of Germany?||Berlin")
        WriteSet(Path.Combine(ProgramPath, "Cards", "Rivers.FlashCardSet"), "Rivers", "Longest river?||Nile")
        WriteSet(Path.Combine(AllUsersPath, "Cards", "Shared.set"), "Shared", "Shared?||yes")
        IO.File.WriteAllText(Path.Combine(ProgramPath, "notes.txt"), "not a set")
        OnUiThread(Sub()
                       Forms.Main.Show()
                       Assert.Equal({"Capitals", "Rivers", "Shared"}, Forms.Main.setSelectBox.Items.Cast(Of String))
                       Assert.True(Directory.Exists(Path.Combine(UserPath, "Cards")))
                       Assert.Equal({"Capital of Germany?||Berlin"}, Rows())
                   End Sub)
    End Sub

    ''' <summary>
    ''' Choosing the second entry is expected to load Maps into CurCardSet, list both its cards with
    ''' their images and enable adding cards.
    ''' </summary>
    <Fact>
    Public Sub ChoosingASetListsItsCards()
        WriteSet(Path.Combine(ProgramPath, "Capitals.set"), "Capitals", "Capital of Germany?||Berlin")
        WriteSet(Path.Combine(ProgramPath, "Maps.set"), "Maps", "Which country?|italy.png|Italy", "Which sea?|sea.png|Baltic")
        OnUiThread(Sub()
                       Forms.Main.Show()
                       Forms.Main.setSelectBox.SelectedIndex = 1
                       Assert.Equal({"Which country?|italy.png|Italy", "Which sea?|sea.png|Baltic"}, Rows())
                       Assert.Equal("Maps", CurCardSet.name)
                       Assert.True(Forms.Main.AddQuestBtn.Enabled)
                   End Sub)
    End Sub

    <Fact>
    Public Sub NewSetIsSavedInTheUserFolderListedAndSelected()
        OnUiThread(Sub()
                       Forms.Main.Show()
                       ' NewSetBtn opens the dialog modally, so the answer is registered first and
                       ' its timer fills the dialog from inside the dialog's own message loop.
                       WhenShown("newStack", Sub(dialog)
                                                 Dim newSet As newStack = DirectCast(dialog, newStack)
                                                 newSet.nameBox.Text = "Birds"
                                                 newSet.authorBox.Text = "Ann"
                                                 newSet.descrBox.Text = "Garden birds"
                                                 newSet.submitBtn.PerformClick()
                                             End Sub)
                       Forms.Main.NewSetBtn.PerformClick()
                       Dim file As String = Path.Combine(UserPath, "Cards", "Birds.FlashCardSet")
                       ' The expected file holds only the header and information lines, with no
                       ' card sections, and is named from the set name plus .FlashCardSet in the
                       ' user Cards folder.
                       Assert.Equal({"start,flashset", "version,1.0.3", "start,information", "name,Birds", "desc,Garden birds", "author,Ann", "end,information", "end,flashset"}, IO.File.ReadAllLines(file))
                       Assert.Equal("Birds", Forms.Main.setSelectBox.Text)
                       Assert.Empty(Rows())
                       ' A second set of the same name is refused; the first keeps its file and its one entry.
                       Dim refused As Boolean = False
                       WhenShown("newStack", Sub(dialog)
                                                 Dim newSet As newStack = DirectCast(dialog, newStack)
                                                 newSet.nameBox.Text = "Birds"
                                                 newSet.authorBox.Text = "Bob"
                                                 ' Registered inside the dialog's callback, so it
                                                 ' polls for the message box only once the refusing
                                                 ' click is about to happen. The dialog stays open
                                                 ' after a refusal, which is why the test closes it
                                                 ' itself.
                                                 WhenShown("MessageBoxForm", Sub(box)
                                                                                 refused = True
                                                                                 box.Close()
                                                                             End Sub)
                                                 newSet.submitBtn.PerformClick()
                                                 newSet.Close()
                                             End Sub)
                       Forms.Main.NewSetBtn.PerformClick()
                       Assert.True(refused)
                       Assert.Contains("author,Ann", IO.File.ReadAllLines(file))
                       Assert.Equal({"Birds"}, Forms.Main.setSelectBox.Items.Cast(Of String))
                   End Sub)
    End Sub

    ''' <summary>
    ''' Deleting the second of two sets must show no message box, remove its file, drop its entry
    ''' and show the first set's cards.
    ''' </summary>
    <Fact>
    Public Sub DeletingASetRemovesItsFileAndSelectsThePreviousOne()
        WriteSet(Path.Combine(ProgramPath, "Alpha.set"), "Alpha", "A?||a")
        WriteSet(Path.Combine(ProgramPath, "Cards", "Beta.set"), "Beta", "B?||b")
        OnUiThread(Sub()
                       Forms.Main.Show()
                       Forms.Main.setSelectBox.SelectedIndex = 1
                       Dim told As Boolean = False
                       WhenShown("MessageBoxForm", Sub(box)
                                                       told = True
                                                       box.Close()
                                                   End Sub)
                       Forms.Main.DeleteSetBtn.PerformClick()
                       Assert.False(told)
                       Assert.False(IO.File.Exists(Path.Combine(ProgramPath, "Cards", "Beta.set")))
                       Assert.Equal({"Alpha"}, Forms.Main.setSelectBox.Items.Cast(Of String))
                       Assert.Equal({"A?||a"}, Rows())
                   End Sub)
    End Sub

    <Fact>
    Public Sub ASetWhoseFileIsMissingCannotBeDeleted()
        WriteSet(Path.Combine(ProgramPath, "Alpha.set"), "Alpha", "A?||a")
        WriteSet(Path.Combine(ProgramPath, "Cards", "Beta.set"), "Beta", "B?||b")
        OnUiThread(Sub()
                       Forms.Main.Show()
                       IO.File.Delete(Path.Combine(ProgramPath, "Cards", "Beta.set"))
                       WhenShown("MessageBoxForm", Sub(box) box.Close())
                       ' Beta's file is gone before Beta is chosen. Choosing it is expected to
                       ' raise a message box, which the answer above closes, and to leave the
                       ' delete button disabled.
                       Forms.Main.setSelectBox.SelectedIndex = 1
                       Assert.False(Forms.Main.DeleteSetBtn.Enabled)
                       Forms.Main.DeleteSetBtn.PerformClick()
                   End Sub)
        ' Checked after the forms are disposed: the click on the disabled button must not have
        ' removed the other set's file.
        Assert.True(IO.File.Exists(Path.Combine(ProgramPath, "Alpha.set")))
    End Sub

    <Fact>
    Public Sub AddingACardSavesTheSet()
        Dim file As String = Path.Combine(ProgramPath, "Capitals.set")
        WriteSet(file, "Capitals", "Capital of Germany?||Berlin")
        OnUiThread(Sub()
                       Forms.Main.Show()
                       WhenShown("newCard", Sub(dialog)
                                                Dim card As newCard = DirectCast(dialog, newCard)
                                                card.questionBox.Text = "Capital of Peru?"
                                                card.imageBox.Text = "peru.png"
                                                card.answerBox.Text = "Lima"
                                                card.submitBtn.PerformClick()
                                            End Sub)
                       Forms.Main.AddQuestBtn.PerformClick()
                       Assert.Equal({"Capital of Germany?||Berlin", "Capital of Peru?|peru.png|Lima"}, Rows())
                   End Sub)
        ' Seven header lines plus the five of the first card make 12. Skipping them leaves exactly
        ' the new card's section and the closing line, which shows the card was appended and the
        ' set written.
        Assert.Equal({"start,card", "question,Capital of Peru?", "img,peru.png", "answer,Lima", "end,card", "end,flashset"}, IO.File.ReadAllLines(file).Skip(12))
    End Sub

    <Fact>
    Public Sub EditingACardShowsItAndSavesTheChange()
        Dim file As String = Path.Combine(ProgramPath, "Capitals.set")
        WriteSet(file, "Capitals", "Capital of Germany?||Bonn", "Capital of France?||Paris")
        ' Filled inside the dialog's callback and asserted after OnUiThread returns, once the
        ' dialog has closed.
        Dim shown As String = Nothing
        OnUiThread(Sub()
                       Forms.Main.Show()
                       SelectRow(0)
                       WhenShown("newCard", Sub(dialog)
                                                Dim card As newCard = DirectCast(dialog, newCard)
                                                shown = card.HeaderLbl.Text & "|" & card.questionBox.Text & "|" & card.answerBox.Text
                                                card.answerBox.Text = "Berlin"
                                                card.submitBtn.PerformClick()
                                            End Sub)
                       ' Row 0 is selected first, so the dialog is expected to open as "Edit Card"
                       ' holding that card's question and old answer.
                       Forms.Main.EditQuestBtn.PerformClick()
                       Assert.Equal({"Capital of Germany?||Berlin", "Capital of France?||Paris"}, Rows())
                       ' The edited row stays selected, so the preview asks the Germany card.
                       ' Playlist holding only that card, with "Berlin", shows that CurCardSet
                       ' received the change.
                       Forms.Main.TestQuestionBtn.PerformClick()
                       Assert.Equal("Capital of Germany?", Forms.CardWindow.questionLbl.Text)
                       Assert.Equal("Berlin", Playlist.Single().answer)
                   End Sub)
        Assert.Equal("Edit Card|Capital of Germany?|Bonn", shown)
        Assert.Contains("answer,Berlin", IO.File.ReadAllLines(file))
        Assert.DoesNotContain("answer,Bonn", IO.File.ReadAllLines(file))
    End Sub

    <Fact>
    Public Sub RemovingACardSavesTheSet()
        Dim file As String = Path.Combine(ProgramPath, "Capitals.set")
        WriteSet(file, "Capitals", "Capital of Germany?||Berlin", "Capital of France?||Paris")
        OnUiThread(Sub()
                       Forms.Main.Show()
                       SelectRow(0)
                       ' RemQuestBtn works on the selected row. Both the list and the file must
                       ' lose the first card and keep the second.
                       Forms.Main.RemQuestBtn.PerformClick()
                       Assert.Equal({"Capital of France?||Paris"}, Rows())
                   End Sub)
        Assert.DoesNotContain("question,Capital of Germany?", IO.File.ReadAllLines(file))
        Assert.Contains("question,Capital of France?", IO.File.ReadAllLines(file))
    End Sub

    <Fact>
    Public Sub PreviewShowsTheSelectedCardAndTakesItsAnswer()
        WriteSet(Path.Combine(ProgramPath, "Capitals.set"), "Capitals", "Capital of Germany?||Berlin", "Capital of France?||Paris")
        OnUiThread(Sub()
                       Forms.Main.Show()
                       SelectRow(1)
                       ' Previewing the second row shows only that card. A right answer is
                       ' expected to close the card window and leave Playlist empty.
                       Forms.Main.TestQuestionBtn.PerformClick()
                       Dim card As CardWindow = Forms.CardWindow
                       Assert.Equal("Capital of France?", card.questionLbl.Text)
                       card.answerBox.Text = "Paris"
                       card.Button1.PerformClick()
                       Assert.True(card.IsDisposed)
                       Assert.Empty(Playlist)
                   End Sub)
    End Sub

    <Fact>
    Public Sub PlayAsksEveryCardRefusesAWrongAnswerAndBringsMainBack()
        WriteSet(Path.Combine(ProgramPath, "Capitals.set"), "Capitals", "Capital of Germany?||Berlin", "Capital of France?||Paris", "Which country?|italy.png|Italy")
        OnUiThread(Sub()
                       Forms.Main.Show()
                       ' Playing puts all three cards into the card window in file order, with a
                       ' Background form open alongside it.
                       Forms.Main.playSetBtn.PerformClick()
                       Dim card As CardWindow = Forms.CardWindow
                       Dim backdrop As Background = Forms.Background
                       Dim refused As Boolean = False
                       WhenShown("MessageBoxForm", Sub(box)
                                                       refused = True
                                                       box.Close()
                                                   End Sub)
                       ' A wrong answer must raise a message box and keep the same question.
                       card.answerBox.Text = "Bonn"
                       card.Button1.PerformClick()
                       Assert.True(refused)
                       Assert.Equal("Capital of Germany?", card.questionLbl.Text)
                       ' The height of a card without an image, which the next text-only card must
                       ' keep. After Paris comes the Italy card, which has an image, and it must
                       ' place the answer box below the picture.
                       Dim textCardHeight As Integer = card.Height
                       card.answerBox.Text = "Berlin"
                       card.Button1.PerformClick()
                       Assert.Equal("Capital of France?", card.questionLbl.Text)
                       Assert.Equal(textCardHeight, card.Height)
                       card.answerBox.Text = "Paris"
                       card.Button1.PerformClick()
                       Assert.True(card.answerBox.Top >= card.imgBox.Bottom)
                       card.answerBox.Text = "Italy"
                       ' The last right answer must close both the card window and the backdrop
                       ' and bring Main back to a normal window state.
                       card.Button1.PerformClick()
                       Assert.True(card.IsDisposed)
                       Assert.True(backdrop.IsDisposed)
                       Assert.Equal(FormWindowState.Normal, Forms.Main.WindowState)
                   End Sub)
    End Sub

    <Fact>
    Public Sub HelpIconOpensTheMenuAndAboutShowsTheProgram()
        Dim about As String = Nothing
        OnUiThread(Sub()
                       Forms.Main.Show()
                       ' Control.OnClick is protected, so it is invoked by reflection to raise the
                       ' help icon's Click event, which is expected to open the help menu.
                       GetType(Control).GetMethod("OnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(Forms.Main.helpBtn, {EventArgs.Empty})
                       Assert.True(Forms.Main.helpMenu.Visible)
                       WhenShown("About", Sub(dialog)
                                              Dim box As About = DirectCast(dialog, About)
                                              about = box.ApplicationTitle.Text & "|" & box.Version.Text & "|" & box.Copyright.Text
                                              box.OK_Button.PerformClick()
                                          End Sub)
                       Forms.Main.AboutMenuItem.PerformClick()
                   End Sub)
        Assert.Equal("Flash Card|Version 1.0 Build 03|Pre-Release (Revision 0)" & vbNewLine & "Copyright © Gibraltar", about)
    End Sub

    <Fact>
    Public Sub ReaderSkipsLinesWithoutCommaKeepsCommasInValuesAndDropsUnendedCards()
        ' Traced through: lines without a comma are skipped. The first card has no end,card before
        ' the next start,card, so it is dropped. The second card keeps everything after the first
        ' comma of each line, so "Is 2,3 a pair?" and "yes, it is" survive whole. The third card
        ' is cut off by end,flashset and dropped, and the card after end,flashset is ignored,
        ' leaving one row.
        IO.File.WriteAllLines(Path.Combine(ProgramPath, "Odd.set"), {"no comma before the start", "start,flashset", "version,1.0.3",
            "start,information", "name,Odd", "end,information", "a line without a comma",
            "start,card", "question,Unended", "img,", "answer,never kept",
            "start,card", "question,Is 2,3 a pair?", "img,", "answer,yes, it is", "end,card",
            "start,card", "question,Also unended", "end,flashset", "start,card", "question,After the end", "end,card"})
        OnUiThread(Sub()
                       Forms.Main.Show()
                       Assert.Equal({"Is 2,3 a pair?||yes, it is"}, Rows())
                   End Sub)
    End Sub

    <Fact>
    Public Sub LookupGoesUserAllUsersProgramCardsProgramAndPrefersFlashCardSet()
        ' Five files share one set name, one per place. The lookup is expected to try the user
        ' Cards folder, then the all-users Cards folder, the program Cards folder and the program
        ' folder, and within a folder to try .FlashCardSet before .set.
        WriteSet(Path.Combine(ProgramPath, "Same.set"), "Same", "program||p")
        WriteSet(Path.Combine(ProgramPath, "Cards", "Same.set"), "Same", "program cards||pc")
        WriteSet(Path.Combine(AllUsersPath, "Cards", "Same.set"), "Same", "all users||a")
        WriteSet(Path.Combine(UserPath, "Cards", "Same.set"), "Same", "user set||u")
        WriteSet(Path.Combine(UserPath, "Cards", "Same.FlashCardSet"), "Same", "user card set||c")
        Dim opened As New List(Of String)
        OnUiThread(Sub()
                       Forms.Main.Show()
                       ' Each pass records the first row of the open set, deletes the file it came
                       ' from and moves to another entry. All entries share the name Same, so each
                       ' reload goes through the lookup and lands on the next file in order.
                       ' Backslashes become the platform's separator.
                       For Each file As String In {"user\Cards\Same.FlashCardSet", "user\Cards\Same.set", "allUsers\Cards\Same.set", "program\Cards\Same.set"}
                           opened.Add(Rows()(0))
                           IO.File.Delete(Path.Combine(root, file.Replace("\", Path.DirectorySeparatorChar)))
                           ' The selection must change to trigger a reload. Starting at 0, the
                           ' four passes move to entries 1 through 4, and Mod 5 keeps the index
                           ' within five entries.
                           Forms.Main.setSelectBox.SelectedIndex = (Forms.Main.setSelectBox.SelectedIndex + 1) Mod 5
                       Next
                       opened.Add(Rows()(0))
                   End Sub)
        Assert.Equal({"user card set||c", "user set||u", "all users||a", "program cards||pc", "program||p"}, opened)
    End Sub

    <Fact>
    Public Sub ASetSavedBySaveSetReadsBackTheSame()
        ' A set with commas in its description and a question, an empty image and a version other
        ' than 1.0.3 is saved with SaveSet, then opened by Main as the only set.
        Dim saved As New CardSet
        saved.version = New Version("1.2.3")
        saved.name = "Sums"
        saved.descr = "Sums, small ones"
        saved.author = "Bo"
        saved.path = Path.Combine(ProgramPath, "Sums.FlashCardSet")
        saved.cardList = New List(Of Card) From {New Card With {.question = "1+1, then +1?", .imagePath = "one.png", .answer = "3"}, New Card With {.question = "2+2?", .imagePath = "", .answer = "4"}}
        SaveSet(saved)
        OnUiThread(Sub() Forms.Main.Show())
        ' CurCardSet outlives the disposed forms, so it is read after OnUiThread. The card lists
        ' compare card by card over all three fields, so an empty image must read back as an empty
        ' string.
        Assert.Equal(saved.version, CurCardSet.version)
        Assert.Equal({saved.name, saved.descr, saved.author}, {CurCardSet.name, CurCardSet.descr, CurCardSet.author})
        Assert.Equal(saved.cardList, CurCardSet.cardList)
    End Sub
End Class
