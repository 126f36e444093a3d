Imports System.IO

''' <summary>File > Import > "Import BookDB2 data" from a BookDB2 folder written in the importers' record layouts.</summary>
Public Class ImportV2Tests
    <Fact>
    Public Sub BookDB2FolderImportsIntoOpenDatabase()
        ' db is the empty database that is opened; src is the BookDB2 folder that is imported.
        Dim db As String = NewTempDir(), src As String = NewTempDir()
        ' OADate 0 is the DateReturned of a loan still out. Loan 30 uses it and must stay
        ' outstanding.
        Dim lent As Date = Today.AddDays(-3), zero As Date = Date.FromOADate(0)
        ' Each Dat call writes one record whose fields begin with True. Text is zero-padded to its
        ' fixed width by Txt.
        Dat(src, "publishers.dat", True, 1, Txt("Ace", 40))
        Dat(src, "authors.dat", True, 5, Txt("Herbert", 40), Txt("Frank", 40), New Byte(383) {})
        Dat(src, "categories.dat", True, 3, Txt("SF", 40))
        Dat(src, "locations.dat", True, 2, Txt("Shelf A", 40))
        ' cats(10) gives 11 slots. Slot 0 holds 3, the ID written to categories.dat, so Dune lands
        ' in "SF".
        Dim cats(10) As Integer : cats(0) = 3
        ' Dune (ID 10) is fiction, not children's; Bugs (ID 11) is children's, not fiction, and
        ' has no categories.
        Dat(src, "books.dat", BookRec(10, "Dune", False, True, cats, lent).Concat(BookRec(11, "Bugs", True, False, New Integer(10) {}, lent)).ToArray)
        Directory.CreateDirectory(Path.Combine(src, "Desc"))
        ' A book's description is read from Desc\Desc_<ID>.txt, here for book 10.
        File.WriteAllText(Path.Combine(src, "Desc", "Desc_10.txt"), "A desert planet.")
        ' Copy 20 belongs to book 10. Its barcode is "C20", and the CShort(2) matches the ID 2
        ' written to locations.dat.
        Dat(src, "copies.dat", True, 20, 10, lent, True, 0, lent, 12L, CShort(14), CShort(2), Txt("C20", 30), New Byte(19) {})
        Dat(src, "borrowers.dat", True, 7, Txt("Smith", 40), Txt("Jo", 40), Txt("", 40), Txt("", 40), Txt("", 40))
        ' Loan 30 ties book 10 and copy 20 to borrower 7, lent three days ago and not returned.
        Dat(src, "loans.dat", True, 30, 10, 20, 7, lent, zero)

        Dim f As BookDB3.frmMain = StartOn(db, src)
        Try
            Dim seen As New List(Of String)
            ' Both answers are set up before the click, because the dialog and the box appear
            ' while ClickImport runs.
            AnswerFolderDialog()
            AnswerMessageBox("OK", seen)
            ClickImport(f)

            Assert.Equal({"Data has been imported"}, seen)
            Dim book As clsBook = cBooks(10)
            Assert.Equal("Dune", book.Title)
            Assert.Equal(lent, book.DateAdded)
            Assert.Equal(New Object() {9.5, "Y7", "English"}, New Object() {book.Cost, book.ReadingLevel, book.Language})
            ' Dune is fiction; Bugs is a children's non-fiction book.
            Dim nonFiction As Integer = cCats.CatIDByTitle("Non Fiction")
            ' A "Non Fiction" category holds Bugs but not Dune, and Bugs is also in "Childrens".
            Assert.Equal({False, True, True}, {book.InCat(nonFiction), cBooks(11).InCat(nonFiction), cBooks(11).InCat(cCats.CatIDByTitle("Childrens"))})
            Assert.Equal("A desert planet.", book.Desc)
            Assert.Equal("Herbert", cAuthors(CInt(book.AuthorIDByIndex(1))).Surname)
            Assert.Equal("Ace", cPubs(book.PubCode).Title)
            Assert.True(book.InCat(3))
            Assert.Equal("SF", cCats(3).Title)
            Assert.Equal("Shelf A", cLocations(book.CopyByID(20).LocationID).Title)
            Assert.Equal("C20", book.CopyByID(20).Barcode)
            Assert.Equal(7, book.CopyByID(20).BorrowerID)
            Assert.Equal("Smith", cBorrowers(7).Surname)
            Assert.Equal(zero, cLoans(30).DateReturned)
            Assert.Equal(30, cLoans.OutstandingLoanID(7, 20))
            ' The import writes the XML files into db as well as filling the collections.
            Assert.Contains("Dune", File.ReadAllText(Path.Combine(db, "BDB3_Books.xml")))
            Assert.Contains("<CopyID>20</CopyID>", File.ReadAllText(Path.Combine(db, "BDB3_Loans.xml")))
        Finally
            DisposeForm(f)
        End Try
    End Sub

    <Fact>
    Public Sub FolderWithoutBooksDatImportsNothing()
        Dim db As String = NewTempDir(), src As String = NewTempDir()
        ' The folder holds publishers.dat but no books.dat.
        Dat(src, "publishers.dat", True, 1, Txt("Ace", 40))
        Dim f As BookDB3.frmMain = StartOn(db, src)
        Try
            Dim seen As New List(Of String)
            AnswerFolderDialog()
            AnswerMessageBox("OK", seen)
            ClickImport(f)

            Assert.StartsWith("Please try again", Assert.Single(seen))
            ' No publisher is loaded and no Books file is written: nothing is imported at all.
            Assert.Equal(0, cPubs.Count)
            Assert.False(File.Exists(Path.Combine(db, "BDB3_Books.xml")))
        Finally
            DisposeForm(f)
        End Try
    End Sub

    ''' <summary>The main window on the empty database in db (its marker file made), BookDB2Path set to src.</summary>
    Private Function StartOn(db As String, src As String) As BookDB3.frmMain
        SettingsOpening(db, "BookDB2Path=" & src)
        Return StartMain()
    End Function

    ''' <summary>File > Import > "Import BookDB2 data", the menu opened as a user opens it.</summary>
    Private Sub ClickImport(f As BookDB3.frmMain)
        ' The File menu is opened around the click, as a user would open it.
        f.mnuFile.ShowDropDown()
        f.mnuImportBookDB.PerformClick()
        f.mnuFile.HideDropDown()
        ' Pump lets the dialog and the message box be answered before the asserts run.
        Pump(300)
    End Sub

    ''' <summary>Accepts the folder the dialog opens on (the BookDB2Path setting).</summary>
    Private Sub AnswerFolderDialog()
        ' The dialog is matched by its form type "DialogForm" together with an OK button.
        WhenShown(Function(d) d.GetType.Name = "DialogForm" AndAlso AllControls(d).OfType(Of Button).Any(Function(b) b.Text = "OK"),
                  Sub(d) ClickButton(d, "OK"))
    End Sub

    ''' <summary>Writes fixed-length records of these fields with FilePut.</summary>
    Private Sub Dat(folder As String, name As String, ParamArray fields As Object())
        Dim h As Integer = FreeFile()
        ' Binary mode writes the fields back to back, so the record size is the sum of the field
        ' sizes.
        FileOpen(h, Path.Combine(folder, name), OpenMode.Binary, OpenAccess.Write)
        For Each v As Object In fields
            ' The first matching type wins, and values of any other type, including String, are
            ' written as nothing.
            Select Case True
                Case TypeOf v Is Boolean : FilePut(h, CBool(v))
                Case TypeOf v Is Short : FilePut(h, CShort(v))
                Case TypeOf v Is Integer : FilePut(h, CInt(v))
                Case TypeOf v Is Long : FilePut(h, CLng(v))
                Case TypeOf v Is Decimal : FilePut(h, CDec(v))
                Case TypeOf v Is Date : FilePut(h, CDate(v))
                Case TypeOf v Is Byte() : FilePut(h, DirectCast(v, Byte()))
                Case TypeOf v Is Integer() : FilePut(h, DirectCast(v, Integer()))
            End Select
        Next
        FileClose(h)
    End Sub

    ''' <summary>The fields of one 686-byte books.dat record (FilePut writes the Decimal cost as an 8-byte currency).</summary>
    Private Function BookRec(id As Integer, title As String, childrens As Boolean, fiction As Boolean, cats As Integer(), added As Date) As Object()
        ' Field sizes: Booleans and Shorts 2 bytes each, Integers 4, the cost 8, the Date 8, cats
        ' 44 and the text fields their widths. Together they sum to 686 bytes.
        Return New Object() {True, id, Txt(title, 120), 5, Txt("", 120), Txt("0441013597", 15), Txt("1965", 5), 1, Txt("", 120), 0,
                childrens, False, fiction, CShort(0), False, cats, 9.5D, Txt("Y7", 12), Txt("", 6), added, Txt("", 10), Txt("", 10), CShort(0), Txt("", 28), Txt("English", 15), New Byte(134) {}}
    End Function

    Private Function Txt(s As String, size As Integer) As Byte()
        ' The buffer is zero-filled to size, and the text's bytes in the default encoding are
        ' copied to its start. Text longer than size makes CopyTo throw.
        Dim b(size - 1) As Byte
        Text.Encoding.Default.GetBytes(s).CopyTo(b, 0)
        Return b
    End Function
End Class
