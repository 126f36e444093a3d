' Lists outstanding loans, either all of them or only the overdue ones, in ListView1 with
' borrower, due date, days late and book title. A caller chooses the mode through PrepareAllLoans
' or PrepareOverdue, which both run DoReport to rebuild the list. The Print and Return Slips
' buttons pass the list to PrintList. Exit hides the form instead of closing it, and FormClosing
' covers a close that comes after that hide.
Imports SYRIRA

Friend Class frmLoanReport
	Inherits System.Windows.Forms.Form
    Private mvarOverDueOnly As Boolean


    Private Sub cmdExit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdExit.Click
        ' The form is hidden, not disposed, so its filled list stays and it can be shown again.
        Me.Hide()
        System.Windows.Forms.Application.DoEvents()
    End Sub

    ' Mono closes the form Exit hid as a user close, and enables the main window again only with a result.
    Private Sub frmLoanReport_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles Me.FormClosing
        If e.CloseReason = CloseReason.UserClosing And Not Visible Then DialogResult = DialogResult.Cancel
    End Sub

    Private Sub cmdPrint_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdPrint.Click
        PrintList(Me.Text, ListView1)
    End Sub

    Private Sub cmdReturnSlips_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdReturnSlips.Click
        ' The button shows only on the overdue report, so every row is an overdue loan and gets
        ' a slip with its borrower, due date, days late and book.
        PrintList(Me.Text, ListView1, True)
    End Sub

    Private Sub frmLoanReport_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Me.Icon = frmMain.Icon
        LibLorbetoWin.Globals.modGlobals.cLang.TranslateForm(Me)


    End Sub

    Public Sub PrepareAllLoans()
        DoReport(False)
    End Sub

    Public Sub PrepareOverdue()
        DoReport(True)
    End Sub

    Private Sub DoReport(ByVal OverdueOnly As Boolean)
        Dim intLoanType As Short
        Dim c As SYRIRA.clsBorrower
        Dim b As SYRIRA.clsBook
        Dim l As SYRIRA.clsLoan
        Dim li As System.Windows.Forms.ListViewItem
        Dim i As Short
        Dim intLoanPeriods As Short
        mvarOverDueOnly = OverdueOnly

        If OverdueOnly Then
            cmdReturnSlips.Visible = True
        Else
            cmdReturnSlips.Visible = False
        End If

        ListView1.Items.Clear()
        ' The loop stops at the first loan with an ID of zero or less, so entries after it are
        ' never read.
        For i = 1 To cLoans.Count
            l = cLoans.LoanByIndex(i)
            If l.ID <= 0 Then
                Exit For
            End If

            If l.Deleted = False Then
                ' A return date equal to OLE Automation date 0 marks a loan that is still out.
                If l.DateReturned = Date.FromOADate(0) Then
                    If l.CopyID > 0 Then
                        With cBooks.BookByID(l.BookID).CopyByID(l.CopyID)
                            c = cBorrowers.BorrowerByID(l.BorrowerID)
                            b = cBooks.BookByID(l.BookID)

                            ' The copy's LoanType serves as the loan period in days; copies with
                            ' zero or less are skipped.
                            intLoanType = .LoanType

                            If intLoanType > 0 Then
                                intLoanPeriods = intLoanType
                                ' Fix drops the time of day. For example, a loan lent on whole day
                                ' 100 with a 14-day period falls due on 114, so it counts as
                                ' overdue from day 115 on.
                                If (OverdueOnly = False) Or (OverdueOnly = True And Fix(l.DateLent.ToOADate) + intLoanPeriods < Fix(Now.ToOADate)) Then

                                    li = ListView1.Items.Add(Trim$(c.Surname) & ", " & Trim$(c.FirstName))
                                    li.SubItems.Add(CStr(l.DateLent.AddDays(intLoanPeriods)))

                                    If li.SubItems.Count > 2 Then
                                        li.SubItems(2).Text = Now.Date.Subtract(l.DateLent.Date.AddDays(intLoanPeriods)).ToString()
                                    Else
                                        ' A new item holds only the name and due date, so this
                                        ' branch adds the days late: today 120 minus due 114 gives
                                        ' 6.
                                        li.SubItems.Insert(2, New System.Windows.Forms.ListViewItem.ListViewSubItem(Nothing, CStr(Fix(Now.ToOADate) - (Fix(l.DateLent.ToOADate) + intLoanPeriods))))
                                    End If

                                    ' The text is converted to a number here. A negative value,
                                    ' such as -3 for a loan due in three days on the all-loans
                                    ' report, shows as N/A.
                                    If li.SubItems(2).Text < 0 Then
                                        If li.SubItems.Count > 2 Then
                                            li.SubItems(2).Text = "N/A"
                                        Else
                                            li.SubItems.Insert(2, New System.Windows.Forms.ListViewItem.ListViewSubItem(Nothing, "N/A"))
                                        End If
                                    End If

                                    If li.SubItems.Count > 3 Then
                                        li.SubItems(3).Text = Trim$(b.Title)
                                    Else
                                        li.SubItems.Insert(3, New System.Windows.Forms.ListViewItem.ListViewSubItem(Nothing, Trim$(b.Title)))
                                    End If
                                End If
                            End If
                        End With
                    End If
                End If
            End If
        Next i

        ' The list is sorted ascending on the first column, which is "Surname, FirstName".
        ListView1.Sorting = System.Windows.Forms.SortOrder.Ascending
        ListView1.Sort()

    End Sub
End Class
