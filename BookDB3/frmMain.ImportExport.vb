Imports SYRIRA
Imports LibLorbetoWin
Imports LibLorbetoWin.Globals
Imports LibLorbetoWin.cSubs
Imports System.IO
Imports JALVEREN
Imports JALVEREN.modShared
Imports LibLorbeto
Partial Friend Class frmMain
    Inherits System.Windows.Forms.Form

    Private Sub Export()

        On Error GoTo oops
        'Export to CSV
        Dim auth As clsAuthor
        Dim borr As clsBorrower
        Dim pub As clsPub
        Dim bk As clsBook
        Dim cat As clsCat
        Dim FileName As String = ""
        Dim strmData As StreamWriter
        Dim i As Integer, idx As Integer
        Dim sCats As String
        Dim CurDir As String
        CurDir = FileSystem.CurDir()

        Select Case iWhichList
            Case ShowWhat.AuthorList
                FileName = Path.Combine(CurDir, "ShowWhat.AuthorList.txt")
                ' Only the author list is written through the ASCII stream; the other lists use
                ' the Unicode stream.
                strmData = cFile.OpenOutputAsciiStream(FileName)
                For i = 1 To cAuthors.Count
                    auth = cAuthors.AuthorByIndex(i)
                    ' The loop stops at the first author whose ID is zero or less, so any authors
                    ' after it are not exported. The publisher, borrower and category exports stop
                    ' the same way.
                    If auth.ID <= 0 Then Exit For
                    If Not auth.Deleted Then
                        strmData.WriteLine(CsvField(auth.Surname) & "," & CsvField(auth.FirstNames))
                    End If
                Next
                strmData.Close()
            Case ShowWhat.BookList
                FileName = Path.Combine(CurDir, "BookList.txt")
                strmData = cFile.OpenOutputUnicodeStream(FileName)
                'order of these fields has to follow same as import function in ImportCSV module
                strmData.Write("Title,Surname,FirstNames,2ndSurname,2ndFirstNames,Publisher,")
                strmData.Write("Categories,ISBN,Description,Published,")
                strmData.Write("Date Added,Format,")
                strmData.WriteLine("Cost,Readinglevel,OriginalTitle,Language,CallNum,Pages")
                For i = 1 To cBooks.Count
                    bk = cBooks.BookByIndex(i)
                    ' Book export skips records whose ID is not positive and goes on to the next
                    ' one, unlike the other lists, which stop at the first such record.
                    If bk.ID > 0 Then
                        If Not bk.Deleted Then
                            strmData.Write(CsvField(bk.Title) & ",")
                            auth = cAuthors.AuthorByID(bk.AuthorCode)
                            strmData.Write(CsvField(auth.Surname) & ",")
                            strmData.Write(CsvField(auth.FirstNames) & ",")
                            auth = cAuthors.AuthorByID(CInt(bk.SecondAuthorCode))
                            ' With no second author the lookup gives a blank author with ID 0. Two
                            ' blank fields are then written so the publisher and later fields stay
                            ' in the columns the import expects.
                            If auth.ID > 0 Then
                                strmData.Write(CsvField(auth.Surname) & ",")
                                strmData.Write(CsvField(auth.FirstNames) & ",")
                            Else
                                strmData.Write(",")
                                strmData.Write(",")
                            End If
                            pub = cPubs.PubByID(bk.PubCode)
                            strmData.Write(CsvField(pub.Title) & ",")
                            ' Every category but the last is followed by ";" and all go in one
                            ' field. Example: 3 categories gives "A;B;C", none gives "".
                            sCats = ""
                            For idx = 1 To bk.CatCount() - 1
                                sCats = sCats & cCats.CatByID(bk.CatByIndex(idx).ID).Title & ";"
                            Next
                            If bk.CatCount() > 0 Then sCats = sCats & cCats.CatByID(bk.CatByIndex(idx).ID).Title
                            strmData.Write(CsvField(sCats) & ",")
                            strmData.Write(CsvField(bk.ISBN) & ",")
                            strmData.Write(CsvField(bk.Desc) & ",")
                            strmData.Write(CsvField(bk.PubYear) & ",")
                            strmData.Write(CsvField(CStr(bk.DateAdded)) & ",")
                            strmData.Write(CsvField(CStr(bk.BookFormat)) & ",")
                            strmData.Write(CsvField(CStr(bk.Cost)) & ",")
                            strmData.Write(CsvField(bk.ReadingLevel) & ",")
                            strmData.Write(CsvField(bk.OriginalTitle) & ",")
                            strmData.Write(CsvField(bk.Language) & ",")
                            strmData.Write(CsvField(bk.CallNum) & ",")
                            strmData.WriteLine(CsvField(bk.Pages))
                        End If
                    End If
                Next
                strmData.Close()
            Case ShowWhat.PubList
                FileName = Path.Combine(CurDir, "Publist.txt")
                strmData = cFile.OpenOutputUnicodeStream(FileName)
                For i = 1 To cPubs.Count
                    pub = cPubs.PubByIndex(i)
                    If pub.ID <= 0 Then Exit For
                    If Not pub.Deleted Then
                        strmData.WriteLine(Trim(pub.Title))
                    End If
                Next
                strmData.Close()
            Case ShowWhat.BorrowerList
                FileName = Path.Combine(CurDir, "Borrowers.txt")
                strmData = cFile.OpenOutputUnicodeStream(FileName)
                For i = 1 To cBorrowers.Count
                    borr = cBorrowers.BorrowerByIndex(i)
                    If borr.ID <= 0 Then Exit For
                    If Not borr.Deleted Then
                        strmData.Write(borr.ID & ",")
                        strmData.Write(CsvField(borr.Surname) & ",")
                        strmData.WriteLine(CsvField(borr.FirstName))
                    End If
                Next
                strmData.Close()
            Case ShowWhat.CatList
                FileName = Path.Combine(CurDir, "Catlist.txt")
                strmData = cFile.OpenOutputUnicodeStream(FileName)
                For i = 1 To cCats.Count
                    cat = cCats.CatByIndex(i)
                    If cat.ID <= 0 Then Exit For
                    If Not cat.Deleted Then
                        strmData.WriteLine(Trim(cat.Title))
                    End If
                Next
                strmData.Close()
        End Select

        MsgBox(cLang.GetTranslation("List exported to") & " " & FileName, , Nothing)
        cFile.RunFile(CurDir)
        Exit Sub
' The first error is logged and shown once, and the export stops there: no success message and
' no folder opening follow.
oops:   'could be because file is open elsewhere and already locked - spreadsheet etc.
        FileClose()
        If strmData IsNot Nothing Then strmData.Close()
        cLog.AddAction(Err.Description, System.Reflection.MethodInfo.GetCurrentMethod())
        MsgBox(Err.Description)
        Exit Sub
        Resume Next
    End Sub

    ''' <summary>
    ''' One trimmed field in double quotes with inner quotes doubled, as Import CSV reads it back. A
    ''' line break inside the text becomes a space, since the import takes one record a line.
    ''' </summary>
    Private Function CsvField(ByVal Value As String) As String
        Return Chr(34) & Replace(Replace(cText.TrimcTrim(Value), vbCrLf, " "), Chr(34), Chr(34) & Chr(34)) & Chr(34)
    End Function

    Private Sub Import()

        On Error GoTo oops
        'bring in another database
        Dim sFileName As String = ""

        If iWhichList = ShowWhat.BookList Then
            ' A backup is offered only when books already exist. The import goes ahead whether the
            ' backup is declined, cancelled or fails.
            If SYRIRA.modShared.cBooks.Count > 0 Then
                If MsgBox("Do you want to backup your database before proceeding? (Recommend YES!)", MsgBoxStyle.YesNo) = vbYes Then
                    If BackupData(DBFolder) Then
                        MsgBox("Now that you've backed up, choose your import file on the following screen.", , Nothing)
                    Else
                        MsgBox("Backup cancelled or failed", , Nothing)
                    End If
                End If
            End If

            sFileName = cFileSel.GetFile(My.Computer.FileSystem.SpecialDirectories.MyDocuments, "*.CSV;*.TXT")
            If sFileName = "" Then
                Exit Sub
            End If
            ' The database is written and the list redrawn only when ImportCSV reports success.
            If ImportCSV(sFileName) Then
                WriteDatabase()
                FillCatAndLoc(FilterString, FilterReadingLevel)
                ShowFullCounts()
                ShowCurrentList()
            End If
        Else
            MsgBox(cLang.GetTranslation("Importing that item is not implemented yet."), , Nothing)
        End If

        Exit Sub

oops:
        cLog.AddAction(Err.Description, System.Reflection.MethodInfo.GetCurrentMethod())
        FileClose()
        Resume Next
    End Sub


    Private Sub ImportCopies()

        On Error GoTo oops

        Dim fname As String = cFileSel.GetFile(My.Computer.FileSystem.SpecialDirectories.MyDocuments)
        Dim lstData As String = ""
        Dim lstLine As String
        Dim Copy As clsCopy
        'now - the file from this prog is naturally 1 line 1 record
        'ID,Book,Acq,Price,Type,Loc
        Dim parts() As String
        Dim idx As Integer
        Dim BookID As Integer

        If fname = "" Then Exit Sub

        cFile.LoadTextFile(fname, lstData, False)
        ' A last line without a CRLF is given one, so it is imported too.
        If lstData <> "" And Not lstData.EndsWith(vbCrLf) Then lstData = lstData & vbCrLf
        Dim lines() As String = Split(lstData, vbCrLf)

        'cool heh - stick your copies into the database;-)
        If UBound(lines) > 0 Then
            BusyMouse()
            ' The loop stops one short of the last element, which is the empty text after the
            ' final CRLF. Copies start at element 0 because the file need have no header line; the
            ' header Export Copies writes fails to convert, and its copy goes to a throw-away blank
            ' book.
            For idx = 0 To UBound(lines, 1) - 1

                lstLine = lines(idx)
                ' Fields are split on every comma with no quote handling, so a comma inside a
                ' value moves the later fields one column along.
                parts = Split(lstLine, ",")
                Copy = New clsCopy
                Copy.ID = parts(0)
                ' Reset first, so a book field that is missing or not a number sends the copy to
                ' the throw-away blank book rather than to the previous line's book.
                BookID = 0
                BookID = parts(1)
                Copy.BookID = BookID
                Copy.DateAcquired = parts(2)
                Copy.Price = Val(parts(3))
                Copy.LoanType = Val(parts(4))
                Copy.LocationID = Val(parts(5))
                If UBound(lines) > 0 Then
                    cBooks.BookByID(BookID).AddCopy(Copy)
                End If

            Next
            NormalMouse()
        Else
            NormalMouse()
            MsgBox(cLang.GetTranslation("That file contains no data"))
        End If
        Exit Sub

' After an error (too few fields or a value that won't convert), the error is logged and execution
' resumes at the following statement of the same line. It does not skip the rest of that line.
oops:
        cLog.AddAction(Err.Description, System.Reflection.MethodInfo.GetCurrentMethod())
        Resume Next

    End Sub

    Private Sub ImportBorr()

        On Error GoTo oops

        Dim fname As String = cFileSel.GetFile(My.Computer.FileSystem.SpecialDirectories.MyDocuments, "*.csv")
        Dim lstData As String = ""
        Dim lstLine As String
        Dim Borr As clsBorrower

        'now - the file from this prog is naturally 1 line 1 record
        'last,first
        Dim parts() As String
        Dim idx As Integer

        If fname = "" Then Exit Sub


        cFile.LoadTextFile(fname, lstData, False)
        Dim lines() As String = Split(lstData, vbCrLf)

        'cool heh - stick your borrowers into the database;-)
        If UBound(lines) > 0 Then
            BusyMouse()
            ' Borrowers start at element 1, so the first line is treated as a header and skipped.
            ' The last element is the last line when the file does not end with a CRLF, else it
            ' is empty and ignored below.
            For idx = 1 To UBound(lines, 1)
                lstLine = lines(idx)
                parts = Split(lstLine, ",")
                ' Lines with fewer than two fields are ignored.
                If UBound(parts) >= 1 Then
                    ' BorrowerPresent returns -1 when no borrower matches the trimmed
                    ' "first,second" pair. Only then is a new borrower added, so re-importing the
                    ' same file adds no duplicates.
                    If cBorrowers.BorrowerPresent(Trim(parts(0)) & "," & Trim(parts(1))) = -1 Then
                        Borr = New clsBorrower
                        Borr.ID = -1
                        Borr.FirstName = Trim(parts(0))
                        Borr.Surname = Trim(parts(1))
                        cBorrowers.AddBorrower(Borr)
                    End If
                End If
            Next idx
            If iWhichList = ShowWhat.BorrowerList Then FillBorrowerGrid()
            NormalMouse()
        Else
            NormalMouse()
            MsgBox(cLang.GetTranslation("That file contains no data"))
        End If
        Exit Sub

oops:
        cLog.AddAction(Err.Description, System.Reflection.MethodInfo.GetCurrentMethod())
        Resume Next
    End Sub

    Private Sub PrintVisible()

        On Error GoTo oops

        Select Case iWhichList
            Case ShowWhat.BookList
                PrintBookList()
                Exit Sub
            Case ShowWhat.BorrowerList
                PrintBorrowerList()
                Exit Sub
            Case ShowWhat.AuthorList
                PrintAuthorList()
                Exit Sub
        End Select

        MsgBox(cLang.GetTranslation("You can only print author, book & borrower lists at this time"))
        Exit Sub

oops:
        cLog.AddAction(Err.Description, System.Reflection.MethodInfo.GetCurrentMethod())
        Resume Next

    End Sub

    Private Sub Lists_KeyUp(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles ListBooks.KeyUp, ListAuthors.KeyUp, ListPub.KeyUp, ListCat.KeyUp, ListBorr.KeyUp

        Dim KeyCode As Short = eventArgs.KeyCode

        ' In view-only mode the Delete key does nothing.
        If ViewOnly Then Exit Sub

        If KeyCode = System.Windows.Forms.Keys.Delete Then

            If eventSender.FocusedItem IsNot Nothing Then

                KeyCode = 0

                'get the id from the list items tag property
                Dim ThisID As Integer = CInt(eventSender.FocusedItem.Tag)

                ' The ID comes from the item's Tag; items with no positive ID cannot be deleted.
                If ThisID <= 0 Then Exit Sub

                Dim BK As clsBook, idx As Short
                Dim loan As clsLoan

                Select Case iWhichList
                    Case ShowWhat.BookList
                        If MsgBox(cLang.GetTranslation("Erase this book?"), MsgBoxStyle.OkCancel) = MsgBoxResult.Ok Then
                            cBooks.RemoveBookByID(ThisID)
                            FillBookGrid()
                        End If
                    Case ShowWhat.AuthorList
                        If MsgBox(cLang.GetTranslation("This will erase this author and all their books. Are you sure?"), MsgBoxStyle.OkCancel) = MsgBoxResult.Ok Then
                            ' Backwards, as each removal moves the later books down one place.
                            For idx = cBooks.Count To 1 Step -1
                                BK = cBooks.BookByIndex(idx)
                                If Not BK.Deleted And BK.ID > 0 Then
                                    ' A book is removed when the author is either its first or its
                                    ' second author.
                                    If BK.AuthorCode = ThisID Or BK.SecondAuthorCode = ThisID Then
                                        cBooks.RemoveBookByID(BK.ID)
                                    End If
                                End If
                            Next
                            cAuthors.RemoveAuthorByID(ThisID)
                            FillAuthorGrid(-1)
                        End If
                    Case ShowWhat.PubList
                        If MsgBox(cLang.GetTranslation("This will erase this publisher and all books published by them. Are you sure?"), MsgBoxStyle.OkCancel) = MsgBoxResult.Ok Then
                            ' The publisher's books are removed before the publisher record
                            ' itself, backwards, as each removal moves the later books down one place.
                            For idx = cBooks.Count To 1 Step -1
                                BK = cBooks.BookByIndex(idx)
                                If Not BK.Deleted And BK.ID > 0 Then
                                    If BK.PubCode = ThisID Then
                                        cBooks.RemoveBookByID(BK.ID)
                                    End If
                                End If
                            Next
                            cPubs.RemovePubByID(ThisID)
                            ' ListPub is a virtual list: it is rebuilt, not edited.
                            FillPubGrid(-1)
                        End If

                    Case ShowWhat.CatList
                        If MsgBox(cLang.GetTranslation("This will erase this category. Are you sure?"), MsgBoxStyle.OkCancel) = MsgBoxResult.Ok Then
                            cCats.RemoveCatByID(ThisID)
                            FillCatGrid()
                            LoadCategoriesIntoList(True)
                        End If
                    Case ShowWhat.BorrowerList

                        ' The delete is refused if any loan to this borrower is still out. Only
                        ' after that check is the whole loan history removed.
                        For Each loan In cLoans
                            If loan.OnLoan Then
                                If loan.BorrowerID = ThisID Then
                                    MsgBox(cLang.GetTranslation("You can't delete a borrower with active loans. Please return their books first."), , Nothing)
                                    Exit Sub
                                End If
                            End If
                        Next
                        If MsgBox(cLang.GetTranslation("This will erase this borrower and their entire loan history. Are you sure?"), MsgBoxStyle.OkCancel) = MsgBoxResult.Ok Then
                            'remove ALL their loans
                            For Each loan In cLoans
                                If loan.BorrowerID = ThisID Then
                                    cLoans.RemoveLoanByID(loan.ID)
                                End If
                            Next
                            cBorrowers.RemoveBorrowerByID(ThisID)
                            FillBorrowerGrid()
                        End If
                        Exit Sub
                End Select
            End If
        End If

    End Sub

    Private Function OKToExit() As Boolean

        OKToExit = True

    End Function

    Private Sub ExitProgram()

        ' Every step of shutdown is attempted even if an earlier one fails, so the program always
        ' reaches End.
        On Error Resume Next

        cSettingsW.StoreWindowSettings("Main3", Me)

        ' The form is hidden and pending messages are processed so the window goes away before the
        ' possibly slow database write.
        Me.Hide()
        cDelay.DoEvents()

        'do not run this if you are just browsing
        If WriteDatabase() = False Then

            ' This repeats until a write succeeds or the user answers No; answering No exits
            ' without saving.
            Do While True
                If MsgBox("Do you want to try again? (If you say no, your database won't be saved)", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                    If WriteDatabase() Then Exit Do
                Else
                    Exit Do
                End If
            Loop

        End If

        ' In view-only mode neither the settings nor the action log are written.
        If ViewOnly = False Then cSettings.SaveSettings(SETTINGS_FILE)

        If ViewOnly = False Then cLog.WriteActionsToLog()

        'open the browser for the online docs in the wiki.
        If ViewOnly = False Then
            If RunOnExit <> "" Then cFile.RunFile(RunOnExit)
        End If

        End

    End Sub

    Private Sub AddBook()

        'just call the form to add a book - like click context menu item
        BookForm = New frmBook

        ' The same form is reused, and the add dialog reopens after each entry until the user
        ' cancels, so several books can be added in a row. The grid is refreshed after each one.
        Do Until BookForm.Cancelled
            BookForm.AddBook()
            If Not BookForm.Cancelled Then
                'show it
                FillBookGrid()
            End If
        Loop
        ' A category made in the book dialog joins the Category filter.
        LoadCategoriesIntoList(True)

    End Sub

    Private Sub AddAuthor()

        'just call the form to add an author - like click context menu item
        AuthorForm = New frmAuthor

        Do Until AuthorForm.Cancelled
            AuthorForm.AddAuthor()
            If Not AuthorForm.Cancelled Then
                FillAuthorGrid(-1)
            End If
        Loop

    End Sub

    Private Sub AddPub()

        'just call the form to add a pub - like click context menu item
        PubForm = New frmPub

        Do Until PubForm.Cancelled
            PubForm.AddPub()
            If Not PubForm.Cancelled Then
                FillPubGrid(-1)
            End If
        Loop

    End Sub
    Private Sub AddCat()

        'just call the form to add a cat - like click context menu item
        CatForm = New frmCat

        Do Until CatForm.Cancelled
            CatForm.AddCat()
            If Not CatForm.Cancelled Then
                ' The new category is looked up by the ID the form reports and added to the list
                ' without redrawing the whole list.
                AddCatToList(cCats.CatByID(CatForm.EnteredID))
            End If
        Loop
        ' The list is redrawn once at the end, for its tab count, and the Category filter follows.
        FillCatGrid()
        LoadCategoriesIntoList(True)

    End Sub

    Private Sub AddBorr()

        'just call the form to add a borrower - like click context menu item
        BorrowerForm = New frmBorrower

        Do Until BorrowerForm.Cancelled
            BorrowerForm.AddBorrower()
            If Not BorrowerForm.Cancelled Then
                AddBorrToList(cBorrowers.BorrowerByID(BorrowerForm.EnteredID))
            End If
        Loop
        ' The list is redrawn once at the end, for its tab count.
        FillBorrowerGrid()

    End Sub

    Public Sub mnuAmazonTitle_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ctxTitleOnAmazon.Click

        Dim SeekArg As String = ""

        If ListBooks.FocusedItem Is Nothing Then Exit Sub

        ' The title is the focused row's item text.
        SeekArg = ListBooks.FocusedItem.Text
        cAmazon.SeekOnAmazon(SeekArg, True, AssociatesID)

    End Sub

    Public Sub mnuAmazonAuthor_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ctxAuthorOnAmazon.Click


        Dim SeekArg As String = ""

        If ListBooks.FocusedItem Is Nothing Then Exit Sub
        If iWhichList = ShowWhat.AuthorList Then
            ' In the author list, the search text is the second column followed by the first. In
            ' the book list, it is the Author column. For any other list the search text stays
            ' empty.
            SeekArg = ListBooks.FocusedItem.SubItems(1).Text & " " & ListBooks.FocusedItem.Text
        Else
            If iWhichList = ShowWhat.BookList Then
                SeekArg = ListBooks.FocusedItem.SubItems(1).Text
            End If
        End If

        cAmazon.SeekOnAmazon(SeekArg, True, AssociatesID)

    End Sub

    Public Sub mnuBackupData_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuBackupData.Click

        If BackupData(DBFolder) = False Then
            MsgBox(cLang.GetTranslation("Backup failed or was cancelled") & vbNewLine & cLang.GetTranslation("Hint: Ensure the backup folder is not") & " " & DBFolder & vbNewLine & cLang.GetTranslation("Ensure the backup folder is writeable (Not a CD)"), MsgBoxStyle.OkOnly, Nothing)
            Exit Sub
        End If
        MsgBox(cLang.GetTranslation("Backup complete"), MsgBoxStyle.OkOnly)

    End Sub


    Public Sub mnuBookCards_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuBookCards.Click

        MsgBox(cLang.GetTranslation("Not implemented (yet)"))

    End Sub

    Public Sub mnuBookDBWeb_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuBookDBWeb.Click

        cWWW.WebSiteVisit("http://www.bookdb-software.example/BookDB.html")

    End Sub


    Public Sub mnuCongressTitle_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ctxTitleLOC.Click

        Dim SeekArg As String = ""

        If ListBooks.FocusedItem Is Nothing Then Exit Sub

        SeekArg = ListBooks.FocusedItem.SubItems(1).Text
        ' The title is URL-encoded before it goes into the query string, so a space becomes %20.
        SeekArg = Uri.EscapeDataString(SeekArg)
        cWWW.WebSiteVisit("http://catalog.loc.gov/cgi-bin/Pwebrecon.cgi?Search_Arg=" & SeekArg & "&Search_Code=TALL&PID=29394&SEQ=20050915230207&CNT=25&HIST=1")

    End Sub

End Class
