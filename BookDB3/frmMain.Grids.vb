' Fills the main window's list views for authors, categories, borrowers and books, runs the main
' window's startup and close, and opens an editor for a double-clicked item. Each Fill method
' first sets iWhichList, then builds columns through a Setup grid method that passes headings and
' widths to SetupList. Categories and borrowers are loaded item by item; authors and books use
' virtual mode sized to a filtered collection. DisplayCurrentItem uses iWhichList to pick the
' editor and the list to refresh, so it follows whichever Fill ran last.
Imports System.IO
Imports BookDB3.frmMain.ShowWhat
Imports BookDB3.modConst
Imports BookDB3.modShared
Imports LibLorbeto
Imports LibLorbetoWin.cSubs
Imports LibLorbeto.Essentials
Imports LibLorbeto.SJFile.clsFile
Imports LibLorbetoWin.Globals.modGlobals
Imports JALVEREN
Imports JALVEREN.frmAuthor
Imports JALVEREN.frmBook
Imports JALVEREN.frmBorrower
Imports JALVEREN.frmCat
Imports JALVEREN.frmPub
Imports SYRIRA
Imports SYRIRA.modShared
Imports LibLorbetoWin
Imports LibLorbetoWin.Globals


Partial Class frmMain
    Inherits System.Windows.Forms.Form

#Region "Members"
#End Region

#Region "List_Managers"


    Private Sub FillAuthorGrid(Optional DisplayID As Integer = -1)
        ' Errors are logged and Resume Next carries on at the following statement. For example, if
        ' DisplayID is not in colAuthors, the failed lookup is logged and the method still
        ' finishes.
        On Error GoTo ErrRoutine
        ' The ShowWhat value is also used as the index of the tab page whose caption is updated
        ' below.
        iWhichList = ShowWhat.AuthorList
        SetupAuthorGrid()
        CreateFilteredAuthors()

        ' In virtual mode the list holds no items of its own. Its size comes from the filtered
        ' collection that CreateFilteredAuthors has just built.
        ListAuthors.VirtualListSize = colAuthors.Count
        ListAuthors.VirtualMode = True

        TabControl1.TabPages(iWhichList).Text = cLang.GetTranslation("Authors") & " (" & colAuthors.Count & ")"

        If DisplayID > 0 Then
            ' colAuthors is keyed by the ID as a string. The matching author's position in the
            ' list is found, and that item is focused and scrolled into view.
            ListAuthors.FocusedItem = ListAuthors.Items(ListAuthors.Items.IndexOf(colAuthors(CStr(DisplayID))))
            ListAuthors.FocusedItem.EnsureVisible()
        End If
        Exit Sub
ErrRoutine:
        cLog.AddAction(Err.Description, System.Reflection.MethodInfo.GetCurrentMethod())
        Resume Next
    End Sub

    Private Sub FillCatGrid()
        On Error GoTo ErrRoutine
        iWhichList = ShowWhat.CatList

        ' Redrawing is suspended and sorting is switched off while the list is rebuilt, so adding
        ' each item does not trigger a re-sort.
        ListCat.BeginUpdate()

        ListCat.Sorting = SortOrder.None
        ListCat.Items.Clear()

        SetupCatGrid()

        Dim n As Integer
        Dim Cat As clsCat
        ' cCats is read by a 1-based index. Deleted categories are skipped, so the caption count
        ' covers only live ones.
        For n = 1 To cCats.Count
            Cat = cCats.CatByIndex(n)
            If Cat.Deleted = False Then AddCatToList(Cat)
        Next
        TabControl1.TabPages(iWhichList).Text = cLang.GetTranslation("Categories") & " (" & ListCat.Items.Count & ")"
        ' Sorting is turned back on only after all items are in, followed by a single explicit
        ' sort.
        ListCat.Sorting = SortOrder.Ascending

        ListCat.Sort()
        ListCat.EndUpdate()

        Exit Sub
ErrRoutine:
        cLog.AddAction(Err.Description, System.Reflection.MethodInfo.GetCurrentMethod())
        Resume Next
    End Sub

    Private Sub FillBorrowerGrid()
        On Error GoTo ErrRoutine
        iWhichList = ShowWhat.BorrowerList

        ListBorr.BeginUpdate()

        ListBorr.Sorting = SortOrder.None
        ListBorr.Items.Clear()

        SetupBorrGrid()

        Dim n As Integer
        Dim Borrower As clsBorrower
        For n = 1 To cBorrowers.Count
            Borrower = cBorrowers.BorrowerByIndex(n)
            If Borrower.Deleted = False Then AddBorrToList(Borrower)
        Next
        TabControl1.TabPages(iWhichList).Text = cLang.GetTranslation("Borrowers") & " (" & ListBorr.Items.Count & ")"

        ListBorr.Sorting = SortOrder.Ascending
        ListBorr.Sort()

        ListBorr.EndUpdate()

        Exit Sub
ErrRoutine:
        cLog.AddAction(Err.Description, System.Reflection.MethodInfo.GetCurrentMethod())
        Resume Next
    End Sub
    Private Sub FillBookGrid()
        ' Column setup has its own Try block, so a failure there is logged while filtering, the
        ' count and the title still run.
        Try
            iWhichList = ShowWhat.BookList
            SetupBookGrid()
        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodInfo.GetCurrentMethod())
        End Try

        Try


            CreateFilteredBooks()
            ListBooks.VirtualListSize = colBooks.Count
            ListBooks.VirtualMode = True

            TabControl1.TabPages(iWhichList).Text = cLang.GetTranslation("Books") & " (" & colBooks.Count & ")"

            Dim sTitle As String


            Dim bNoFilters As Boolean

            ' Filters are off only when the text and reading level are both empty and both IDs are
            ' negative. For example, with English text, category "Fiction" and text "cat" matching
            ' 5 books, the title becomes "Books (Fiction, Containing: 'cat') 5 items".
            If FilterString = "" And FilterLocID < 0 And FilterCatID < 0 And FilterReadingLevel = "" Then
                sTitle = cLang.GetTranslation("Books") & ": "
                bNoFilters = True
            Else
                sTitle = cLang.GetTranslation("Books") & " ("
                bNoFilters = False
                'If it is being filtered then add it to the title

                If FilterCatID <> -1 Then
                    sTitle = sTitle & Trim(cCats.CatByID(FilterCatID).Title) & ", "
                End If

                If FilterLocID <> -1 Then
                    sTitle = sTitle & cLocations.ByID(FilterLocID).Title & ", "
                End If

                If FilterReadingLevel <> "" Then
                    ' This piece ends in " , ". The trailing ", " is still cut below, and Trim
                    ' then drops the space left behind.
                    sTitle = sTitle & cLang.GetTranslation("Reading Level") & " " & FilterReadingLevel & " , "
                End If

                If Trim(FilterString) <> "" Then
                    sTitle = sTitle & cLang.GetTranslation("Containing:") & " " & "'" & FilterString & "', "
                End If

                ' Each filter piece ends with ", ", so only the last separator is removed before
                ' the closing bracket.
                If sTitle.EndsWith(", ") Then
                    sTitle = sTitle.Substring(0, Len(sTitle) - 2)
                End If

                sTitle = Trim(sTitle) & ") "
            End If

            ' The wording depends on the count: a message for zero (worded by whether filters are
            ' on), "1 item" for one, and "N items" otherwise.
            If colBooks.Count = 0 Then
                If bNoFilters Then
                    sTitle = sTitle & " " & cLang.GetTranslation("No items")
                Else
                    sTitle = sTitle & " " & cLang.GetTranslation("No items match your filters")
                End If
            ElseIf colBooks.Count = 1 Then
                sTitle = sTitle & " 1 " & cLang.GetTranslation("item")
            Else
                sTitle = sTitle & colBooks.Count & " " & cLang.GetTranslation("items")
            End If

            ' The title is stored so that UpdateWindowTitle can build the window caption from it.
            CurrentTitle = sTitle
            UpdateWindowTitle()


        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodInfo.GetCurrentMethod())
        End Try
    End Sub

#End Region
    Private Sub frmMain_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Try


            ' The settings folder is taken from the path chosen for the settings file, and the
            ' file path is then rebuilt inside that folder.
            SettingsFolder = cFile.PathOnly(cSettingsW.AutoSettingsFile("BookDB3.ini"))
            SETTINGS_FILE = Path.Combine(SettingsFolder, "BookDB3.ini")

            Splash = New LibLorbetoWin.frmSplash(My.Resources.BookDB3Splash)

            mnuBookCards.Visible = False
            mnuImportMarc.Visible = False

            ' A value of -1 means no location or category filter, which is what FillBookGrid tests
            ' for.
            FilterLocID = -1
            FilterCatID = -1


            ' ViewOnly holds its value from before settings are read. When it is set, logging goes
            ' to a temporary file instead of the settings folder.
            If ViewOnly Then
                cLog.OverrideLogFilename(My.Computer.FileSystem.GetTempFileName)
            Else
                cLog.OverrideLogFilename(Path.Combine(SettingsFolder, "Log.txt"))
            End If
            cLog.LogEvent("Program startup", True)

            'Load settings first
            cSettings.LoadSettings(SETTINGS_FILE)

            ' This replaces ViewOnly with the stored setting; a read-only settings file then
            ' forces view-only mode regardless.
            ViewOnly = cSettings.sGet("ViewOnly", False)
            cLog.LogEvent("Setting main form size")
            cSettingsW.ReadWindowSettings("Main3", Me, True)
            If InIDE() = False Then
                mnuGenRandom.Visible = False
            End If

            If cFile.isReadOnly(SETTINGS_FILE) Then
                cLog.LogEvent("Settings file is read-only")
                ViewOnly = True
            End If

            cLog.LogEvent("Viewonly: " & ViewOnly)

            cLog.LogEvent("Loading languages")
            ' The language is set before the splash and database load, because everything after
            ' this point translates through cLang.
            cLang.SetLanguage(cSettings.sGet("langID", "English"))
            'Everything after this should use cLang to translate

            Splash.Show()
            cDelay.DoEvents()

            cLog.LogEvent("Initialising database classes")
            ' All collection classes must exist before LoadDatabase fills them.
            cAuthors = New clsAuthors : cBooks = New clsBooks : cPubs = New clsPubs : cCats = New SYRIRA.clsCats : cBorrowers = New clsBorrowers : cLoans = New clsLoans : cLocations = New clsLocations

            cLog.LogEvent("Loading database ... ")

            Dim s As String
            ' If there is no previous file, the default is Default.BookDB3 in DBFolder. If the
            ' file does not exist, nothing is loaded and no message is shown.
            s = cSettings.sGet("PreviousFile", Path.Combine(DBFolder, "Default.BookDB3"))
            'Try and open previous database
            If cFile.FileExists(s) Then
                ' On a failed load, the log is written and opened for the user, and the database
                ' is marked as not loaded.
                If LoadDatabase(s) = False Then
                    Splash.Hide()

                    MsgBox("BookDB was not able to load your database. Please check the log for error messages.")
                    cLog.WriteActionsToLog()
                    cFile.RunFile(cLog.CurrentLogFilename)

                    CurrentDatabaseFile = ""
                    DatabaseLoaded = False
                Else
                    DisplayData()
                End If
            End If

            Dim fontName As String
            fontName = Trim(cSettings.sGet("FormFont", "Verdana"))
            cFormFont.SetFormFont(Me, cUIFont.UIFont)

            cLog.LogEvent("Translating main form")
            cLang.TranslateForm(Me)
            cLog.LogEvent("Translating Updater")
            cLang.TranslateForm(Updater)

            cLog.LogEvent("Removing Splash")

            If ViewOnly = True Then
                cLog.LogEvent("Setting up program for View Only mode")
                SetupViewOnlyForm()
            End If

            ' The updater, its timer, the registration check and the server start are all skipped
            ' in view-only mode.
            If ViewOnly = False Then
                Updater = New LibLorbetoWin.frmUpdater(False)
                TimerUpdate.Enabled = True
            End If


            cLog.LogEvent("Startup complete", False)
            Splash.Hide()

            If ViewOnly = False Then
                CheckReg()
                StartServerIfWanted()
            End If
        Catch ex As Exception
            ' Any startup exception is logged and shown, and End then terminates the program.
            cLog.AddAction(ex, System.Reflection.MethodInfo.GetCurrentMethod())
            MsgBox(ex.Message)
            End
        End Try
    End Sub

    Private Sub frmMain_FormClosing(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Only a user-initiated close is intercepted. It is always cancelled here, and OKToExit
        ' decides whether ExitProgram runs; other close reasons pass through unchecked.
        If eventArgs.CloseReason = CloseReason.UserClosing Then
            eventArgs.Cancel = True
            If OKToExit() Then
                ExitProgram()
            End If
        End If
    End Sub

    Private Sub ListBooks_DoubleClick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ListBooks.DoubleClick
        If ListBooks.FocusedItem Is Nothing Then Exit Sub
        DisplayCurrentItem(ListBooks.FocusedItem)
    End Sub

    Private Sub DisplayCurrentItem(ByVal ThisItem As ListViewItem)
        Dim iID As Integer
        ' The item's Tag holds the record ID. IDs of zero or below are ignored.
        iID = CInt(ThisItem.Tag)
        If iID <= 0 Then Exit Sub
        ' The editor is chosen by iWhichList, which is set by the most recent Fill call rather
        ' than by the item passed in.
        Select Case iWhichList
            Case AuthorList
                AuthorForm = New frmAuthor
                AuthorForm.EditAuthor(iID)
                If AuthorForm.Cancelled Then Exit Sub
                FillAuthorGrid(iID)
                ListAuthors.Invalidate()

            Case BookList

                BookForm = New frmBook
                BookForm.EditBook(iID)
                ' Categories are reloaded before the Cancelled check, so this runs even when the
                ' book edit is cancelled.
                LoadCategoriesIntoList(True)
                If BookForm.Cancelled Then Exit Sub
                FillBookGrid()
                ListBooks.Invalidate()


            Case PubList
                PubForm = New frmPub
                PubForm.EditPub(iID)
                If PubForm.Cancelled Then Exit Sub
                FillPubGrid(iID)
                ListPub.Invalidate()



            Case CatList
                CatForm = New frmCat
                CatForm.EditCat(iID)
                If CatForm.Cancelled Then Exit Sub
                ' Only the edited category is replaced: the item keyed by its ID string is removed
                ' and rebuilt, rather than refilling the whole list.
                ListCat.Items.RemoveByKey(CStr(iID))
                AddCatToList(cCats.CatByID(iID))
                ListCat.Invalidate()
            Case BorrowerList
                BorrowerForm = New frmBorrower
                BorrowerForm.EditBorrower(iID)
                If BorrowerForm.Cancelled = False Then
                    ' As with categories, only the edited borrower's item is replaced, and only
                    ' when the edit was not cancelled.
                    ListBorr.Items.RemoveByKey(CStr(iID))
                    AddBorrToList(cBorrowers.BorrowerByID(iID))
                    ListBorr.Invalidate()
                End If
        End Select

        Me.BringToFront()
    End Sub

#Region "Setting up lists"

    Private Sub SetupBookGrid()
        ' Arrays are sized to MaxCols and filled from index 1. Index 0 is never read, because
        ' SetupList starts at 1.
        Dim Heading(MaxCols) As String, Widths(MaxCols) As Integer
        Heading(1) = cLang.GetTranslation("Title")
        Heading(2) = cLang.GetTranslation("Author")
        Heading(3) = cLang.GetTranslation("Publisher")
        Heading(4) = cLang.GetTranslation("Date")
        Heading(5) = cLang.GetTranslation("Edition")
        Heading(6) = cLang.GetTranslation("Format")
        Heading(7) = cLang.GetTranslation("Call Num")
        Heading(8) = cLang.GetTranslation("Subtitle")
        Heading(9) = cLang.GetTranslation("ISBN")
        Heading(10) = cLang.GetTranslation("Copies")


        Widths(1) = 330
        Widths(2) = 160
        Widths(3) = 100
        Widths(4) = 60
        Widths(5) = 70
        Widths(6) = 100
        Widths(7) = 100
        Widths(8) = 200
        Widths(9) = 100
        Widths(10) = 30

        ' The count passed must match the number of filled entries, here 10. Any entry beyond it
        ' is ignored.
        SetupList(ListBooks, Heading, Widths, 10)

    End Sub
    Private Sub SetupPubGrid()

        Dim Heading(MaxCols) As String, Widths(MaxCols) As Integer

        Heading(1) = cLang.GetTranslation("Publisher")
        Widths(1) = 180

        SetupList(ListPub, Heading, Widths, 1)

    End Sub
    Private Sub SetupCatGrid()

        Dim Heading(MaxCols) As String, Widths(MaxCols) As Integer

        Heading(1) = cLang.GetTranslation("Category")
        Widths(1) = 110

        SetupList(ListCat, Heading, Widths, 1)

    End Sub
    Private Sub SetupBorrGrid()

        Dim Heading(MaxCols) As String, Widths(MaxCols) As Integer

        Heading(1) = cLang.GetTranslation("Surname, Firstname")
        Heading(2) = cLang.GetTranslation("Contact")

        Widths(1) = 400
        Widths(2) = 200

        SetupList(ListBorr, Heading, Widths, 2)

    End Sub
    Private Sub SetupAuthorGrid()
        Dim Heading(MaxCols) As String, Widths(MaxCols) As Integer

        Heading(1) = cLang.GetTranslation("Last, First")

        Widths(1) = 200

        SetupList(ListAuthors, Heading, Widths, 1)

    End Sub
    Private Sub SetupList(ByRef aList As ListView, ByRef Heading() As String, ByRef Widths() As Integer, ByVal NumberCols As Integer)
        ' Blank columns are added until there are enough, but surplus columns are never removed,
        ' so a list keeps any extra columns it already had.
        While aList.Columns.Count < NumberCols
            aList.Columns.Add("")
        End While
        Dim n As Short
        ' Array position n maps to column n-1. For example, Heading(1) and Widths(1) go to the
        ' first column, so each array needs at least NumberCols+1 entries.
        For n = 1 To NumberCols
            aList.Columns(n - 1).Width = Widths(n)
            aList.Columns(n - 1).Text = Heading(n)
        Next
    End Sub
#End Region

End Class
