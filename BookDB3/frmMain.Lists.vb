Imports System.ComponentModel
Imports System.IO
Imports LibLorbeto
Imports LibLorbetoWin
Imports LibLorbetoWin.Globals
Imports JALVEREN
Imports SYRIRA

Partial Friend Class frmMain
    Inherits System.Windows.Forms.Form

    ' Variables for the Books tab

    ' Variables to hold book titles, authors and publishers
    '  in a collection


    Public Sub mnuManual_Click(eventSender As Object, eventArgs As EventArgs) Handles mnuManual.Click

        ' The help file is chosen by the language name: a current language whose name contains "ñ"
        ' (text comparison, so case is ignored) opens the Spanish help page. Any other language
        ' opens the default index page.
        If InStr(1, cLang.CurrentLanguage, "ñ", CompareMethod.Text) > 0 Then
            cHelp.ShowHelpFile(My.Application.Info.DirectoryPath & "\Help\Spanish\Ayuda.html")
        Else
            cHelp.ShowHelpFile(My.Application.Info.DirectoryPath & "\Help\index.htm")
        End If

    End Sub

    Public Sub mnuOverdue_Click(eventSender As Object, eventArgs As EventArgs) Handles mnuOverdue.Click
        ' The loan report is shown modally, so Close only runs after the user dismisses it.
        ' PrepareOverdue must run before ShowDialog so the report already holds its data when it
        ' appears.
        Dim cLoanReport As frmLoanReport

        cLoanReport = New frmLoanReport

        cLoanReport.PrepareOverdue()
        cLoanReport.ShowDialog()
        cLoanReport.Close()
    End Sub


    Public Sub mnuPrintData_Click(eventSender As Object, eventArgs As EventArgs) Handles mnuPrintData.Click
        PrintVisible()
    End Sub

    ''' <summary>
    ''' This handler has no Handles clause, so it only runs if wired up elsewhere. It passes -1 to
    ''' FillPubGrid, where the combine handlers pass the surviving publisher's ID.
    ''' </summary>
    Public Sub mnuPub_Click(eventSender As Object, eventArgs As EventArgs)
        FillPubGrid(-1)
    End Sub

    Public Sub mnuStats_Click(eventSender As Object, eventArgs As EventArgs) Handles mnuStats.Click
        Dim BookCount As Integer
        Dim CopyCount As Integer
        Dim TotalValue As Double

        ' The busy cursor covers the count, the value total and the copy count, which walk the
        ' whole book collection. NormalMouse must follow before the message box appears.
        cSubs.BusyMouse()
        BookCount = cBooks.Count
        TotalValue = cBooks.CalcTotalValue()
        CopyCount = cBooks.CopyCount()
        cSubs.NormalMouse()

        ' The value is shown with two decimals, so a total of 12.5 appears as "12.50". Each label
        ' is translated separately and then joined to its number.
        MsgBox(cLang.GetTranslation("Book Records:") & " " & BookCount & vbNewLine &
               cLang.GetTranslation("Copies:") & " " & CopyCount & vbNewLine &
               cLang.GetTranslation("Total Value:") & " " & Format(TotalValue, "0.00"))
    End Sub

    Private Sub Picture1_Click()
        ShowAbout()
    End Sub

    Private Sub TimerUpdate_Tick(eventSender As Object, eventArgs As EventArgs) Handles TimerUpdate.Tick
        ' The timer switches itself off first, so the update check runs at most once each time the
        ' timer is enabled.
        TimerUpdate.Enabled = False

        ' An automatic check needs three things: the program is not view-only, auto-check is not
        ' turned off, and the updater reports that a check is due. CheckForUpdate(True) asks the
        ' updater to suppress its form for this background check.
        If Not (ViewOnly) Then
            If Not (Updater.NoAutoCheck) Then
                If Updater.DoCheckNow Then
                    CheckForUpdate(True)
                End If
            End If
        End If

    End Sub

    Private Sub TimerReadonlyRefresh_Tick(eventSender As Object, eventArgs As EventArgs) Handles TimerReadonlyRefresh.Tick
    End Sub

    Private Sub CheckForUpdate(ByVal SuppressForm As Boolean)
        If Not (ViewOnly) Then
            ' Everything the updater needs is passed in: the update URLs, the update file name,
            ' the settings folder, and this application's version and product name. It keeps none
            ' of this form's state.
            Updater.CheckForUpdate(SuppressForm, UpdateURL, DetailsURL, UpdateFilename, SettingsFolder,
                                   My.Application.Info.Version.ToString,
                                   My.Application.Info.ProductName)
        End If
    End Sub

    Private Sub txtFilter_Enter(eventSender As Object, eventArgs As EventArgs) Handles txtFilter.Enter
        txtFilter.SelectAll()
    End Sub

    Private Sub txtReadingLevel_Enter(eventSender As Object, eventArgs As EventArgs) Handles txtReadingLevel.Enter
        txtReadingLevel.SelectAll()
    End Sub

    Public Sub Updater_Finished() Handles Updater.Finished
    End Sub

    Public Sub Updater_Status(ByVal Message As String) Handles Updater.Status
    End Sub

    Public Sub Updater_InstallFile(ByVal UpdatePath As String, ByVal UpdateFilename As String) Handles Updater.InstallFile
        '  This will run once the automatic download completes.  We don't want to
        '  the application running as it may try and write to open files when it
        '  tries to install.  So save the path and execute the command once we've
        '  exited gracefully.

        Me.Hide()
        ' DoEvents lets the hidden form finish processing pending messages before shutdown begins.
        cDelay.DoEvents()
        ' Combining the folder and file name gives the full path of the downloaded installer. For
        ' example, folder "Updates" and file "setup.exe" give "Updates\setup.exe". This is stored
        ' for ExitProgram's shutdown to use.
        RunOnExit = IO.Path.Combine(UpdatePath, UpdateFilename)

        ExitProgram()
    End Sub

    Private Sub ISBNLookup()
    End Sub

    Private Sub ShowCurrentList()
        '  Figure out which list is being displayed and fill it...
        '  This is just for refresh - we don't want to lose our place...

        Select Case iWhichList
            ' Each ShowWhat value selects its grid filler. A value with no case fills nothing.
            ' Author and publisher grids get -1 where the combine handlers pass a record ID.
            Case ShowWhat.AuthorList
                FillAuthorGrid(-1)
            Case ShowWhat.BookList
                FillBookGrid()
            Case ShowWhat.PubList
                FillPubGrid(-1)
            Case ShowWhat.CatList
                FillCatGrid()
            Case ShowWhat.BorrowerList
                FillBorrowerGrid()
            Case ShowWhat.LoansList
                FillLoansGrid()
        End Select

    End Sub

    Private Sub ShowAbout()
        ' Unlike the loan report, the About form is shown modelessly, so this method returns at
        ' once.
        Dim cAbout = New frmAbout

        cAbout.HideDonate()
        cAbout.Show()
    End Sub

    Private Sub SetLibraryTick()
        ' The setting defaults to False, so the library-mode tick is only set when "LibraryVer" is
        ' stored as true.
        If cSettings.sGet("LibraryVer", False) Then
            mnuLibraryMode.Checked = True
        Else
            mnuLibraryMode.Checked = False
        End If
    End Sub

    Private Sub SetupViewOnlyForm()
        ' Hiding these commands makes the form read-only. SetupFor re-shows cmdAddNew, Import and
        ' Export only when ViewOnly is false, so this state survives tab changes.
        cmdAddNew.Visible = False
        mnuImport.Visible = False
        mnuExport.Visible = False
        mnuFile.Visible = False
        mnuUtil.Visible = False
        mnuLibrary.Visible = False
        mnuSettings.Visible = False
        mnuPrint.Visible = False

        ' A tab page can only be hidden by removing it. The Loans tab goes with it, because the
        ' ShowWhat values double as tab indexes and the Loans tab would take the Borrowers index.
        TabControl1.TabPages.Remove(tabBorr)
        ' After both removals, the remaining tab indexes still equal their ShowWhat values, which
        ' TabControl1_SelectedIndexChanged relies on.
        TabControl1.TabPages.Remove(tabLoans)
    End Sub

    Private Sub PrintBookList()
        ' The book list prints under CurrentTitle. The other lists use the caption of the tab at
        ' index iWhichList.
        PrintList(CurrentTitle, ListBooks)
    End Sub

    Private Sub PrintBorrowerList()
        ' TabPages(iWhichList) finds the right tab only because ShowWhat values double as tab
        ' indexes.
        PrintList(TabControl1.TabPages(iWhichList).Text, ListBorr)
    End Sub

    Private Sub PrintAuthorList()
        PrintList(TabControl1.TabPages(iWhichList).Text, ListAuthors)
    End Sub

    Public Sub FillCatAndLoc(ByVal CurrentFilter As String, ByVal ReadingLevel As String)
        ' Both combos are rebuilt while keeping their selections. The filter text boxes are then
        ' restored from the values passed in.
        LoadCategoriesIntoList(True)
        LoadLocationsIntoList(True)
        txtFilter.Text = CurrentFilter
        txtReadingLevel.Text = ReadingLevel
    End Sub

    Public Sub LoadCategoriesIntoList(ByVal RestoreCurrent As Boolean)
        Dim CurrentSel As String
        Dim allCats As clsCat
        Dim thisCat As clsCat

        If RestoreCurrent Then
            ' The current text is captured before Items.Clear, which would otherwise lose the
            ' selection.
            CurrentSel = cmbCategory.Text
        Else
            CurrentSel = ""
        End If

        cmbCategory.Items.Clear()
        ' DisplayMember makes the combo show each clsCat's Title, while the item itself stays the
        ' object. ReadFilters later reads its ID.
        cmbCategory.DisplayMember = "Title"

        allCats = New clsCat

        ' The "All" entry is a pseudo-category with ID -1 at index 0. ReadFilters copies -1 into
        ' FilterCatID, and BookPassesFilters skips the category test for -1.
        allCats.ID = -1
        allCats.Title = cLang.GetTranslation("All")
        cmbCategory.Items.Add(allCats)

        For Each thisCat In cCats
            cmbCategory.Items.Add(thisCat)
        Next thisCat

        If RestoreCurrent And CurrentSel.Trim <> "" Then
            ' FindStringExact returns -1 when the saved title no longer exists, which leaves no
            ' item selected. ReadFilters then treats the missing selection as -1, which means no
            ' category filter.
            cmbCategory.SelectedIndex = cmbCategory.FindStringExact(CurrentSel)
        Else
            If cmbCategory.Items.Count > 0 Then
                ' There is always at least the "All" entry, so without a restore the selection
                ' falls back to "All".
                cmbCategory.SelectedIndex = 0
            End If
        End If
    End Sub

    Public Sub LoadLocationsIntoList(ByVal RestoreCurrent As Boolean)
        Dim CurrentLoc As String
        Dim thisLoc As clsLocation
        Dim allLocs As clsLocation

        If RestoreCurrent Then
            CurrentLoc = cmbLocation.Text
        Else
            CurrentLoc = ""
        End If

        cmbLocation.Items.Clear()
        cmbLocation.DisplayMember = "Title"

        allLocs = New clsLocation

        allLocs.ID = -1
        ' The "Show All" pseudo-location has ID -1. BookPassesFilters only filters on locations
        ' when FilterLocID >= 0, so this entry disables the location test.
        allLocs.Title = cLang.GetTranslation("Show All")
        cmbLocation.Items.Add(allLocs)

        For Each thisLoc In cLocations
            cmbLocation.Items.Add(thisLoc)
        Next thisLoc

        If RestoreCurrent And CurrentLoc.Trim <> "" Then
            ' If the saved location title is gone, FindStringExact gives -1 and the combo is left
            ' unselected. ReadFilters maps that to -1 as well.
            cmbLocation.SelectedIndex = cmbLocation.FindStringExact(CurrentLoc)
        Else
            If cmbLocation.Items.Count > 0 Then
                cmbLocation.SelectedIndex = 0
            End If
        End If
    End Sub

    Private Sub ReadFilters()
        ' The selected item is read late-bound through its ID. Both combos hold only objects with
        ' an ID, either the pseudo-entry or real records. An empty selection becomes -1, meaning
        ' no filter.
        If cmbLocation.SelectedItem Is Nothing Then
            FilterLocID = -1
        Else
            FilterLocID = cmbLocation.SelectedItem.ID
        End If

        If cmbCategory.SelectedItem Is Nothing Then
            FilterCatID = -1
        Else
            FilterCatID = cmbCategory.SelectedItem.ID
        End If

        ' These fields are the single source of filter values for BookPassesFilters, AddCatToList,
        ' AddBorrToList and CreateFilteredPubs, so ReadFilters must run before those lists are
        ' rebuilt.
        FilterString = txtFilter.Text
        FilterReadingLevel = txtReadingLevel.Text

    End Sub

    Private Sub AddBooksToCategory()
        Dim selIDs As New Collection
        Dim selTitles As New Collection
        Dim CatTitle As String
        Dim CatID As Integer
        Dim BookID As Object

        ' FillSelected maps the selected rows of the virtual book list to colBooks items and
        ' collects their tag IDs. An empty selection ends the method before anything is asked.
        FillSelected(colBooks, ListBooks, selIDs, selTitles)
        If selIDs.Count = 0 Then Exit Sub

        ' The category is asked for by its title; a blank answer (or Cancel) adds nothing.
        CatTitle = Trim(InputBox(cLang.GetTranslation("Add the selected books to which category?")))
        If CatTitle = "" Then Exit Sub
        ' CatIDByTitle returns -1 when no category has that title, which is reported here instead
        ' of adding anything.
        CatID = cCats.CatIDByTitle(CatTitle)
        If CatID = -1 Then
            MsgBox(cLang.GetTranslation("There is no category of that name."))
            Exit Sub
        End If

        For Each BookID In selIDs
            ' Each selected ID is a tag string, converted back to an integer to find its book.
            ' FillBookGrid then rebuilds the list so it reflects any change in category filtering.
            cBooks.BookByID(CInt(BookID)).AddCategory(CatID)
        Next
        FillBookGrid()
    End Sub

    Private Function BackupData(ByVal SourcePath As String) As Boolean
        Dim bFailed As Boolean
        Dim cBackup As clsBackup
        Dim FileSpec As String
        Dim ToFolder As String

        On Error GoTo ErrHandler

        ' With no database loaded, the function leaves before setting its result, so it returns
        ' False.
        If Not (DatabaseLoaded) Then
            Exit Function
        End If

        ' The file list is one space-separated string that Split turns into an array. Any name
        ' added here must therefore contain no spaces.
        FileSpec = "bookdb3.ini bccomment.ini"
        FileSpec = FileSpec & " BDB3_Authors.xml"
        FileSpec = FileSpec & " BDB3_Books.xml"
        FileSpec = FileSpec & " BDB3_Borrowers.xml"
        FileSpec = FileSpec & " BDB3_Categories.xml"
        FileSpec = FileSpec & " BDB3_Loans.xml"
        FileSpec = FileSpec & " BDB3_Locations.xml"
        FileSpec = FileSpec & " BDB3_Publishers.xml"
        FileSpec = FileSpec & " SpecialBarcodeSettings.ini"
        FileSpec = FileSpec & " NormalBarcodeSettings.ini"
        FileSpec = FileSpec & " BarcodeComment.ini"

        ' The database is written first so the copied files match what is in memory.
        WriteDatabase()

        cBackup = New clsBackup
        ' The files are copied to the folder the user picks; a cancel counts as a failure.
        ToFolder = cFileSel.GetPath(cSpecialFolders.MyDocsFolder, True)
        If ToFolder = "" Then
            bFailed = True
        ElseIf Not cBackup.CopyFiles(SourcePath, Split(FileSpec, " "), ToFolder) Then
            bFailed = True
        End If

        ' The result is True only when a folder was chosen and CopyFiles succeeded.
        If Not (bFailed) Then
            BackupData = True
        Else
            BackupData = False
        End If

        Exit Function

ErrHandler:
        ' Any runtime error is logged with this method's name, and Resume Next continues at the
        ' statement after the one that failed.
        cLog.AddAction(Err.Description, System.Reflection.MethodInfo.GetCurrentMethod)
        Resume Next

    End Function

    Private Sub CreateTemplatesIfMissing(ByVal HeaderFilename As String, ByVal FooterFilename As String, ByVal BookTemplateFilename As String)
        Dim oOut As StreamWriter
        Dim i As Short

        ' Only the header file's folder is created. The footer and book template are each written
        ' only if missing, so files the user has edited are never overwritten.
        cFile.MkMissingDir((cFile.PathOnly(HeaderFilename)))

        If Not (cFile.FileExists(HeaderFilename)) Then
            cFile.WriteTextFile(HeaderFilename, "<html><body>" & vbNewLine &
                           "<font size = 4 color=blue><center><B>Book List</B></font></center><br><br>" & vbNewLine &
                           "<center>", False)
        End If

        If Not (cFile.FileExists(FooterFilename)) Then
            cFile.WriteTextFile(FooterFilename, "</center>" & vbNewLine &
                           "</body></html>", False)
        End If

        If Not (cFile.FileExists(BookTemplateFilename)) Then
            ' The book template holds @@Name@@ placeholder tokens around translated labels. If the
            ' Unicode file can't be created, the template is skipped.
            oOut = cFile.CreateOutputUnicodeFile(BookTemplateFilename)

            If oOut IsNot Nothing Then
                oOut.WriteLine("<Table border=1 cellpadding=5 width=650>")

                oOut.WriteLine("<TR><TD>")
                oOut.WriteLine(cLang.GetTranslation("Title:") & " <B>@@Title@@</B><BR>")
                oOut.WriteLine(cLang.GetTranslation("Alternate Title:") & " <B>@@OriginalTitle@@</B><BR>")
                oOut.WriteLine(cLang.GetTranslation("Published by:") & " <B>@@Publisher@@")
                oOut.WriteLine("</B> " & cLang.GetTranslation("in") & " <B>@@Date@@")
                oOut.WriteLine("</B><BR>")
                oOut.Write("ISBN: <B>")
                oOut.Write("@@ISBN@@")
                oOut.WriteLine("</B><BR>")

                oOut.Write("Cost: <B>")
                oOut.Write("@@Cost@@")
                oOut.WriteLine("</B><BR>")
                oOut.WriteLine("</TD><td>")

                oOut.WriteLine(cLang.GetTranslation("Author:") & " <B>@@Surname@@, @@FirstNames@@</B><BR>")
                oOut.WriteLine(" " & cLang.GetTranslation("And") & " <B>@@2ndSurname@@, @@2ndFirstNames@@</B><BR>")
                oOut.WriteLine(cLang.GetTranslation("Reading level:") & " <B>@@ReadingLevel@@</B><BR>")
                oOut.WriteLine(cLang.GetTranslation("Points:") & " <B>@@Points@@</B><BR>")

                oOut.WriteLine("</TD></TR>")

                oOut.WriteLine("<TR><TD colspan=2>")
                oOut.Write(cLang.GetTranslation("Category:") & " <B>")
                ' The loop writes eleven category tokens, @@CAT0@@ through @@CAT10@@. A " - "
                ' separator follows each one except when i = 10, so the last token ends the row.
                For i = 0 To 10
                    oOut.Write("@@CAT" & i & "@@ ")
                    If i < 10 Then
                        oOut.Write(" - ")
                    End If
                Next i
                oOut.Write("</B><BR>")
                oOut.Write("<HR>")
                oOut.WriteLine("@@Desc@@ &nbsp;")
                oOut.WriteLine("</TD>")

                oOut.WriteLine("</TR>")
                oOut.WriteLine("</TABLE>")
                oOut.Write("<BR><BR>")
                oOut.Close()
            End If
        End If
    End Sub

    Private Sub ctxAddBooksToCat_Click(sender As Object, e As EventArgs) Handles ctxAddBooksToCat.Click
        AddBooksToCategory()
    End Sub

    Private Sub ctxRightClick_Opening(sender As Object, e As CancelEventArgs) _
        Handles ctxRightClick.Opening
        ' Only the look-up item for the current list is made visible. Other lists leave both items
        ' as they are.
        Select Case iWhichList
            Case ShowWhat.BookList
                ctxLookUpTitle.Visible = True
            Case ShowWhat.AuthorList
                ctxLookUpAuthor.Visible = True
        End Select
    End Sub


    Private Sub TabControl1_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) _
        Handles TabControl1.SelectedIndexChanged
        ' The selected tab index is stored directly as the current list. This works because tab
        ' order matches the ShowWhat values, even after SetupViewOnlyForm removes the last two
        ' tabs.
        iWhichList = TabControl1.SelectedIndex

        ' The grid is filled first, and SetupFor then adjusts the button and menu captions for the
        ' same list.
        FillList(iWhichList)
        SetupFor(iWhichList)
    End Sub

    Private Sub FillList(ByVal iWhichList As Short)
        ' The parameter shadows the form field of the same name, so this dispatch uses the value
        ' passed in.
        Select Case iWhichList
            Case ShowWhat.AuthorList
                FillAuthorGrid(-1)
            Case ShowWhat.BookList
                FillBookGrid()
            Case ShowWhat.PubList
                FillPubGrid(-1)
            Case ShowWhat.CatList
                FillCatGrid()
            Case ShowWhat.BorrowerList
                FillBorrowerGrid()
            Case ShowWhat.LoansList
                FillLoansGrid()
        End Select
    End Sub

    Private Sub SetupFor(ByVal iWhichList As Short)
        Dim ThisType As String
        Dim LType As String

        ThisType = ""
        LType = ""

        ' In view-only mode these controls stay hidden, because this method only ever makes them
        ' visible.
        If Not (ViewOnly) Then
            cmdAddNew.Visible = True
            mnuImport.Visible = True
            mnuExport.Visible = True
        End If

        ' The Loans list matches no case, so both words stay empty and the captions are built from
        ' the bare prefixes.
        Select Case iWhichList
            Case ShowWhat.AuthorList
                ThisType = "Author"
                LType = "Authors"
            Case ShowWhat.BookList
                ThisType = "Book"
                LType = "Books"
            Case ShowWhat.PubList
                ThisType = "Publisher"
                LType = "Publishers"
            Case ShowWhat.CatList
                ThisType = "Category"
                LType = "Categories"
            Case ShowWhat.BorrowerList
                ThisType = "Borrower"
                LType = "Borrowers"
        End Select

        ' The English phrase is built first and then translated as a whole. For the book list this
        ' looks up "Add Book" and "Print Listed Books".
        cmdAddNew.Text = cLang.GetTranslation("Add " & ThisType)
        mnuImport.Text = cLang.GetTranslation("Import " & LType)
        mnuExport.Text = cLang.GetTranslation("Export " & LType)
        mnuPrintData.Text = cLang.GetTranslation("Print Listed " & LType)
    End Sub

    Private Sub AddCatToList(ByVal ThisRec As clsCat)
        If FilterString <> "" Then
            ' InStr with a text comparison is a case-insensitive substring test, so the filter
            ' "his" matches "History". The ID string serves as both the item key and its tag,
            ' which the double-click handlers use.
            If InStr(1, ThisRec.Title, FilterString, CompareMethod.Text) <> 0 Then
                ListCat.Items.Add(CStr(ThisRec.ID), ThisRec.Title, "").Tag = CStr(ThisRec.ID)
            End If
        Else
            ListCat.Items.Add(CStr(ThisRec.ID), ThisRec.Title, "").Tag = CStr(ThisRec.ID)
        End If
    End Sub

    Private Sub AddBorrToList(ByVal ThisRec As clsBorrower)
        Dim newItem As ListViewItem

        If FilterString <> "" Then
            ' A borrower is listed if the filter appears in either the surname or the first name.
            ' The row shows LastFirstClass with Contact as a sub-item.
            If InStr(1, ThisRec.Surname, FilterString, CompareMethod.Text) <> 0 Or InStr(1, ThisRec.FirstName, FilterString, CompareMethod.Text) <> 0 Then
                newItem = ListBorr.Items.Add(CStr(ThisRec.ID), ThisRec.LastFirstClass, "")
                newItem.SubItems.Add(ThisRec.Contact)
                newItem.Tag = CStr(ThisRec.ID)
            End If
        Else
            newItem = ListBorr.Items.Add(CStr(ThisRec.ID), ThisRec.LastFirstClass, "")
            newItem.SubItems.Add(ThisRec.Contact)
            newItem.Tag = CStr(ThisRec.ID)
        End If
    End Sub

    Private Sub ListAuthors_DoubleClick(sender As Object, e As EventArgs) Handles ListAuthors.DoubleClick
        ' FocusedItem is Nothing when no row has focus, so the double-click is ignored then.
        If ListAuthors.FocusedItem IsNot Nothing Then
            DisplayCurrentItem(ListAuthors.FocusedItem)
        End If
    End Sub

    Private Sub ListBorr_DoubleClick(sender As Object, e As EventArgs) Handles ListBorr.DoubleClick
        If ListBorr.FocusedItem IsNot Nothing Then
            DisplayCurrentItem(ListBorr.FocusedItem)
        End If
    End Sub

    Private Sub ListPub_DoubleClick(sender As Object, e As EventArgs) Handles ListPub.DoubleClick
        If ListPub.FocusedItem IsNot Nothing Then
            DisplayCurrentItem(ListPub.FocusedItem)
        End If
    End Sub

    Private Sub ListCat_DoubleClick(sender As Object, e As EventArgs) Handles ListCat.DoubleClick
        If ListCat.FocusedItem IsNot Nothing Then
            DisplayCurrentItem(ListCat.FocusedItem)
        End If
    End Sub

    Private Function BookPassesFilters(ByVal ThisRec As clsBook, ByVal AuthorString As String,
                               ByVal PublisherTitle As String) As Boolean
        Dim PassedFilters As Boolean
        Dim CopyIndex As Integer

        ' The books list has filters to apply.
        ' Filters may be applied to: The book name, original title,
        ' author name & surname, category, publisher, call
        ' number, ISBN and publication date

        PassedFilters = False

        ' Look for the filter in the data
        If FilterString <> "" Then
            ' A book passes this first filter if any one field contains the filter text, ignoring
            ' case. The author and publisher text come from the caller, since the book record
            ' holds only their references.
            If InStr(1, ThisRec.Title, FilterString, CompareMethod.Text) <> 0 Or
               InStr(1, ThisRec.OriginalTitle, FilterString, CompareMethod.Text) <> 0 Or
               InStr(1, AuthorString, FilterString, CompareMethod.Text) <> 0 Or
               InStr(1, PublisherTitle, FilterString, CompareMethod.Text) <> 0 Or
               InStr(1, ThisRec.CallNum, FilterString, CompareMethod.Text) <> 0 Or
               InStr(1, ThisRec.ISBN, FilterString, CompareMethod.Text) <> 0 Or
               InStr(1, ThisRec.PubYear, FilterString, CompareMethod.Text) <> 0 Then
                PassedFilters = True
            Else
                PassedFilters = False
            End If
        Else
            PassedFilters = True
        End If

        If PassedFilters Then
            If FilterReadingLevel <> "" Then
                ' Only the record's reading level is trimmed, and the match must be exact. A book
                ' at level "3 " matches the filter "3", but not "3.0".
                If Trim(ThisRec.ReadingLevel) = FilterReadingLevel Then
                    PassedFilters = True
                Else
                    PassedFilters = False
                End If
            End If
        End If

        If PassedFilters Then
            ' A category filter of -1, the "All" entry, skips this test. Otherwise the book must
            ' belong to the chosen category.
            If FilterCatID <> -1 Then
                If Not (ThisRec.InCat(FilterCatID)) Then
                    PassedFilters = False
                End If
            End If
        End If

        If PassedFilters Then
            ' Copies are numbered from 1. The book passes if any copy sits in the filtered
            ' location. For example, copies in locations 2 and 5 pass a filter of 5 on the second
            ' copy. A book with no copies fails whenever a location is chosen.
            If FilterLocID >= 0 Then
                PassedFilters = False
                For CopyIndex = 1 To ThisRec.CopyCount
                    If ThisRec.CopyByIndex(CopyIndex).LocationID = FilterLocID Then
                        PassedFilters = True
                        Exit For
                    End If
                Next CopyIndex
                If Not (PassedFilters) Then
                    PassedFilters = False
                End If
            End If
        End If

        Return PassedFilters

    End Function

    Private Sub CombineAuthors_Click(sender As Object, e As EventArgs) Handles CombineAuthors.Click
        Dim selIDs As Collection
        Dim selTitles As Collection
        Dim combinedID As Long

        ' The check is made on the list's own selection before any IDs are gathered, so fewer than
        ' two selected authors ends the method at once.
        If ListAuthors.SelectedIndices.Count < 2 Then
            MsgBox("Please select two or more authors to combine.")
            Exit Sub
        End If

        selIDs = New Collection
        selTitles = New Collection

        FillSelected(colAuthors, ListAuthors, selIDs, selTitles)

        If selIDs.Count > 0 Then
            ' Combine shows the merge form and returns the chosen surviving ID, or a value of 0 or
            ' less when nothing is chosen.
            combinedID = Combine(selIDs, selTitles)
            If combinedID > 0 Then
                ' FillSelected keyed each ID by its string, so the survivor can be removed by
                ' CStr(ID). This leaves only the authors to merge into it.
                selIDs.Remove(CStr(combinedID))

                cAuthors.Combine(selIDs, combinedID)

                ' The grid is rebuilt and given the surviving ID.
                FillAuthorGrid(combinedID)
            End If
        End If
    End Sub

    Private Sub FillSelected(ByVal cCol As Collection, ByRef aList As ListView, ByRef selIDS As Collection, ByRef selTitles As Collection)
        Dim element As Integer
        Dim One As ListViewItem

        ' Selected indices are 0-based while Collection items are 1-based, hence the +1. This only
        ' works if cCol holds items in the same order as the list's rows.
        For element = 0 To aList.SelectedIndices.Count - 1
            One = cCol.Item(aList.SelectedIndices.Item(element) + 1)
            ' Keying by the tag string lets callers remove an ID by key later. It also means two
            ' selected rows with the same tag would make Add throw.
            selIDS.Add(One.Tag, CStr(One.Tag))
            selTitles.Add(One.Text)
        Next element

    End Sub

    Private Function Combine(ByRef selIDS As Collection, ByRef selTitles As Collection) As Long
        Dim cCombine As frmCombine

        cCombine = New frmCombine()
        ' The frmCombine instance does the choosing and returns the ID; this wrapper only creates
        ' it.
        Return cCombine.Combine(selIDS, selTitles)
    End Function

    Private Sub ListAuthors_RetrieveVirtualItem(sender As Object, e As RetrieveVirtualItemEventArgs) Handles ListAuthors.RetrieveVirtualItem
        Try
            ' The virtual list asks for rows by 0-based index, and colAuthors is a 1-based
            ' Collection.
            e.Item = colAuthors.Item(e.ItemIndex + 1)
        Catch ex As Exception
            ' If the lookup fails, a placeholder row is supplied instead. It is padded with empty
            ' sub-items to the column count so every column has a cell to draw.
            e.Item = New ListViewItem("Unknown")
            While e.Item.SubItems.Count < ListAuthors.Columns.Count
                e.Item.SubItems.Add("")
            End While
        End Try
    End Sub

    Private Sub ctxCombinePub_Click(sender As Object, e As EventArgs) Handles ctxCombinePub.Click

        Dim selIDS As Collection
        Dim selTitles As Collection
        Dim combinedID As Long

        selIDS = New Collection
        selTitles = New Collection

        FillSelected(colPubs, ListPub, selIDS, selTitles)

        ' Here the selection is checked after gathering, by counting the collected titles.
        If selTitles.Count < 2 Then
            MsgBox("Please select two or more Publishers to combine.")
            Exit Sub
        End If

        combinedID = Combine(selIDS, selTitles)
        If combinedID > 0 Then
            ' The surviving publisher is removed by key, so cPubs.Combine receives only the
            ' publishers to merge into it.
            selIDS.Remove(CStr(combinedID))

            cPubs.Combine(selIDS, combinedID)
            ' ListPub is a virtual list: it is rebuilt, not edited.
            FillPubGrid(combinedID)

        End If

    End Sub

    Private Sub ListBooks_RetrieveVirtualItem(sender As Object, e As RetrieveVirtualItemEventArgs) Handles ListBooks.RetrieveVirtualItem
        Try
            ' The same 0-to-1-based mapping applies to colBooks. On a failed lookup a padded
            ' "Unknown" row is used, as in the authors list.
            e.Item = colBooks.Item(e.ItemIndex + 1)
        Catch ex As Exception
            e.Item = New ListViewItem("Unknown")
            While e.Item.SubItems.Count < ListBooks.Columns.Count
                e.Item.SubItems.Add("")
            End While
        End Try
    End Sub

    Private Sub CreateFilteredPubs()
        Dim thisPub As clsPub
        Dim pubIndex As Integer
        Dim pubItem As ListViewItem

        ' colPubs is rebuilt from scratch in cPubs order. Deleted publishers are skipped, and when
        ' a filter is set only titles containing the filter text, ignoring case, are kept.
        colPubs.Clear()
        With cPubs
            For pubIndex = 1 To .Count
                thisPub = .PubByIndex(pubIndex)

                If Not (thisPub.Deleted) Then
                    If FilterString <> "" Then
                        If InStr(1, thisPub.Title, FilterString, CompareMethod.Text) <> 0 Then
                            pubItem = New ListViewItem(thisPub.Title)
                            pubItem.Tag = CStr(thisPub.ID)
                            ' Each item is keyed by its ID string, matching its tag, so an ID can
                            ' only appear once in colPubs.
                            colPubs.Add(pubItem, CStr(pubItem.Tag))
                        End If
                    Else
                        pubItem = New ListViewItem(thisPub.Title)
                        pubItem.Tag = CStr(thisPub.ID)
                        colPubs.Add(pubItem, CStr(pubItem.Tag))
                    End If
                End If
            Next pubIndex
        End With
    End Sub

End Class
