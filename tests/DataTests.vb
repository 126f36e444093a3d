Imports System.IO

''' <summary>
''' The data layer as the program uses it: the shared collections made as frmMain_Load makes them,
''' written by WriteDatabase's WriteXML calls and read back by LoadDatabase's LoadFromXML calls.
''' </summary>
Public Class DataTests
    Private Shared Sub NewCollections()
        ViewOnly = False
        cAuthors = New clsAuthors : cBooks = New clsBooks : cPubs = New clsPubs : cCats = New clsCats : cBorrowers = New clsBorrowers : cLoans = New clsLoans : cLocations = New clsLocations
    End Sub

    Private Shared Function Xml(dir As String, name As String) As String
        Return Path.Combine(dir, "BDB3_" & name & ".xml")
    End Function

    ''' <summary>LoadDatabase's loads into new collections; True when every load succeeds.</summary>
    Private Shared Function Reload(dir As String) As Boolean
        NewCollections()
        Return cAuthors.LoadFromXML(Xml(dir, "Authors")) And cBooks.LoadFromXML(Xml(dir, "Books")) And cPubs.LoadFromXML(Xml(dir, "Publishers")) And
            cCats.LoadFromXML(Xml(dir, "Categories")) And cBorrowers.LoadFromXML(Xml(dir, "Borrowers")) And cLoans.LoadFromXML(Xml(dir, "Loans")) And
            cLocations.LoadFromXML(Xml(dir, "Locations"))
    End Function

    ''' <summary>
    ''' A database with two authors, two categories, a publisher, a location, a book by both authors
    ''' in both categories with two copies, a book without copies, a borrower and two loans (one out,
    ''' one returned), written as WriteDatabase writes it and read back.
    ''' </summary>
    Private Shared Function WrittenAndReloaded(dir As String, lent As Date) As clsBook
        NewCollections()
        Dim a1 As New clsAuthor With {.Surname = "Smith", .FirstNames = "John"}, a2 As New clsAuthor With {.Surname = "Jones", .FirstNames = "Ann"}
        cAuthors.AddAuthor(a1) : cAuthors.AddAuthor(a2)
        cCats.AddCat("Fiction") : cCats.AddCat("History")
        Dim pub As New clsPub With {.Title = "Black & White"}, loc As New clsLocation With {.Title = "Shelf A"}
        cPubs.AddPub(pub) : cLocations.Add(loc)
        Dim bk As New clsBook With {.Title = "Dune", .PubCode = pub.ID, .Cost = 10, .Barcode = "BK1", .Notes = "Signed <first> edition", .SortOrder = 3}
        bk.AddAuthorID(a1.ID) : bk.AddAuthorID(a2.ID)
        bk.AddCategory(cCats.CatIDByTitle("Fiction")) : bk.AddCategory(cCats.CatIDByTitle("History"))
        For Each c As clsCopy In {New clsCopy With {.ID = 11, .Price = 12.5D, .LoanType = 14, .LocationID = loc.ID, .DateAcquired = New Date(2021, 3, 4, 10, 11, 12)},
                                  New clsCopy With {.ID = 12, .LoanType = 7, .DateAcquired = New Date(2022, 5, 6)}}
            c.SetBarcodeByCCopiesOnly("C" & c.ID)
            bk.AddCopy(c)
        Next
        cBooks.AddBook(bk) : cBooks.AddBook(New clsBook With {.Title = "Emma", .Cost = 5})
        Dim br As New clsBorrower With {.FirstName = "Kim", .Surname = "Lee", .Contact = "kim@example.org", .strClass = "7A"}
        cBorrowers.AddBorrower(br)
        cLoans.AddLoan(New clsLoan With {.BookID = bk.ID, .CopyID = 11, .BorrowerID = br.ID, .DateLent = lent, .DateReturned = Date.FromOADate(0)})
        cLoans.AddLoan(New clsLoan With {.BookID = bk.ID, .CopyID = 12, .BorrowerID = br.ID, .DateLent = lent.AddDays(-30), .DateReturned = lent.AddDays(-20)})

        cAuthors.WriteXML(Xml(dir, "Authors")) : cBooks.WriteXML(Xml(dir, "Books")) : cPubs.WriteXML(Xml(dir, "Publishers")) : cCats.WriteXML(Xml(dir, "Categories"))
        cBorrowers.WriteXML(Xml(dir, "Borrowers")) : cLocations.WriteXML(Xml(dir, "Locations")) : cLoans.WriteXML(Xml(dir, "Loans"))
        Assert.True(Reload(dir))
        Return cBooks(bk.ID)
    End Function

    <Fact>
    Public Sub DatabaseWrittenAndLoadedGivesTheSameRecords()
        Dim dir As String = NewTempDir(), lent As Date = Now
        Dim bk As clsBook = WrittenAndReloaded(dir, lent)
        ' Books and Publishers are written as <BOOKS> and <Publishers> but read as <Books> and <PUBLISHERS>.
        Assert.Contains("<BOOKS>", File.ReadAllText(Xml(dir, "Books")))
        Assert.Contains("<Publishers>", File.ReadAllText(Xml(dir, "Publishers")))

        Assert.Equal({"Smith, John", "Jones, Ann"}, {cAuthors(bk.AuthorCode).LastFirst, cAuthors(CInt(bk.SecondAuthorCode)).LastFirst})
        Assert.Equal("Black & White", cPubs(bk.PubCode).Title)
        Assert.Equal({"Fiction", "History"}, {bk.CatByIndex(1).Title, bk.CatByIndex(2).Title})
        Assert.Equal(New Object() {"Dune", "BK1", "Signed <first> edition", 10.0, 3}, New Object() {bk.Title, bk.Barcode, bk.Notes, bk.Cost, bk.SortOrder})
        Assert.Equal(2, cBooks.Count)
        Dim c1 As clsCopy = bk.CopyByID(11), c2 As clsCopy = bk.CopyByID(12)
        Assert.Equal(New Object() {"C11", 12.5D, 14S, "Shelf A", New Date(2021, 3, 4, 10, 11, 12)}, New Object() {c1.Barcode, c1.Price, c1.LoanType, cLocations(c1.LocationID).Title, c1.DateAcquired})
        Assert.Equal(New Object() {"C12", 0D, 7S, New Date(2022, 5, 6)}, New Object() {c2.Barcode, c2.Price, c2.LoanType, c2.DateAcquired})

        Dim br As clsBorrower = cBorrowers.BorrowerByIndex(1)
        Assert.Equal({"Kim", "Lee", "kim@example.org", "7A", "B" & br.ID}, {br.FirstName, br.Surname, br.Contact, br.strClass, br.Barcode})
        Dim out As clsLoan = cLoans.LoanByIndex(1), back As clsLoan = cLoans.LoanByIndex(2)
        If out.CopyID <> 11 Then out = cLoans.LoanByIndex(2) : back = cLoans.LoanByIndex(1)
        Assert.Equal({bk.ID, 11, br.ID}, {out.BookID, out.CopyID, out.BorrowerID})
        Assert.Equal({lent, Date.FromOADate(0)}, {out.DateLent, out.DateReturned})
        Assert.True(out.OnLoan)
        Assert.Equal(lent.AddDays(-20), back.DateReturned)
        Assert.False(back.OnLoan)
        Assert.Equal({2, 30}, {cCats.Count, cLocations.Count})
    End Sub

    <Fact>
    Public Sub RulesHoldAfterALoad()
        Dim lent As Date = Now, dir As String = NewTempDir()
        Dim bk As clsBook = WrittenAndReloaded(dir, lent)
        Dim brID As Integer = cBorrowers.BorrowerByIndex(1).ID

        ' Only the loan still out is indexed; returning it takes it out of the index.
        Dim outID As Integer = cLoans.OutstandingLoanID(brID, 11)
        Assert.Equal(11, cLoans(outID).CopyID)
        Assert.Equal(-1, cLoans.OutstandingLoanID(brID, 12))
        Assert.True(cLoans.MarkLoanAsReturned(brID, 11, lent.Date))
        Assert.Equal(lent.Date, cLoans(outID).DateReturned)
        Assert.Equal(-1, cLoans.OutstandingLoanID(brID, 11))
        Assert.False(cLoans.MarkLoanAsReturned(brID, 11, lent.Date))
        ' A returned loan given another borrower stays returned.
        Dim backID As Integer = If(cLoans.LoanByIndex(1).CopyID = 12, cLoans.LoanByIndex(1).ID, cLoans.LoanByIndex(2).ID)
        Assert.True(cLoans.ChangeBorrowerIDInLoan(backID, "900"))
        Assert.Equal(-1, cLoans.OutstandingLoanID(900, 12))

        ' Copy prices 12.5 and 0 (counted at the book's cost of 10), and 5 for the book without copies.
        Assert.Equal(27.5, cBooks.CalcTotalValue)

        Assert.Equal(bk.AuthorCode, cAuthors.AuthorPresent(" smith ", "JOHN"))
        ' A held author set as AuthorCode becomes the main one; a book object loaded again takes only
        ' the new record's authors.
        Dim first As Integer = bk.AuthorCode, second As Integer = CInt(bk.SecondAuthorCode)
        bk.AuthorCode = second
        Assert.Equal({2, second, first}, {bk.AuthorCount, bk.AuthorCode, CInt(bk.SecondAuthorCode)})
        Dim again As New clsBook
        again.CreateFromXML(bk.DataAsXML) : again.CreateFromXML(cBooks.BookByIndex(2).DataAsXML)
        Assert.Equal("Emma", again.Title)
        Assert.Equal(0, again.AuthorCount)
        cAuthors(first).Deleted = True
        Assert.Equal(-1, cAuthors.AuthorPresent("Smith", "John"))

        ' A borrower without a barcode gets "B" and the ID, with zeros added while that is taken.
        cBorrowers.AddBorrower(New clsBorrower With {.Surname = "Holder", .Barcode = "B900"})
        Dim nb As New clsBorrower With {.ID = 900, .Surname = "New"}
        cBorrowers.AddBorrower(nb)
        Assert.Equal("B9000", nb.Barcode)
        ' The lookup finds a borrower by barcode; a removed borrower's barcode is free again.
        Assert.Equal("New", cBorrowers.BorrowerByBarcode("B9000").Surname)
        cBorrowers.RemoveBorrowerByID(900)
        Assert.Equal(-1, cBorrowers.BorrowerByBarcode("B9000").ID)

        Assert.False(cCats.AddCat("fiction"))
        Assert.Equal(2, cCats.Count)
        ' A save after a load writes to the file loaded.
        cCats.AddCat("Poetry")
        Assert.True(cCats.SaveIfNeeded())
        Assert.True(Reload(dir))
        Assert.Equal(3, cCats.Count)
    End Sub
End Class
