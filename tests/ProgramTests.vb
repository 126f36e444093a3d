Imports System.IO
Imports System.Runtime.InteropServices

''' <summary>The program's lifecycle from the main window: new, open, close, exit, view-only, title.</summary>
Public Class ProgramTests
    ''' <summary>A database folder (marker Test.BookDB3) holding two books by one author.</summary>
    Private Shared Function TwoBookDatabase() As String
        ' ViewOnly is shared state that the view-only test sets. Each database made here starts
        ' with it off.
        ViewOnly = False
        Dim d As String = NewTempDir()
        ' These collections are fresh instances, not the program's shared ones, so the files are
        ' written without touching the program under test.
        Dim authors As New clsAuthors, books As New clsBooks, a As New clsAuthor With {.Surname = "Austen", .FirstNames = "Jane"}
        authors.AddAuthor(a)
        ' Both books take the author's ID as AuthorCode, read after AddAuthor has set it.
        books.AddBook(New clsBook With {.Title = "Emma", .AuthorCode = a.ID})
        books.AddBook(New clsBook With {.Title = "Persuasion", .AuthorCode = a.ID})
        ' Only the authors and books files are written, so the other collections have no file in
        ' this folder.
        authors.WriteXML(Path.Combine(d, "BDB3_Authors.xml"))
        books.WriteXML(Path.Combine(d, "BDB3_Books.xml"))
        ' The marker starts empty. The program writes its own text into it on close, which the
        ' close tests check.
        File.WriteAllText(Path.Combine(d, "Test.BookDB3"), "")
        Return d
    End Function

    ''' <summary>Opens the menu as a user does (its DropDownOpening sets what is enabled), then clicks the item.</summary>
    Private Shared Sub ClickMenu(menu As ToolStripMenuItem, item As ToolStripItem)
        ' ShowDropDown runs the dropdown's opening code first. The dropdown is hidden again
        ' afterwards so that the next ClickMenu starts from a closed menu.
        menu.ShowDropDown()
        item.PerformClick()
        menu.HideDropDown()
    End Sub

    <Fact>
    Public Sub NewDatabaseThenExitWritesMarkerAndSevenFiles()
        Dim d As String = NewTempDir(), fn As String = Path.Combine(d, "Test.BookDB3")
        FreshSettings()
        Dim f As BookDB3.frmMain = StartMain()
        Try
            ' The file dialog's answer is queued before the menu click, since the dialog opens
            ' during that click.
            AnswerFileDialog(fn)
            ClickMenu(f.mnuFile, f.NewDatabaseToolStripMenuItem)
            Assert.Equal(0, f.ListBooks.Items.Count)
            ' A new database brings 30 locations, not counting entries with ID 0. This matches the
            ' 30 boxes in the locations dialog.
            Assert.Equal(30, f.cmbLocation.Items.Cast(Of clsLocation).Count(Function(l) l.ID > 0))
            ' Add New and the filters are enabled once a database is open, unlike after Close.
            Assert.True(f.cmdAddNew.Enabled AndAlso f.fraFilters.Enabled)
        Finally
            DisposeForm(f)
        End Try
        ' Nothing is written before Exit, so the program (run on its own) is pointed at the new marker.
        File.WriteAllText(fn, "")
        ' The settings now open this folder at start, so the separate program run loads the new
        ' database.
        SettingsOpening(d)
        Assert.Equal(0, RunAndCloseMainWindow())
        ' After Exit, the marker holds the program's text and all seven collection files exist.
        Assert.Equal("BookDB3 by Lorbeto Software", File.ReadAllText(fn))
        For Each n As String In {"Authors", "Books", "Publishers", "Categories", "Borrowers", "Locations", "Loans"}
            Assert.True(File.Exists(Path.Combine(d, "BDB3_" & n & ".xml")), n)
        Next
    End Sub

    <Fact>
    Public Sub NewDatabaseInAFolderNotYetMadeIsWrittenOnClose()
        ' newfolder is only a path at this point. Nothing in the test creates it before Close
        ' writes the database.
        Dim d As String = Path.Combine(NewTempDir(), "newfolder"), fn As String = Path.Combine(d, "Mine.BookDB3")
        FreshSettings()
        Dim f As BookDB3.frmMain = StartMain()
        Try
            AnswerFileDialog(fn)
            ClickMenu(f.mnuFile, f.NewDatabaseToolStripMenuItem)
            ClickMenu(f.mnuFile, f.CloseDatabaseToolStripMenuItem)
            ' Close writes the marker and the collections, creating the folder as it does so.
            Assert.Equal("BookDB3 by Lorbeto Software", File.ReadAllText(fn))
            Assert.True(File.Exists(Path.Combine(d, "BDB3_Books.xml")))
        Finally
            DisposeForm(f)
        End Try
    End Sub

    <Fact>
    Public Sub OpenDatabaseShowsCountsInTabCaptions()
        Dim d As String = TwoBookDatabase()
        FreshSettings()
        Dim f As BookDB3.frmMain = StartMain()
        Try
            AnswerFileDialog(Path.Combine(d, "Test.BookDB3"))
            ClickMenu(f.mnuFile, f.OpenDatabaseToolStripMenuItem)
            ' Tab captions carry the counts. Publishers has " - " before its count, which the
            ' assert expects as it is.
            Assert.Equal("Books (2)", f.tabBooks.Text)
            Assert.Equal("Authors (1)", f.tabAuthors.Text)
            Assert.Equal("Publishers - (0)", f.tabPub.Text)
            Assert.Equal(2, f.ListBooks.Items.Count)
        Finally
            DisposeForm(f)
        End Try
    End Sub

    <Fact>
    Public Sub CloseDatabaseEmptiesListsAndDisablesFilters()
        Dim d As String = TwoBookDatabase()
        ' The settings name the folder, so StartMain opens it at start without a file dialog.
        SettingsOpening(d)
        Dim f As BookDB3.frmMain = StartMain()
        Try
            ClickMenu(f.mnuFile, f.CloseDatabaseToolStripMenuItem)
            Assert.Equal(0, f.ListBooks.Items.Count)
            Assert.Equal(0, f.cmbLocation.Items.Count)
            Assert.False(f.fraFilters.Enabled)
            Assert.False(f.cmdAddNew.Enabled)
            ' After Close, the captions lose their counts and the title loses its list part.
            Assert.Equal("Books", f.tabBooks.Text)
            Assert.Equal("BookDB3 (Unregistered Version)", f.Text)
            ' Close writes the marker text even though no data changed.
            Assert.Equal("BookDB3 by Lorbeto Software", File.ReadAllText(Path.Combine(d, "Test.BookDB3")))
        Finally
            DisposeForm(f)
        End Try
    End Sub

    <Fact>
    Public Sub ViewOnlyStartListsBooksAndWritesNothing()
        Dim d As String = TwoBookDatabase()
        ' SettingsOpening returns the settings folder, whose BookDB3.ini holds ViewOnly=True.
        Dim ini As String = Path.Combine(SettingsOpening(d, "ViewOnly=True"), "BookDB3.ini")
        ' snapshot joins the ini text with every database file's name and contents in sorted
        ' order, so any changed or new file there makes it differ.
        Dim snapshot As Func(Of String) = Function() File.ReadAllText(ini) & String.Join("|", Directory.GetFiles(d).OrderBy(Function(x) x).Select(Function(x) x & File.ReadAllText(x)))
        Dim before As String = snapshot()
        Dim f As BookDB3.frmMain = StartMain()
        Try
            Assert.Equal(2, f.ListBooks.Items.Count)
            ' In view-only mode, the borrowers tab and the File menu are hidden.
            Assert.False(f.TabControl1.TabPages.Contains(f.tabBorr))
            Assert.False(f.mnuFile.Visible)
        Finally
            DisposeForm(f)
            ' ViewOnly is reset here for the following tests. The separate run below reads
            ' ViewOnly=True from the ini itself.
            ViewOnly = False
        End Try
        Assert.Equal(0, RunAndCloseMainWindow())
        ' An identical snapshot after a full run and Exit means that neither the settings nor the
        ' database files were written.
        Assert.Equal(before, snapshot())
    End Sub

    <Fact>
    Public Sub TitleFollowsListAndStaysUnregisteredAfterRegister()
        SettingsOpening(TwoBookDatabase())
        Dim f As BookDB3.frmMain = StartMain()
        Try
            Assert.Equal("BookDB3 - Books: 2 items (Unregistered Version)", f.Text)
            ' After Apply, the filter text and the count both appear in the title.
            f.txtFilter.Text = "Austen"
            f.cmdApply.PerformClick()
            Assert.Equal("BookDB3 - Books (Containing: 'Austen') 2 items (Unregistered Version)", f.Text)
            WhenShown(Of LibLorbetoWin.frmReg)(Sub(r)
                                                   Dim boxes = AllControls(r).OfType(Of TextBox).ToList
                                                   boxes(0).Text = "A Reader"
                                                   ' Any name and key are entered. The title must still
                                                   ' end in "(Unregistered Version)" afterwards.
                                                   boxes(1).Text = "1234-5678-9012"
                                                   ClickButton(r, "OK")
                                               End Sub)
            ClickMenu(f.mnuMainHelp, f.RegisterToolStripMenuItem)
            Assert.EndsWith(" 2 items (Unregistered Version)", f.Text)
        Finally
            DisposeForm(f)
        End Try
    End Sub

    <Fact>
    Public Sub HelpManualOpensTheHelpPage()
        Dim bin As String = NewTempDir(), log As String = Path.Combine(bin, "opened.txt"), oldPath As String = Environment.GetEnvironmentVariable("PATH")
        ' A shell script named xdg-open writes its first argument to log. PATH below puts its
        ' folder first, so this script is found before any other xdg-open.
        File.WriteAllText(Path.Combine(bin, "xdg-open"), "#!/bin/sh" & vbLf & "echo ""$1"" > '" & log & "'" & vbLf)
        ' chmod +x makes the script runnable, and WaitForExit ensures that happens before the menu
        ' click.
        Process.Start("chmod", "+x " & Path.Combine(bin, "xdg-open")).WaitForExit()
        Environment.SetEnvironmentVariable("PATH", bin & ":" & oldPath)
        Dim f As BookDB3.frmMain = StartOnEmptyDatabase()
        Try
            ClickMenu(f.mnuMainHelp, f.mnuManual)
            Dim until As Date = Now.AddSeconds(10)
            ' echo ends its line with a newline, so a log ending in vbLf holds the whole argument.
            ' The loop waits up to 10 seconds, pumping 100 ms at a time.
            Do Until (File.Exists(log) AndAlso File.ReadAllText(log).EndsWith(vbLf)) OrElse Now > until
                Pump(100)
            Loop
            Assert.EndsWith("/Help/index.htm" & vbLf, File.ReadAllText(log))
        Finally
            ' PATH is restored in Finally, even if an assert throws.
            Environment.SetEnvironmentVariable("PATH", oldPath)
            DisposeForm(f)
        End Try
    End Sub

    <Fact>
    Public Sub SettingsFontSetsTheListsFont()
        Dim f As BookDB3.frmMain = StartOnEmptyDatabase()
        Try
            WhenShown(Of LibLorbetoWin.frmSetFontSize)(Sub(d)
                                                           ' The dialog has a single NumericUpDown, which sets
                                                           ' the size, and OK applies it.
                                                           AllControls(d).OfType(Of NumericUpDown).Single.Value = 16
                                                           ClickButton(d, "OK")
                                                       End Sub)
            ClickMenu(f.mnuSettings, f.mnuFontmnu)
            ' Every one of the six lists must take the 16-point size.
            For Each l As ListView In {f.ListBooks, f.ListAuthors, f.ListPub, f.ListCat, f.ListBorr, f.ListLoans}
                Assert.Equal(16.0F, l.Font.Size)
            Next
        Finally
            DisposeForm(f)
        End Try
    End Sub

    <Fact>
    Public Sub DatabaseThatFailsToLoadIsNotWrittenOverOnClose()
        Dim d As String = TwoBookDatabase(), books As String = Path.Combine(d, "BDB3_Books.xml")
        FreshSettings()
        Dim f As BookDB3.frmMain = StartMain()
        Try
            ' The books file is unreadable while another program holds it locked.
            Using New FileStream(books, FileMode.Open, FileAccess.ReadWrite, FileShare.None)
                AnswerFileDialog(Path.Combine(d, "Test.BookDB3"))
                ' Open runs while the lock is held, so reading the books file does not succeed.
                ClickMenu(f.mnuFile, f.OpenDatabaseToolStripMenuItem)
            End Using
            ' Close runs after the lock is released. The books file must still list Persuasion
            ' afterwards, so the failed load is not written back over it.
            ClickMenu(f.mnuFile, f.CloseDatabaseToolStripMenuItem)
            Assert.Contains("Persuasion", File.ReadAllText(books))
        Finally
            DisposeForm(f)
        End Try
    End Sub

    <Fact>
    Public Sub WaitUntilNotBusyReturnsWhenTheLockedFileIsDeleted()
        Dim fn As String = Path.Combine(NewTempDir(), "BDB3_Books.xml")
        File.WriteAllText(fn, "x")
        ' FileShare.Delete lets the test delete the file while holder still has it open.
        Dim holder As New FileStream(fn, FileMode.Open, FileAccess.ReadWrite, FileShare.Delete)
        ' It runs as a background thread so that a waiter that never returns does not keep the
        ' test process alive.
        Dim waiter As New Threading.Thread(Sub() BookDB3.modSubs.WaitUntilNotBusy(fn)) With {.IsBackground = True}
        waiter.Start()
        ' After 1.5 seconds the waiter must still be running, because the file is still held.
        Threading.Thread.Sleep(1500)
        Assert.True(waiter.IsAlive, "returned while the file was locked")
        ' The file is deleted while still held and then released. The waiter must then return
        ' within 5 seconds.
        File.Delete(fn)
        holder.Dispose()
        Assert.True(waiter.Join(5000), "still waiting for a deleted file")
    End Sub

    Private Declare Function XOpenDisplay Lib "libX11.so.6" (name As IntPtr) As IntPtr
    Private Declare Function XDefaultRootWindow Lib "libX11.so.6" (d As IntPtr) As IntPtr
    Private Declare Function XQueryTree Lib "libX11.so.6" (d As IntPtr, w As IntPtr, ByRef root As IntPtr, ByRef parent As IntPtr, ByRef kids As IntPtr, ByRef n As Integer) As Integer
    Private Declare Function XFetchName Lib "libX11.so.6" (d As IntPtr, w As IntPtr, ByRef name As IntPtr) As Integer
    Private Declare Function XInternAtom Lib "libX11.so.6" (d As IntPtr, name As String, onlyIfExists As Integer) As IntPtr
    ''' <summary>
    ''' ev is passed as 24 VB Longs of 64 bits each, the size of an X event on 64-bit platforms.
    ''' </summary>
    Private Declare Function XSendEvent Lib "libX11.so.6" (d As IntPtr, w As IntPtr, propagate As Integer, mask As IntPtr, ev As Long()) As Integer
    Private Declare Function XCloseDisplay Lib "libX11.so.6" (d As IntPtr) As Integer

    ''' <summary>
    ''' Runs BookDB3.exe on its own (its Exit ends the process) with the current settings folder, waits
    ''' for its main window and closes it as a user does: the X11 WM_DELETE_WINDOW message. Returns the exit code.
    ''' </summary>
    Private Shared Function RunAndCloseMainWindow() As Integer
        ' mono runs BookDB3.exe from the test's own folder. MONO_IOMAP=all makes Mono match file
        ' paths regardless of case.
        Dim psi As New ProcessStartInfo("mono", """" & Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "BookDB3.exe") & """") With {.UseShellExecute = False}
        psi.EnvironmentVariables("MONO_IOMAP") = "all"
        ' XDG_CONFIG_HOME is passed on so that the child reads the settings that SettingsOpening
        ' wrote.
        psi.EnvironmentVariables("XDG_CONFIG_HOME") = Environment.GetEnvironmentVariable("XDG_CONFIG_HOME")
        Using p As Process = Process.Start(psi)
            Dim d As IntPtr = XOpenDisplay(IntPtr.Zero), w As IntPtr = IntPtr.Zero
            Dim root, parent, kids, name As IntPtr, n As Integer
            ' There are 120 tries, 500 ms apart, giving up to 60 seconds to find the window.
            For tries As Integer = 1 To 120
                Threading.Thread.Sleep(500)
                XQueryTree(d, XDefaultRootWindow(d), root, parent, kids, n)
                For i As Integer = 0 To n - 1
                    Dim k As IntPtr = Marshal.ReadIntPtr(kids, i * IntPtr.Size)
                    ' Top-level windows are matched by title. "BookDB3 - " begins the title once a
                    ' database is open, e.g. "BookDB3 - Books: 2 items (Unregistered Version)". If
                    ' several match, the last one found is used.
                    If XFetchName(d, k, name) <> 0 AndAlso Marshal.PtrToStringAnsi(name).StartsWith("BookDB3 - ") Then w = k
                Next
                If w <> IntPtr.Zero Then Exit For
            Next
            ' A 2-second pause follows once the window is found, before it is closed.
            Threading.Thread.Sleep(2000)
            Dim ev(23) As Long
            ' ev is an XClientMessageEvent laid out in 64-bit slots: type 33 (ClientMessage) at 0,
            ' the window at 4, message type WM_PROTOCOLS at 5, format 32 at 6, and
            ' WM_DELETE_WINDOW as the first data long at 7.
            ev(0) = 33 : ev(4) = w.ToInt64 : ev(5) = XInternAtom(d, "WM_PROTOCOLS", 0).ToInt64 : ev(6) = 32
            ev(7) = XInternAtom(d, "WM_DELETE_WINDOW", 0).ToInt64
            ' With propagate 0 and an empty mask, the event goes to the client that created the
            ' window.
            XSendEvent(d, w, 0, IntPtr.Zero, ev)
            XCloseDisplay(d)
            ' The program gets up to 60 seconds to exit. Its exit code goes back to the caller,
            ' which expects 0.
            Assert.True(p.WaitForExit(60000), "the program did not exit")
            Return p.ExitCode
        End Using
    End Function
End Class
