' Filters and fills the lists on the main form. Changing the category or location combo stores a
' filter ID and redraws the current list unless SuppressChange is set. The apply and clear buttons
' go through ReadFilters and then ShowCurrentList. iWhichList records which list is shown; Add New
' uses it to pick an add routine, and the tab captions use it as the tab index. Both grid fillers
' log errors through cLog and carry on.
Imports LibLorbeto
Imports LibLorbeto.Globals
Imports LibLorbetoWin
Imports LibLorbetoWin.Globals
Imports JALVEREN
Imports SYRIRA
Imports SYRIRA.modShared
Imports System.ComponentModel

Partial Class frmMain
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    Public WithEvents ListAuthors As System.Windows.Forms.ListView
    Public WithEvents ListPub As System.Windows.Forms.ListView
    Public WithEvents ListCat As System.Windows.Forms.ListView
    Public WithEvents ListBorr As System.Windows.Forms.ListView
    Public WithEvents ListLoans As System.Windows.Forms.ListView

#End Region

    Private WithEvents Updater As frmUpdater
#Disable Warning IDE0051 ' Remove unused private members
    Private Sub cmbCategory_SelectedIndexChanged(eventSender As Object, eventArgs As EventArgs) Handles cmbCategory.SelectedIndexChanged
#Enable Warning IDE0051 ' Remove unused private members
        ' If the selected item is not a clsCat the cast fails silently, so FilterCatID keeps its
        ' old value while the list is still redrawn.
        On Error Resume Next

        If Not SuppressChange Then
            ' No selection (SelectedIndex -1) maps to FilterCatID -1; the location handler gets
            ' the same result by testing SelectedItem for Nothing.
            If cmbCategory.SelectedIndex < 0 Then FilterCatID = -1 Else FilterCatID = DirectCast(cmbCategory.SelectedItem, clsCat).ID
            ShowCurrentList()
        End If
    End Sub

#Disable Warning IDE0051 ' Remove unused private members
    Private Sub cmbLocation_SelectedIndexChanged(eventSender As Object, eventArgs As EventArgs) Handles cmbLocation.SelectedIndexChanged
#Enable Warning IDE0051 ' Remove unused private members
        On Error Resume Next

        If Not SuppressChange Then
            If cmbLocation.SelectedItem Is Nothing Then FilterLocID = -1 Else FilterLocID = DirectCast(cmbLocation.SelectedItem, clsLocation).ID
            ShowCurrentList()
        End If
    End Sub

#Disable Warning IDE0051 ' Remove unused private members
    Private Sub cmdAddNew_Click(eventSender As Object, eventArgs As EventArgs) Handles cmdAddNew.Click
#Enable Warning IDE0051 ' Remove unused private members
        ' Nothing is added in view-only mode or before a database is loaded, and a list with no
        ' case below, such as the loans list, does nothing.
        If ViewOnly OrElse Not DatabaseLoaded Then Return

        Select Case iWhichList
            Case ShowWhat.AuthorList : AddAuthor()
            Case ShowWhat.BookList : AddBook()
            Case ShowWhat.PubList : AddPub()
            Case ShowWhat.CatList : AddCat()
            Case ShowWhat.BorrowerList : AddBorr()
        End Select
    End Sub

#Disable Warning IDE0051 ' Remove unused private members
    Private Sub cmdApply_Click(eventSender As Object, eventArgs As EventArgs) Handles cmdApply.Click
#Enable Warning IDE0051 ' Remove unused private members
        ApplyFilters()
    End Sub

    ''' <summary>
    ''' Redraws using the filter values last read, without calling ReadFilters.
    ''' </summary>
    Private Sub cmdGo_Click()
        ShowCurrentList()
    End Sub

#Disable Warning IDE0051 ' Remove unused private members
    Private Sub cmdClear_Click(eventSender As Object, eventArgs As EventArgs) Handles cmdClear.Click
#Enable Warning IDE0051 ' Remove unused private members
        ' Resets the filter controls, then reads them again and redraws the current list.
        ClearFilters()
        ApplyFilters()
    End Sub

    Private Sub ClearFilters()
        ' Setting SelectedIndex can raise the combos' SelectedIndexChanged handlers, which redraw
        ' the list unless SuppressChange is set.
        If cmbCategory.Items.Count > 0 Then cmbCategory.SelectedIndex = 0 Else cmbCategory.SelectedIndex = -1
        If cmbLocation.Items.Count > 0 Then cmbLocation.SelectedIndex = 0 Else cmbLocation.SelectedIndex = -1
        txtFilter.Text = ""
        txtReadingLevel.Text = ""
        ReadFilters()
    End Sub

    Private Sub ApplyFilters()
        ReadFilters()
        ShowCurrentList()
    End Sub

    Private Sub FillPubGrid(Optional DisplayID As Long = -1)
        On Error GoTo ErrRoutine
        ' Set first so that the tab caption below and cmdAddNew_Click refer to the publisher list
        ' even if a later step fails.
        iWhichList = ShowWhat.PubList

        ListPub.SuspendLayout()
        SetupPubGrid()
        CreateFilteredPubs()
        ' In virtual mode the ListView holds no items and asks for rows by index, so its size must
        ' come from colPubs after CreateFilteredPubs has built it; Items.Count then returns this
        ' size.
        ListPub.VirtualListSize = colPubs.Count
        ListPub.VirtualMode = True
        ListPub.ResumeLayout()
        TabControl1.TabPages(iWhichList).Text = cLang.GetTranslation("Publishers") & " - (" & ListPub.Items.Count & ")"

        If DisplayID <= 0 Then Exit Sub

        Exit Sub

ErrRoutine:
        ' After logging, Resume Next continues with the following statement, so one failing step
        ' does not stop the rest of the fill.
        cLog.AddAction(Err.Description, System.Reflection.MethodBase.GetCurrentMethod)
        Resume Next
    End Sub

    ''' <summary>
    ''' Lists the loans still out; the due date is the copy's loan type in days after the date
    ''' lent, as the borrower's record shows it.
    ''' </summary>
    Private Sub FillLoansGrid()
        On Error GoTo ErrRoutine
        iWhichList = ShowWhat.LoansList

        ' Index 0 of each array is left unused; columns 1 to 4 are filled and SetupList is told
        ' there are 4 columns.
        Dim Heading(MaxCols) As String, Widths(MaxCols) As Integer
        Dim thisLoan As clsLoan
        Dim newItem As ListViewItem

        Heading(1) = cLang.GetTranslation("Borrower")
        Heading(2) = cLang.GetTranslation("Title")
        Heading(3) = cLang.GetTranslation("Date Lent")
        Heading(4) = cLang.GetTranslation("Date Due")
        Widths(1) = 200
        Widths(2) = 330
        Widths(3) = 100
        Widths(4) = 100

        ListLoans.BeginUpdate()
        ListLoans.Items.Clear()
        SetupList(ListLoans, Heading, Widths, 4)

        For Each thisLoan In cLoans
            ' Only loans still out and not deleted are listed.
            If thisLoan.OnLoan And Not thisLoan.Deleted Then
                With cBooks.BookByID(thisLoan.BookID)
                    ' The loan ID is both the item key and the Tag, so a handler can find the
                    ' clsLoan from a row.
                    newItem = ListLoans.Items.Add(CStr(thisLoan.ID), cBorrowers.BorrowerByID(thisLoan.BorrowerID).LastFirst, "")
                    newItem.SubItems.Add(Trim(.Title))
                    newItem.SubItems.Add(CStr(thisLoan.DateLent.Date))
                    ' An indefinite loan (a negative loan type) has no due date.
                    If .CopyByID(thisLoan.CopyID).LoanType < 0 Then
                        newItem.SubItems.Add("N/A")
                    Else
                        ' For example, a copy lent on 1 March with loan type 14 is due on 15
                        ' March; .Date drops the time of day.
                        newItem.SubItems.Add(CStr(thisLoan.DateLent.AddDays(.CopyByID(thisLoan.CopyID).LoanType).Date))
                    End If
                    newItem.Tag = CStr(thisLoan.ID)
                End With
            End If
        Next
        TabControl1.TabPages(iWhichList).Text = cLang.GetTranslation("Loans") & " (" & ListLoans.Items.Count & ")"

        ' Because errors resume at the next statement, EndUpdate is still reached after a failing
        ' row.
        ListLoans.EndUpdate()
        Exit Sub

ErrRoutine:
        cLog.AddAction(Err.Description, System.Reflection.MethodBase.GetCurrentMethod)
        Resume Next
    End Sub

End Class
