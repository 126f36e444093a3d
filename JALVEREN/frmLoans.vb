' Runs a lending desk that books copies of books out to a borrower or back in. The main frame sets
' the direction through BookingOut and BookingIn. The borrower frame then fixes a borrower through
' BorrOK, and the loans frame collects scanned copies as rows of ListView1. Only one of FrameMain,
' FrameBorr and FrameLoans is shown at a time, and the Show*Frame methods switch between them and
' set ScanningBooks. Exit from the loans frame saves the rows through SaveScanning, while Cancel
' discards them. FrameItems overlays the loans frame so that items the borrower already holds can
' be picked instead of scanned.
Option Strict On
Option Explicit On

Imports SYRIRA
Imports LibLorbetoWin.Globals

Public Class frmLoans
    ''' <summary>
    ''' cmdIN_Click and cmdOUT_Click set these two as a pair. SaveScanning tests BookingOut first,
    ''' and if neither is set it saves nothing.
    ''' </summary>
    Private BookingIn As Boolean
    Private BookingOut As Boolean
    Private BorrowerID As Integer

    ''' <summary>
    ''' True only while the loans frame is shown, and it decides whether Exit saves the scanned rows
    ''' or just hides the form.
    ''' </summary>
    Private ScanningBooks As Boolean

    ''' <summary>
    ''' Shown in lblScanBorrower so the borrower frame tells which direction the scan will book.
    ''' </summary>
    Private Const OutString As String = "Booking OUT - Scan book codes"
    Private Const InString As String = "Booking IN - Scan book codes"

    ''' <summary>
    ''' Sends each remaining row of ListCurr through CheckAndAdd, which looks the copy up again
    ''' before listing it. cmdItems has already dropped the rows present in ListView1, so the
    ''' overlay is hidden and repainted before the loop.
    ''' </summary>
    Private Sub cmdAddAll_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdAddAll.Click
        Dim Code As String
        Dim iCount As Short

        FrameItems.Visible = False
        System.Windows.Forms.Application.DoEvents()

        For iCount = 0 To CShort(ListCurr.Items.Count - 1)
            Code = ListCurr.Items(iCount).Name
            CheckAndAdd(CInt(Code))
        Next iCount

    End Sub

    ''' <summary>
    ''' The direction and the borrower label are kept, so a new scan can start from the main frame
    ''' without re-entering them.
    ''' </summary>
    Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click
        'none of the scanned books will be booked
        ListView1.Items.Clear()

        ShowMainFrame()

    End Sub

    ''' <summary>
    ''' The scanned rows stay in ListView1, but ShowBorrowerFrame clears ScanningBooks, so Exit from
    ''' the borrower frame hides the form without saving them.
    ''' </summary>
    Private Sub cmdChangeBorr_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdChangeBorr.Click

        ShowBorrowerFrame()
    End Sub

    Private Sub cmdClearList_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdClearList.Click

        ListView1.Items.Clear()
    End Sub

    Private Sub cmdEnter_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdEnter.Click
        AddIfCopyOK()
    End Sub

    ''' <summary>
    ''' While scanning, any answer other than Cancel saves, clears the list and returns to the main
    ''' frame. Elsewhere the form is only hidden, not closed, and frmLoans_FormClosing deals with a
    ''' later close.
    ''' </summary>
    Private Sub cmdExit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdExit.Click

        If ScanningBooks Then
            If MsgBox("OK to save changes, Cancel to keep scanning", MsgBoxStyle.OkCancel) <> MsgBoxResult.Cancel Then
                SaveScanning()
                ListView1.Items.Clear()
                ShowMainFrame()
            End If
        Else
            Me.Hide()
            System.Windows.Forms.Application.DoEvents()
        End If
    End Sub

    ''' <summary>
    ''' Marks the direction as booking in and asks for the borrower first, since BookCopiesIn looks
    ''' up loans by borrower and copy.
    ''' </summary>
    Private Sub cmdIN_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdIN.Click
        BookingOut = False
        BookingIn = True
        lblScanBorrower.Text = InString
        ShowBorrowerFrame()
    End Sub

    ''' <summary>
    ''' Fills ListCurr with the current loans of the borrower whose ID BorrOK wrote into
    ''' lblBorrowerID, then shows it over the loans frame.
    ''' </summary>
    Private Sub cmdItems_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdItems.Click

        Dim iCount As Short

        FrameItems.Visible = True
        FrameItems.BringToFront()
        'show this borrower's items
        SYRIRA.modShared.cBorrowers.FillCurrentLoans(ListCurr, CInt(lblBorrowerID.Text))

        'remove items alraedy displayed on the loan frame
        For iCount = CShort(ListCurr.Items.Count - 1) To 0 Step -1
            ' A scanned row is keyed by its copy ID, so only a copy already scanned hides the item.
            If ListView1.Items.ContainsKey(ListCurr.Items(iCount).Name) Then
                ' The loop walks from the last index down, so removing a row here only shifts rows
                ' already checked. With rows 0 to 2, removing row 1 leaves row 2 already visited.
                ListCurr.Items.RemoveAt(iCount)
            End If

        Next

        System.Windows.Forms.Application.DoEvents()

    End Sub

    ''' <summary>
    ''' Marks the direction as booking out; BookCopiesOut will create a loan for each scanned copy.
    ''' </summary>
    Private Sub cmdOUT_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOUT.Click
        BookingOut = True
        BookingIn = False
        lblScanBorrower.Text = OutString
        ShowBorrowerFrame()
    End Sub

    Private Sub cmdEnterBorrID_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdEnterBorrID.Click
        If BorrOK() Then ShowLoansFrame()
    End Sub

    ''' <summary>
    ''' A picked ID of -1 counts as no choice. The box is emptied, so BorrOK parses it with Val to 0
    ''' and looks up ID 0.
    ''' </summary>
    Private Sub cmdPickBorr_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdPickBorr.Click

        txtBorrowerID.Text = CStr(GetBorrowerID())

        If CDbl(txtBorrowerID.Text) = -1 Then txtBorrowerID.Text = ""

        If BorrOK() Then ShowLoansFrame()
    End Sub

    ''' <summary>
    ''' Removes the focused row, which may differ from the highlighted selection.
    ''' </summary>
    Private Sub cmdRemoveSelected_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdRemoveSelected.Click

        If ListView1.FocusedItem IsNot Nothing Then ListView1.Items.RemoveAt(ListView1.FocusedItem.Index)
    End Sub

    Private Sub cmdReturn_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdReturn.Click
        FrameItems.Visible = False
        System.Windows.Forms.Application.DoEvents()
    End Sub

    ''' <summary>
    ''' F12 acts on every frame, and F4 means book out on the main frame but pick a borrower on the
    ''' borrower frame.
    ''' </summary>
    Private Sub frmLoans_KeyUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Me.KeyUp
        Dim KeyCode As Keys = eventArgs.KeyCode

        ' Each key acts only on the frame that shows its button.
        Select Case KeyCode
            Case Keys.F4
                If FrameMain.Visible Then
                    cmdOUT.PerformClick()
                ElseIf FrameBorr.Visible Then
                    cmdPickBorr.PerformClick()
                End If
            Case Keys.F8
                If FrameMain.Visible Then cmdIN.PerformClick()
            Case Keys.F9
                If FrameLoans.Visible Then cmdCancel.PerformClick()
            Case Keys.F11
                If FrameLoans.Visible Then cmdClearList.PerformClick()
            Case Keys.F12
                cmdExit.PerformClick()
        End Select
    End Sub

    ''' <summary>
    ''' Restores size, place and column widths under the "Loans" key, the same key
    ''' frmLoans_FormClosing stores to, then opens on the main frame.
    ''' </summary>
    Private Sub frmLoans_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

        cSettingsW.ReadWindowSettings("Loans", Me, True)
        cSettingsW.ReadColumnSettings("Loans", ListView1)

        ShowMainFrame()
        Me.Icon = My.Resources.BookDB3
    End Sub

    Private Sub frmLoans_FormClosing(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Mono closes the form Exit hid as a user close, and enables the main window again only with a result.
        If eventArgs.CloseReason = CloseReason.UserClosing And Not Visible Then DialogResult = DialogResult.Cancel
        cSettingsW.StoreWindowSettings("Loans", Me)
        cSettingsW.StoreColumnSettings("Loans", ListView1)
    End Sub

    ''' <summary>
    ''' Clicking the borrower name goes back to the borrower frame to change the borrower, as
    ''' cmdChangeBorr does.
    ''' </summary>
    Private Sub lblBorrowerName_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lblBorrowerName.Click
        ShowBorrowerFrame()
    End Sub

    ''' <summary>
    ''' Adds just the double-clicked loan item and closes the overlay, leaving the other items in
    ''' ListCurr.
    ''' </summary>
    Private Sub ListCurr_DoubleClick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ListCurr.DoubleClick
        Dim Code As String

        If ListCurr.FocusedItem IsNot Nothing Then

            ' FillCurrentLoans keeps the copy ID in the item's Name.
            Code = ListCurr.FocusedItem.Name
            FrameItems.Visible = False
            System.Windows.Forms.Application.DoEvents()

            CheckAndAdd(CInt(Code))

        End If

    End Sub

    Private Sub txtBorrowerID_KeyUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles txtBorrowerID.KeyUp
        Dim KeyCode As Keys = eventArgs.KeyCode

        If KeyCode = Keys.Enter Then
            If BorrOK() Then ShowLoansFrame()
        End If

    End Sub

    ''' <summary>
    ''' An empty box is ignored, so a stray Enter does not reach AddIfCopyOK.
    ''' </summary>
    Private Sub txtCopyID_KeyUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles txtCopyID.KeyUp
        Dim KeyCode As Keys = eventArgs.KeyCode

        If KeyCode = Keys.Enter Then
            If txtCopyID.Text <> "" Then AddIfCopyOK()
        End If


    End Sub

    Private Function BorrOK() As Boolean
        ' An error is logged and execution resumes at the next statement. The result stays False
        ' unless the found branch sets it; B starts blank (ID -1), so a number too large for an
        ' Integer or a failed lookup takes the not-found branch.
        On Error GoTo EH
        Dim S As String
        Dim B As New clsBorrower

        S = Trim$(txtBorrowerID.Text)
        ' Only the text after the last space is parsed, so "Reader 42" gives "42". Val then reads
        ' the leading digits, so "42x" gives 42 and "x" gives 0.
        If InStr(S, " ") > 0 Then
            S = Mid$(S, InStrRev(S, " ") + 1)
        End If
        B = cBorrowers.BorrowerByID(CInt(Val(S)))

        ' A borrower that is not found comes back blank, with ID 0.
        If B.ID > 0 Then
            ' The ID stored here is what cmdItems, BookCopiesOut and BookCopiesIn read back with
            ' CInt.
            lblBorrowerID.Text = CStr(B.ID)
            lblBorrowerName.Text = Trim$(B.FirstName) & " " & Trim$(B.Surname)
            lblNameErr.Visible = False

            BorrOK = True
            Exit Function
        Else
            ' Every field is cleared and lblNameErr is shown, so the next ID is typed into an
            ' empty box.
            lblBorrowerID.Text = ""
            lblBorrowerName.Text = ""
            txtBorrowerID.Text = ""
            lblNameErr.Visible = True
        End If

        Exit Function
EH:
        cLog.AddAction(Err.Description, System.Reflection.MethodBase.GetCurrentMethod())
        Resume Next
    End Function

    ''' <summary>
    ''' An error in CheckAndAdd or in its lookups, or from CInt on text that is not a number, is
    ''' caught here because those calls have no handler of their own. Resume Next then still empties
    ''' the box, ready for the next scan.
    ''' </summary>
    Private Sub AddIfCopyOK()


        On Error GoTo EH
        CheckAndAdd(CInt(Trim$(txtCopyID.Text)))
        txtCopyID.Text = ""

        Exit Sub
EH:
        cLog.AddAction(Err.Description, System.Reflection.MethodBase.GetCurrentMethod())
        Resume Next
    End Sub

    ''' <summary>
    ''' Centres the frame: an 800-wide form with a 600-wide frame gives Left 100, and with 801 the
    ''' 100.5 rounds to 100 under CInt. Leaving scan mode puts the Exit caption back to "F12 -
    ''' Exit".
    ''' </summary>
    Private Sub ShowMainFrame()
        FrameMain.Visible = True
        FrameBorr.Visible = False
        FrameLoans.Visible = False
        FrameMain.Left = CInt(((Me.Width) - (FrameMain.Width)) / 2)
        ScanningBooks = False
        cmdExit.Text = cLang.GetTranslation("F12 - Exit")

    End Sub

    Private Sub ShowBorrowerFrame()
        ' A failing step such as Focus on a hidden control is skipped, and the frame switch and
        ' ScanningBooks still take effect.
        On Error Resume Next
        FrameMain.Visible = False
        FrameBorr.Visible = True
        FrameLoans.Visible = False
        FrameBorr.Left = CInt(((Me.Width) - (FrameBorr.Width)) / 2)
        txtBorrowerID.Focus()
        txtBorrowerID.SelectAll()
        ScanningBooks = False
        cmdExit.Text = cLang.GetTranslation("F12 - Exit")

    End Sub

    ''' <summary>
    ''' Focus goes to txtCopyID so a scanner can type straight in. Setting ScanningBooks to True
    ''' makes Exit save, and its caption becomes "F12 - Finish".
    ''' </summary>
    Private Sub ShowLoansFrame()
        On Error Resume Next
        FrameMain.Visible = False
        FrameBorr.Visible = False
        FrameLoans.Visible = True
        FrameLoans.Left = CInt(((Me.Width) - (FrameLoans.Width)) / 2)
        txtCopyID.Focus()
        txtCopyID.SelectAll()
        ScanningBooks = True
        cmdExit.Text = cLang.GetTranslation("F12 - Finish")
    End Sub

    ''' <summary>
    ''' No check is made for an existing row, so scanning a copy twice lists it twice and each row
    ''' is booked on save. Column 0 holds the title, then sub-items 1 to 4 hold book ID, copy ID,
    ''' on-loan flag and borrower. BookCopiesOut and BookCopiesIn read indexes 1 and 2.
    ''' </summary>
    Private Sub AddBookToList(ByRef Book As clsBook, ByRef Copy As clsCopy)
        Dim LVItem As ListViewItem
        ' The key is the copy ID, which cmdItems looks up.
        LVItem = ListView1.Items.Add(Trim$(CStr(Copy.ID)), Book.Title, "")
        LVItem.SubItems.Add(Trim$(CStr(Book.ID)))
        LVItem.SubItems.Add(Trim$(CStr(Copy.ID)))
        LVItem.SubItems.Add(CStr(Copy.OnLoan))
        LVItem.SubItems.Add(CStr(Copy.BorrowerID))
    End Sub

    Private Sub SaveScanning()
        If BookingOut Then
            BookCopiesOut()
        ElseIf BookingIn Then
            BookCopiesIn()
        End If

    End Sub

    ''' <summary>
    ''' For each row, earlier loans of the copy are closed, then a loan dated now with DateReturned
    ''' set to FromOADate(0) is added. The copy is then marked out on its book, and a message is
    ''' shown if BookCopyOut returns False.
    ''' </summary>
    Private Sub BookCopiesOut()
        'create a loan for each book in the list
        Dim L As clsLoan
        Dim LVItem As ListViewItem
        Dim Book As clsBook

        For Each LVItem In ListView1.Items
            L = New clsLoan
            L.BorrowerID = CInt(lblBorrowerID.Text)
            L.BookID = CInt(LVItem.SubItems.Item(1).Text())
            L.CopyID = CInt(LVItem.SubItems.Item(2).Text())
            L.DateLent = DateAndTime.Now
            L.Deleted = False
            L.DateReturned = System.DateTime.FromOADate(0)

            'make sure any previous loans are marked as returned
            SYRIRA.modShared.cLoans.BookLoansInByCopy(L.CopyID, L.DateLent)

            SYRIRA.modShared.cLoans.AddLoan(L)

            Book = SYRIRA.modShared.cBooks.BookByID(L.BookID)
            If Book.BookCopyOut(L.CopyID, L.BorrowerID, L.DateLent) = False Then
                MsgBox("Could not book out " & Book.Title & ". Copy ID '" & CStr(L.CopyID) & "' not found.")
            End If
        Next LVItem


    End Sub

    ''' <summary>
    ''' OutstandingLoanID returns -1 when this borrower has no open loan of the copy. When a loan is
    ''' found, it is marked returned and the copy's loans are closed from that loan's lend date, and
    ''' the book comes from the loan rather than from the row.
    ''' </summary>
    Private Sub BookCopiesIn()
        'mark current loans as returned
        Dim L As clsLoan
        Dim LVItem As ListViewItem
        Dim BorrID As Integer
        Dim LoanID As Integer
        BorrID = CInt(lblBorrowerID.Text)

        For Each LVItem In ListView1.Items
            LoanID = SYRIRA.modShared.cLoans.OutstandingLoanID(BorrID, CInt(LVItem.SubItems.Item(2).Text))
            If LoanID <> -1 Then
                SYRIRA.modShared.cLoans.MarkLoanAsReturned(BorrID, CInt(LVItem.SubItems.Item(2).Text), DateAndTime.Now)
                L = SYRIRA.modShared.cLoans.LoanByID(LoanID)
                SYRIRA.modShared.cLoans.BookLoansInByCopy(L.CopyID, L.DateLent)
                SYRIRA.modShared.cBooks.BookByID(L.BookID).BookCopyIn(CInt(LVItem.SubItems.Item(2).Text))
            Else
                ' With no open loan for this borrower, the copy's loans are still closed by copy
                ' alone, and the copy is booked in even when no loan of it is open.
                SYRIRA.modShared.cLoans.BookLoansInByCopy(CInt(LVItem.SubItems.Item(2).Text), DateAndTime.Now)
                SYRIRA.modShared.cBooks.BookByID(CInt(LVItem.SubItems.Item(1).Text)).BookCopyIn(CInt(LVItem.SubItems.Item(2).Text))
            End If
        Next LVItem

    End Sub

    ''' <summary>
    ''' Takes the text from the first " (" on, drops every bracket and trims, so "Title (123)" gives
    ''' "123" and "A (b) (c)" gives "b c". Without " (" it returns "-1".
    ''' </summary>
    Private Function Extractcode(ByVal strLine As String) As String

        Dim intCodePos As Short

        intCodePos = CShort(InStr(strLine, " ("))

        If intCodePos > 0 Then
            strLine = Mid$(strLine, intCodePos)
            strLine = Replace(strLine, "(", "")
            strLine = Replace(strLine, ")", "")
            strLine = Trim$(strLine)

            Return strLine
        Else
            Return CStr(-1)
        End If


    End Function

    ''' <summary>
    ''' A copy ID of -1 is skipped and lblErr is left as it was. Otherwise the copy and then its
    ''' book must both be found, meaning an ID other than -1. lblErr is hidden on success and shown
    ''' on either miss.
    ''' </summary>
    Private Sub CheckAndAdd(ByVal CopyID As Integer)
        Dim Ok As Boolean
        Dim Copy As clsCopy
        Dim Book As New clsBook

        If CopyID <> -1 Then
            Copy = SYRIRA.modShared.cBooks.CopyByID(CopyID)
            If Copy.ID <> -1 Then
                Book = SYRIRA.modShared.cBooks.BookByID(Copy.BookID)
                If Book.ID <> -1 Then
                    Ok = True
                    lblErr.Visible = False
                Else
                    Ok = False
                    lblErr.Visible = True
                End If
            Else
                Ok = False
                lblErr.Visible = True
            End If

            If Ok Then AddBookToList(Book, Copy)

        End If
    End Sub

    Private Sub lblErr_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblErr.Click

    End Sub


    Private Sub Label1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label1.Click

    End Sub

    Private Sub lblBorrowerID_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblBorrowerID.Click

    End Sub

    Private Sub Label4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label4.Click

    End Sub

    ''' <summary>
    ''' Typing alone does nothing; txtCopyID_KeyUp acts only on Enter.
    ''' </summary>
    Private Sub txtCopyID_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCopyID.TextChanged

    End Sub

    Private Sub Label6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label6.Click

    End Sub


End Class
