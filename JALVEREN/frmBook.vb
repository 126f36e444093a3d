' Edits or displays one book held in cBooks, chosen by CurrentID, together with its copies, loans,
' publisher, authors and categories. AddBook or EditBook clears the form, sets CurrentID and
' Editing, and then ShowBook fills every list and opens the form modally. cmdSave writes the
' fields back into the book object. ExitForm, reached from cmdAbort or the close box, drops a book
' that was newly added. LoadCopiesIntoGrid rebuilds the copy list after each copy action and ends
' in CheckItem, which sets the copy buttons from the focused row. The category and author lists
' trade selections by drag and drop, and eDraggingWhat records where a drag began so that each
' list accepts drops only from its partner.
Imports SYRIRA
Imports LibLorbeto
Imports LibLorbetoWin
Imports LibLorbetoWin.Globals

Partial Public Class frmBook
    Inherits frmGenericRecord

    ''' <summary>
    ''' Rebuilds ListCopies for book BookID with one six-column row per copy: number, barcode,
    ''' borrower, contact, date out and date due. Each item's key and Tag hold the copy ID, so the
    ''' other handlers find the copy again through FocusedItem.Name. The label under the grid then
    ''' shows the total count and either the number available or that all copies are out.
    ''' </summary>
    Private Sub LoadCopiesIntoGrid(ByVal BookID As Long)

        On Error GoTo ErrHandler

        Dim lngAvailableCopies, lngCopyCount As Integer
        ' Starts True and is cleared by the first copy found on the shelf. With no copies it stays
        ' True, but the zero-count branch below takes over before it is read.
        Dim blnAllOut As Boolean
        Dim zCpy As clsCopy
        Dim zBorrower As clsBorrower
        Dim objNewItem As ListViewItem
        Dim i As Integer

        SetupGrid()

        With cBooks.BookById(BookID)
            blnAllOut = True
            For i = 1 To .CopyCount()
                zCpy = .CopyByIndex(i)
                ' lngCopyCount counts every copy, while lngAvailableCopies counts only those on the
                ' shelf.
                lngCopyCount = lngCopyCount + 1
                With zCpy
                    ' The key CStr(ID) becomes the item's Name. The text "No.n" is only the copy's
                    ' position in this list, so the third copy reads "No.3" whatever its ID is.
                    objNewItem = ListCopies.Items.Add(CStr(zCpy.ID), "No." & lngCopyCount, "")
                    objNewItem.SubItems.Add(zCpy.Barcode)
                    objNewItem.Tag = zCpy.ID
                    ' Without this, the item's own style would apply to every sub-item, and the
                    ' red or green colour set on the due-date cell would not show.
                    objNewItem.UseItemStyleForSubItems = False

                    If .OnLoan = True Then
                        zBorrower = cBorrowers.BorrowerByID(.BorrowerID)
                        ' An ID of -1 means no borrower matched .BorrowerID, so the row shows
                        ' placeholders instead of a name and contact.
                        If zBorrower.ID = -1 Then
                            objNewItem.SubItems.Add("Unknown Borrower")
                            objNewItem.SubItems.Add("N/A")
                        Else
                            objNewItem.SubItems.Add(Trim(zBorrower.Surname) & ", " & Trim(zBorrower.FirstName) & " (" & zBorrower.ID & ")")
                            If ViewOnly = False Then
                                objNewItem.SubItems.Add(Trim(zBorrower.Contact))
                            Else
                                ' Don't reveal borrower information on read-only form
                                objNewItem.SubItems.Add("")
                            End If
                        End If

                        Dim dteDue As Date
                        objNewItem.SubItems.Add(cDateSubs.ShortFormatDate(.DateLastLent))
                        ' A negative LoanType means the loan has no due date. Otherwise LoanType
                        ' is added to the OA date, which counts in days, so a copy lent with
                        ' LoanType 14 falls due 14 days later at the same time of day.
                        If .LoanType >= 0 Then
                            dteDue = Date.FromOADate(.DateLastLent.ToOADate() + .LoanType)
                            objNewItem.SubItems.Add(cDateSubs.ShortFormatDate(dteDue))
                            ' SubItems(5) is the Date Due column, because index 0 is the item
                            ' text. The check compares against Now() including the time, so a loan
                            ' turns red as soon as its due moment has passed.
                            If dteDue < Now() Then
                                objNewItem.SubItems(5).ForeColor = Drawing.Color.DarkRed
                            Else
                                objNewItem.SubItems(5).ForeColor = Drawing.Color.DarkGreen

                            End If
                        Else
                            objNewItem.SubItems.Add("N/A")
                            objNewItem.SubItems(5).ForeColor = Drawing.Color.DarkGreen

                        End If

                    Else
                        ' The three blank sub-items give a shelf row the same column count as a
                        ' loan row, so the index of every column stays the same.
                        objNewItem.SubItems.Add(cLang.GetTranslation(OnShelfString))
                        objNewItem.SubItems.Add("")
                        objNewItem.SubItems.Add("")
                        objNewItem.SubItems.Add("")

                        blnAllOut = False
                        lngAvailableCopies = lngAvailableCopies + 1
                    End If
                End With
            Next i
        End With

        If lngCopyCount = 0 Then
            lblCopiesLabel.Text = cLang.GetTranslation("Total Copies: NONE")
            ToolTip1.SetToolTip(cmdAddCopy, "You must add a copy before you can book it in or out.")
        Else
            lblCopiesLabel.Text = cLang.GetTranslation("Total Copies:") & " " & lngCopyCount
            ToolTip1.SetToolTip(cmdAddCopy, "")

            If blnAllOut = True Then
                lblCopiesLabel.Text = lblCopiesLabel.Text & "  " & cLang.GetTranslation("(All booked out)")
            Else
                lblCopiesLabel.Text = lblCopiesLabel.Text & "  (" & lngAvailableCopies & " " & cLang.GetTranslation("available)")
            End If
        End If

        ' Sets the copy buttons from whatever row is focused after the rebuild.
        CheckItem()
        Exit Sub
ErrHandler:
        ' Resume Next carries on with the statement after the one that failed, so a bad copy can
        ' leave a row partly filled while the loop goes on.
        cLog.AddAction(Err.Description, System.Reflection.MethodBase.GetCurrentMethod())
        Resume Next
    End Sub

    ''' <summary>
    ''' Toggles the focused copy. A copy on loan is returned in cLoans and booked in. A copy on the
    ''' shelf is booked out to a borrower picked here, and a new clsLoan is recorded. Either way the
    ''' grid is reloaded at the end, so the button caption follows the copy's new state.
    ''' </summary>
    Private Sub cmdBookInOut_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdBookInOut.Click

        On Error GoTo ErrHandler

        Dim zBook As clsBook
        Dim zLoan As clsLoan
        Dim zCopy As clsCopy
        Dim zBorrower As clsBorrower
        Dim strCopyID As String
        Dim lngBorrowerID As Integer

        If ListCopies.FocusedItem Is Nothing Then Exit Sub

        ' Booking is blocked while a new book is being entered: a cancel removes it with its copies.
        If Not Editing Then
            MsgBox("Can't book items in or out whilst editing a book record")
            Exit Sub
        End If


        ' Booking out needs at least one borrower to pick, so an empty borrower list stops the
        ' whole action.
        If cBorrowers.Count = 0 Then
            MsgBox("You must add one or more borrowers before you can book copies out.")
            Exit Sub
        End If


        zBook = cBooks.BookById(CurrentID)

        ' Name holds the copy ID that LoadCopiesIntoGrid gave the item as its key.
        strCopyID = ListCopies.FocusedItem.Name


        zCopy = zBook.CopyByID(strCopyID)

        ' CopyByID gives an object with ID -1 when no copy of the book matches.
        If zCopy.ID = -1 Then
            MsgBox("Please click a copy in the list before you try to book it out.")
            Exit Sub
        Else
            If zCopy.OnLoan Then
                ' The loan is closed against this borrower and copy with the current time before
                ' the copy itself is marked as in.
                cLoans.MarkLoanAsReturned(zCopy.BorrowerID, strCopyID, Now())
                zBook.BookCopyIn(strCopyID)
            Else
                zBorrower = New clsBorrower
                ' GetBorrowerID is asked again for as long as the chosen borrower's trimmed
                ' surname is blank. A result of -1 leaves without booking anything and without
                ' reloading the grid.
                Do While cText.TrimcTrim(zBorrower.Surname) = ""
                    lngBorrowerID = GetBorrowerID()

                    If lngBorrowerID <> -1 Then
                        zBorrower = cBorrowers.BorrowerByID(lngBorrowerID)
                    Else
                        Exit Sub

                    End If
                Loop

                ' The loan record is created only if BookCopyOut reports success. If it fails,
                ' nothing is added to cLoans.
                If zBook.BookCopyOut(zCopy.ID, zBorrower.ID, Now()) Then

                    zLoan = New clsLoan
                    With zLoan
                        .BookID = CurrentID
                        .BorrowerID = zBorrower.ID
                        .CopyID = zCopy.ID
                        .DateLent = Now()
                        ' The OA date 0 is the DateReturned value given to a loan that has just
                        ' started.
                        .DateReturned = Date.FromOADate(0)
                        .ID = -1
                    End With

                    cLoans.AddLoan(zLoan)
                    ' Slip printing depends on the BorrowerSlipsEnabled setting, which is read as
                    ' False when it is not present.
                    If cSettings.sGet("BorrowerSlipsEnabled", False) Then PrintBorrowerSlip(zCopy, zBorrower, zLoan)

                End If


            End If

        End If

        LoadCopiesIntoGrid(CurrentID)
        Exit Sub
ErrHandler:
        cLog.AddAction(Err.Description, System.Reflection.MethodBase.GetCurrentMethod())
        Resume Next
    End Sub

    ''' <summary>
    ''' Removes the focused copy from the book and rebuilds the grid.
    ''' </summary>
    Private Sub cmdDeleteCopy_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdDeleteCopy.Click

        On Error GoTo ErrHandler

        Dim lngCopyID As Long

        If ListCopies.FocusedItem Is Nothing Then Exit Sub

        ' The check counts grid rows, so this button can never remove a book's last listed copy.
        If ListCopies.Items.Count <= 1 Then
            MsgBox("You can't remove the last copy.")
            Exit Sub
        End If

        ' Name holds the copy ID as text, which is converted back to a number for RemoveCopy.
        lngCopyID = CType(ListCopies.FocusedItem.Name, Long)

        cBooks.BookById(CurrentID).RemoveCopy(lngCopyID)

        LoadCopiesIntoGrid(CurrentID)
        Exit Sub
ErrHandler:
        cLog.AddAction(Err.Description, System.Reflection.MethodBase.GetCurrentMethod())
        Resume Next
    End Sub

    Private Sub cmdEditCopy_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdEditCopy.Click
        EditSelectedCopy()
    End Sub

    Private Sub ListCopies_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListCopies.DoubleClick
        EditSelectedCopy()
    End Sub

    ''' <summary>
    ''' AddCopy gets the book ID as a string, the title as currently typed and the parsed cost.
    ''' </summary>
    Private Sub cmdAddCopy_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdAddCopy.Click
        ' The new copy is offered at the book's cost.
        With New frmCopy
            .AddCopy(CStr(CurrentID), txtTitle.Text, cMath.fCur(txtCost.Text))
            .Close()
        End With

        ' Reloading the grid makes the new copy show up in the list.
        LoadCopiesIntoGrid(CurrentID)
    End Sub

    ''' <summary>
    ''' Shared by the Edit button and a double-click on a row. It opens frmCopy on the focused copy
    ''' and reloads the grid afterwards, so any changes appear.
    ''' </summary>
    Private Sub EditSelectedCopy()
        If ListCopies.FocusedItem Is Nothing Then Exit Sub

        Dim strCopyID As String
        strCopyID = ListCopies.FocusedItem.Name

        With New frmCopy
            .EditCopy(CurrentID, CInt(strCopyID))
            .Close()
        End With

        LoadCopiesIntoGrid(CurrentID)
    End Sub

    ''' <summary>
    ''' Opens the same copy dialog as editing, but afterwards only calls CheckItem and does not
    ''' rebuild the grid.
    ''' </summary>
    Private Sub cmdViewCopy_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdViewCopy.Click

        On Error GoTo ErrHandler

        If ListCopies.FocusedItem Is Nothing Then Exit Sub

        Dim strCopyID As String
        strCopyID = ListCopies.FocusedItem.Name

        With New frmCopy
            If Not ViewOnly Then .cmdSave.Enabled = False
            .EditCopy(CurrentID, CInt(strCopyID))
            .Close()
        End With


        CheckItem()
        Exit Sub
ErrHandler:
        cLog.AddAction(Err.Description, System.Reflection.MethodBase.GetCurrentMethod())
        Resume Next
    End Sub

    ''' <summary>
    ''' Clears all rows and adds only the columns that are still missing. Repeated calls on every
    ''' reload therefore never duplicate columns or reset widths that were already set. cmdViewCopy
    ''' is left alone here and is set later by CheckItem.
    ''' </summary>
    Private Sub SetupGrid()
        On Error GoTo ErrHandler


        ListCopies.Items.Clear()

        If ListCopies.Columns.Count < 1 Then ListCopies.Columns.Add("", cLang.GetTranslation("Copy"), 40)
        If ListCopies.Columns.Count < 2 Then ListCopies.Columns.Add("", cLang.GetTranslation("Barcode"), 40)
        If ListCopies.Columns.Count < 3 Then ListCopies.Columns.Add("", cLang.GetTranslation("Loaned To"), 80)
        If ListCopies.Columns.Count < 4 Then ListCopies.Columns.Add("", cLang.GetTranslation("Contact"), 40)
        If ListCopies.Columns.Count < 5 Then ListCopies.Columns.Add("", cLang.GetTranslation("Date Out"), 40)
        If ListCopies.Columns.Count < 6 Then ListCopies.Columns.Add("", cLang.GetTranslation("Date Due"), 40)

        cmdBookInOut.Enabled = False
        cmdDeleteCopy.Enabled = False
        cmdEditCopy.Enabled = False
        Exit Sub

ErrHandler:
        cLog.AddAction(Err.Description, System.Reflection.MethodBase.GetCurrentMethod())
        Resume Next
    End Sub

    Private Sub CheckItem()
        On Error GoTo ErrHandler

        Dim blnPicked As Boolean

        ' The copy buttons work on the focused copy, so they are on only while there is one.
        blnPicked = Not (ListCopies.FocusedItem Is Nothing)
        cmdBookInOut.Enabled = blnPicked
        cmdEditCopy.Enabled = blnPicked
        cmdViewCopy.Enabled = blnPicked
        cmdDeleteCopy.Enabled = blnPicked

        If Not blnPicked Then Exit Sub

        ' A copy on loan can only be booked in, and one on the shelf only booked out.
        If cBooks.BookById(CurrentID).CopyByID(CInt(ListCopies.FocusedItem.Name)).OnLoan Then
            cmdBookInOut.Text = cLang.GetTranslation(BookInCaption)
        Else
            cmdBookInOut.Text = cLang.GetTranslation(BookOutCaption)
        End If
        Exit Sub

ErrHandler:
        cLog.AddAction(Err.Description, System.Reflection.MethodBase.GetCurrentMethod())
        Resume Next
    End Sub

    ''' <summary>
    ''' On a view-only form this button is the Close button and only marks the form as cancelled.
    ''' Otherwise the title is required, and the values on screen are written straight into the book
    ''' object held by cBooks.
    ''' </summary>
    Private Sub cmdSave_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSave.Click
        On Error GoTo ErrHandler
        Dim lngPubCode As Integer
        Dim intAuthLoop As Short
        Dim zBook As clsBook
        Dim objCatItem As ListViewItem


        If ViewOnly Then
            mvarCancelled = True
            Me.Hide()
            Application.DoEvents()
            Exit Sub
        End If


        If Trim(txtTitle.Text) = "" Then
            ' Tab index 1 is the page that holds the title box, so it is brought forward before
            ' the box is flashed.
            TabControl1.TabPages(1).[Select]()
            FlashRed(txtTitle)
            txtTitle.Focus()
            Exit Sub
        End If

        zBook = cBooks.BookById(CurrentID)


        If cmbPublishers.SelectedIndex >= 0 Then
            ' The items are clsPub objects put in by FillPublishers, so SelectedItem.ID is the
            ' publisher's ID. -1 stands for no publisher.
            lngPubCode = cmbPublishers.SelectedItem.ID
        Else
            lngPubCode = -1
        End If


        With zBook
            .Title = txtTitle.Text
            ' The IDs are taken from the Tag of each author row and each category row.
            For intAuthLoop = 0 To listAuthors.Items.Count - 1
                zBook.AddAuthorID(CLng(listAuthors.Items(intAuthLoop).Tag))
            Next
            .PubCode = lngPubCode
            .OriginalTitle = txtSubtitle.Text

            For Each objCatItem In ListEditBookCat.Items
                .AddCategory(CInt(objCatItem.Tag))
            Next


            ' A blank barcode falls back to the stored one in Tag. A changed barcode goes through
            ' cBooks.ChangeBarcode, and if that returns False the box reverts. For example, with
            ' Tag "A1" and box "B2", a refused change leaves .Barcode as "A1".
            If Trim(txtBarcode.Text) = "" Then txtBarcode.Text = txtBarcode.Tag

            If txtBarcode.Text <> txtBarcode.Tag Then
                If Not cBooks.ChangeBarcode(.ID, txtBarcode.Tag, txtBarcode.Text) Then
                    txtBarcode.Text = txtBarcode.Tag
                End If
            End If

            .Barcode = txtBarcode.Text
            .Pages = txtPages.Text
            .ISBN = txtISBN.Text
            .Desc = txtDesc.Text
            .CallNum = txtCallNum.Text
            .Language = txtLanguage.Text
            .PubYear = txtPubYear.Text

            If chkEditors.CheckState = CheckState.Checked Then
                .Editors = True
            Else
                .Editors = False

            End If

            .Edition = txtEdition.Text
            .Cost = cMath.fCur(txtCost.Text)
            .ReadingLevel = txtReadingLevel.Text
            .Points = txtPoints.Text
            ' The label holds text made by ShortFormatDate, and DateValue has to parse it back
            ' into a date.
            .DateAdded = DateValue(lblAcquired.Text)

        End With

        ListCopies.Items.Clear()

        ' The collection is re-sorted because the title may have changed.
        cBooks.SortBooks()
        lblStatus.Text = cLang.GetTranslation("Saved") & " " & txtTitle.Text

        ' The form is hidden rather than closed, so ShowDialog returns to the caller while the
        ' form object stays alive. mvarCancelled is not set to True on this path.
        Me.Hide()
        Application.DoEvents()

        Exit Sub
ErrHandler:
        cLog.AddAction(Err.Description, System.Reflection.MethodBase.GetCurrentMethod())
        Resume Next
    End Sub

    Private Sub frmBook_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

        On Error GoTo ErrHandler

        Me.Icon = My.Resources.BookDB3
        ' Window and column settings are restored before the read-only changes and the
        ' translation.
        cSettingsW.ReadWindowSettings("Book", Me, True)
        cSettingsW.ReadColumnSettings("Copies", ListCopies)

        ' The Contents tab is removed every time the form loads.
        TabControl1.TabPages.Remove(Contents)

        If ViewOnly Then SetupReadonlyForm()

        cmdBookInOut.Enabled = False
        cmdDeleteCopy.Enabled = False
        cmdEditCopy.Enabled = False
        cmdViewCopy.Enabled = False

        cLang.TranslateForm(Me)
        Exit Sub
ErrHandler:
        cLog.AddAction(Err.Description, System.Reflection.MethodBase.GetCurrentMethod())
        Resume Next
    End Sub

    ''' <summary>
    ''' Loads the stored fields of book ID into the form and opens it through ShowBook. The call
    ''' returns only once the modal form has been hidden.
    ''' </summary>
    Public Sub EditBook(ByVal ID As Integer)
        On Error GoTo ErrHandler

        ClearForm()
        CurrentID = ID
        ' An existing book is kept when the form is abandoned.
        Editing = True

        With cBooks.BookById(ID)
            txtTitle.Text = .Title
            ' cmdSave stores this box in OriginalTitle, so it is read back from there.
            txtSubtitle.Text = .OriginalTitle
            txtISBN.Text = .ISBN
            txtPubYear.Text = .PubYear
            txtEdition.Text = .Edition
            txtPages.Text = .Pages
            txtCallNum.Text = .CallNum
            txtLanguage.Text = .Language
            txtDesc.Text = .Desc
            txtReadingLevel.Text = .ReadingLevel
            txtPoints.Text = .Points
            txtCost.Text = cMath.fFormat(.Cost)
            ' Tag keeps the stored barcode, which cmdSave compares with the box.
            txtBarcode.Text = .Barcode
            txtBarcode.Tag = .Barcode
            ' The box is only ever checked here, because ClearForm has already unchecked it.
            If .Editors Then chkEditors.CheckState = CheckState.Checked
            lblAcquired.Text = cDateSubs.ShortFormatDate(.DateAdded)

            ShowBook(.PubCode)
        End With
        Exit Sub

ErrHandler:
        cLog.AddAction(Err.Description, System.Reflection.MethodBase.GetCurrentMethod())
        Resume Next
    End Sub

    Public Sub AddBook()
        On Error GoTo ErrHandler

        Dim zBook As clsBook

        ClearForm()
        ' The blank book joins cBooks before the dialog opens, so its authors, categories and
        ' copies can be set on it. ExitForm removes it again if the add is abandoned.
        zBook = New clsBook
        cBooks.AddBook(zBook)
        CurrentID = zBook.ID
        Editing = False

        ' -1 leaves no publisher selected in the list.
        ShowBook(-1)
        Exit Sub

ErrHandler:
        cLog.AddAction(Err.Description, System.Reflection.MethodBase.GetCurrentMethod())
        Resume Next
    End Sub

    ''' <summary>
    ''' Fills the lists of the book CurrentID (publishers with PubID picked, authors, categories,
    ''' copies) and shows the form modally.
    ''' </summary>
    Private Sub ShowBook(ByVal PubID As Integer)
        ' Every list is filled from CurrentID, so CurrentID has to be set before this is called.
        FillPublishers(PubID)
        FillAllAuthors()
        FillAuthorList(CurrentID)
        FillAllCategories()
        LoadBookCategories()
        LoadCopiesIntoGrid(CurrentID)

        ShowDialog()
    End Sub

    ''' <summary>
    ''' The items are the publishers themselves, shown by title, so cmdSave reads SelectedItem.ID.
    ''' With no publisher of PubID nothing is selected, and cmdSave then stores -1.
    ''' </summary>
    Private Sub FillPublishers(ByVal PubID As Integer)
        Dim objPub As clsPub
        Dim objSelected As clsPub = Nothing

        cmbPublishers.Items.Clear()
        cmbPublishers.DisplayMember = "Title"

        For Each objPub In cPubs.colPubs
            cmbPublishers.Items.Add(objPub)
            If objPub.ID = PubID Then objSelected = objPub
        Next

        cmbPublishers.SelectedItem = objSelected
    End Sub

    ''' <summary>
    ''' Resets the fields to the defaults for a new book. Cost becomes "0.00", reading level and
    ''' points become "-", and the acquired date becomes today.
    ''' </summary>
    Private Sub ClearForm()
        On Error GoTo ErrHandler

        txtIllust.Text = ""
        txtDesc.Text = ""
        txtISBN.Text = ""
        txtCallNum.Text = ""
        txtPubYear.Text = ""
        txtTitle.Text = ""
        chkEditors.CheckState = CheckState.Unchecked
        txtCost.Text = "0.00"
        txtReadingLevel.Text = "-"
        txtPoints.Text = "-"
        txtSubtitle.Text = ""
        txtEdition.Text = ""
        txtPages.Text = ""
        txtLanguage.Text = ""
        txtBarcode.Text = ""
        txtBarcode.Tag = ""

        cmbPublishers.DataSource = Nothing

        lblAcquired.Text = cDateSubs.ShortFormatDate(Now())
        Exit Sub

ErrHandler:
        cLog.AddAction(Err.Description, System.Reflection.MethodBase.GetCurrentMethod())
        Resume Next

    End Sub

    ''' <summary>
    ''' Window and column settings are saved on every close. A close started by the user is
    ''' cancelled and sent through ExitForm, so the form is only hidden and a newly added book is
    ''' dropped. Closes for any other reason go ahead.
    ''' </summary>
    Private Sub frmBook_FormClosing(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        cSettingsW.StoreWindowSettings("Book", Me)
        cSettingsW.StoreColumnSettings("Copies", ListCopies)

        If eventArgs.CloseReason = CloseReason.UserClosing Then
            eventArgs.Cancel = True
            ExitForm()
        End If

    End Sub

    Private Sub lblAcquired_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lblAcquired.Click

        Dim lStagingDate As DateTime

        Try
            ' The date dialog opens on the date currently in the label.
            lStagingDate = cGetDate.GetDate(cLang.GetTranslation("Enter date acquired"), DateValue(lblAcquired.Text))
            ' A returned date whose OA value converts to zero is taken as no choice, and the label
            ' is left unchanged.
            If CLng(lStagingDate.ToOADate) <> 0 Then
                lblAcquired.Text = cDateSubs.ShortFormatDate(lStagingDate)
            End If
        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod())
        End Try

    End Sub

    ''' <summary>
    ''' Fills both category lists with the book's categories, using the title as text and the ID as
    ''' Tag. When CurrentID is zero or negative, both lists stay empty.
    ''' </summary>
    Private Sub LoadBookCategories()
        Dim i As Integer

        ListMainBookCat.Items.Clear()
        ListEditBookCat.Items.Clear()

        If CurrentID > 0 Then
            With cBooks.BookById(CurrentID)
                For i = 1 To .CatCount
                    With .CatByIndex(i)
                        ListMainBookCat.Items.Add(.Title).Tag = .ID
                        ListEditBookCat.Items.Add(.Title).Tag = .ID
                    End With
                Next i
            End With
        End If
    End Sub

    Private Sub FillAllCategories()
        Dim objCat As clsCat

        ' Layout is suspended while the list is refilled. Each item's key and Tag hold the
        ' category ID.
        ListAllCat.SuspendLayout()
        ListAllCat.Items.Clear()

        For Each objCat In cCats.colCats
            With ListAllCat.Items.Add(CStr(objCat.ID), objCat.Title, "")
                .Tag = objCat.ID
            End With
        Next
        ListAllCat.ResumeLayout()
    End Sub

    ''' <summary>
    ''' Hides the editing controls, removes the Categories tab and makes the title boxes read-only.
    ''' cmdSave takes the "Close" role through its ViewOnly branch.
    ''' </summary>
    Private Sub SetupReadonlyForm()

        On Error GoTo ErrHandler

        cmdAbort.Visible = False
        cmdSave.Text = "Close"
        TabControl1.TabPages.Remove(TabCategories)
        cmdAddCopy.Visible = False
        cmdEditCopy.Visible = False
        cmdDeleteCopy.Visible = False
        cmdBookInOut.Visible = False
        txtTitle.ReadOnly = True
        txtSubtitle.ReadOnly = True

        Exit Sub
ErrHandler:
        cLog.AddAction(Err.Description, System.Reflection.MethodBase.GetCurrentMethod())
        Resume Next
    End Sub

    Private Sub PrintBorrowerSlip(ByRef Copy As clsCopy, ByRef Borrower As clsBorrower, ByRef Loan As clsLoan)

        MsgBox("Not available in this version")

    End Sub

    ''' <summary>
    ''' Outside view-only mode, a book that is not being edited was added by AddBook, so it is
    ''' removed from cBooks again. Changes already made directly on a book, such as categories or
    ''' authors dropped in, are not undone here.
    ''' </summary>
    Private Sub ExitForm()
        If Not ViewOnly Then
            If Not Editing Then
                cBooks.RemoveBookByID(CurrentID)
            End If
        End If

        mvarCancelled = True
        Me.Hide()
        Application.DoEvents()
    End Sub

    Private Sub cmdAbort_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdAbort.Click
        ExitForm()
    End Sub

    Private Sub cmdAddPublisher_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdAddPublisher.Click
        Dim frmNewPub As New frmPub

        frmNewPub.AddPub()
        ' The list is refilled only after a save, and the new publisher is picked.
        If frmNewPub.Cancelled = False Then FillPublishers(CInt(frmNewPub.EnteredID))
    End Sub

    Private Sub cmdAmazonTitle_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdAmazonTitle.Click
        ' Searches for the title text as it stands in the box, whether or not it has been saved.
        cAmazon.SeekOnAmazon(txtTitle.Text, True, AssociatesID)
    End Sub

    Private Sub cmdAmazonAuthor_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdAmazonAuthor.Click
        ' The button sits under the book's own authors and searches for the one focused there.
        If listAuthors.FocusedItem Is Nothing Then Exit Sub
        cAmazon.SeekOnAmazon(listAuthors.FocusedItem.Text, True, AssociatesID)
    End Sub

    Private Sub cmdAddCat_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAddCat.Click
        On Error GoTo ErrHandler

        ' After each saved category the dialog reopens and the full category list is refilled. The
        ' loop ends when the user cancels.
        With New frmCat

            Do
                .AddCat()
                If .Cancelled = False Then FillAllCategories()
            Loop Until .Cancelled = True
        End With

        Exit Sub
ErrHandler:
        cLog.AddAction(Err.Description, System.Reflection.MethodBase.GetCurrentMethod())
        Resume Next
    End Sub

    Private Sub ListEditBookCat_ItemDrag(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemDragEventArgs) Handles ListEditBookCat.ItemDrag
        ' PickedCat marks the drag as coming from the book's categories, so only
        ' ListAllCat_DragEnter will accept it.
        eDraggingWhat = DraggingWhatEnum.PickedCat

        Dim objItem As ListViewItem
        Dim arrCatList(ListEditBookCat.SelectedItems.Count - 1) As String
        Dim j As Integer = 0

        For Each objItem In ListEditBookCat.SelectedItems
            ' Category titles, not IDs, are carried, and the drop handlers turn them back into IDs
            ' with CatIDByTitle.
            arrCatList(j) = objItem.Text
            j = j + 1
        Next

        DoDragDrop(arrCatList, DragDropEffects.Move)
    End Sub

    Private Sub ListEditBookCat_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles ListEditBookCat.DragDrop
        ' Adds each dropped category to the book object right away and then reloads both category
        ' lists. A title that no category matches gives -1 and is skipped.
        Dim arrCatList() As String = e.Data.GetData("System.String[]"), i As Integer, lngCatID As Long

        For i = 0 To arrCatList.Length() - 1
            lngCatID = cCats.CatIDByTitle(arrCatList(i))

            If lngCatID <> -1 Then
                cBooks.BookById(CurrentID).AddCategory(CInt(lngCatID))
            End If
        Next i

        LoadBookCategories()
    End Sub

    Private Sub ListEditBookCat_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles ListEditBookCat.DragEnter
        ' Only a drag that started in ListAllCat is accepted here.
        If eDraggingWhat <> DraggingWhatEnum.AllCat Then
            e.Effect = DragDropEffects.None
            Exit Sub
        End If

        If e.Data.GetDataPresent("System.String[]") Then
            e.Effect = DragDropEffects.Copy
        Else
            e.Effect = DragDropEffects.None
        End If
    End Sub

    ''' <summary>
    ''' A category dropped back onto the full list is removed from the book right away, and the
    ''' book's category lists are reloaded.
    ''' </summary>
    Private Sub ListAllCat_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles ListAllCat.DragDrop
        Dim arrCatList() As String = e.Data.GetData("System.String[]"), i As Integer, lngCatID As Long

        For i = 0 To arrCatList.Length() - 1
            lngCatID = cCats.CatIDByTitle(arrCatList(i))
            cBooks.BookById(CurrentID).RemoveCategory(CInt(lngCatID))
        Next i

        LoadBookCategories()
    End Sub

    Private Sub ListAllCat_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles ListAllCat.DragEnter
        ' Only a drag that started in the book's category list is accepted here.
        If eDraggingWhat <> DraggingWhatEnum.PickedCat Then
            e.Effect = DragDropEffects.None
            Exit Sub
        End If

        If e.Data.GetDataPresent("System.String[]") Then
            e.Effect = DragDropEffects.Move
        Else
            e.Effect = DragDropEffects.None
        End If
    End Sub

    Private Sub ListAllCat_ItemDrag(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemDragEventArgs) Handles ListAllCat.ItemDrag
        eDraggingWhat = DraggingWhatEnum.AllCat

        Dim objItem As ListViewItem
        Dim arrCatList(ListAllCat.SelectedItems.Count - 1) As String
        Dim j As Integer = 0

        For Each objItem In ListAllCat.SelectedItems
            arrCatList(j) = objItem.Text
            j = j + 1
        Next

        DoDragDrop(arrCatList, DragDropEffects.Copy)
    End Sub

    Private Sub listAllAuthors_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles listAllAuthors.DragDrop
        Try
            ' The dropped strings are parsed as author IDs. A string that is not a number raises
            ' an error, which is logged, and the remaining IDs are not processed.
            Dim arrAuthList() As String = e.Data.GetData("System.String[]"), i As Integer, lngAuthorID As Long

            For i = 0 To arrAuthList.Length() - 1
                lngAuthorID = CLng(arrAuthList(i))
                cBooks.BookById(CurrentID).RemoveAuthorID(lngAuthorID)
            Next i
            FillAuthorList(CurrentID)
        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod())
        End Try
    End Sub

    Private Sub listAllAuthors_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles listAllAuthors.DragEnter
        If eDraggingWhat <> DraggingWhatEnum.PickedAuthors Then
            e.Effect = DragDropEffects.None
            Exit Sub
        End If

        ' A view-only form refuses the drop, so its authors cannot be removed.
        If ViewOnly = False And e.Data.GetDataPresent("System.String[]") Then
            e.Effect = DragDropEffects.Move
        Else
            e.Effect = DragDropEffects.None
        End If
    End Sub

    Private Sub listAllAuthors_DragOver(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles listAllAuthors.DragOver
    End Sub

    Private Sub listAllAuthors_ItemDrag(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemDragEventArgs) Handles listAllAuthors.ItemDrag
        ' colSelectedAuthors holds list indexes. Each row's Tag gives the author ID, which is sent
        ' as a string. With nothing selected, ReDim makes an empty array and an empty drag is
        ' started.
        Dim arrAuthList() As String, lngLoopCounter As Integer, intListIndex As Integer

        Try
            eDraggingWhat = DraggingWhatEnum.AllAuthors
            ReDim arrAuthList(colSelectedAuthors.Count - 1)
            lngLoopCounter = 0

            For Each intListIndex In colSelectedAuthors
                arrAuthList(lngLoopCounter) = CStr(listAllAuthors.Items(intListIndex).Tag)
                lngLoopCounter = lngLoopCounter + 1
            Next intListIndex

            DoDragDrop(arrAuthList, DragDropEffects.Copy)
        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod())
        End Try
    End Sub

End Class
