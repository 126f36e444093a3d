Imports System.IO

''' <summary>
''' Printing on the default printer (cups-pdf: each job becomes a PDF in ~/PDF, read back with
''' pdftotext) and the Book Labels setup, through frmMain's menus.
''' </summary>
Public Class PrintTests
    Private Shared ReadOnly PdfDir As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.UserProfile), "PDF")

    Private Shared Function PdfsNow() As HashSet(Of String)
        ' Before the first job the folder may not exist yet. An empty set then makes every PDF
        ' found later count as new.
        If Not Directory.Exists(PdfDir) Then Return New HashSet(Of String)
        Return New HashSet(Of String)(Directory.GetFiles(PdfDir, "*.pdf"))
    End Function

    ''' <summary>Digits only: letter pairs such as "ff" come back from a PDF as one ligature.</summary>
    Private Shared Function NewToken() As String
        ' Random.Next excludes its upper bound, so tokens run from 10000000 to 99999998 and always
        ' have eight digits, which makes them unlikely to appear in another job's text.
        Return CStr(New Random().Next(10000000, 99999999))
    End Function

    ''' <summary>
    ''' Waits (at most 60 s) for count new PDFs that hold token (other jobs may print on the same
    ''' printer meanwhile) and gives their texts.
    ''' </summary>
    Private Shared Function NewPdfTexts(before As HashSet(Of String), token As String, count As Integer) As List(Of String)
        Dim texts As New List(Of String)
        ' The deadline is 60 seconds from now. Each pass reads every PDF that is new since before.
        Dim until As Date = Now.AddSeconds(60)
        Do While Now < until
            ' The list is cleared on each pass because all new PDFs are read again, including any
            ' that were still being written on the last pass and gave partial text.
            texts.Clear()
            For Each pdf As String In PdfsNow().Except(before)
                ' With "-" as its output, pdftotext writes the text to standard output. -layout
                ' keeps each row's columns on one line, which the \s+ patterns in the tests match
                ' against.
                Dim p As Process = Process.Start(New ProcessStartInfo("pdftotext", "-layout """ & pdf & """ -") With {.UseShellExecute = False, .RedirectStandardOutput = True})
                ' Output is read to the end before WaitForExit, so a full pipe cannot block the
                ' child while the test waits for it to exit.
                Dim text As String = p.StandardOutput.ReadToEnd()
                p.WaitForExit()
                ' PDFs without the token belong to other jobs on the same printer and are skipped.
                If text.Contains(token) Then texts.Add(text)
            Next
            ' The wait ends once at least count matching PDFs are found, and any extra matches are
            ' returned as well.
            If texts.Count >= count Then Return texts
            Pump(500)
        Loop
        Throw New TimeoutException("No printed page arrived in " & PdfDir)
    End Function

    ''' <summary>Raises the menu's DropDownOpening as opening it does (Mono fails to paint a dropdown shown from code).</summary>
    Private Shared Sub OpenMenu(menu As ToolStripMenuItem)
        ' OnDropDownShow is protected on ToolStripDropDownItem, hence the NonPublic instance
        ' lookup. Invoking it on the item runs the menu's opening code without painting a
        ' dropdown.
        GetType(ToolStripDropDownItem).GetMethod("OnDropDownShow", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(menu, {EventArgs.Empty})
    End Sub

    <Fact>
    Public Sub PrintListedDataPrintsTheBookRowsWithHeadings()
        Dim f As BookDB3.frmMain = StartOnEmptyDatabase()
        Dim token As String = NewToken()
        Try
            ' Only the Dune title carries the token, which identifies this job's PDF. Solaris is
            ' checked as plain text.
            cBooks.AddBook(New clsBook With {.Title = "Dune " & token})
            cBooks.AddBook(New clsBook With {.Title = "Solaris"})
            ' In WinForms, setting SelectedIndex to the tab already shown raises no change. The
            ' test therefore goes to the author list first, and the switch back to books rebuilds
            ' that list with the two books just added.
            f.TabControl1.SelectedIndex = BookDB3.frmMain.ShowWhat.AuthorList
            f.TabControl1.SelectedIndex = BookDB3.frmMain.ShowWhat.BookList
            Dim before = PdfsNow()
            OpenMenu(f.mnuPrint)
            f.mnuPrintData.PerformClick()
            Dim text As String = NewPdfTexts(before, token, 1)(0)
            ' The heading "Books: 2 items" comes before the column titles. The Dune row has "-"
            ' under Author and "N/A" under Publisher, since that book has neither.
            Assert.Matches("Books: 2 items\s+Title\s+Author\s+Publisher", text)
            Assert.Matches("Dune " & token & "\s+-\s+N/A", text)
            Assert.Contains("Solaris", text)
        Finally
            DisposeForm(f)
        End Try
    End Sub

    <Fact>
    Public Sub ListLongerThanAPageGoesOnToTheNextPage()
        Dim f As BookDB3.frmMain = StartOnEmptyDatabase()
        ' Every borrower's surname below is this token followed by its number from 1 to 70.
        Dim token As String = "Z" & NewToken()
        Try
            For i As Integer = 1 To 70
                cBorrowers.AddBorrower(New clsBorrower With {.Surname = token & i, .FirstName = "Al"})
            Next
            f.TabControl1.SelectedIndex = BookDB3.frmMain.ShowWhat.BorrowerList
            Dim before = PdfsNow()
            OpenMenu(f.mnuPrint)
            f.mnuPrintData.PerformClick()
            ' pdftotext separates pages with a form feed (character 12). Splitting on it and
            ' dropping blank pieces leaves one string per printed page, and 70 rows should take
            ' exactly 2 pages.
            Dim pages As String() = NewPdfTexts(before, token, 1)(0).Split(ChrW(12)).Where(Function(p) p.Trim <> "").ToArray
            Assert.Equal(2, pages.Length)
            ' Each page repeats the heading with the full count of 70, not the number of rows on
            ' that page.
            Assert.All(pages, Sub(p) Assert.Matches("Borrowers \(70\)\s+Surname, Firstname\s+Contact", p))
            ' The pages are joined, and each "token<n>, Al" row is counted once. Exactly 70
            ' matches means no row was lost or printed twice at the page break.
            Assert.Equal(70, Text.RegularExpressions.Regex.Matches(String.Join("", pages), token & "\d+, Al").Count)
        Finally
            DisposeForm(f)
        End Try
    End Sub

    <Fact>
    Public Sub OverdueReportPrintsListAndReturnSlips()
        Dim f As BookDB3.frmMain = StartOnEmptyDatabase()
        Dim token As String = "Smith" & NewToken()
        Try
            Dim b As New clsBook With {.Title = "The Hobbit"}
            cBooks.AddBook(b)
            ' Copy 7 is a 14-day loan lent 20 days ago below, so it was due 6 days ago and is 6
            ' days late in both printouts.
            b.AddCopy(New clsCopy With {.ID = 7, .LoanType = 14})
            Dim br As New clsBorrower With {.FirstName = "Ann", .Surname = token}
            cBorrowers.AddBorrower(br)
            cLoans.AddLoan(New clsLoan With {.BookID = b.ID, .CopyID = 7, .BorrowerID = br.ID, .DateLent = Now.AddDays(-20), .DateReturned = Date.FromOADate(0)})
            Dim before = PdfsNow()
            WhenShown(Of BookDB3.frmLoanReport)(Sub(r)
                                                    ClickButton(r, "Print List")
                                                    ClickButton(r, "Print Return Slips")
                                                    ClickButton(r, "Exit")
                                                End Sub)
            OpenMenu(f.mnuLibrary)
            f.mnuOverdue.PerformClick()
            ' Two PDFs with the token are awaited, the list and the return slips. They are told
            ' apart by the "Borrower:" label, which only the slip has.
            Dim texts = NewPdfTexts(before, token, 2)
            Dim slip As String = texts.Single(Function(t) t.Contains("Borrower:"))
            Dim list As String = texts.Single(Function(t) Not t.Contains("Borrower:"))
            Assert.Matches("Loan Report\s+Borrower\s+Due Back\s+Days Late\s+Book", list)
            Assert.Matches(token & ", Ann\s+\S+ \S+\s+6\s+The Hobbit", list)
            Assert.Matches("Borrower:\s+" & token & ", Ann", slip)
            ' The due date is today minus 6 days in the short date format "d". Regex.Escape stops
            ' separators such as "." from acting as pattern characters.
            Assert.Matches("Due Back:\s+" & Text.RegularExpressions.Regex.Escape(Now.Date.AddDays(-6).ToString("d")), slip)
            Assert.Matches("Days Late:\s+6\s", slip)
            Assert.Matches("Book:\s+The Hobbit", slip)
        Finally
            DisposeForm(f)
        End Try
    End Sub

    <Fact>
    Public Sub BookLabelsSetupStoresLayoutAndExitKeepsComment()
        Dim f As BookDB3.frmMain = StartOnEmptyDatabase()
        Dim shownAgain As String = ""
        Dim comment As String = ""
        Try
            WhenShown(Of BookDB3.frmBookBarcodes)(
                Sub(bb)
                    bb.TabControl1.SelectedTab = bb.TabPage2
                    ' Each frmLabelSetup handler is registered just before the click that opens
                    ' its dialog. The first sets values and presses OK; the second only reads them
                    ' and cancels.
                    WhenShown(Of BookDB3.frmLabelSetup)(Sub(s)
                                                            s.txtTopMargin.Text = "2.5"
                                                            ' Orientation index 1 shows as "Landscape" and is
                                                            ' stored as 2 under BBC_Orientation, as the asserts
                                                            ' below check.
                                                            s.cmbOrientation.SelectedIndex = 1
                                                            ClickButton(s, "OK")
                                                        End Sub)
                    bb._cmdSetup_0.PerformClick()
                    WhenShown(Of BookDB3.frmLabelSetup)(Sub(s)
                                                            shownAgain = s.txtTopMargin.Text & " " & s.cmbOrientation.Text
                                                            ' Cancel must leave the stored values as the first
                                                            ' dialog saved them, which the second dialog has
                                                            ' just shown.
                                                            ClickButton(s, "Cancel")
                                                        End Sub)
                    bb._cmdSetup_0.PerformClick()
                    ' The comment text is set last, just before Exit, and must come back when the
                    ' form is opened again below.
                    bb.txtLabelText.Text = "Hill School"
                    ClickButton(bb, "Exit")
                End Sub)
            OpenMenu(f.mnuLibrary)
            f.mnuBookLabels.PerformClick()
            ' The margin is stored as the text typed, "2.5", and the orientation as a number.
            Assert.Equal("2.5", cSettings.sGet("BBC_TopMargin", ""))
            Assert.Equal(2, cSettings.sGet("BBC_Orientation", 0))
            Assert.Equal("2.5 Landscape", shownAgain)

            WhenShown(Of BookDB3.frmBookBarcodes)(Sub(bb)
                                                      comment = bb.txtLabelText.Text
                                                      ClickButton(bb, "Exit")
                                                  End Sub)
            OpenMenu(f.mnuLibrary)
            f.mnuBookLabels.PerformClick()
            Assert.Equal("Hill School", comment)
        Finally
            DisposeForm(f)
        End Try
    End Sub

    <Fact>
    Public Sub BookLabelsOfferTheCategoriesByName()
        Dim f As BookDB3.frmMain = StartOnEmptyDatabase()
        Dim offered As List(Of String) = Nothing
        Try
            cCats.AddCat("SF")
            WhenShown(Of BookDB3.frmBookBarcodes)(Sub(bb)
                                                      ' GetItemText gives each item's display text
                                                      ' whatever type the items are, so the list is
                                                      ' compared by the names shown.
                                                      offered = bb.cmbCategory.Items.Cast(Of Object).Select(Function(i) bb.cmbCategory.GetItemText(i)).ToList
                                                      ClickButton(bb, "Exit")
                                                  End Sub)
            OpenMenu(f.mnuLibrary)
            f.mnuBookLabels.PerformClick()
            ' "All" comes first, then the one category added.
            Assert.Equal({"All", "SF"}, offered)
        Finally
            DisposeForm(f)
        End Try
    End Sub
End Class
