Imports System.IO
Imports System.Reflection
Imports BookDB3
Imports JALVEREN

''' <summary>Cataloguing from the main window: add, edit, delete, combine, categorise, look up, filter.</summary>
Public Class CatalogTests
    ''' <summary>A database made through the SYRIRA collections, in the folder the program opens at start.</summary>
    Private Function Open(setup As Action) As frmMain
        ' A new folder per call, so no test sees another test's files.
        Dim dir As String = NewTempDir()
        ' ViewOnly is cleared so that the tests can add, edit and delete.
        ViewOnly = False
        ' Every global collection is replaced before setup, so setup fills empty ones and nothing
        ' is carried over from an earlier test.
        cAuthors = New clsAuthors : cBooks = New clsBooks : cPubs = New clsPubs : cCats = New clsCats
        cBorrowers = New clsBorrowers : cLoans = New clsLoans : cLocations = New clsLocations
        ' Locations load from a name that is not among the files written below; later tests rely
        ' on LocationByIndex(3) and a "Location 3" entry being present after this.
        cLocations.LoadFromXML(Path.Combine(dir, "none.xml"))
        ' setup runs on the fresh collections and before anything is written, so all it adds ends
        ' up in the files.
        setup()
        ' For example, xml("Books") gives dir/BDB3_Books.xml.
        Dim xml As Func(Of String, String) = Function(n) Path.Combine(dir, "BDB3_" & n & ".xml")
        cAuthors.WriteXML(xml("Authors")) : cBooks.WriteXML(xml("Books")) : cPubs.WriteXML(xml("Publishers"))
        cCats.WriteXML(xml("Categories")) : cBorrowers.WriteXML(xml("Borrowers")) : cLoans.WriteXML(xml("Loans"))
        cLocations.WriteXML(xml("Locations"))
        ' The files exist before the settings point at the folder and the main window starts, so
        ' the window opens this database.
        SettingsOpening(dir)
        Return StartMain()
    End Function

    Private Function Author(surname As String, first As String) As Integer
        Dim a As New clsAuthor With {.Surname = surname, .FirstNames = first}
        cAuthors.AddAuthor(a)
        ' The ID that AddAuthor assigns is returned so that callers can link books to the author.
        Return a.ID
    End Function

    Private Function Pub(title As String) As Integer
        Dim p As New clsPub With {.Title = title}
        cPubs.AddPub(p)
        Return p.ID
    End Function

    Private Function Borrower(surname As String) As Integer
        Dim b As New clsBorrower With {.Surname = surname, .FirstName = "Ann"}
        cBorrowers.AddBorrower(b)
        Return b.ID
    End Function

    Private Function Book(title As String, pubID As Integer, ParamArray authorIDs As Integer()) As clsBook
        Dim b As New clsBook With {.Title = title, .PubCode = pubID}
        ' Authors are added in the order given, so a test can put either ID first.
        For Each a As Integer In authorIDs : b.AddAuthorID(a) : Next
        cBooks.AddBook(b)
        Return b
    End Function

    ''' <summary>Answers the next shows of a dialog in turn, each registered once the one before ran.</summary>
    Private Sub Answer(Of T As Form)(ParamArray steps As Action(Of T)())
        ' i counts the showings answered so far and is shared by every closure made below.
        Dim i As Integer = 0
        ' nextOne is declared first as Nothing so that the lambda assigned to it can call itself.
        Dim nextOne As Action = Nothing
        nextOne = Sub() WhenShown(Of T)(Sub(d)
                                            i += 1
                                            steps(i - 1)(d)
                                            ' With two steps: the first showing runs steps(0), i
                                            ' becomes 1, which is below 2, so the next watcher is
                                            ' registered; the second showing runs steps(1), i
                                            ' becomes 2 and no more are registered.
                                            If i < steps.Length Then nextOne()
                                        End Sub)
        nextOne()
    End Sub

    ''' <summary>Selects and focuses these rows, as clicks would.</summary>
    Private Sub SelectRows(list As ListView, ParamArray rows As Integer())
        ' Earlier selection is cleared so that only the given rows stay selected.
        list.SelectedIndices.Clear()
        For Each r As Integer In rows : list.SelectedIndices.Add(r) : Next
        ' The first given row takes the focus, so rows must hold at least one index.
        list.FocusedItem = list.Items(rows(0))
    End Sub

    Private Sub Enter(box As TextBox, text As String, save As Button)
        box.Text = text
        save.PerformClick()
    End Sub

    ''' <summary>Selects the row and presses Delete, answering the message box (its text goes to seen).</summary>
    Private Sub PressDelete(list As ListView, row As Integer, Optional seen As List(Of String) = Nothing)
        SelectRows(list, row)
        ' Armed before the key, since the confirmation box appears while the key is handled.
        AnswerMessageBox("OK", seen)
        ' Delete is handled on KeyUp, raised here through the protected OnKeyUp.
        Raise(list, "OnKeyUp", New KeyEventArgs(Keys.Delete))
    End Sub

    Private Sub Filter(f As frmMain, text As String)
        f.txtFilter.Text = text
        ' The filter takes effect on Apply, not as the text changes.
        f.cmdApply.PerformClick()
    End Sub

    ''' <summary>Answers frmCombine: keep the record of this title.</summary>
    Private Sub Keep(title As String)
        Answer(Of frmCombine)(Sub(d)
                                  ' Radio buttons are searched anywhere in the dialog by their
                                  ' text; First throws if no button shows that title.
                                  AllControls(d).OfType(Of RadioButton).First(Function(r) r.Text = title).PerformClick()
                                  d.cmdCombine.PerformClick()
                              End Sub)
    End Sub

    Private Function Rows(list As ListView) As List(Of String)
        ' Item texts in their displayed order.
        Return Enumerable.Range(0, list.Items.Count).Select(Function(i) list.Items(i).Text).ToList
    End Function

    <Fact>
    Public Sub AddAndEditAuthorPublisherCategoryFromTheirTabs()
        Dim f As frmMain = Open(Sub() Exit Sub)
        Try
            f.TabControl1.SelectedTab = f.tabAuthors
            ' Two steps: save the new author, then Exit the dialog that comes back for the next
            ' record.
            Answer(Of frmAuthor)(Sub(d)
                                     d.txtSurname.Text = "Austen" : d.txtFirstnames.Text = "Jane" : d.cmdSave.PerformClick()
                                 End Sub, Sub(d) d.cmdAbort.PerformClick())
            f.cmdAddNew.PerformClick()
            Assert.Equal({"Austen, Jane"}, Rows(f.ListAuthors))
            ' The tab caption carries the record count.
            Assert.Equal("Authors (1)", f.tabAuthors.Text)
            SelectRows(f.ListAuthors, 0)
            ' An edit is answered with a single step.
            Answer(Of frmAuthor)(Sub(d) Enter(d.txtFirstnames, "J.", d.cmdSave))
            Raise(f.ListAuthors, "OnDoubleClick", EventArgs.Empty)
            Assert.Equal({"Austen, J."}, Rows(f.ListAuthors))

            f.TabControl1.SelectedTab = f.tabPub
            Answer(Of frmPub)(Sub(d) Enter(d.txtPubTitle, "Penguin", d.cmdSave), Sub(d) d.cmdAbort.PerformClick())
            f.cmdAddNew.PerformClick()
            ' The publisher tab's caption has a dash before the count, unlike the other tabs.
            Assert.Equal("Publishers - (1)", f.tabPub.Text)
            SelectRows(f.ListPub, 0)
            Answer(Of frmPub)(Sub(d) Enter(d.txtPubTitle, "Penguin Books", d.cmdSave))
            Raise(f.ListPub, "OnDoubleClick", EventArgs.Empty)
            Assert.Equal({"Penguin Books"}, Rows(f.ListPub))

            f.TabControl1.SelectedTab = f.tabCat
            Answer(Of frmCat)(Sub(d) Enter(d.txtCatTitle, "SF", d.cmdSave), Sub(d) d.cmdAbort.PerformClick())
            f.cmdAddNew.PerformClick()
            Assert.Equal("Categories (1)", f.tabCat.Text)
            SelectRows(f.ListCat, 0)
            Answer(Of frmCat)(Sub(d) Enter(d.txtCatTitle, "Crime", d.cmdSave))
            Raise(f.ListCat, "OnDoubleClick", EventArgs.Empty)
            Assert.Equal({"Crime"}, Rows(f.ListCat))
            ' The main window must be enabled again once every dialog has closed.
            Assert.True(f.Enabled)
        Finally
            DisposeForm(f)
        End Try
    End Sub

    <Fact>
    Public Sub DuplicateCategoryTitleIsRefused()
        Dim f As frmMain = Open(Sub() cCats.AddCat("SF"))
        Try
            f.TabControl1.SelectedTab = f.tabCat
            Dim seen As New List(Of String)
            Answer(Of frmCat)(Sub(d)
                                  ' Armed before Save, since the refusal message appears during
                                  ' that click.
                                  AnswerMessageBox("OK", seen)
                                  d.txtCatTitle.Text = "SF" : d.cmdSave.PerformClick()
                                  ' The refused Save leaves the dialog open, so Exit closes it.
                                  d.cmdAbort.PerformClick()
                              End Sub)
            f.cmdAddNew.PerformClick()
            Assert.StartsWith("That category already exists", seen.Single)
            Assert.Equal({"SF"}, Rows(f.ListCat))
        Finally
            DisposeForm(f)
        End Try
    End Sub

    <Fact>
    Public Sub PublisherFormUsedToEditThenAddsABlankRecord()
        Dim f As frmMain = Open(Sub() Book("Emma", Pub("Penguin")))
        ' A frmPub made apart from the main window and used for an edit, then an add.
        Dim d As New frmPub
        Try
            Dim shown As String = "", listed As Boolean
            ' The first showing, from EditPub, saves unchanged; the second, from AddPub, records
            ' what it shows and then adds Virago.
            Answer(Of frmPub)(Sub(x) x.cmdSave.PerformClick(),
                              Sub(x)
                                  shown = x.txtPubTitle.Text : listed = x.cmbBooks.Visible
                                  Enter(x.txtPubTitle, "Virago", x.cmdSave)
                              End Sub)
            d.EditPub(cPubs.PubByIndex(1).ID)
            d.AddPub()
            Assert.Equal("", shown)
            ' After an edit on the same instance, AddPub must show an empty title and hide the
            ' book list.
            Assert.False(listed)
            ' Penguin is unchanged and Virago appended, so AddPub made a new record instead of
            ' overwriting the edited one.
            Assert.Equal({"Penguin", "Virago"}, cPubs.colPubs.Cast(Of clsPub).Select(Function(x) x.Title))
        Finally
            DisposeForm(d)
            DisposeForm(f)
        End Try
    End Sub

    <Fact>
    Public Sub DeleteKeyErasesTheRecordOnEachTab()
        Dim borrID As Integer
        Dim f As frmMain = Open(
            Sub()
                Dim austen As Integer = Author("Austen", "Jane"), penguin As Integer = Pub("Penguin")
                Book("Emma", penguin, austen) : Book("Persuasion", penguin, austen)
                Book("Dune", Pub("Ace"), Author("Herbert", "Frank"))
                cCats.AddCat("SF")
                borrID = Borrower("Lee")
                For i As Integer = 1 To 2
                ' Two loans for the borrower, both returned today.
                cLoans.AddLoan(New clsLoan With {.BorrowerID = borrID, .DateLent = Today.AddDays(-9), .DateReturned = Today})
                Next
            End Sub)
        Try
            f.TabControl1.SelectedTab = f.tabAuthors
            ' Austen is row 0; deleting an author also removes that author's books, leaving only
            ' Dune.
            PressDelete(f.ListAuthors, 0)
            Assert.Equal({"Herbert, Frank"}, Rows(f.ListAuthors))
            Assert.Equal({"Dune"}, cBooks.Cast(Of clsBook).Select(Function(b) b.Title))

            f.TabControl1.SelectedTab = f.tabPub
            ' The Ace row is found by its text instead of by a fixed index.
            PressDelete(f.ListPub, Rows(f.ListPub).IndexOf("Ace"))
            Assert.Equal({"Penguin"}, Rows(f.ListPub))
            ' Dune was the last book and goes with its publisher.
            Assert.Equal(0, cBooks.Count)

            f.TabControl1.SelectedTab = f.tabCat
            PressDelete(f.ListCat, 0)
            Assert.Empty(Rows(f.ListCat))

            f.TabControl1.SelectedTab = f.tabBorr
            PressDelete(f.ListBorr, 0)
            Assert.Empty(Rows(f.ListBorr))
            ' The borrower's loans are removed along with the borrower.
            Assert.False(cLoans.Cast(Of clsLoan).Any(Function(l) l.BorrowerID = borrID))
        Finally
            DisposeForm(f)
        End Try
    End Sub

    <Fact>
    Public Sub DeleteAfterEditingAnAuthorErasesThatAuthor()
        Dim f As frmMain = Open(Sub()
                                    Author("Austen", "Jane") : Author("Herbert", "Frank")
                                End Sub)
        Try
            f.TabControl1.SelectedTab = f.tabAuthors
            SelectRows(f.ListAuthors, 0)
            Answer(Of frmAuthor)(Sub(d) Enter(d.txtFirstnames, "J.", d.cmdSave))
            Raise(f.ListAuthors, "OnDoubleClick", EventArgs.Empty)
            AnswerMessageBox("OK")
            ' The row that SelectRows focused before the edit is still the one deleted.
            Raise(f.ListAuthors, "OnKeyUp", New KeyEventArgs(Keys.Delete))
            Assert.Equal({"Herbert, Frank"}, Rows(f.ListAuthors))
        Finally
            DisposeForm(f)
        End Try
    End Sub

    <Fact>
    Public Sub BorrowerWithALoanOutIsNotDeleted()
        ' DateReturned is Date.FromOADate(0); the test expects this loan to count as active.
        Dim f As frmMain = Open(Sub() cLoans.AddLoan(New clsLoan With {.BorrowerID = Borrower("Lee"), .DateLent = Today, .DateReturned = Date.FromOADate(0)}))
        Try
            f.TabControl1.SelectedTab = f.tabBorr
            Dim seen As New List(Of String)
            PressDelete(f.ListBorr, 0, seen)
            Assert.StartsWith("You can't delete a borrower with active loans", seen.Single)
            Assert.Equal(1, f.ListBorr.Items.Count)
            Assert.Equal(1, cBorrowers.Count)
        Finally
            DisposeForm(f)
        End Try
    End Sub

    <Fact>
    Public Sub CombiningAuthorsLeavesEachBookWithTheKeptAuthorOnly()
        Dim kept, gone As Integer
        Dim f As frmMain = Open(
            Sub()
                kept = Author("Austen", "Jane") : gone = Author("Austen", "J")
                ' Four books cover the removed author alone, the kept one alone, and both in each
                ' order.
                Book("Emma", 0, gone) : Book("Persuasion", 0, kept) : Book("Letters", 0, kept, gone) : Book("Sanditon", 0, gone, kept)
            End Sub)
        Try
            f.TabControl1.SelectedTab = f.tabAuthors
            SelectRows(f.ListAuthors, 0, 1)
            Keep("Austen, Jane")
            f.CombineAuthors.PerformClick()
            Assert.True(f.Enabled)
            Assert.Equal({"Austen, Jane"}, Rows(f.ListAuthors))
            ' Every book ends with exactly one author, the kept one, so books that had both hold
            ' no duplicate.
            For Each b As clsBook In cBooks
                Assert.Equal(1, b.AuthorCount)
                Assert.Equal(kept, b.AuthorCode)
            Next
        Finally
            DisposeForm(f)
        End Try
    End Sub

    <Fact>
    Public Sub CombiningPublishersKeepsOne()
        Dim f As frmMain = Open(
            Sub()
                Book("Emma", Pub("Penguin")) : Book("Dune", Pub("Penguin Books"))
            End Sub)
        Try
            f.TabControl1.SelectedTab = f.tabPub
            SelectRows(f.ListPub, 0, 1)
            Keep("Penguin")
            f.ctxCombinePub.PerformClick()
            Assert.Equal({"Penguin"}, Rows(f.ListPub))
            Assert.Equal("Publishers - (1)", f.tabPub.Text)
            ' Every book now points to a publisher titled Penguin.
            Assert.All(cBooks.Cast(Of clsBook), Sub(b) Assert.Equal("Penguin", cPubs.PubByID(b.PubCode).Title))
        Finally
            DisposeForm(f)
        End Try
    End Sub

    <Fact>
    Public Sub AddSelectedBooksToCategory()
        Dim f As frmMain = Open(
            Sub()
                Book("Dune", 0) : Book("Emma", 0) : Book("Solaris", 0)
                cCats.AddCat("SF")
            End Sub)
        Try
            ' Rows 0 and 2 are Dune and Solaris in list order, as the final assert checks.
            SelectRows(f.ListBooks, 0, 2)
            ' The dialog is matched as any form other than the main window, and its first text box
            ' gets the category title.
            WhenShown(Function(d) TypeOf d IsNot frmMain,
                      Sub(d)
                          AllControls(d).OfType(Of TextBox).First.Text = "SF"
                          ClickButton(d, "OK")
                      End Sub)
            f.ctxAddBooksToCat.PerformClick()
            Dim sf As Integer = cCats.CatIDByTitle("SF")
            ' Sorted, so the comparison does not depend on store order.
            Assert.Equal({"Dune", "Solaris"}, cBooks.Cast(Of clsBook).Where(Function(b) b.InCat(sf)).Select(Function(b) b.Title).OrderBy(Function(t) t))
        Finally
            DisposeForm(f)
        End Try
    End Sub

    ''' <summary>A recording xdg-open first on PATH.</summary>
    <Fact>
    Public Sub LookUpTitleAndAuthorSearchTheirOwnColumn()
        Dim bin As String = NewTempDir(), log As String = Path.Combine(bin, "urls.txt")
        Dim titleUrl As String = "https://www.amazon.com/s?k=Emma&tag=YOUR_ASSOCIATE_TAG"
        Dim authorUrl As String = "http://www.librarything.com/search_works.php?searchbox=Austen%2C+Jane&Search=Search"
        Dim script As String = bin & "/xdg-open"
        ' The script appends its first argument to the log, one line for each URL it is given.
        IO.File.WriteAllText(script, "#!/bin/sh" & vbLf & "echo ""$1"" >> '" & log & "'" & vbLf)
        ' The script needs the execute bit, and chmod is waited on before anything runs it.
        Process.Start("chmod", "+x '" & script & "'").WaitForExit()
        Dim oldPath As String = Environment.GetEnvironmentVariable("PATH")
        ' bin goes first in PATH so this script is found before any other xdg-open.
        Environment.SetEnvironmentVariable("PATH", bin & ":" & oldPath)
        Dim f As frmMain = Open(Sub() Book("Emma", 0, Author("Austen", "Jane")))
        Try
            SelectRows(f.ListBooks, 0)
            f.ctxTitleOnAmazon.PerformClick()
            f.ctxAuthorOnLT.PerformClick()
            ' Launching runs outside the test's control, so the log is polled for up to 10
            ' seconds, pumping messages meanwhile.
            Dim until As Date = Now.AddSeconds(10)
            Do Until (File.Exists(log) AndAlso File.ReadAllLines(log).Length >= 2) OrElse Now > until
                Pump(100)
            Loop
            Assert.Contains(titleUrl, File.ReadAllText(log))
            Assert.Contains(authorUrl, File.ReadAllText(log))
            ' Neither of these two lookup items is available.
            Assert.False(f.ctxTitleLOC.Available Or f.ctxAuthorOnNLA.Available)
        Finally
            ' Restored in Finally so later tests get the PATH they started with.
            Environment.SetEnvironmentVariable("PATH", oldPath)
            DisposeForm(f)
        End Try
    End Sub

    <Fact>
    Public Sub TextFilterShowsTheMatchingRowsOnEachTab()
        Dim f As frmMain = Open(
            Sub()
                Author("Austen", "Jane") : Author("Herbert", "Frank")
                Pub("Penguin") : Pub("Ace")
                cCats.AddCat("Crime") : cCats.AddCat("SF")
                Borrower("Lee") : Borrower("Roe")
            End Sub)
        Try
            f.TabControl1.SelectedTab = f.tabAuthors
            ' Matching ignores case: "herb" finds Herbert.
            Filter(f, "herb")
            Assert.Equal({"Herbert, Frank"}, Rows(f.ListAuthors))
            ' The filter is applied on the Authors tab, then the tab is switched; the new tab
            ' shows its rows filtered by the same text.
            Filter(f, "ac")
            f.TabControl1.SelectedTab = f.tabPub
            Assert.Equal({"Ace"}, Rows(f.ListPub))
            Filter(f, "sf")
            f.TabControl1.SelectedTab = f.tabCat
            Assert.Equal({"SF"}, Rows(f.ListCat))
            Filter(f, "roe")
            f.TabControl1.SelectedTab = f.tabBorr
            Assert.Equal(1, f.ListBorr.Items.Count)
            f.cmdClear.PerformClick()
            ' Clear brings both borrowers back.
            Assert.Equal(2, f.ListBorr.Items.Count)
        Finally
            DisposeForm(f)
        End Try
    End Sub

    <Fact>
    Public Sub BookFilterOnTextCategoryAndLocation()
        Dim f As frmMain = Open(
            Sub()
                cCats.AddCat("SF")
                ' shelf is the ID of the third location, listed as "Location 3".
                Dim sf As Integer = cCats.CatIDByTitle("SF"), shelf As Integer = cLocations.LocationByIndex(3).ID
                Dim austen As Integer = Author("Austen", "Jane")
                Book("Emma", 0, austen)
                Book("Persuasion", 0, austen).AddCategory(sf)
                Dim dune As clsBook = Book("Dune", 0, Author("Herbert", "Frank"))
                dune.AddCategory(sf)
                dune.AddCopy(New clsCopy With {.LocationID = shelf})
            End Sub)
        Try
            Filter(f, "aust")
            ' "aust" matches the author's name, not a title, so both Austen books show; the rows
            ' are sorted before comparing.
            Assert.Equal({"Emma", "Persuasion"}, Rows(f.ListBooks).OrderBy(Function(t) t))
            Assert.Equal("Books (2)", f.tabBooks.Text)
            ' The category choice narrows what the same text filter shows.
            f.cmbCategory.SelectedIndex = f.cmbCategory.FindStringExact("SF")
            Filter(f, "aust")
            Assert.Equal({"Persuasion"}, Rows(f.ListBooks))
            f.cmbLocation.SelectedIndex = f.cmbLocation.FindStringExact("Location 3")
            ' With empty text and Location 3, only Dune remains, the one book with a copy there;
            ' it is also in SF, which is still chosen.
            Filter(f, "")
            Assert.Equal({"Dune"}, Rows(f.ListBooks))
            f.cmdClear.PerformClick()
            ' Clear resets the text, category and location filters, so all three books show.
            Assert.Equal(3, f.ListBooks.Items.Count)
        Finally
            DisposeForm(f)
        End Try
    End Sub

    <Fact>
    Public Sub CombineAskedAgainOnTheSameFormOffersOnlyTheNewRecords()
        ' One frmCombine instance is used for two separate Combine calls.
        Dim d As New frmCombine
        Dim offered As List(Of String) = Nothing
        Try
            ' The first showing combines on whatever the form has chosen; the second also records
            ' the radio texts it offers.
            Answer(Of frmCombine)(Sub(c) c.cmdCombine.PerformClick(),
                                  Sub(c)
                                      offered = AllControls(c).OfType(Of RadioButton).Select(Function(r) r.Text).ToList
                                      c.cmdCombine.PerformClick()
                                  End Sub)
            ' With no radio clicked, the first call returns 1, the first ID given.
            Assert.Equal(1, d.Combine(New Collection From {1, 2}, New Collection From {"Austen, Jane", "Austen, J"}))
            ' Likewise the second call returns 3, the first of its own IDs.
            Assert.Equal(3, d.Combine(New Collection From {3, 4}, New Collection From {"Herbert, Frank", "Herbert, F"}))
            ' Only the second call's two names are offered, none of the first call's.
            Assert.Equal({"Herbert, Frank", "Herbert, F"}, offered)
        Finally
            DisposeForm(d)
        End Try
    End Sub
End Class
