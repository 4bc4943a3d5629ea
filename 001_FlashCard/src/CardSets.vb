''' <summary>
''' The folders that card sets are read from, the open set, the cards the card window quizzes, and the
''' writer of set files.
''' </summary>
Public Module CardSets
    Public ProgramPath As String = My.Application.Info.DirectoryPath
    Public UserPath As String = My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData
    Public AllUsersPath As String = My.Computer.FileSystem.SpecialDirectories.AllUsersApplicationData
    Public CurCardSet As CardSet
    Public Playlist As New List(Of Card)

    Public Structure Card
        Dim question As String
        Dim imagePath As String
        Dim answer As String
    End Structure

    Public Structure CardSet
        Dim version As Version
        Dim name As String
        Dim descr As String
        Dim author As String
        Dim path As String
        Dim cardList As List(Of Card)
    End Structure

    ''' <summary>
    ''' Writes a set to its path in the format that Main reads: "field,value" lines between
    ''' "start,flashset" and "end,flashset", an information section, then one card section per card.
    ''' </summary>
    Public Sub SaveSet(ByVal cardSet As CardSet)
        Dim writer As New System.IO.StreamWriter(cardSet.path)
        writer.WriteLine("start,flashset")
        writer.WriteLine("version," & cardSet.version.ToString)
        writer.WriteLine("start,information")
        writer.WriteLine("name," & cardSet.name)
        writer.WriteLine("desc," & cardSet.descr)
        writer.WriteLine("author," & cardSet.author)
        writer.WriteLine("end,information")
        For Each curCard As Card In cardSet.cardList
            writer.WriteLine("start,card")
            writer.WriteLine("question," & curCard.question)
            writer.WriteLine("img," & curCard.imagePath)
            writer.WriteLine("answer," & curCard.answer)
            writer.WriteLine("end,card")
        Next
        writer.WriteLine("end,flashset")
        writer.Close()
    End Sub
End Module
