Imports LibLorbetoWin.Globals

''' <summary>
''' Reads fixed-length 470-byte author records: a 2-byte flag, 4-byte ID, 40-byte surname, 40-byte
''' first names and 384 trailing bytes (2 + 4 + 40 + 40 + 384 = 470).
''' </summary>
Public Class clsImportV2Authors
  Public Function Import(ByVal AuthorDatFile As String) As Boolean
    ' Imports a V2 database AUTHOR.DAT file.
    Dim ThisAuthor As clsAuthor

    Dim RecordFlag As Boolean
    Dim ID As Integer
    Dim Surname(39) As Byte
    Dim Firstnames(39) As Byte
    Dim ExtraData(383) As Byte

    Dim FileHandle As Short
    Dim TotalCount As Integer

    Dim Count As Integer

    ' Any failing statement is logged and execution resumes at the next one, so one bad record
    ' does not stop the import and the function still reaches Import = True. A file that can't be
    ' opened (no record count yet) returns False, in every importer here.
    On Error GoTo CatchError

    FileHandle = FreeFile()
    FileOpen(FileHandle, AuthorDatFile, OpenMode.Binary, OpenAccess.Read)

    TotalCount = LOF(FileHandle) / 470


    For Count = 1 To TotalCount
      ThisAuthor = New clsAuthor

      ' Seek positions are 1-based, so record 3 starts at byte (2 * 470) + 1 = 941. Seeking per
      ' record keeps each read aligned however many bytes the previous record consumed.
      Seek(FileHandle, ((Count - 1) * 470) + 1)

      ' The flag is read only to step past its 2 bytes before the ID.
      FileGet(FileHandle, RecordFlag)
      FileGet(FileHandle, ID)
      FileGet(FileHandle, Surname)
      FileGet(FileHandle, Firstnames)
      FileGet(FileHandle, ExtraData)


      ThisAuthor.ID = ID
      ThisAuthor.FirstNames = cHtml.ByteArrayToString(Firstnames)
      ThisAuthor.Surname = cHtml.ByteArrayToString(Surname)

      cAuthors.AddAuthor(ThisAuthor)


    Next

    FileClose(FileHandle)

    ' Sort the authors
    cAuthors.SortAuthors()

    Import = True
    Exit Function

CatchError:

    cLog.AddAction(Err.Description, System.Reflection.MethodBase.GetCurrentMethod)
    If TotalCount = 0 Then Exit Function
    Resume Next
  End Function
End Class

''' <summary>
''' Reads fixed-length 686-byte book records, with the size of each field noted beside its
''' declaration.
''' </summary>
Public Class clsImportV2Books
  Public Function Import(ByVal BookDatFile As String) As Boolean

    Dim ThisBook As clsBook

    Dim RecordFlag As Boolean  ' 2 bytes
    Dim ID As Integer  ' 4 bytes
    Dim Title(119) As Byte  ' 120 bytes
    Dim Authorcode As Integer  ' 4 bytes
    Dim OriginalTitle(119) As Byte  ' 120 bytes
    Dim ISBN(14) As Byte  ' 15 bytes
    Dim PubYear(4) As Byte  ' 5 bytes
    Dim PubCode As Integer  ' 4 bytes
    Dim Desc(119) As Byte  ' 120 bytes
    Dim SecondAuthor As Integer  ' 4 bytes
    Dim Childrens As Boolean  ' 2 bytes
    Dim Editors As Boolean  ' 2 bytes
    Dim Fiction As Boolean  ' 2 bytes
    Dim BookFormat As Short  ' 2 bytes
    Dim ShortStories As Boolean  ' 2 bytes
    Dim Categories(10) As Integer  ' 44 bytes
    Dim Cost As Decimal  ' 8 bytes: FileGet reads a Decimal as a currency
    Dim ReadingLevel(11) As Byte  ' 12 bytes
    Dim Points(5) As Byte  ' 6 bytes
    Dim DateAdded As Date  ' 8 bytes
    Dim Pages(9) As Byte  ' 10 bytes
    Dim Edition(9) As Byte  ' 10 bytes
    Dim BookType As Short  ' 2 bytes
    Dim CallNum(27) As Byte  ' 28 bytes
    Dim Language(14) As Byte  ' 15 bytes
    Dim Extradata(134) As Byte  ' 135 bytes

    Dim Count As Integer
    Dim CatCount As Short
    Dim FileHandle As Short
    Dim BookCount As Integer

    On Error GoTo CatchError


    Dim Desclocation As String
    Dim ThisDesc As String

    Dim ChildrensCat As Integer
    Dim ShortStoriesCat As Integer
    Dim FictionCat As Integer
    Dim NonFictionCat As Integer


    ThisDesc = ""

    ' Make sure we have the categories we need
    ChildrensCat = cCats.CatIDByTitle("Childrens")
    ' CatIDByTitle gives -1 for a missing title, so the category is created and looked up again to
    ' get its new ID. These categories carry the record's boolean flags.
    If ChildrensCat = -1 Then
      cCats.AddCat("Childrens")
      ChildrensCat = cCats.CatIDByTitle("Childrens")
    End If

    ShortStoriesCat = cCats.CatIDByTitle("Short Stories")
    If ShortStoriesCat = -1 Then
      cCats.AddCat("Short Stories")
      ShortStoriesCat = cCats.CatIDByTitle("Short Stories")
    End If

    FictionCat = cCats.CatIDByTitle("Fiction")
    If FictionCat = -1 Then
      cCats.AddCat("Fiction")
      FictionCat = cCats.CatIDByTitle("Fiction")
    End If

    NonFictionCat = cCats.CatIDByTitle("Non Fiction")
    If NonFictionCat = -1 Then
      cCats.AddCat("Non Fiction")
      NonFictionCat = cCats.CatIDByTitle("Non Fiction")
    End If


    FileHandle = FreeFile()
    FileOpen(FileHandle, BookDatFile, OpenMode.Binary, OpenAccess.Read)

    BookCount = LOF(FileHandle) / 686

    For Count = 1 To BookCount
      ThisBook = New clsBook

      ' Record N starts at byte ((N - 1) * 686) + 1, e.g. the second record at 687.
      Seek(FileHandle, ((Count - 1) * 686) + 1)

      ' These reads must stay in file order, since each one continues where the last stopped.
      FileGet(FileHandle, RecordFlag)
      FileGet(FileHandle, ID)
      FileGet(FileHandle, Title)
      FileGet(FileHandle, Authorcode)
      FileGet(FileHandle, OriginalTitle)
      FileGet(FileHandle, ISBN)
      FileGet(FileHandle, PubYear)
      FileGet(FileHandle, PubCode)
      FileGet(FileHandle, Desc)
      FileGet(FileHandle, SecondAuthor)
      FileGet(FileHandle, Childrens)
      FileGet(FileHandle, Editors)
      FileGet(FileHandle, Fiction)
      FileGet(FileHandle, BookFormat)
      FileGet(FileHandle, ShortStories)
      FileGet(FileHandle, Categories)
      FileGet(FileHandle, Cost)
      FileGet(FileHandle, ReadingLevel)
      FileGet(FileHandle, Points)
      FileGet(FileHandle, DateAdded)
      FileGet(FileHandle, Pages)
      FileGet(FileHandle, Edition)
      FileGet(FileHandle, BookType)
      FileGet(FileHandle, CallNum)
      FileGet(FileHandle, Language)
      FileGet(FileHandle, Extradata)

      ThisBook.ID = ID
      ThisBook.AddAuthorID(Authorcode)
      ThisBook.BookFormat = BookFormat
      ThisBook.CallNum = cHtml.ByteArrayToString(CallNum)
      ' Categories holds 11 slots (0 to 10, 44 bytes), and only positive IDs are added, so zero
      ' slots count as empty.
      For CatCount = 0 To 10
        If Categories(CatCount) > 0 Then ThisBook.AddCategory(Categories(CatCount))
      Next
      If Childrens = True Then
        ThisBook.AddCategory(ChildrensCat)
      End If
      If Fiction = False Then
        ThisBook.AddCategory(NonFictionCat)
      End If
      ThisBook.Cost = Cost
      ThisBook.DateAdded = DateAdded

      '' Load the description
      ThisDesc = ""
      ' The full description is kept in a text file beside the data file, e.g. ID 42 reads
      ' "<folder>\Desc\Desc_42.txt". ThisDesc is reset beforehand so a failed read does not carry
      ' over the previous book's text.
      Desclocation = cFile.PathOnly(BookDatFile) & "\Desc\Desc_" & ID & ".txt"
      cFile.ReadTextFile(Desclocation, ThisDesc)


      ThisBook.Desc = ThisDesc.Trim
      ' When the text file is empty or holds only "-", the 120-byte description field from the
      ' record is used instead.
      If ThisBook.Desc = "" Or ThisBook.Desc = "-" Then ThisBook.Desc = cHtml.ByteArrayToString(Desc)

      ThisBook.Edition = cHtml.ByteArrayToString(Edition)
      ThisBook.Editors = Editors
      ThisBook.PubYear = cHtml.ByteArrayToString(PubYear)
      If Fiction Then
        ThisBook.AddCategory(FictionCat)
      End If

      ThisBook.ISBN = cHtml.ByteArrayToString(ISBN)
      ThisBook.Language = cHtml.ByteArrayToString(Language)
      ThisBook.OriginalTitle = cHtml.ByteArrayToString(OriginalTitle)
      ThisBook.Pages = cHtml.ByteArrayToString(Pages)
      ThisBook.Points = cHtml.ByteArrayToString(Points)
      ThisBook.PubCode = PubCode
      ThisBook.ReadingLevel = cHtml.ByteArrayToString(ReadingLevel)
      ' Zero or a negative value means there is no second author.
      If SecondAuthor > 0 Then
        ThisBook.AddAuthorID(SecondAuthor)
      End If
      If ShortStories Then
        ThisBook.AddCategory(ShortStoriesCat)
      End If


      ThisBook.Title = cHtml.ByteArrayToString(Title)

      cBooks.AddBook(ThisBook)

    Next

    FileClose(FileHandle)

    Import = True

    Exit Function


CatchError:

    cLog.AddAction(Err.Description, System.Reflection.MethodBase.GetCurrentMethod)
    If BookCount = 0 Then Exit Function
    Resume Next
  End Function
End Class

''' <summary>
''' Reads fixed-length 94-byte copy records: 2 + 4 + 4 + 8 + 2 + 4 + 8 + 8 + 2 + 2 + 30 + 20 = 94,
''' with Long and Date taking 8 bytes each.
''' </summary>
Public Class clsImportV2Copies
  Public Function Import(ByVal CopyDatFile As String) As Boolean
    ' Imports a V2 copies file into the database

    Dim NewCopy As clsCopy

    Dim RecordFlag As Boolean
    Dim ID As Integer
    Dim BookCode As Integer
    Dim DateAcquired As Date
    Dim OnLoan As Boolean
    Dim Decom As Integer
    Dim DateLastLent As Date
    Dim Price As Long
    Dim LoanType As Short
    Dim LocCode As Short
    Dim Barcode(29) As Byte
    Dim Extradata(19) As Byte

    Dim Count As Integer
    Dim FileHandle As Short
    Dim TotalCount As Integer

    On Error GoTo CatchError

    FileHandle = FreeFile()
    FileOpen(FileHandle, CopyDatFile, OpenMode.Binary, OpenAccess.Read)

    TotalCount = LOF(FileHandle) / 94


    For Count = 1 To TotalCount
      NewCopy = New clsCopy

      Seek(FileHandle, ((Count - 1) * 94) + 1)

      FileGet(FileHandle, RecordFlag)
      FileGet(FileHandle, ID)
      FileGet(FileHandle, BookCode)
      FileGet(FileHandle, DateAcquired)
      FileGet(FileHandle, OnLoan)
      FileGet(FileHandle, Decom)
      FileGet(FileHandle, DateLastLent)
      FileGet(FileHandle, Price)
      FileGet(FileHandle, LoanType)
      FileGet(FileHandle, LocCode)
      FileGet(FileHandle, Barcode)
      FileGet(FileHandle, Extradata)

      NewCopy.ID = ID
      NewCopy.SetBarcodeByCCopiesOnly(cHtml.ByteArrayToString(Barcode).Trim)
      ' A blank barcode falls back to the copy's ID as text, so every imported copy gets a
      ' barcode.
      If NewCopy.Barcode = "" Then NewCopy.SetBarcodeByCCopiesOnly(NewCopy.ID)
      NewCopy.BookID = BookCode
      NewCopy.DateAcquired = DateAcquired
      NewCopy.DateLastLent = DateLastLent
      NewCopy.LoanType = LoanType
      NewCopy.LocationID = LocCode
      NewCopy.OnLoan = OnLoan
      NewCopy.Price = Price

      ' Copies attach to books already in cBooks, so the books import has to run before this one
      ' for BookCode to resolve.
      cBooks(BookCode).AddCopy(NewCopy)

    Next

    FileClose(FileHandle)

    ' Books are sorted once, after all copies are attached, rather than once per record.
    cBooks.SortBooks()

    Import = True

    Exit Function

CatchError:

    cLog.AddAction(Err.Description, System.Reflection.MethodBase.GetCurrentMethod)
    If TotalCount = 0 Then Exit Function
    Resume Next

  End Function
End Class

''' <summary>
''' Reads fixed-length 46-byte records of a title: a 2-byte flag, 4-byte ID and 40-byte title
''' (2 + 4 + 40 = 46), as the publisher, category and location importers read them. The BookDB2
''' layout is not known, so this is the plainest one for a title. Each record keeps its ID and is
''' added to the list Kind names: "Pub", "Cat" or "Location".
''' </summary>
Friend Module modImportV2Titles
  Friend Function ImportTitles(ByVal DatFile As String, ByVal Kind As String) As Boolean
    Dim ThisRecord As clsBaseIface

    Dim RecordFlag As Boolean
    Dim ID As Integer
    Dim Title(39) As Byte

    Dim FileHandle As Short
    Dim TotalCount As Integer

    Dim Count As Integer

    On Error GoTo CatchError

    FileHandle = FreeFile()
    FileOpen(FileHandle, DatFile, OpenMode.Binary, OpenAccess.Read)

    TotalCount = LOF(FileHandle) / 46


    For Count = 1 To TotalCount
      Select Case Kind
        Case "Pub" : ThisRecord = New clsPub
        Case "Cat" : ThisRecord = New clsCat
        Case Else : ThisRecord = New clsLocation
      End Select

      Seek(FileHandle, ((Count - 1) * 46) + 1)

      FileGet(FileHandle, RecordFlag)
      FileGet(FileHandle, ID)
      FileGet(FileHandle, Title)

      ThisRecord.ID = ID
      ThisRecord.Title = cHtml.ByteArrayToString(Title)

      Select Case Kind
        Case "Pub" : cPubs.AddPub(ThisRecord)
        Case "Cat" : cCats.AddCat(CType(ThisRecord, clsCat))
        Case Else : cLocations.Add(ThisRecord)
      End Select

    Next

    FileClose(FileHandle)

    ImportTitles = True
    Exit Function

CatchError:

    cLog.AddAction(Err.Description, System.Reflection.MethodBase.GetCurrentMethod)
    If TotalCount = 0 Then Exit Function
    Resume Next
  End Function
End Module

''' <summary>
''' Reads the publisher records through ImportTitles.
''' </summary>
Public Class clsImportV2Pubs
  Public Function Import(ByVal PubDatFile As String) As Boolean
    ' Imports a V2 database PUBLISHERS.DAT file. The ID is kept, so the books' PubCode still points
    ' at this publisher.
    Import = ImportTitles(PubDatFile, "Pub")

    cPubs.SortPubs()
  End Function
End Class

''' <summary>
''' Reads fixed-length 206-byte borrower records: a 2-byte flag, 4-byte ID, then 40 bytes each for
''' surname, first name, contact, class and barcode (2 + 4 + 5 * 40 = 206). The BookDB2 layout is
''' not known, so this is the plainest one for the fields clsBorrower holds.
''' </summary>
Public Class clsImportV2Borrowers
  Public Function Import(ByVal BorrowerDatFile As String) As Boolean
    ' Imports a V2 database BORROWERS.DAT file.
    Dim ThisBorrower As clsBorrower

    Dim RecordFlag As Boolean
    Dim ID As Integer
    Dim Surname(39) As Byte
    Dim FirstName(39) As Byte
    Dim Contact(39) As Byte
    Dim BorrowerClass(39) As Byte
    Dim Barcode(39) As Byte

    Dim FileHandle As Short
    Dim TotalCount As Integer

    Dim Count As Integer

    On Error GoTo CatchError

    FileHandle = FreeFile()
    FileOpen(FileHandle, BorrowerDatFile, OpenMode.Binary, OpenAccess.Read)

    TotalCount = LOF(FileHandle) / 206


    For Count = 1 To TotalCount
      ThisBorrower = New clsBorrower

      Seek(FileHandle, ((Count - 1) * 206) + 1)

      FileGet(FileHandle, RecordFlag)
      FileGet(FileHandle, ID)
      FileGet(FileHandle, Surname)
      FileGet(FileHandle, FirstName)
      FileGet(FileHandle, Contact)
      FileGet(FileHandle, BorrowerClass)
      FileGet(FileHandle, Barcode)

      ThisBorrower.ID = ID
      ThisBorrower.Surname = cHtml.ByteArrayToString(Surname)
      ThisBorrower.FirstName = cHtml.ByteArrayToString(FirstName)
      ThisBorrower.Contact = cHtml.ByteArrayToString(Contact)
      ThisBorrower.strClass = cHtml.ByteArrayToString(BorrowerClass)
      ' A blank barcode is left for AddBorrower to generate.
      ThisBorrower.Barcode = cHtml.ByteArrayToString(Barcode).Trim

      cBorrowers.AddBorrower(ThisBorrower)

    Next

    FileClose(FileHandle)

    Import = True
    Exit Function

CatchError:

    cLog.AddAction(Err.Description, System.Reflection.MethodBase.GetCurrentMethod)
    If TotalCount = 0 Then Exit Function
    Resume Next
  End Function
End Class

''' <summary>
''' Reads the category records through ImportTitles.
''' </summary>
Public Class clsImportV2Cat
  Public Function Import(ByVal CatDatFile As String) As Boolean
    ' Imports a V2 database CATEGORIES.DAT file. The ID is kept, so the books' category slots still
    ' point at this category. A title already in cCats is refused by AddCat.
    Return ImportTitles(CatDatFile, "Cat")
  End Function
End Class

''' <summary>
''' Reads the location records through ImportTitles.
''' </summary>
Public Class clsImportV2Locations
  Public Function Import(ByVal LocationDatFile As String) As Boolean
    ' Imports a V2 database LOCATIONS.DAT file. The ID is kept, so the copies' LocationID still
    ' points here. A location with the same ID, such as a padded "Location 3", is replaced.
    Return ImportTitles(LocationDatFile, "Location")
  End Function
End Class

''' <summary>
''' Reads fixed-length 34-byte loan records: 2 + 4 + 4 + 4 + 4 + 8 + 8 = 34, a 2-byte flag, 4-byte
''' ID, BookID, CopyID and BorrowerID, then the dates lent and returned (8 bytes each). A loan not
''' yet returned holds date zero, read as 1899-12-30. The BookDB2 layout is not known, so this is
''' the plainest one for the fields clsLoan holds.
''' </summary>
Public Class clsImportV2Loans
  Public Function Import(ByVal LoanDatFile As String) As Boolean
    ' Imports a V2 database LOANS.DAT file.
    Dim ThisLoan As clsLoan

    Dim RecordFlag As Boolean
    Dim ID As Integer
    Dim BookCode As Integer
    Dim CopyCode As Integer
    Dim BorrowerCode As Integer
    Dim DateLent As Date
    Dim DateReturned As Date

    Dim FileHandle As Short
    Dim TotalCount As Integer

    Dim Count As Integer

    On Error GoTo CatchError

    FileHandle = FreeFile()
    FileOpen(FileHandle, LoanDatFile, OpenMode.Binary, OpenAccess.Read)

    TotalCount = LOF(FileHandle) / 34


    For Count = 1 To TotalCount
      ThisLoan = New clsLoan

      Seek(FileHandle, ((Count - 1) * 34) + 1)

      FileGet(FileHandle, RecordFlag)
      FileGet(FileHandle, ID)
      FileGet(FileHandle, BookCode)
      FileGet(FileHandle, CopyCode)
      FileGet(FileHandle, BorrowerCode)
      FileGet(FileHandle, DateLent)
      FileGet(FileHandle, DateReturned)

      ThisLoan.ID = ID
      ThisLoan.BookID = BookCode
      ThisLoan.CopyID = CopyCode
      ThisLoan.BorrowerID = BorrowerCode
      ThisLoan.DateLent = DateLent
      ThisLoan.DateReturned = DateReturned

      cLoans.AddLoan(ThisLoan)

      ' The copy record holds no borrower, so a copy still out is given its borrower here, as
      ' Book In reads it. Copies have to be imported before loans.
      If ThisLoan.OnLoan Then cBooks(BookCode).ChangeBorrowerIDInCopy(CopyCode, BorrowerCode)

    Next

    FileClose(FileHandle)

    Import = True
    Exit Function

CatchError:

    cLog.AddAction(Err.Description, System.Reflection.MethodBase.GetCurrentMethod)
    If TotalCount = 0 Then Exit Function
    Resume Next
  End Function
End Class
