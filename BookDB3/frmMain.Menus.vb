' These are the main form's menu and context-menu click handlers. Each reads shared form state:
' the focused row of ListBooks, which list iWhichList says is shown, DBFolder and the loaded
' collections of books, authors, publishers, categories, borrowers and loans. Each then does one
' of four things: hands off to a form-level routine, opens a modal dialog, launches an online
' catalogue search, or reads and writes files. Handlers that change data end by refreshing the
' grid through ShowCurrentList or DisplayData so it matches the collections. The two exports write
' into DBFolder: copies as comma-separated text, and the filtered book list as HTML built from
' three template files.
Imports System.IO
Imports System.Reflection
Imports JALVEREN
Imports SYRIRA
Imports SYRIRA.modShared
Imports LibLorbetoWin.Globals
Imports LibLorbetoWin.cSubs


Partial Friend Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds an author search from the focused row. On the author list the term is the second
    ''' column, a space, then the item text. On the book list it is the item text alone. With any
    ''' other list shown the term stays empty and the search still runs.
    ''' </summary>
    Public Sub mnuCongressAuthor_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ctxAuthorOnLOC.Click
        Dim sSearchString As String
        ' With no focused row nothing happens.
        If ListBooks.FocusedItem IsNot Nothing Then
            sSearchString = ""
            If iWhichList = ShowWhat.AuthorList Then
                sSearchString = ListBooks.FocusedItem.SubItems(1).Text & " " & ListBooks.FocusedItem.Text
            ElseIf iWhichList = ShowWhat.BookList Then
                sSearchString = ListBooks.FocusedItem.Text
            End If
            ' URL-encoded, e.g. "Jane Smith" becomes "Jane%20Smith".
            sSearchString = Uri.EscapeDataString(sSearchString)
            ' The encoded term is placed into the query string, and the other query parameters are
            ' passed as they stand.
            cWWW.WebSiteVisit("http://catalog.loc.gov/cgi-bin/Pwebrecon.cgi?Search_Arg=" &
                              sSearchString & "&Search_Code=NAME_&PID=29394&SEQ=20050915230207&CNT=25&HIST=1")
        End If
    End Sub

    Public Sub mnuDeleteDupes_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuDeleteDupes.Click
        ' Answering No returns before anything is changed. Only Yes reaches DeleteDupes.
        If MsgBox("WARNING!" & vbNewLine & "This will delete duplicate titles from your database, leaving only the original. Are you sure?", MsgBoxStyle.YesNo) = MsgBoxResult.No Then Exit Sub

        cBooks.DeleteDupes()
        ' Redisplays the current list, since books shown there may have been removed.
        ShowCurrentList()
    End Sub

    ''' <summary>
    ''' Imports an older database folder part by part: publishers, authors, borrowers, categories,
    ''' locations, books, copies, then loans. Every failing part throws into the one Catch, which
    ''' skips the remaining parts and the WriteDatabase call.
    ''' </summary>
    Public Sub mnuImportV2_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuImportBookDB.Click
        Const sSettingName As String = "BookDB2Path"

        Dim sSelectedPath, sDefaultFolder As String
        ' An import needs a loaded database to add into.
        If Not DatabaseLoaded Then
            MsgBox("Please create a database before trying to import data")
            Exit Sub
        End If
        Try

            ' Picks the folder offered in the chooser. The saved setting wins over the Program
            ' Files default. If that folder does not exist, Documents\BookDB2 is tried, then the
            ' Documents folder itself. For example, a setting pointing at a folder since deleted
            ' falls through to Documents\BookDB2 if present.
            sDefaultFolder = Path.Combine(My.Computer.FileSystem.SpecialDirectories.ProgramFiles, "BookDB2")
            sDefaultFolder = cSettings.sGet(sSettingName, sDefaultFolder)
            If Not cFile.FolderExists(sDefaultFolder) Then
                sDefaultFolder = Path.Combine(My.Computer.FileSystem.SpecialDirectories.MyDocuments, "BookDB2")
                If Not cFile.FolderExists(sDefaultFolder) Then
                    sDefaultFolder = cSpecialFolders.MyDocsFolder
                End If
            End If
            sSelectedPath = cFileSel.GetPath(sDefaultFolder, True)
            ' An empty path means the chooser was cancelled.
            If sSelectedPath = "" Then
                Exit Sub
            End If
            ' Only the books file is checked to accept the folder.
            If Not cFile.FileExists(Path.Combine(sSelectedPath, FILE_BOOKS)) Then
                MsgBox("Please try again, choosing a path which contains a BookDB2 database. (books.dat, authors.dat, etc.)")
                Exit Sub
            End If
            ' The folder is saved before importing, so the next import offers it again even if
            ' this one fails.
            cSettings.sSet(sSettingName, sSelectedPath)
            Dim cImportPubs = New clsImportV2Pubs
            If Not cImportPubs.Import(Path.Combine(sSelectedPath, FILE_PUB)) Then
                Throw New Exception("There was an error importing your Publishers")
            End If
            Dim cImportAuthors = New clsImportV2Authors
            If Not cImportAuthors.Import(Path.Combine(sSelectedPath, FILE_AUTHORS)) Then
                Throw New Exception("There was an error importing your Authors")
            End If
            Dim cImportBorrowers = New clsImportV2Borrowers
            If Not cImportBorrowers.Import(Path.Combine(sSelectedPath, FILE_BORROW)) Then
                Throw New Exception("There was an error importing your Borrowers")
            End If
            Dim cImportCats = New clsImportV2Cat
            If Not cImportCats.Import(Path.Combine(sSelectedPath, FILE_CAT)) Then
                Throw New Exception("There was an error importing your Categories")
            End If
            Dim cImportLocations = New clsImportV2Locations
            If Not cImportLocations.Import(Path.Combine(sSelectedPath, FILE_LOCATIONS)) Then
                Throw New Exception("There was an error importing your Locations")
            End If
            Dim cImportBooks = New clsImportV2Books
            Dim cImportCopies = New clsImportV2Copies
            ' Copies are imported only after books succeed, and a books failure throws its own
            ' message without trying copies.
            If cImportBooks.Import(Path.Combine(sSelectedPath, FILE_BOOKS)) Then
                If Not cImportCopies.Import(Path.Combine(sSelectedPath, FILE_COPIES)) Then
                    Throw New Exception("There was an error importing your Copies")
                End If
            Else
                Throw New Exception("There was an error importing your Books ")
            End If
            Dim cImportLoans = New clsImportV2Loans
            If Not cImportLoans.Import(Path.Combine(sSelectedPath, FILE_LOANS)) Then
                Throw New Exception("There was an error importing your Loans")
            End If
            ' Refreshes the category and location filters and the display before saving.
            FillCatAndLoc(FilterString, FilterReadingLevel)
            DisplayData()
            ' A failed save is reported through the same Catch as a failed import part.
            If WriteDatabase() Then
                MsgBox("Data has been imported")
            Else
                Throw New Exception("There was an error importing your data")
            End If
        Catch ex As Exception
            ' Failures are logged and their message shown.
            cLog.AddAction(ex, MethodBase.GetCurrentMethod)
            MsgBox(ex.Message)
        End Try
    End Sub

    Public Sub mnuImportBorr_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuImportBorr.Click
        ' Only Yes starts the import.
        If MsgBox("The import file must consist of a comma-separated list with First name, surname on sequential lines. Do you want to proceed?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
            ImportBorr()
        End If
    End Sub

    Public Sub mnuImportLT_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuImportLT.Click
        Dim sImportFile As String
        ' A backup is offered only when books exist. The import goes ahead whether the backup is
        ' declined, cancelled or fails.
        If cBooks.Count > 0 Then

            If MsgBox("Do you want to backup your database before proceeding? (Recommend YES!)", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                If BackupData(DBFolder) Then
                    MsgBox("Now that you've backed up, choose your import file on the following screen.")
                Else
                    MsgBox("Backup cancelled or failed")
                End If
            End If
        End If

        ' Offers .XLS files starting in Documents. An empty result means nothing was chosen and
        ' nothing is refreshed.
        sImportFile = cFileSel.GetFile(My.Computer.FileSystem.SpecialDirectories.MyDocuments, "*.XLS")
        If sImportFile <> "" Then
            ImportLT(sImportFile)
            ' After the import, refreshes the filter lists, the totals and the visible list so new
            ' books show.
            FillCatAndLoc(FilterString, FilterReadingLevel)
            ShowFullCounts()
            ShowCurrentList()

        End If
    End Sub


    Public Sub mnuListLoans_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuListLoans.Click
        Dim frmLoanReport = New frmLoanReport
        ' The report is filled with every loan before the dialog is shown modally.
        frmLoanReport.PrepareAllLoans()
        frmLoanReport.ShowDialog()
        frmLoanReport.Close()

    End Sub


    Public Sub mnuLoans_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuLoans.Click
        Dim fLoans As Form
        ' The loans dialog is opened only when at least one borrower and at least one copy exist.
        ' Each missing prerequisite shows its own translated message and returns.
        If cBorrowers.Count = 0 Then
            MsgBox(cLang.GetTranslation("Please add one or more borrowers to the system."))
            Exit Sub
        End If
        If cBooks.CopyCount() = 0 Then
            MsgBox(cLang.GetTranslation("Please add one or more copies of books to the system."))
            Exit Sub
        End If
        fLoans = New frmLoans
        fLoans.ShowDialog()
        fLoans.Close()
        ' Redisplays the list after the dialog closes, so any loans made there show.
        ShowCurrentList()
    End Sub

    ''' <summary>
    ''' Title search on the catalogue always uses the second column of the focused row, whichever
    ''' list is shown.
    ''' </summary>
    Public Sub mnuNLATitle_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ctxTitleNLA.Click
        Dim sSearchString As String
        If ListBooks.FocusedItem IsNot Nothing Then
            sSearchString = ""
            sSearchString = ListBooks.FocusedItem.SubItems(1).Text
            sSearchString = Uri.EscapeDataString(sSearchString)
            cWWW.WebSiteVisit("http://catalogue.nla.gov.au/cgi-bin/Pwebrecon.cgi?Search_Arg=" &
                              sSearchString & "&Search_Code=TALL&PID=29394&CNT=25&HIST=1")
        End If
    End Sub

    ''' <summary>
    ''' Works like the other catalogue author search: two columns joined on the author list, the
    ''' item text on the book list, and an empty term otherwise. Only the site and query parameters
    ''' differ.
    ''' </summary>
    Public Sub mnuNLAAuthor_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ctxAuthorOnNLA.Click
        Dim sSearchString As String
        If ListBooks.FocusedItem IsNot Nothing Then
            sSearchString = ""
            If iWhichList = ShowWhat.AuthorList Then
                sSearchString = ListBooks.FocusedItem.SubItems(1).Text & " " & ListBooks.FocusedItem.Text
            ElseIf iWhichList = ShowWhat.BookList Then
                sSearchString = ListBooks.FocusedItem.Text
            End If
            sSearchString = Uri.EscapeDataString(sSearchString)
            cWWW.WebSiteVisit("http://catalogue.nla.gov.au/cgi-bin/Pwebrecon.cgi?Search_Arg=" & sSearchString &
                              "&Search_Code=PNAM&SL=None&PID=12945&CNT=25&HIST=1")
        End If
    End Sub

    ''' <summary>
    ''' Title search uses the item text. WebUtility.UrlEncode turns spaces into "+", so "War and
    ''' Peace" is sent as "War+and+Peace", where EscapeDataString would give "War%20and%20Peace".
    ''' </summary>
    Public Sub mnuTitleLT_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ctxTitleLT.Click
        Dim sSearchString As String
        If ListBooks.FocusedItem IsNot Nothing Then
            sSearchString = ""
            sSearchString = ListBooks.FocusedItem.Text
            sSearchString = Net.WebUtility.UrlEncode(sSearchString)
            cWWW.WebSiteVisit("http://www.librarything.com/search_works.php?searchbox=" & sSearchString & "&Search=Search")
        End If
    End Sub

    ''' <summary>
    ''' On the book list this author search takes the second column, while the two catalogue author
    ''' searches take the item text there.
    ''' </summary>
    Public Sub mnuAuthorLT_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ctxAuthorOnLT.Click
        Dim sSearchString As String
        If ListBooks.FocusedItem IsNot Nothing Then

            sSearchString = ""
            If iWhichList = ShowWhat.AuthorList Then
                sSearchString = ListBooks.FocusedItem.SubItems(1).Text & " " & ListBooks.FocusedItem.Text
            ElseIf iWhichList = ShowWhat.BookList Then
                sSearchString = ListBooks.FocusedItem.SubItems(1).Text
            End If
            sSearchString = Net.WebUtility.UrlEncode(sSearchString)
            cWWW.WebSiteVisit("http://www.librarything.com/search_works.php?searchbox=" & sSearchString & "&Search=Search")
        End If
    End Sub


    Public Sub mnuAbout_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuAbout.Click
        ShowAbout()
    End Sub

    Public Sub mnuAuthors_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        FillAuthorGrid(-1)
    End Sub

    Public Sub mnuBookLabels_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuBookLabels.Click


        Dim frmBookBarcodes = New frmBookBarcodes
        frmBookBarcodes.ShowDialog()
        frmBookBarcodes.Close()
    End Sub

    Public Sub mnuBooks_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        FillBookGrid()
    End Sub

    Public Sub mnuBorrowers_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        FillBorrowerGrid()
    End Sub

    Public Sub mnuCategories_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        FillCatGrid()
    End Sub

    Public Sub mnuCheckUpdate_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuCheckUpdate.Click
        CheckForUpdate(False)
    End Sub

    Public Sub mnuExit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuExit.Click
        ExitProgram()
    End Sub

    Public Sub mnuExport_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuExport.Click
        Export()
    End Sub


    ''' <summary>
    ''' Writes one comma-separated line per copy to Copies.txt in DBFolder. Books are walked in
    ''' collection order, and each book is enumerated for its copies.
    ''' </summary>
    Public Sub mnuExportCopies_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuExportCopies.Click
        Dim oBook As clsBook
        Dim oCopy As clsCopy
        Dim sFile As String

        ' Any runtime error jumps to ErrHandler, which closes files and reports a generic message.
        On Error GoTo ErrHandler
        sFile = Path.Combine(DBFolder, "Copies.txt")
        Dim oOut = cFile.OpenOutputUnicodeStream(sFile)
        ' The header names seven columns in the order the fields are written below; the first six
        ' are the ones Import Copies reads.
        oOut.WriteLine("ID, BookID, Date, Price, LoanType, Location, Barcode")
        For Each oBook In cBooks
            For Each oCopy In oBook
                oOut.Write(oCopy.ID & ",")
                oOut.Write(oCopy.BookID & ",")
                ' The date as text in the current culture, which Import Copies converts back.
                oOut.Write(CStr(oCopy.DateAcquired) & ",")
                ' Str always writes a "." for the decimals, as Val reads them.
                oOut.Write(Trim(Str(oCopy.Price)) & ",")
                ' LoanType is written as its integer value.
                oOut.Write(CInt(oCopy.LoanType) & ",")
                oOut.Write(oCopy.LocationID & ",")
                ' Barcode is the last field and ends the line.
                oOut.WriteLine(oCopy.Barcode)
            Next
        Next oBook
        oOut.Close()
        MsgBox(cLang.GetTranslation("Data for copies saved to copies.txt"))
        Exit Sub
ErrHandler:
        FileClose() ' Close files if error occurred.
        ' The stream is closed only if it was opened before the error.
        If oOut IsNot Nothing Then oOut.Close()
        MsgBox(cLang.GetTranslation("Error during export"))
        Exit Sub
    End Sub

    ''' <summary>
    ''' Replaces all books, publishers, authors, categories, loans and borrowers with generated
    ''' data. It creates 2000 publishers, 50 categories, 5000 authors and 15000 books, each book
    ''' linked at random to one author, one category and one publisher.
    ''' </summary>
    Public Sub mnuGenRandom_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuGenRandom.Click
        If MsgBox("This will clear all data and create random books, publishers and authors. Are you sure?", MsgBoxStyle.YesNo) = MsgBoxResult.No Then
            Exit Sub
        End If
        ' The busy cursor stays on through generation and redisplay.
        BusyMouse()
        cBooks.Clear()
        cPubs.Clear()
        cAuthors.Clear()
        cCats.Clear()
        cLoans.Clear()
        cBorrowers.Clear()
        Dim oBook As clsBook
        Dim oAuthor As clsAuthor
        Dim oPub As clsPub
        Dim oCat As clsCat

        For iLoop = 1 To 2000
            oPub = New clsPub
            With oPub
                .ID = -1
                .Title = "PUB " & iLoop
            End With
            cPubs.AddPub(oPub)
        Next
        For iLoop = 1 To 50
            oCat = New clsCat
            With oCat
                .ID = -1
                .Title = "CAT " & iLoop
            End With
            cCats.AddCat(oCat)
        Next
        For iLoop = 1 To 5000
            oAuthor = New clsAuthor
            With oAuthor

                .ID = -1
                ' Two random capital initials. Rnd is in [0, 1), so Int(Rnd * 26) is 0 to 25, plus
                ' 65 gives 65 to 90, which is "A" to "Z". For example, Rnd = 0.5 gives 13 + 65 =
                ' 78, "N". A result looks like "N.Q.".
                .FirstNames = Chr(Int(Rnd() * 26) + 65) & "." & Chr(Int(Rnd() * 26) + 65) & "."
                .Surname = "AUTH " & iLoop
            End With
            cAuthors.AddAuthor(oAuthor)
        Next


        For iLoop = 1 To 15000
            oBook = New clsBook
            With oBook
                .ID = -1
                .Title = "Book " & iLoop
                ' Int(Rnd * 5000) + 1 gives a 1-based index from 1 to 5000, matching the 5000
                ' authors just added. The book stores that author's ID, not the index. The
                ' category and publisher picks follow the same pattern with 50 and 2000.
                .AuthorCode = cAuthors.AuthorByIndex(Int(Rnd() * 5000) + 1).ID
                .AddCategory(cCats.CatByIndex(Int(Rnd() * 50) + 1).ID)
                .PubCode = cPubs.PubByIndex(Int(Rnd() * 2000) + 1).ID
            End With
            cBooks.AddBook(oBook)
        Next

        ShowCurrentList()
        NormalMouse()
    End Sub
    Public Sub mnuHtmlExport_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuHtmlExport.Click
        Dim sExportTo As String
        Dim iCatLoop As Short
        Dim iCat As Integer
        Dim oBook As clsBook
        Dim oPub As clsPub
        Dim oAuth As clsAuthor
        Dim sHTMLHeaderText, sHTMLFooterText, sHTMLTemplateFile, sHTMLBookTemplateText As String
        On Error GoTo ErrHandler
        ' Export walks the filtered books, so they are gathered first when another list is shown;
        ' that list stays the current one.
        If iWhichList <> ShowWhat.BookList Then
            CreateFilteredBooks()
        End If

        ' Templates are read from a Templates folder beside the program.
        sHTMLTemplateFile = My.Application.Info.DirectoryPath & "\Templates\HTMLHeaderTemplateV1.txt"
        Dim sHTMLFooterTemplateFile = My.Application.Info.DirectoryPath & "\Templates\HTMLFooterTemplateV1.txt"
        Dim sHTMLBookTemplateFile = My.Application.Info.DirectoryPath & "\Templates\HTMLBookTemplateV1.txt"

        ' Missing templates are created first, so the loads below have files to read.
        CreateTemplatesIfMissing(sHTMLTemplateFile, sHTMLFooterTemplateFile, sHTMLBookTemplateFile)

        sHTMLHeaderText = ""
        sHTMLFooterText = ""
        sHTMLBookTemplateText = ""
        cFile.LoadTextFile(sHTMLTemplateFile, sHTMLHeaderText)
        cFile.LoadTextFile(sHTMLFooterTemplateFile, sHTMLFooterText)
        cFile.LoadTextFile(sHTMLBookTemplateFile, sHTMLBookTemplateText)

        sExportTo = Path.Combine(DBFolder, "BookList.html")

        Dim oOut = cFile.OpenOutputUnicodeStream(sExportTo)
        ' If the output stream could not be opened, the export stops with no message.
        If oOut Is Nothing Then Exit Sub
        oOut.WriteLine(sHTMLHeaderText)


        ' colBooks is walked in its own order, which is why the message says the visible sort
        ' order is kept.
        For Each oLine As ListViewItem In colBooks
            ' Each row's Name holds the book ID used for the lookup.
            oBook = cBooks.BookByID(oLine.Name)
            If Not oBook.Deleted Then
                Dim sExportLine = sHTMLBookTemplateText
                oPub = cPubs.PubByID(oBook.PubCode)
                oAuth = cAuthors.AuthorByID(oBook.AuthorCode)
                Dim oAuthor2 = cAuthors.AuthorByID(oBook.SecondAuthorCode)
                ' Count -1 replaces every occurrence. CompareMethod.Text matches tokens
                ' case-insensitively, so "@@Title@@" is filled too. Text fields are HTML-encoded,
                ' so markup characters in them show as text.
                sExportLine = Replace(sExportLine, "@@title@@", System.Net.WebUtility.HtmlEncode(Trim((oBook.Title))), 1, -1, CompareMethod.Text)
                sExportLine = Replace(sExportLine, "@@OriginalTitle@@", System.Net.WebUtility.HtmlEncode(Trim((oBook.OriginalTitle))), 1, -1, CompareMethod.Text)

                sExportLine = Replace(sExportLine, "@@surname@@", System.Net.WebUtility.HtmlEncode(Trim(oAuth.Surname)), 1, -1, CompareMethod.Text)
                sExportLine = Replace(sExportLine, "@@firstnames@@", System.Net.WebUtility.HtmlEncode(Trim(oAuth.FirstNames)), 1, -1, CompareMethod.Text)

                ' With no second author the lookup gives a blank author with ID 0, so both
                ' second-author tokens become "-".
                If oAuthor2.ID > 0 Then
                    sExportLine = Replace(sExportLine, "@@2ndsurname@@", System.Net.WebUtility.HtmlEncode(Trim(oAuthor2.Surname)), 1, -1, CompareMethod.Text)
                    sExportLine = Replace(sExportLine, "@@2ndfirstnames@@", System.Net.WebUtility.HtmlEncode(Trim(oAuthor2.FirstNames)), 1, -1, CompareMethod.Text)
                Else
                    sExportLine = Replace(sExportLine, "@@2ndsurname@@", "-", 1, -1, CompareMethod.Text)
                    sExportLine = Replace(sExportLine, "@@2ndfirstnames@@", "-", 1, -1, CompareMethod.Text)
                End If

                sExportLine = Replace(sExportLine, "@@publisher@@", System.Net.WebUtility.HtmlEncode(Trim(oPub.Title)), 1, -1, CompareMethod.Text)
                ' A year of "-" is shown as "N/A". Otherwise the year is written encoded.
                If Trim(oBook.PubYear) <> "-" Then
                    sExportLine = Replace(sExportLine, "@@date@@", System.Net.WebUtility.HtmlEncode(Trim(oBook.PubYear)), 1, -1, CompareMethod.Text)
                Else
                    sExportLine = Replace(sExportLine, "@@date@@", "N/A", 1, -1, CompareMethod.Text)
                End If
                If Trim(oBook.ISBN) = "-" Then
                    sExportLine = Replace(sExportLine, "@@isbn@@", "N/A", 1, -1, CompareMethod.Text)
                Else
                    sExportLine = Replace(sExportLine, "@@isbn@@", System.Net.WebUtility.HtmlEncode(Trim(oBook.ISBN)), 1, -1, CompareMethod.Text)
                End If
                ' Cost is written as its plain string form without HTML encoding. A cost of "0" is
                ' written as "0".
                If Trim(oBook.Cost) = "0" Then
                    sExportLine = Replace(sExportLine, "@@cost@@", "0", 1, -1, CompareMethod.Text)
                Else
                    sExportLine = Replace(sExportLine, "@@cost@@", CStr(oBook.Cost), 1, -1, CompareMethod.Text)
                End If
                sExportLine = Replace(sExportLine, "@@readinglevel@@", System.Net.WebUtility.HtmlEncode(Trim(oBook.ReadingLevel)), 1, -1, CompareMethod.Text)
                sExportLine = Replace(sExportLine, "@@points@@", System.Net.WebUtility.HtmlEncode(Trim(oBook.Points)), 1, -1, CompareMethod.Text)
                ' Categories fill numbered tokens from 1 up. For example, a book with two
                ' categories fills @@cat1@@ and @@cat2@@ with their titles.
                Dim iEndLoop As Short = oBook.CatCount
                For iCatLoop = 1 To iEndLoop
                    iCat = oBook.CatByIndex(iCatLoop).ID
                    sExportLine = Replace(sExportLine, "@@cat" & CStr(iCatLoop) & "@@", System.Net.WebUtility.HtmlEncode(Trim(cCats.CatByID(iCat).Title)), 1, -1, CompareMethod.Text)
                Next
                'now blank out extra cats
                For iCatLoop = 0 To 100
                    sExportLine = Replace(sExportLine, "@@cat" & CStr(iCatLoop) & "@@", "", 1, -1, CompareMethod.Text)
                    If InStr(sExportLine, "@@cat", CompareMethod.Text) = 0 Then Exit For
                Next

                ' The date added and the format name are inserted without HTML encoding.
                sExportLine = Replace(sExportLine, "@@added@@", Trim(CStr(oBook.DateAdded)), 1, -1, CompareMethod.Text)

                sExportLine = Replace(sExportLine, "@@format@@", Trim(FormatName(oBook.BookFormat)), 1, -1, CompareMethod.Text)
                sExportLine = Replace(sExportLine, "@@language@@", System.Net.WebUtility.HtmlEncode(Trim(oBook.Language)), 1, -1, CompareMethod.Text)
                sExportLine = Replace(sExportLine, "@@callnum@@", System.Net.WebUtility.HtmlEncode(Trim(oBook.CallNum)), 1, -1, CompareMethod.Text)
                sExportLine = Replace(sExportLine, "@@pages@@", System.Net.WebUtility.HtmlEncode(Trim(oBook.Pages)), 1, -1, CompareMethod.Text)
                sExportLine = Replace(sExportLine, "@@Desc@@", System.Net.WebUtility.HtmlEncode(Trim(oBook.Desc)), 1, -1, CompareMethod.Text)

                oOut.WriteLine(sExportLine)
            End If
        Next oLine
        'write out footer
        oOut.WriteLine(sHTMLFooterText)
        oOut.Close()
        ' Opens the finished file with its associated program.
        cFile.RunFile(sExportTo)
        MsgBox(cLang.GetTranslation("List exported to") & " " & sExportTo & vbCr & cLang.GetTranslation("(Sort order will the same as that used in the visible list.)"))
        Exit Sub
ErrHandler:
        FileClose() ' Close files if error occurred.
        If oOut IsNot Nothing Then oOut.Close()
        cLog.AddAction(Err.Description, MethodBase.GetCurrentMethod)
        MsgBox(cLang.GetTranslation("Error during export"))
        Exit Sub
        Resume Next
    End Sub

    Public Sub mnuImport_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuImport.Click
        Import()
    End Sub

    Public Sub mnuImportCopies_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuImportCopies.Click
        ImportCopies()
    End Sub

    Public Sub mnuLocations_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuLocations.Click
        ' The locations dialog is modal. Afterwards, pending location changes are saved and the
        ' location list is reloaded.
        Dim frmLocations As New frmLocations()
        frmLocations.ShowDialog()
        cLocations.SaveIfNeeded()
        LoadLocationsIntoList(True)
    End Sub

    Public Sub mnuLookup_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuLookup.Click
    End Sub
End Class
