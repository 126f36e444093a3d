Imports System.Reflection
Imports JALVEREN

''' <summary>The book dialog as the Books tab opens it: books, copies, categories and lending.</summary>
Public Class BookTests
    ''' <summary>Books tab, Add: fill answers the book dialog.</summary>
    Private Shared Sub AddBook(main As BookDB3.frmMain, fill As Action(Of frmBook))
        WhenShown(Of frmBook)(fill)
        main.cmdAddNew.PerformClick()
    End Sub

    ''' <summary>Double-click the first book: fill answers the book dialog.</summary>
    Private Shared Sub EditBook(main As BookDB3.frmMain, fill As Action(Of frmBook))
        WhenShown(Of frmBook)(fill)
        ' The raised event carries no position, so the handler has to take its row from the list's
        ' state; this uses the first row, so at least one book must be listed.
        main.ListBooks.FocusedItem = main.ListBooks.Items(0)
        ' OnDoubleClick is a protected member of the control, so the test cannot call it directly
        ' and goes through Raise.
        Raise(main.ListBooks, "OnDoubleClick", EventArgs.Empty)
    End Sub

    ''' <summary>Runs action once cond holds: for a dialog shown again, which WhenShown takes as seen.</summary>
    Private Shared Sub WhenTrue(cond As Func(Of Boolean), action As Action)
        ' This is the Windows Forms timer: Tick runs on the UI thread from whatever message loop
        ' is pumping, a modal dialog's included, so polling goes on while a dialog waits for
        ' input.
        Dim t As New Timer With {.Interval = 100}
        AddHandler t.Tick, Sub()
                               If Not cond() Then Exit Sub
                               ' The timer is stopped before action runs, because action may open
                               ' or reopen a dialog whose message loop would fire Tick again while
                               ' cond still holds and repeat the action.
                               t.Stop()
                               action()
                           End Sub
        t.Start()
    End Sub

    ''' <summary>Save, then Exit the empty dialog the main window opens again for the next book.</summary>
    Private Shared Sub SaveAndStop(b As frmBook)
        ' The watcher is set before Save so that it is already polling when the emptied dialog
        ' comes back; a visible dialog with an empty title tells the reopened one apart from b as
        ' the test filled it.
        WhenTrue(Function() b.Visible AndAlso b.txtTitle.Text = "", Sub() b.cmdAbort.PerformClick())
        b.cmdSave.PerformClick()
    End Sub

    ''' <summary>
    ''' A user's drag: the source list's ItemDrag records what is dragged (its DoDragDrop needs a real
    ''' mouse), then the target gets DragEnter and, as it accepts, DragDrop.
    ''' </summary>
    Private Shared Sub Drag(b As frmBook, what As Integer, target As Control, items As String())
        ' eDraggingWhat is private, so it is set through reflection; Enum.ToObject turns the plain
        ' integer into the field's own enum type, which SetValue needs. The tests pass 1 with the
        ' author list and 3 with the category list.
        Dim f As FieldInfo = GetType(frmBook).GetField("eDraggingWhat", BindingFlags.NonPublic Or BindingFlags.Instance)
        f.SetValue(b, [Enum].ToObject(f.FieldType, what))
        ' The items are stored under the "System.String[]" format so that a handler asking for a
        ' String array finds them; Copy and Move are both allowed, and Effect starts as None.
        Dim e As New DragEventArgs(New DataObject("System.String[]", items), 1, 0, 0, DragDropEffects.Copy Or DragDropEffects.Move, DragDropEffects.None)
        Raise(target, "OnDragEnter", e)
        ' Effect is still None unless the DragEnter handler accepted the data, so this fails when
        ' the target rejects what is dragged; DragDrop then gets the same args object.
        Assert.NotEqual(DragDropEffects.None, e.Effect)
        Raise(target, "OnDragDrop", e)
    End Sub

    ''' <summary>Add Copy, answering the copy dialog with this barcode; the messages seen go to seen.</summary>
    Private Shared Sub AddCopy(b As frmBook, barcode As String, Optional seen As List(Of String) = Nothing)
        WhenShown(Of frmCopy)(Sub(c)
                                  c.txtBarcode.Text = barcode
                                  ' The message-box answer is armed before Save, because a refused
                                  ' barcode shows its message during the click; only callers that
                                  ' pass seen expect a message.
                                  If seen IsNot Nothing Then AnswerMessageBox("OK", seen)
                                  c.cmdSave.PerformClick()
                                  ' A refused Save leaves the copy dialog open, so Exit closes it;
                                  ' otherwise the dialog is no longer visible and this is skipped.
                                  If c.Visible Then c.cmdAbort.PerformClick()
                              End Sub)
        ' The Copies tab is selected first, as a user would do before pressing Add Copy.
        b.TabControl1.SelectedTab = b.Copies
        b.cmdAddCopy.PerformClick()
    End Sub

    Private Shared Sub FocusCopy(b As frmBook)
        b.TabControl1.SelectedTab = b.Copies
        ' Both Focused and Selected are set on the first row so the copy buttons find it whichever
        ' of the two they read; the book must already have at least one copy.
        b.ListCopies.Items(0).Focused = True
        b.ListCopies.Items(0).Selected = True
    End Sub

    <Fact>
    Public Sub AddBookWithPublisherAuthorAndCategory()
        Dim main As BookDB3.frmMain = StartOnEmptyDatabase()
        Try
            Dim pub As New clsPub With {.Title = "Penguin"}
            cPubs.AddPub(pub)
            Dim au As New clsAuthor With {.Surname = "Austen", .FirstNames = "Jane"}
            cAuthors.AddAuthor(au)
            cCats.AddCat("Classic")
            AddBook(main, Sub(b)
                              b.txtTitle.Text = "Emma"
                              b.cmbPublishers.SelectedIndex = 0
                              ' The author is dragged by its ID as text, while the category below
                              ' is dragged by its title.
                              Drag(b, 1, b.listAuthors, {CStr(au.ID)})
                              Drag(b, 3, b.ListEditBookCat, {"Classic"})
                              SaveAndStop(b)
                          End Sub)
            Assert.Equal(1, cBooks.Count)
            ' BookByIndex counts from 1 here, so index 1 is the only book.
            Dim bk As clsBook = cBooks.BookByIndex(1)
            Assert.Equal("Emma", bk.Title)
            Assert.Equal(pub.ID, bk.PubCode)
            Assert.Equal(au.ID, bk.AuthorCode)
            Assert.True(bk.InCat(cCats.CatIDByTitle("Classic")))
            Assert.Equal("Emma", main.ListBooks.Items(0).Text)
            ' The second column of the book row shows the author as "Surname, FirstNames".
            Assert.Equal("Austen, Jane", main.ListBooks.Items(0).SubItems(1).Text)
        Finally
            DisposeForm(main)
        End Try
    End Sub

    <Fact>
    Public Sub EditBookSavesAndExitKeepsIt()
        Dim main As BookDB3.frmMain = StartOnEmptyDatabase()
        Try
            Dim pub As New clsPub With {.Title = "Penguin"}
            cPubs.AddPub(pub)
            AddBook(main, Sub(b)
                              b.txtTitle.Text = "Emma"
                              b.cmbPublishers.SelectedIndex = 0
                              SaveAndStop(b)
                          End Sub)
            ' The dialog's fields are copied out inside the handler while it is still open and
            ' checked only after the double-click returns.
            Dim title As String = "", pubShown As String = ""
            WhenShown(Of frmBook)(Sub(b)
                                      title = b.txtTitle.Text
                                      pubShown = b.cmbPublishers.Text
                                      b.txtPubYear.Text = "1815"
                                      b.cmdSave.PerformClick()
                                  End Sub)
            main.ListBooks.FocusedItem = main.ListBooks.Items(0)
            Raise(main.ListBooks, "OnDoubleClick", EventArgs.Empty)
            Assert.Equal("Emma", title)
            Assert.Equal("Penguin", pubShown)
            Assert.Equal("1815", cBooks.BookByIndex(1).PubYear)
            Assert.Equal(pub.ID, cBooks.BookByIndex(1).PubCode)

            ' Exit from an edit keeps the book.
            WhenShown(Of frmBook)(Sub(b) b.cmdAbort.PerformClick())
            ' FocusedItem is still the first row set above, so this opens the same book again.
            Raise(main.ListBooks, "OnDoubleClick", EventArgs.Empty)
            Assert.Equal(1, cBooks.Count)
        Finally
            DisposeForm(main)
        End Try
    End Sub

    <Fact>
    Public Sub CancelledAddLeavesNoBook()
        Dim main As BookDB3.frmMain = StartOnEmptyDatabase()
        Try
            AddBook(main, Sub(b)
                              b.txtTitle.Text = "Emma"
                              b.cmdAbort.PerformClick()
                          End Sub)
            ' Exit from a new book's dialog must leave the store with no book.
            Assert.Equal(0, cBooks.Count)
        Finally
            DisposeForm(main)
        End Try
    End Sub

    <Fact>
    Public Sub AddCopyStoresBarcodeAndLocation()
        Dim main As BookDB3.frmMain = StartOnEmptyDatabase()
        Try
            Dim rows As Integer
            AddBook(main, Sub(b)
                              b.txtTitle.Text = "Emma"
                              ' Three copies are added in turn, each AddCopy answering its own
                              ' copy dialog.
                              For Each code As String In {"B100", "B200", "B300"}
                                  AddCopy(b, code)
                              Next
                              ' The row count is read while the book dialog is still open, before
                              ' the book is saved.
                              rows = b.ListCopies.Items.Count
                              SaveAndStop(b)
                          End Sub)
            Assert.Equal(3, rows)
            Dim cp As clsCopy = cBooks.BookByIndex(1).CopyByIndex(1)
            Assert.Equal("B100", cp.Barcode)
            ' No location is chosen in the copy dialog, so the copy is expected to get the first
            ' location in cLocations.
            Assert.Equal(cLocations.ByIndex(1).ID, cp.LocationID)
        Finally
            DisposeForm(main)
        End Try
    End Sub

    <Fact>
    Public Sub EditCopySavesItsNewBarcode()
        Dim main As BookDB3.frmMain = StartOnEmptyDatabase()
        Try
            Dim shown As String = ""
            AddBook(main, Sub(b)
                              b.txtTitle.Text = "Emma"
                              AddCopy(b, "B100")
                              FocusCopy(b)
                              ' This answer is registered after AddCopy's dialog has closed, so it
                              ' only answers the dialog that Edit Copy opens.
                              WhenShown(Of frmCopy)(Sub(c)
                                                        c.txtBarcode.Text = "B200"
                                                        c.cmdSave.PerformClick()
                                                    End Sub)
                              b.cmdEditCopy.PerformClick()
                              ' Read right after the edit and before the book is saved: the row's
                              ' column 1 must already show the new barcode.
                              shown = b.ListCopies.Items(0).SubItems(1).Text
                              SaveAndStop(b)
                          End Sub)
            Assert.Equal("B200", shown)
            Assert.Equal("B200", cBooks.BookByIndex(1).CopyByIndex(1).Barcode)
        Finally
            DisposeForm(main)
        End Try
    End Sub

    <Fact>
    Public Sub ViewCopyShowsItWithSaveOff()
        Dim main As BookDB3.frmMain = StartOnEmptyDatabase()
        Try
            Dim shown As String = "", canSave As Boolean = True
            AddBook(main, Sub(b)
                              b.txtTitle.Text = "Emma"
                              AddCopy(b, "B100")
                              FocusCopy(b)
                              WhenShown(Of frmCopy)(Sub(c)
                                                        shown = c.txtBarcode.Text
                                                        canSave = c.cmdSave.Enabled
                                                        ' The view dialog is only read and then closed with
                                                        ' Exit.
                                                        c.cmdAbort.PerformClick()
                                                    End Sub)
                              b.cmdViewCopy.PerformClick()
                              SaveAndStop(b)
                          End Sub)
            Assert.Equal("B100", shown)
            Assert.False(canSave)
        Finally
            DisposeForm(main)
        End Try
    End Sub

    <Fact>
    Public Sub DeleteCopyRemovesItButNotTheLastCopy()
        Dim main As BookDB3.frmMain = StartOnEmptyDatabase()
        Try
            Dim seen As New List(Of String)
            AddBook(main, Sub(b)
                              b.txtTitle.Text = "Emma"
                              AddCopy(b, "B100")
                              AddCopy(b, "B200")
                              FocusCopy(b)
                              ' The first delete, with two copies present, is expected to go
                              ' through without a message box.
                              b.cmdDeleteCopy.PerformClick()
                              FocusCopy(b)
                              ' Armed just before the second delete, so seen holds only the
                              ' message of that press.
                              AnswerMessageBox("OK", seen)
                              b.cmdDeleteCopy.PerformClick()
                              SaveAndStop(b)
                          End Sub)
            ' Exactly one message, and B100, the focused first row, is gone while B200 stays.
            Assert.Equal({"You can't remove the last copy."}, seen)
            Assert.Equal(1, cBooks.BookByIndex(1).CopyCount)
            Assert.Equal("B200", cBooks.BookByIndex(1).CopyByIndex(1).Barcode)
        Finally
            DisposeForm(main)
        End Try
    End Sub

    <Fact>
    Public Sub SecondCopyWithBarcodeInUseIsRefused()
        Dim main As BookDB3.frmMain = StartOnEmptyDatabase()
        Try
            Dim seen As New List(Of String)
            AddBook(main, Sub(b)
                              b.txtTitle.Text = "Emma"
                              AddCopy(b, "B100")
                              ' Only the second AddCopy passes seen, so seen.Single checks that
                              ' the repeated barcode raised one message and nothing else did.
                              AddCopy(b, "B100", seen)
                              SaveAndStop(b)
                          End Sub)
            Assert.Contains("already in use", seen.Single)
            Assert.Equal(1, cBooks.BookByIndex(1).CopyCount)
        Finally
            DisposeForm(main)
        End Try
    End Sub

    <Fact>
    Public Sub TwoCategoriesInARowAndDragTheSecond()
        Dim main As BookDB3.frmMain = StartOnEmptyDatabase()
        Try
            AddBook(main, Sub(b)
                              b.txtTitle.Text = "Emma"
                              ' The category dialog opens again after each save until Exit.
                              WhenShown(Of frmCat)(Sub(c)
                                                       ' A fresh showing after a save is visible with an
                                                       ' empty title; the timer only ticks once this
                                                       ' callback hands control back to a message loop, so
                                                       ' the empty title before SF is typed is never seen.
                                                       Dim again As Func(Of Boolean) = Function() c.Visible AndAlso c.txtCatTitle.Text = ""
                                                       ' The first match is the showing after SF is saved:
                                                       ' it arms a watcher for the next showing, then saves
                                                       ' Crime; that third showing is closed with Exit.
                                                       WhenTrue(again, Sub()
                                                                           ' Armed before Crime's Save, since the outer timer
                                                                           ' has already stopped and nothing else would close
                                                                           ' the third showing.
                                                                           WhenTrue(again, Sub() c.cmdAbort.PerformClick())
                                                                           c.txtCatTitle.Text = "Crime"
                                                                           c.cmdSave.PerformClick()
                                                                       End Sub)
                                                       c.txtCatTitle.Text = "SF"
                                                       c.cmdSave.PerformClick()
                                                   End Sub)
                              b.TabControl1.SelectedTab = b.TabCategories
                              b.cmdAddCat.PerformClick()
                              ' Crime, the second category saved, is dragged onto the book.
                              Drag(b, 3, b.ListEditBookCat, {"Crime"})
                              SaveAndStop(b)
                          End Sub)
            ' Both SF and Crime are in the store.
            Assert.Equal(2, cCats.Count)
            Assert.True(cBooks.BookByIndex(1).InCat(cCats.CatIDByTitle("Crime")))
        Finally
            DisposeForm(main)
        End Try
    End Sub

    <Fact>
    Public Sub LendAndReturnCopyInOneRun()
        Dim main As BookDB3.frmMain = StartOnEmptyDatabase()
        Try
            Dim lee As New clsBorrower With {.Surname = "Lee", .FirstName = "Ann"}
            cBorrowers.AddBorrower(lee)
            Dim caption As String = "", outID As Integer
            AddBook(main, Sub(b)
                              b.txtTitle.Text = "Emma"
                              ' An empty barcode is enough for a copy that is only lent and
                              ' returned.
                              AddCopy(b, "")
                              SaveAndStop(b)
                          End Sub)
            EditBook(main, Sub(b)
                               FocusCopy(b)
                               ' The picker is answered with OK on whatever it has chosen; Lee is
                               ' the only borrower.
                               WhenShown(Of frmPickBorrower)(Sub(p) p.cmdOk.PerformClick())
                               b.cmdBookInOut.PerformClick()
                               ' The copy's ID comes from the list row's Name; OutstandingLoanID
                               ' looks up Lee's open loan of that copy.
                               outID = cLoans.OutstandingLoanID(lee.ID, CInt(b.ListCopies.Items(0).Name))
                               ' Focused again before the second press so that the button acts on
                               ' the same copy; its caption shows whether the copy is out.
                               FocusCopy(b)
                               caption = b.cmdBookInOut.Text
                               ' The second press returns the copy; no picker answer is registered
                               ' for it.
                               b.cmdBookInOut.PerformClick()
                               b.cmdSave.PerformClick()
                           End Sub)
            Dim cp As clsCopy = cBooks.BookByIndex(1).CopyByIndex(1)
            Assert.Equal("Book In", caption)
            Assert.Equal(cLoans.LoanByIndex(1).ID, outID)
            ' Once the copy is back, OutstandingLoanID gives -1 for it.
            Assert.Equal(-1, cLoans.OutstandingLoanID(lee.ID, cp.ID))
            Assert.False(cLoans.LoanByIndex(1).OnLoan)
            Assert.False(cp.OnLoan)
        Finally
            DisposeForm(main)
        End Try
    End Sub

    <Fact>
    Public Sub BorrowerPickerClosedWithXLendsNothing()
        Dim main As BookDB3.frmMain = StartOnEmptyDatabase()
        Try
            cBorrowers.AddBorrower(New clsBorrower With {.Surname = "Lee", .FirstName = "Ann"})
            Dim asked As Integer
            ' The X closes the picker; were it asked again, the second pick is taken.
            Dim t As New Timer With {.Interval = 100}
            AddHandler t.Tick, Sub()
                                   ' ToList copies the matching forms first, since closing one
                                   ' changes Application.OpenForms while it is being enumerated.
                                   For Each p As frmPickBorrower In Application.OpenForms.OfType(Of frmPickBorrower).Where(Function(x) x.Visible).ToList
                                       asked += 1
                                       ' Close stands for the X; any later ask is answered OK,
                                       ' which would both raise asked and make a loan, so the
                                       ' asserts would catch it.
                                       If asked = 1 Then p.Close() Else p.cmdOk.PerformClick()
                                   Next
                               End Sub
            AddBook(main, Sub(b)
                              b.txtTitle.Text = "Emma"
                              AddCopy(b, "")
                              SaveAndStop(b)
                          End Sub)
            EditBook(main, Sub(b)
                               FocusCopy(b)
                               ' The timer runs only around the In/Out press, so it acts on no
                               ' picker shown at any other time.
                               t.Start()
                               b.cmdBookInOut.PerformClick()
                               t.Stop()
                               b.cmdSave.PerformClick()
                           End Sub)
            Assert.Equal(1, asked)
            Assert.Equal(0, cLoans.Count)
            Assert.False(cBooks.BookByIndex(1).CopyByIndex(1).OnLoan)
        Finally
            DisposeForm(main)
        End Try
    End Sub

    <Fact>
    Public Sub DatabaseStatsCountsCopies()
        Dim main As BookDB3.frmMain = StartOnEmptyDatabase()
        Try
            Dim bk As New clsBook With {.Title = "Emma"}
            cBooks.AddBook(bk)
            ' Copies are added straight to the model, without the copy dialog; the statistics must
            ' count them.
            bk.AddCopy(New clsCopy With {.ID = 11})
            bk.AddCopy(New clsCopy With {.ID = 12})
            Dim seen As New List(Of String)
            ' Armed before the menu click so that the statistics message is captured in seen.
            AnswerMessageBox("OK", seen)
            main.mnuStats.PerformClick()
            Assert.Contains("Copies: 2", seen.Single)
        Finally
            DisposeForm(main)
        End Try
    End Sub
End Class
