Imports System.IO
Imports System.Reflection

''' <summary>Borrowers and lending as a user runs them from the main window.</summary>
Public Class LendingTests
    ''' <summary>Borrower Ann Lee and the book Emma with 14-day copies 501 and 502, through the collections.</summary>
    Private Shared Function MakeData() As clsBorrower
        ' MakeData adds the borrower straight into cBorrowers, not through a form, then adds the
        ' book through MakeBook, which tests that need no borrower also call on their own.
        Dim b As New clsBorrower With {.FirstName = "Ann", .Surname = "Lee"}
        cBorrowers.AddBorrower(b)
        MakeBook()
        Return b
    End Function

    ''' <summary>
    ''' Adds Emma with copies 501 and 502, both 14-day loans. The copy IDs are fixed so that tests
    ''' can find the copies again with cBooks.CopyByID and by key in the copies list. The book's own
    ''' ID is whatever AddBook assigns.
    ''' </summary>
    Private Shared Sub MakeBook()
        Dim bk As New clsBook With {.Title = "Emma"}
        cBooks.AddBook(bk)
        For Each id As Integer In {501, 502}
            ' Each copy takes bk.ID, which is read after AddBook has run, so it points back at the
            ' book just added.
            bk.AddCopy(New clsCopy With {.ID = id, .BookID = bk.ID, .LoanType = 14})
        Next
    End Sub

    ''' <summary>
    ''' Records a loan that was lent daysAgo days before now and is not yet returned, taking the
    ''' book ID from the copy. For example, Lend(b, 501, 20) on a 14-day copy was due 14 days after
    ''' lending, which is six days ago. Callers that want a returned loan set DateReturned on the
    ''' loan this returns.
    ''' </summary>
    Private Shared Function Lend(b As clsBorrower, copyID As Integer, daysAgo As Integer) As clsLoan
        ' Date.FromOADate(0) is the DateReturned that these loans carry while they are out. The
        ' loans tab counts such a loan and leaves out one that has been given DateReturned = Now.
        Dim l As New clsLoan With {.BorrowerID = b.ID, .BookID = cBooks.CopyByID(copyID).BookID, .CopyID = copyID,
                                   .DateLent = Now.AddDays(-daysAgo), .DateReturned = Date.FromOADate(0)}
        cLoans.AddLoan(l)
        Return l
    End Function

    ''' <summary>Raises a control's event as Windows Forms does for user input.</summary>
    Private Shared Sub Key(f As Form, k As Keys)
        ' The key-up is raised on the form itself rather than on a focused control, so the form's
        ' own KeyUp handling sees it whichever box has focus.
        Raise(f, "OnKeyUp", New KeyEventArgs(k))
    End Sub

    Private Shared Function Cells(item As ListViewItem) As String()
        ' In WinForms, SubItems(0) is the item's own text, so the array starts with the first
        ' column, e.g. {"Lee, Ann", "555-1234"} for a borrower row.
        Return item.SubItems.Cast(Of ListViewItem.ListViewSubItem).Select(Function(s) s.Text).ToArray
    End Function

    <Fact>
    Public Sub AddAndEditBorrowerFromBorrowersTab()
        Dim f As BookDB3.frmMain = StartOnEmptyDatabase()
        Try
            ' cmdAddNew is shared across tabs. With the borrowers tab selected, the click is
            ' expected to open frmBorrower, which the handler registered below waits for.
            f.TabControl1.SelectedTab = f.tabBorr
            ' Add Borrower opens the form again after each save; the second one is cancelled.
            WhenShown(Of JALVEREN.frmBorrower)(Sub(b)
                                                   b.txtFirstName.Text = "Ann"
                                                   b.txtSurname.Text = "Lee"
                                                   b.txtContact.Text = "555-1234"
                                                   b.cmdSave.PerformClick()
                                                   ' This handler is registered inside the first one,
                                                   ' after Save, so it applies to the second window
                                                   ' rather than the first. Abort closes that window
                                                   ' without adding a second borrower, which the count
                                                   ' of 1 checks.
                                                   WhenShown(Of JALVEREN.frmBorrower)(Sub(b2) b2.cmdAbort.PerformClick())
                                               End Sub)
            f.cmdAddNew.PerformClick()
            ' One borrower remains after the save and the cancel. The row shows the surname and
            ' first name joined by a comma, then the contact.
            Assert.Equal(1, cBorrowers.Count)
            Assert.Equal({"Lee, Ann", "555-1234"}, Cells(f.ListBorr.Items.Cast(Of ListViewItem).Single))

            ' The record shows the loan out and the one returned.
            Dim ann As clsBorrower = cBorrowers.BorrowerByIndex(1)
            ' Only the book is made here, since the borrower came from the form. Its copies 501
            ' and 502 are then lent to her.
            MakeBook()
            Lend(ann, 501, 1)
            ' One loan stays out (501, lent yesterday) and one is marked returned (502), so the
            ' borrower form should show one row in each list, giving "Lee/1/1".
            Lend(ann, 502, 9).DateReturned = Now
            ' shown is filled only inside the handler, with the surname and the two list counts.
            ' The assert after the double-click reads it.
            Dim shown As String = ""
            WhenShown(Of JALVEREN.frmBorrower)(Sub(b)
                                                   shown = b.txtSurname.Text & "/" & b.ListCurr.Items.Count & "/" & b.ListHist.Items.Count
                                                   b.txtContact.Text = "555-9999"
                                                   b.cmdSave.PerformClick()
                                               End Sub)
            ' The double-click is raised directly, with no mouse position, so the row to open is
            ' chosen by setting FocusedItem first.
            f.ListBorr.FocusedItem = f.ListBorr.Items(0)
            Raise(f.ListBorr, "OnDoubleClick", EventArgs.Empty)
            Assert.Equal("Lee/1/1", shown)
            ' Saving the edited contact must update the existing row rather than add one: Single
            ' would throw if there were two rows.
            Assert.Equal({"Lee, Ann", "555-9999"}, Cells(f.ListBorr.Items.Cast(Of ListViewItem).Single))
        Finally
            DisposeForm(f)
        End Try
    End Sub

    <Fact>
    Public Sub LoansAndReturnsBooksTwoCopiesOutWithF12ThenIn()
        Dim f As BookDB3.frmMain = StartOnEmptyDatabase()
        Try
            ' All lending and returning below goes through one frmLoans session opened by
            ' mnuLoans, for borrower b and the copies 501 and 502.
            Dim b As clsBorrower = MakeData()
            ' Both start at -1 so that a handler that never ran cannot match the expected 2 and 1.
            Dim lentOut As Integer = -1, offeredAgain As Integer = -1
            WhenShown(Of JALVEREN.frmLoans)(Sub(l)
                                                ' F4 comes before the lending steps, and F8 further
                                                ' down comes before the return steps. Each copy ID
                                                ' is typed and entered in turn.
                                                Key(l, Keys.F4)
                                                l.txtBorrowerID.Text = CStr(b.ID)
                                                l.cmdEnterBorrID.PerformClick()
                                                For Each id As String In {"501", "502"}
                                                    l.txtCopyID.Text = id
                                                    l.cmdEnter.PerformClick()
                                                Next
                                                ' The OK answer is queued before F12, the key during
                                                ' whose handling the message box appears, so the box
                                                ' does not wait for a user.
                                                AnswerMessageBox("OK")
                                                Key(l, Keys.F12)
                                                ' This is counted right after F12, while the form is
                                                ' still open: both scanned copies should now be
                                                ' loans marked OnLoan, giving 2.
                                                lentOut = cLoans.Cast(Of clsLoan).Count(Function(x) x.OnLoan)

                                                Key(l, Keys.F8)
                                                l.txtBorrowerID.Text = CStr(b.ID)
                                                l.cmdEnterBorrID.PerformClick()
                                                ' cmdItems fills ListCurr with the borrower's copies
                                                ' that are out. Double-clicking the focused first
                                                ' row takes that copy in as a return.
                                                l.cmdItems.PerformClick()
                                                l.ListCurr.FocusedItem = l.ListCurr.Items(0)
                                                Raise(l.ListCurr, "OnDoubleClick", EventArgs.Empty)
                                                ' The copy already scanned is not offered again.
                                                l.cmdItems.PerformClick()
                                                ' With one of the two copies already taken, the list
                                                ' should now hold 1 row.
                                                offeredAgain = l.ListCurr.Items.Count
                                                ' Add All takes the remaining copy, so both copies
                                                ' are returned by the F12 presses that follow.
                                                l.cmdAddAll.PerformClick()
                                                AnswerMessageBox("OK")
                                                Key(l, Keys.F12)
                                                Key(l, Keys.F12)
                                                If l.Visible Then l.Hide() ' a fault fails the test rather than hanging it
                                            End Sub)
            f.mnuLoans.PerformClick()
            ' The loan count stays 2 because returning completes the existing loans rather than
            ' adding new ones. After that, neither the loans nor the copies may be left OnLoan.
            Assert.Equal(2, lentOut)
            Assert.Equal(1, offeredAgain)
            Assert.Equal(2, cLoans.Count)
            Assert.DoesNotContain(cLoans.Cast(Of clsLoan), Function(x) x.OnLoan)
            Assert.False(cBooks.CopyByID(501).OnLoan Or cBooks.CopyByID(502).OnLoan)
        Finally
            DisposeForm(f)
        End Try
    End Sub

    <Fact>
    Public Sub LoansAndReturnsItemsHidesOnlyCopiesScanned()
        Dim f As BookDB3.frmMain = StartOnEmptyDatabase()
        Try
            ' The borrower is made here instead of through MakeData because this test needs copy
            ' IDs equal to the book IDs, not 501 and 502.
            Dim b As New clsBorrower With {.FirstName = "Ann", .Surname = "Lee"}
            cBorrowers.AddBorrower(b)
            ' Each book's first copy takes the book's ID, so Emma's copy 1 has borrower 1's number.
            For Each title As String In {"Emma", "Persuasion"}
                Dim bk As New clsBook With {.Title = title}
                cBooks.AddBook(bk)
                bk.AddCopy(New clsCopy With {.ID = bk.ID, .BookID = bk.ID, .LoanType = 14})
                ' Each copy is put out in two places: on the book through BookCopyOut, with the
                ' loan's DateLent, and in cLoans through Lend, one day ago.
                bk.BookCopyOut(bk.ID, b.ID, Lend(b, bk.ID, 1).DateLent)
            Next
            Dim offered As String() = {}
            WhenShown(Of JALVEREN.frmLoans)(Sub(l)
                                                Key(l, Keys.F8)
                                                l.txtBorrowerID.Text = CStr(b.ID)
                                                l.cmdEnterBorrID.PerformClick()
                                                ' Typing 2 takes Persuasion's copy. By the comment
                                                ' above, Emma's copy 1 has the same number as
                                                ' borrower 1, and it is still out, so it must still
                                                ' be offered.
                                                l.txtCopyID.Text = "2"
                                                l.cmdEnter.PerformClick()
                                                l.cmdItems.PerformClick()
                                                ' Items are compared by Name. {"1"} means that only
                                                ' Emma's row was left in the list after the scan.
                                                offered = l.ListCurr.Items.Cast(Of ListViewItem).Select(Function(x) x.Name).ToArray
                                                Key(l, Keys.F9)
                                                Key(l, Keys.F12)
                                                If l.Visible Then l.Hide() ' a fault fails the test rather than hanging it
                                            End Sub)
            f.mnuLoans.PerformClick()
            Assert.Equal({"1"}, offered)
        Finally
            DisposeForm(f)
        End Try
    End Sub

    <Fact>
    Public Sub LoanReportsListLoansOutAndOverdueDaysLate()
        Dim f As BookDB3.frmMain = StartOnEmptyDatabase()
        Try
            Dim b As clsBorrower = MakeData()
            ' Copy 501, lent 20 days ago on a 14-day loan, was due six days ago, so it is 6 days
            ' late. Copy 502, lent today, is not yet due.
            Lend(b, 501, 20)
            Lend(b, 502, 0)
            Dim rows As New List(Of String())
            ' Each menu opens its own frmLoanReport. The handler is registered on every pass
            ' before that pass's click, and Exit closes the report before the next menu.
            For Each menu As ToolStripMenuItem In {f.mnuOverdue, f.mnuListLoans}
                WhenShown(Of BookDB3.frmLoanReport)(Sub(r)
                                                        ' AddressOf Cells turns each report row into its
                                                        ' column texts. Column 2 holds the days late, which
                                                        ' is "N/A" for a loan not yet due.
                                                        rows.AddRange(r.ListView1.Items.Cast(Of ListViewItem).Select(AddressOf Cells))
                                                        r.cmdExit.PerformClick()
                                                    End Sub)
                menu.PerformClick()
            Next
            ' Overdue: only the loan lent 20 days ago; then the list of all loans out.
            Assert.Equal({"6", "6", "N/A"}, rows.Select(Function(r) r(2)))
            ' The first row comes from the overdue report, with the borrower in column 0 and the
            ' book title in column 3.
            Assert.Equal({"Lee, Ann", "Emma"}, {rows(0)(0), rows(0)(3)})
        Finally
            DisposeForm(f)
        End Try
    End Sub

    <Fact>
    Public Sub LoansTabListsLoanOut()
        Dim f As BookDB3.frmMain = StartOnEmptyDatabase()
        Try
            Dim b As clsBorrower = MakeData()
            ' The loan of 501, lent three days ago, stays out. 502 is marked returned, so the tab
            ' should list exactly one row.
            Dim l As clsLoan = Lend(b, 501, 3)
            Lend(b, 502, 5).DateReturned = Now
            f.TabControl1.SelectedTab = f.tabLoans
            ' The due date is DateLent plus the copy's 14 days, both shown as dates only. They are
            ' compared through CStr, so the expected text follows the current culture's date
            ' format.
            Assert.Equal({"Lee, Ann", "Emma", CStr(l.DateLent.Date), CStr(l.DateLent.AddDays(14).Date)},
                         Cells(f.ListLoans.Items.Cast(Of ListViewItem).Single))
            ' The caption counts only the loan still out, not the returned one.
            Assert.Equal("Loans (1)", f.tabLoans.Text)
        Finally
            DisposeForm(f)
        End Try
    End Sub

    <Fact>
    Public Sub LocationNamesOKRenamesAndLeavesMainWindowEnabled()
        Dim f As BookDB3.frmMain = StartOnEmptyDatabase()
        Try
            Dim fits As Boolean
            WhenShown(Of JALVEREN.frmLocations)(Sub(d)
                                                    Dim boxes = AllControls(d).OfType(Of TextBox).ToList
                                                    ' fits is true only if there are 30 text boxes, each
                                                    ' ending above OK and inside the client width, and
                                                    ' OK itself lies within the client height. A dialog
                                                    ' laid out too small for its boxes makes the assert
                                                    ' below false.
                                                    fits = boxes.Count = 30 AndAlso boxes.All(Function(b) b.Bottom < d.cmdOK.Top AndAlso b.Right < d.ClientSize.Width) AndAlso d.cmdOK.Bottom < d.ClientSize.Height
                                                    ' The first box is checked after OK as
                                                    ' cLocations.ByIndex(1), so the index used there
                                                    ' starts at 1.
                                                    boxes(0).Text = "Shelf A"
                                                    d.cmdOK.PerformClick()
                                                End Sub)
            f.mnuLocations.PerformClick()
            Assert.True(fits)
            Assert.Equal("Shelf A", cLocations.ByIndex(1).Title)
            Assert.True(f.Enabled)
        Finally
            DisposeForm(f)
        End Try
    End Sub

    <Fact>
    Public Sub LoanReportExitLeavesMainWindowEnabled()
        Dim f As BookDB3.frmMain = StartOnEmptyDatabase()
        Try
            WhenShown(Of BookDB3.frmLoanReport)(Sub(r) r.cmdExit.PerformClick())
            f.mnuListLoans.PerformClick()
            Assert.True(f.Enabled)
        Finally
            DisposeForm(f)
        End Try
    End Sub

    <Fact>
    Public Sub EditedSevenDayCopyShowsItsNumberAndStaysSevenDay()
        Dim f As BookDB3.frmMain = StartOnEmptyDatabase()
        Try
            MakeBook()
            ' The loan type is changed in the collection, not through a form, so the copy dialog
            ' has to show what is stored. Apply then refills the book list, whose first row the
            ' double-click below opens.
            cBooks.CopyByID(501).LoanType = 7
            f.cmdApply.PerformClick()
            Dim shown As String = ""
            WhenShown(Of JALVEREN.frmBook)(Sub(b)
                                               b.TabControl1.SelectedTab = b.Copies
                                               ' ListCopies is keyed by copy ID. Both focus and
                                               ' selection are set so that Edit Copy acts on 501.
                                               b.ListCopies.Items("501").Focused = True
                                               b.ListCopies.Items("501").Selected = True
                                               ' This handler is registered inside the book form's
                                               ' handler, just before Edit Copy opens the copy
                                               ' dialog.
                                               WhenShown(Of JALVEREN.frmCopy)(Sub(c)
                                                                                  shown = c.cmbLoanType.Text & "/" & c.lblCopyNumber.Text
                                                                                  c.cmdSave.PerformClick()
                                                                              End Sub)
                                               b.cmdEditCopy.PerformClick()
                                               ' Both dialogs are saved without changes, and the
                                               ' stored type must still be 7 afterwards, not back
                                               ' to 14.
                                               b.cmdSave.PerformClick()
                                           End Sub)
            f.ListBooks.FocusedItem = f.ListBooks.Items(0)
            Raise(f.ListBooks, "OnDoubleClick", EventArgs.Empty)
            ' Loan type 7 shows as "7-day Loan", and the copy number label shows 501.
            Assert.Equal("7-day Loan/501", shown)
            Assert.Equal(7, cBooks.CopyByID(501).LoanType)
        Finally
            DisposeForm(f)
        End Try
    End Sub

    <Fact>
    Public Sub LoansAndReturnsRefusesUnknownBorrowerAndF12LeavesMainWindowEnabled()
        Dim f As BookDB3.frmMain = StartOnEmptyDatabase()
        Try
            MakeData()
            ' There is one entry per typed number. Each is true when the name error is shown and
            ' the loans frame stays hidden.
            Dim refused As New List(Of Boolean)
            WhenShown(Of JALVEREN.frmLoans)(Sub(l)
                                                Key(l, Keys.F4)
                                                ' The second number is too large for a borrower ID.
                                                For Each typed As String In {"99", "99999999999"}
                                                    ' 99 matches no borrower, as only one exists.
                                                    ' 99999999999 is above Integer.MaxValue
                                                    ' (2147483647), so it cannot be any ID.
                                                    l.txtBorrowerID.Text = typed
                                                    l.cmdEnterBorrID.PerformClick()
                                                    refused.Add(l.lblNameErr.Visible AndAlso Not l.FrameLoans.Visible)
                                                Next
                                                Key(l, Keys.F9) ' leaves a loans frame shown in error, so F12 exits
                                                Key(l, Keys.F12)
                                                If l.Visible Then l.Hide() ' a fault fails the test rather than hanging it
                                            End Sub)
            f.mnuLoans.PerformClick()
            Assert.Equal({True, True}, refused)
            Assert.True(f.Enabled)
        Finally
            DisposeForm(f)
        End Try
    End Sub
End Class
