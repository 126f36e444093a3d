Imports System.IO

''' <summary>Imports, exports, backup and the utilities, run from the main window's menus.</summary>
Public Class ExportImportTests
    ''' <summary>A stand-in xdg-open (first in PATH) that records what the program opens.</summary>
    Private Shared ReadOnly OpenedLog As String = MakeOpener()
    ''' <summary>
    ''' Seen keeps the text of every message box in the order the boxes appeared, and Replies holds
    ''' the button captions to press, used first in, first out. Both are per instance, and xUnit
    ''' builds a new instance for each test, so nothing carries over between tests.
    ''' </summary>
    Private ReadOnly Seen As New List(Of String), Replies As New Queue(Of String)
    ''' <summary>
    ''' Answering polls for open message boxes while the program runs. It is started in StartIn and
    ''' stopped in Finish.
    ''' </summary>
    Private Answering As Timer

    ''' <summary>
    ''' MakeOpener runs once, through the shared field initializer, before the first test of this
    ''' class. It returns the log file that the script appends to.
    ''' </summary>
    Private Shared Function MakeOpener() As String
        Dim bin As String = NewTempDir()
        ' The script echoes its first argument onto a new line of opened.txt, so each open the
        ' program asks for adds one line holding the path.
        File.WriteAllText(Path.Combine(bin, "xdg-open"), "#!/bin/sh" & vbLf & "echo ""$1"" >> """ & bin & "/opened.txt""" & vbLf)
        ' WaitForExit makes sure the script is executable before anything can try to run it.
        Diagnostics.Process.Start("chmod", "+x " & Path.Combine(bin, "xdg-open")).WaitForExit()
        ' The folder is put in front of the existing PATH, so this process and the programs it
        ' starts find this xdg-open before any other.
        Environment.SetEnvironmentVariable("PATH", bin & ":" & Environment.GetEnvironmentVariable("PATH"))
        Return Path.Combine(bin, "opened.txt")
    End Function

    ''' <summary>Starts the program on db. Each message box is answered from Replies (else with its first button) and its text kept in Seen.</summary>
    Private Function StartIn(db As String) As BookDB3.frmMain
        ' The settings are prepared for db before StartMain, so the window opens on that folder.
        SettingsOpening(db)
        ' This Windows Forms timer ticks on the UI thread while a modal box is pumping messages.
        ' That lets it answer boxes shown in the middle of a PerformClick call, checking every 100
        ' ms.
        Answering = New Timer With {.Interval = 100}
        AddHandler Answering.Tick, Sub()
                                       ' ToList takes a snapshot first, because clicking a button
                                       ' closes the box and would change Application.OpenForms
                                       ' during the loop.
                                       For Each m In Application.OpenForms.Cast(Of Form).Where(Function(x) x.Visible AndAlso IsMessageBox(x)).ToList
                                           Seen.Add(MessageText(m))
                                           ' Every box takes one reply, whatever its buttons are,
                                           ' so replies must be queued in the order the boxes will
                                           ' appear. With the queue empty, the first Button found
                                           ' among the box's controls is clicked.
                                           If Replies.Count > 0 Then ClickButton(m, Replies.Dequeue) Else AllControls(m).OfType(Of Button).First.PerformClick()
                                       Next
                                   End Sub
        ' The timer starts before StartMain, so boxes shown while the window loads are answered
        ' too.
        Answering.Start()
        Return StartMain()
    End Function

    Private Sub Finish(f As BookDB3.frmMain)
        ' The timer is stopped before the form goes, so no tick can act on a disposed form.
        Answering.Stop()
        DisposeForm(f)
    End Sub

    ''' <summary>Picks the folder in the next folder dialog ("" cancels it).</summary>
    Private Sub AnswerFolderDialog(folder As String)
        ' WhenShown waits for the next form whose caption is "Browse For Folder" and then runs the
        ' handler on it.
        WhenShown(Function(f) f.Text = "Browse For Folder",
                  Sub(f)
                      ' Reflection reads the dialog form's non-public "owner" field to reach the
                      ' FolderBrowserDialog itself, whose SelectedPath must be set before OK is
                      ' pressed.
                      Dim d = CType(f.GetType.GetField("owner", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).GetValue(f), FolderBrowserDialog)
                      ' On cancel the path is left as it was.
                      If folder <> "" Then d.SelectedPath = folder
                      ClickButton(f, If(folder = "", "Cancel", "OK"))
                  End Sub)
    End Sub

    ''' <summary>
    ''' NewBook reuses an author or publisher found by name or title, and adds one only when the
    ''' lookup returns -1. The ID that a or p holds after being added is what the book records. The
    ''' book itself is added last, after everything it points to exists.
    ''' </summary>
    Private Function NewBook(title As String, pub As String, surname As String, first As String, ParamArray cats As String()) As clsBook
        Dim b As New clsBook With {.ID = -1, .Title = title}
        Dim a As New clsAuthor With {.ID = cAuthors.AuthorPresent(surname, first), .Surname = surname, .FirstNames = first}
        If a.ID = -1 Then cAuthors.AddAuthor(a)
        b.AuthorCode = a.ID
        Dim p As New clsPub With {.ID = cPubs.PubIDByTitle(pub), .Title = pub}
        If p.ID = -1 Then cPubs.AddPub(p)
        b.PubCode = p.ID
        For Each c In cats
            ' The category is looked up twice: once to decide whether to add it, and again to get
            ' its ID, since AddCat is given only the title.
            If cCats.CatIDByTitle(c) = -1 Then cCats.AddCat(c)
            b.AddCategory(cCats.CatIDByTitle(c))
        Next
        cBooks.AddBook(b)
        Return b
    End Function

    ''' <summary>Every field the Books export carries, one line a book, sorted.</summary>
    Private Function BookLines() As List(Of String)
        Dim r As New List(Of String)
        For Each b As clsBook In cBooks
            ' Categories are read by 1-based index, from 1 to CatCount.
            Dim cats = Enumerable.Range(1, b.CatCount).Select(Function(i) b.CatByIndex(i).Title)
            ' One pipe-joined line per book holds every exported field, with the second author
            ' resolved through CInt(SecondAuthorCode).
            r.Add(String.Join("|", b.Title, b.AuthorCount, cAuthors(b.AuthorCode).LastFirst, cAuthors(CInt(b.SecondAuthorCode)).LastFirst,
                              cPubs(b.PubCode).Title, String.Join(";", cats), b.ISBN, b.Desc, b.PubYear, b.DateAdded, b.BookFormat, b.Cost,
                              b.ReadingLevel, b.OriginalTitle, b.Language, b.CallNum, b.Pages))
        Next
        ' Sorting makes the comparison ignore the order in which an import adds books.
        r.Sort()
        Return r
    End Function

    <Fact>
    Public Sub ExportedBooksImportIntoNewDatabase()
        Dim f = StartIn(NewTempDir())
        ' A comma and doubled quotes in the title, and a CRLF inside Desc, check how the export
        ' quotes fields.
        Dim b = NewBook("Dune, ""the"" novel", "Ace", "Herbert", "Frank", "SF", "Classic")
        ' This second book adds a second author, Smith Jo, who becomes Dune's second author. Both
        ' books are exported.
        b.SecondAuthorCode = NewBook("Other", "Ace", "Smith", "Jo").AuthorCode
        b.ISBN = "0441013597" : b.Desc = "Sand," & vbCrLf & "spice" : b.PubYear = "1965" : b.DateAdded = #3/4/2021#
        b.BookFormat = 1 : b.Cost = 12.5 : b.ReadingLevel = "A" : b.OriginalTitle = "Dune" : b.Language = "English" : b.CallNum = "PS3558" : b.Pages = "412"
        ' The lines are taken before exporting and compared with the lines after importing into a
        ' fresh database.
        Dim before = BookLines()
        Dim cwd = Directory.GetCurrentDirectory, outDir = NewTempDir()
        Try
            ' The export writes BookList.txt into the current directory, so the directory is
            ' switched here and restored in Finally.
            Directory.SetCurrentDirectory(outDir)
            f.mnuExport.PerformClick()
            ' Single also proves that exactly one box was shown.
            Assert.StartsWith("List exported to", Seen.Single)
        Finally
            Directory.SetCurrentDirectory(cwd)
            Finish(f)
        End Try
        Dim csv = Path.Combine(outDir, "BookList.txt")
        Assert.StartsWith("Title,Surname,FirstNames,2ndSurname,2ndFirstNames,Publisher,Categories", File.ReadAllLines(csv)(0))

        ' The second start opens a new empty folder, so the import fills fresh collections.
        f = StartIn(NewTempDir())
        Try
            AnswerFileDialog(csv)
            f.mnuImport.PerformClick()
            ' A line break in a field comes back as a space: "Sand," CRLF "spice" returns as
            ' "Sand, spice". The author count of 2 shows the import merged repeated author names.
            Assert.Equal(before.Select(Function(s) s.Replace(vbCrLf, " ")), BookLines())
            Assert.Equal(2, cAuthors.Count)
        Finally
            Finish(f)
        End Try
    End Sub

    <Fact>
    Public Sub CopiesExportImportsBack()
        Dim db = NewTempDir()
        Dim f = StartIn(db)
        Try
            Dim b = NewBook("Emma", "Penguin", "Austen", "Jane")
            b.AddCopy(New clsCopy With {.ID = 501, .BookID = b.ID, .DateAcquired = #1/2/2020#, .Price = 9.95D, .LoanType = 14, .LocationID = 3})
            ' The copies export writes its file into the database folder, not the current
            ' directory.
            f.mnuExportCopies.PerformClick()
            Assert.Equal("Data for copies saved to copies.txt", Seen.Single)
            ' The copy is removed so that the import has to add it back. CopyCount 1 then shows it
            ' was not added twice.
            b.RemoveCopy(501)
            AnswerFileDialog(Path.Combine(db, "Copies.txt"))
            f.mnuImportCopies.PerformClick()
            Dim back = b.CopyByID(501)
            ' LoanType is compared through CInt because the copy keeps it as a Short.
            Assert.Equal({#1/2/2020#, 9.95D, 14, 3}, New Object() {back.DateAcquired, back.Price, CInt(back.LoanType), back.LocationID})
            Assert.Equal(1, b.CopyCount)
        Finally
            Finish(f)
        End Try
    End Sub

    <Fact>
    Public Sub CsvWithQuotedFieldsAndCategories()
        Dim csv = Path.Combine(NewTempDir(), "books.csv")
        ' The quoted title keeps its comma, and the quoted Categories field splits on ";" into two
        ' categories.
        File.WriteAllText(csv, "Title,Surname,FirstNames,Publisher,Categories" & vbCrLf & """Dune, Book 1"",Herbert,Frank,Ace,""SF;Classic""" & vbCrLf)
        Dim f = StartIn(NewTempDir())
        Try
            AnswerFileDialog(csv)
            f.mnuImport.PerformClick()
            Dim b = cBooks.BookByIndex(1)
            Assert.Equal("Books (1)", f.tabBooks.Text)
            Assert.Equal({"Dune, Book 1", "Herbert, Frank", "Ace", "SF", "Classic"}, {b.Title, cAuthors(b.AuthorCode).LastFirst, cPubs(b.PubCode).Title, b.CatByIndex(1).Title, b.CatByIndex(2).Title})
            ' With no second-author columns the book has one author.
            Assert.Equal(1, b.AuthorCount)
        Finally
            Finish(f)
        End Try
    End Sub

    <Fact>
    Public Sub CsvImportedCategoryJoinsTheCategoryFilter()
        Dim csv = Path.Combine(NewTempDir(), "books.csv")
        File.WriteAllText(csv, "Title,Categories" & vbCrLf & "Dune,SF" & vbCrLf)
        Dim f = StartIn(NewTempDir())
        Try
            AnswerFileDialog(csv)
            f.mnuImport.PerformClick()
            ' The imported category must also appear as an item in the category filter combo, not
            ' only in the collection.
            Assert.NotEqual(-1, f.cmbCategory.FindStringExact("SF"))
            Assert.Equal("Categories (1)", f.tabCat.Text)
        Finally
            Finish(f)
        End Try
    End Sub

    <Fact>
    Public Sub LibraryThingTabSeparatedFile()
        Dim xls = Path.Combine(NewTempDir(), "lt.xls")
        ' Tab-separated lines, each ending in a tab. "Author (Last, First)" is split at its comma
        ' into surname and first names.
        File.WriteAllText(xls, "Title" & vbTab & "Author (Last, First)" & vbTab & vbCrLf & "Emma" & vbTab & "Austen, Jane" & vbTab & vbCrLf)
        Dim f = StartIn(NewTempDir())
        Try
            AnswerFileDialog(xls)
            f.mnuImportLT.PerformClick()
            Dim b = cBooks.BookByIndex(1)
            Assert.Equal({"Emma", "Austen, Jane"}, {b.Title, cAuthors(b.AuthorCode).LastFirst})
            ' The import leaves a file named after the source with ".csv" added.
            Assert.True(File.Exists(xls & ".csv"))
        Finally
            Finish(f)
        End Try
    End Sub

    <Fact>
    Public Sub BorrowersImportedTwiceAddNoOneTwice()
        Dim csv = Path.Combine(NewTempDir(), "borr.csv")
        ' " Lee" has a leading space, and the expected "Lee, Ann" shows it is trimmed.
        File.WriteAllText(csv, "First,Last" & vbCrLf & "Ann, Lee" & vbCrLf & "Bob,Ray" & vbCrLf)
        Dim f = StartIn(NewTempDir())
        Try
            f.TabControl1.SelectedTab = f.tabBorr
            For i = 1 To 2
                ' Each import shows one box answered "Yes". The same file is imported twice, yet
                ' each borrower must appear once.
                Replies.Enqueue("Yes")
                AnswerFileDialog(csv)
                f.mnuImportBorr.PerformClick()
            Next
            Assert.Equal({"Lee, Ann", "Ray, Bob"}, cBorrowers.Cast(Of clsBorrower).Select(Function(x) x.Surname & ", " & x.FirstName).OrderBy(Function(s) s))
        Finally
            Finish(f)
        End Try
    End Sub

    <Fact>
    Public Sub BackupCopiesFilesToChosenFolder()
        Dim db = NewTempDir(), target = NewTempDir()
        Dim f = StartIn(db)
        Try
            NewBook("Emma", "Penguin", "Austen", "Jane")
            ' A cancelled folder dialog must give the failure message, which is Seen(0). The
            ' second run goes to target and gives Seen(1).
            AnswerFolderDialog("")
            f.mnuBackupData.PerformClick()
            AnswerFolderDialog(target)
            f.mnuBackupData.PerformClick()
            Assert.StartsWith("Backup failed or was cancelled", Seen(0))
            Assert.Equal("Backup complete", Seen(1))
            ' The book was added only in memory, yet the copied Books file holds it.
            Assert.Contains("Emma", File.ReadAllText(Path.Combine(target, "BDB3_Books.xml")))
            Assert.True(File.Exists(Path.Combine(target, "BDB3_Publishers.xml")))
        Finally
            Finish(f)
        End Try
    End Sub

    <Fact>
    Public Sub HtmlExportHoldsEachListedBook()
        Dim db = NewTempDir()
        Dim f = StartIn(db)
        Try
            NewBook("Emma", "Penguin", "Austen", "Jane", "Classic")
            NewBook("Dune", "Ace", "Herbert", "Frank")
            f.TabControl1.SelectedTab = f.tabAuthors
            ' Leaving the Books tab and coming back means the tab is entered after both books
            ' exist.
            f.TabControl1.SelectedTab = f.tabBooks
            ' The log is deleted so that only this export's open is read.
            File.Delete(OpenedLog)
            f.mnuHtmlExport.PerformClick()
            Dim html = File.ReadAllText(Path.Combine(db, "BookList.html"))
            Assert.Contains("<B>Emma</B>", html)
            Assert.Contains("<B>Dune</B>", html)
            Assert.Contains("<B>-, -</B>", html)
            ' Pump gives the started script time to write its line. Trim drops the newline that
            ' echo adds.
            Pump(500)
            Assert.Equal(Path.Combine(db, "BookList.html"), File.ReadAllText(OpenedLog).Trim)
        Finally
            Finish(f)
        End Try
    End Sub

    <Fact>
    Public Sub HtmlExportFromAuthorsTabThenExportWritesAuthors()
        Dim db = NewTempDir(), cwd = Directory.GetCurrentDirectory
        Dim f = StartIn(db)
        Try
            NewBook("Emma", "Penguin", "Austen", "Jane")
            f.TabControl1.SelectedTab = f.tabAuthors
            ' This HTML export is made while the Authors tab is current. The following plain
            ' Export must write authors.
            f.mnuHtmlExport.PerformClick()
            Directory.SetCurrentDirectory(db)
            f.mnuExport.PerformClick()
            ' The last message ends with the exported file's path after "List exported to ". Its
            ' first line is the quoted surname and first names.
            Assert.Equal("""Austen"",""Jane""", File.ReadAllLines(Seen.Last.Substring("List exported to ".Length))(0))
        Finally
            Directory.SetCurrentDirectory(cwd)
            Finish(f)
        End Try
    End Sub

    <Fact>
    Public Sub DeleteDuplicatesKeepsOneOfSameTitleAndPublisher()
        Dim f = StartIn(NewTempDir())
        Try
            NewBook("Emma", "Penguin", "Austen", "Jane")
            NewBook("Emma", "Penguin", "Austen", "Jane")
            ' Two books match on title and publisher and one differs only by publisher, so only
            ' one book is removed.
            NewBook("Emma", "Ace", "Austen", "Jane")
            Replies.Enqueue("Yes")
            f.mnuDeleteDupes.PerformClick()
            Assert.Equal(2, cBooks.Count)
            Assert.Equal("Books (2)", f.tabBooks.Text)
        Finally
            Finish(f)
        End Try
    End Sub

    <Fact>
    Public Sub LastLineWithoutLineBreakIsImported()
        Dim dir = NewTempDir(), csv = Path.Combine(dir, "books.csv"), borr = Path.Combine(dir, "borr.csv")
        ' Both files end without a line break, so the last line must still be read.
        File.WriteAllText(csv, "Title,Surname" & vbCrLf & "Emma,Austen" & vbCrLf & "Dune,Herbert")
        File.WriteAllText(borr, "First,Last" & vbCrLf & "Ann,Lee" & vbCrLf & "Bob,Ray")
        Dim f = StartIn(NewTempDir())
        Try
            AnswerFileDialog(csv)
            f.mnuImport.PerformClick()
            Assert.Equal("Books (2)", f.tabBooks.Text)
            f.TabControl1.SelectedTab = f.tabBorr
            Replies.Enqueue("Yes")
            AnswerFileDialog(borr)
            f.mnuImportBorr.PerformClick()
            Assert.Equal(2, cBorrowers.Count)
        Finally
            Finish(f)
        End Try
    End Sub

    <Fact>
    Public Sub LibraryThingTitleWithAQuoteMark()
        Dim xls = Path.Combine(NewTempDir(), "lt.xls")
        File.WriteAllText(xls, "Title" & vbTab & "Author (Last, First)" & vbTab & vbCrLf & "12"" Singles" & vbTab & "Austen, Jane" & vbTab & vbCrLf)
        Dim f = StartIn(NewTempDir())
        Try
            AnswerFileDialog(xls)
            f.mnuImportLT.PerformClick()
            Dim b = cBooks.BookByIndex(1)
            Assert.Equal({"12"" Singles", "Austen, Jane"}, {b.Title, cAuthors(b.AuthorCode).LastFirst})
        Finally
            Finish(f)
        End Try
    End Sub

    <Fact>
    Public Sub CopyLineWithNoBookGoesToNoBook()
        Dim db = NewTempDir(), copies = Path.Combine(db, "copies.txt")
        Dim f = StartIn(db)
        Try
            Dim b = NewBook("Emma", "Penguin", "Austen", "Jane")
            ' Fields are copy ID, book ID, date, price, loan type and location, followed by a
            ' trailing empty field. The second line has an empty book ID, so b must still hold
            ' only copy 501.
            File.WriteAllText(copies, "501," & b.ID & ",2020-01-02,9.95,14,3," & vbCrLf & "502,,2020-01-02,5,14,3," & vbCrLf)
            AnswerFileDialog(copies)
            f.mnuImportCopies.PerformClick()
            Assert.Equal(1, b.CopyCount)
        Finally
            Finish(f)
        End Try
    End Sub

    <Fact>
    Public Sub BorrowerListExportsOneCommaSeparatedLineEach()
        Dim db = NewTempDir(), cwd = Directory.GetCurrentDirectory
        Dim f = StartIn(db)
        Try
            Dim bo As New clsBorrower With {.ID = -1, .Surname = "Lee", .FirstName = "Ann"}
            cBorrowers.AddBorrower(bo)
            f.TabControl1.SelectedTab = f.tabBorr
            Directory.SetCurrentDirectory(db)
            f.mnuExport.PerformClick()
            ' Each borrower line holds the ID unquoted and then the quoted surname and first name.
            Assert.Equal({bo.ID & ",""Lee"",""Ann"""}, File.ReadAllLines(Path.Combine(db, "Borrowers.txt")))
            ' The file locked by another program: one error, and no success message.
            Seen.Clear()
            ' FileShare.None keeps the file locked until End Using, so the export's write fails
            ' inside this block.
            Using File.Open(Path.Combine(db, "Borrowers.txt"), FileMode.Open, FileAccess.ReadWrite, FileShare.None)
                f.mnuExport.PerformClick()
            End Using
            ' Single proves exactly one box was shown, and that box is not the success message.
            Assert.DoesNotContain("List exported to", Seen.Single)
        Finally
            Directory.SetCurrentDirectory(cwd)
            Finish(f)
        End Try
    End Sub
End Class
