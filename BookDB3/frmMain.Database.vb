' Loads, shows, saves and clears the library data for the main form, with all data kept in XML
' files in the folder of the chosen .BookDB3 file. LoadDatabase fills the shared collections and
' DisplayData shows them, so DisplayData runs only after a successful load. CloseDatabase writes
' through WriteDatabase before ClearAll empties everything, and opening or creating a database
' first closes the current one, stopping if the write fails. Filter routines rebuild colAuthors
' and colBooks as ListViewItems, and the virtual publisher list reads colPubs on demand.
' DatabaseLoaded and ViewOnly decide which menu items are enabled and whether anything is written.
Imports System.IO
Imports System.Reflection
Imports LibLorbeto
Imports LibLorbeto.SJFile
Imports LibLorbetoWin
Imports LibLorbetoWin.Globals
Imports JALVEREN.JALVEREN
Imports SYRIRA
Imports SYRIRA.modShared

Partial Friend Class frmMain
	Inherits System.Windows.Forms.Form

	''' <summary>
	''' Passed to SetupFor through iWhichList, and reset to BookList whenever data is displayed or
	''' cleared.
	''' </summary>
	Friend Enum ShowWhat
		BookList
		AuthorList
		PubList
		CatList
		BorrowerList
		LoansList
	End Enum

	' Colectyions for filtering

	' Filter

	Private Sub CreateFilteredAuthors()

		Dim ThisRec As clsAuthor
		Dim Accept As Boolean
		Dim LVI As ListViewItem

		' colAuthors is rebuilt from scratch on each call, so repeated filtering never stacks old
		' rows.
		colAuthors.Clear()

		For Each ThisRec In cAuthors
			Accept = False

			' Deleted authors stay in cAuthors but are never listed.
			If ThisRec.Deleted = True Then
				' Do nothing
			Else
				' Case-insensitive substring match on surname or first names: InStr gives the
				' 1-based position, or 0 when absent, so the filter "mit" accepts surname "Smith".
				' An empty filter accepts every author that is not deleted.
				If FilterString <> "" Then
					' Apply filter
					If InStr(1, ThisRec.Surname, FilterString,
							 CompareMethod.Text) <> 0 Or InStr(1, ThisRec.FirstNames, FilterString, CompareMethod.Text) > 0 Then
						Accept = True
					End If
				Else
					Accept = True
				End If

				If Accept = True Then
					' The first column shows LastFirst and the second FirstLast, and Tag keeps the
					' ID as a string.
					LVI = New ListViewItem(ThisRec.LastFirst)
					LVI.SubItems.Add(ThisRec.FirstLast)
					LVI.Tag = CStr(ThisRec.ID)
					' Only optimized for virtual listview so far.
					colAuthors.Add(LVI, ThisRec.ID)
				End If
			End If
		Next

	End Sub


	Private Sub CreateFilteredBooks()

		Dim LVI As ListViewItem
		Dim AuthorText, PublisherText As String
		Dim Accept As Boolean
		Dim ThisRec As clsBook
		Dim CheckFilters As Boolean

		AuthorText = ""
		PublisherText = ""

		' No filter is active only when both strings are empty and both IDs are negative. A
		' location or category ID of 0 still counts as active.
		If FilterReadingLevel = "" And FilterString = "" And FilterLocID < 0 And FilterCatID < 0 Then
			CheckFilters = False
		Else
			CheckFilters = True
		End If

		' Rebuilt from scratch on each call, like colAuthors.
		colBooks.Clear()

		For Each ThisRec In cBooks
			If ThisRec.Deleted = True Then
				' Do nothing
			Else
				Accept = False


				' The row is built before filtering so its author and publisher text can be reused
				' for matching. Rows of rejected books are simply dropped.
				LVI = BookToListViewItem(ThisRec)
				If CheckFilters = False Then
					Accept = True
				Else

					' Sub-item 1 holds the combined author text and sub-item 2 the publisher
					' title, in the column order set by BookToListViewItem. Reordering those
					' columns changes what is matched here.
					AuthorText = LVI.SubItems(1).Text
					PublisherText = LVI.SubItems(2).Text

					Accept = BookPassesFilters(ThisRec, AuthorText, PublisherText)
				End If

				If Accept = True Then
					colBooks.Add(LVI, ThisRec.ID)
				End If
			End If
		Next

	End Sub

	''' <summary>
	''' Column order is title, authors, publisher, year, edition, format name, call number, original
	''' title, ISBN, copy count.
	''' </summary>
	Private Function BookToListViewItem(ByVal ThisRec As clsBook) As ListViewItem

		' Convert a book record into a listviewitem

		Dim NewLVI As ListViewItem
		Dim A As String = ""
		Dim P As String = ""
		Dim SecA As String = ""

		NewLVI = New ListViewItem(ThisRec.Title)
		A = SYRIRA.modShared.cAuthors.AuthorByID(ThisRec.AuthorCode).LastFirst
		P = SYRIRA.modShared.cPubs.PubByID(ThisRec.PubCode).Title

		' A second author is added only for a code above 0, giving "A & B" in the author column.
		' Otherwise the column holds the first author alone.
		If ThisRec.SecondAuthorCode > 0 Then
			SecA = " & " & SYRIRA.modShared.cAuthors.AuthorByID(CInt(ThisRec.SecondAuthorCode)).LastFirst
		Else
			SecA = ""
		End If

		If SecA <> "" Then
			NewLVI.SubItems.Add(A & SecA)
		Else
			NewLVI.SubItems.Add(A)
		End If
		NewLVI.SubItems.Add(P)
		NewLVI.SubItems.Add(ThisRec.PubYear)
		NewLVI.SubItems.Add(ThisRec.Edition)
		NewLVI.SubItems.Add(modSubs.FormatName(ThisRec.BookFormat))
		NewLVI.SubItems.Add(ThisRec.CallNum)
		NewLVI.SubItems.Add(ThisRec.OriginalTitle)
		NewLVI.SubItems.Add(ThisRec.ISBN)
		NewLVI.SubItems.Add(ThisRec.CopyCount)
		' Both Tag and Name carry the book ID.
		NewLVI.Tag = ThisRec.ID
		NewLVI.Name = ThisRec.ID

		Return NewLVI

	End Function

	Private Sub ListPub_RetrieveVirtualItem(sender As Object, e As RetrieveVirtualItemEventArgs) Handles ListPub.RetrieveVirtualItem

		' Provides the listview with data from the collection
		Dim LVI As ListViewItem

		Try
			' The Collection is 1-based while ItemIndex is 0-based, so row 0 reads item 1.
			LVI = CType(colPubs.Item(e.ItemIndex + 1), ListViewItem)
			e.Item = LVI
		Catch ex As Exception
			' Any lookup failure still returns a row, because a virtual ListView needs an item for
			' each index. The row is padded with empty sub-items up to the column count.
			LVI = New ListViewItem("Unknown")
			Do Until LVI.SubItems.Count >= ListPub.Columns.Count
				LVI.SubItems.Add("")
			Loop
			e.Item = LVI
		End Try
	End Sub

	Private Sub ShowFullCounts()
		Try
			If DatabaseLoaded = True Then
				' Counts come from the full collections, not from the filtered lists.
				tabPub.Text = cLang.GetTranslation("Publishers") & " - (" & cPubs.Count & ")"
				tabAuthors.Text = cLang.GetTranslation("Authors") & " (" & cAuthors.Count & ")"
				tabCat.Text = cLang.GetTranslation("Categories") & " (" & cCats.Count & ")"
				tabBorr.Text = cLang.GetTranslation("Borrowers") & " (" & cBorrowers.Count & ")"
				tabBooks.Text = cLang.GetTranslation("Books") & " (" & cBooks.Count & ")"
			Else
				tabPub.Text = cLang.GetTranslation("Publishers")
				tabAuthors.Text = cLang.GetTranslation("Authors")
				tabCat.Text = cLang.GetTranslation("Categories")
				tabBorr.Text = cLang.GetTranslation("Borrowers")
				tabBooks.Text = cLang.GetTranslation("Books")
			End If
		Catch ex As Exception
			' Errors are only logged, so tab captions can be left partly updated.
			cLog.AddAction(ex, MethodBase.GetCurrentMethod)

		End Try
	End Sub

	Private Sub CloseDatabaseToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CloseDatabaseToolStripMenuItem.Click
		If CloseDatabase() = False Then
			MsgBox("There was an error closing your database")
		End If
	End Sub
	Private Function LoadDatabase(ByVal DatabaseFile As String) As Boolean

		Dim R As Boolean

		R = True

		' Every data file is resolved against this folder. The .BookDB3 file itself is not read
		' here.
		DBFolder = cFile.PathOnly(DatabaseFile)

		Try

			' DoEvents lets the splash label repaint between the loads.
			Splash.lblStatus.Text = "Loading authors"
			Application.DoEvents()
			' A failed load only clears R, and the remaining collections still load.
			If cAuthors.LoadFromXML(Path.Combine(DBFolder, XMLFILE_AUTHORS)) = False Then R = False

			Splash.lblStatus.Text = "Loading books"
			Application.DoEvents()
			If cBooks.LoadFromXML(Path.Combine(DBFolder, XMLFILE_BOOKS)) = False Then R = False

			Splash.lblStatus.Text = "Loading publishers"
			Application.DoEvents()
			If cPubs.LoadFromXML(Path.Combine(DBFolder, XMLFILE_PUB)) = False Then R = False

			Splash.lblStatus.Text = "Loading categories"
			Application.DoEvents()
			If cCats.LoadFromXML(Path.Combine(DBFolder, XMLFILE_CAT)) = False Then R = False

			Splash.lblStatus.Text = "Loading borrowers"
			Application.DoEvents()
			If cBorrowers.LoadFromXML(Path.Combine(DBFolder, XMLFILE_BORROW)) = False Then R = False

			Splash.lblStatus.Text = "Loading loans"
			Application.DoEvents()
			If cLoans.LoadFromXML(Path.Combine(DBFolder, XMLFILE_LOANS)) = False Then R = False

			Splash.lblStatus.Text = "Loading locations"
			Application.DoEvents()
			If cLocations.LoadFromXML(Path.Combine(DBFolder, XMLFILE_LOCATIONS)) = False Then R = False

			' Handlers that check SuppressChange ignore the changes made while the filter lists
			' are filled.
			SuppressChange = True
			FillCatAndLoc(FilterString, FilterReadingLevel)
			SuppressChange = False

			' A file that failed to load leaves DatabaseLoaded False, so closing does not write
			' the empty list over it. Callers use the return value to decide whether to display.
			DatabaseLoaded = R
			' This is set even when a load failed, but DatabaseLoaded stays False in that case.
			CurrentDatabaseFile = DatabaseFile

		Catch ex As Exception
			' On an exception, DatabaseLoaded and CurrentDatabaseFile keep the values they had
			' before.
			cLog.AddAction(ex, MethodBase.GetCurrentMethod)
			MsgBox(ex.Message)
			R = False

		End Try

		Return (R)

	End Function

	Private Sub DisplayData()

		SuppressResize = True

		SetLibraryTick()
		TabControl1.Enabled = True
		ShowFullCounts()
		iWhichList = ShowWhat.BookList
		SetupFor(iWhichList)
		fraFilters.Enabled = True
		' Filters are cleared before FillBookGrid, so the grid starts with the unfiltered list.
		ClearFilters()

		'display db data in grids
		cLog.LogEvent("Filling book grid")
		FillBookGrid()

		SuppressResize = False

		' The open dialog later starts in the folder of this remembered file.
		cSettings.sSet("PreviousFile", CurrentDatabaseFile)
		If ViewOnly = False Then
			cmdAddNew.Enabled = True
		End If

	End Sub

	Private Sub mnuFile_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuFile.Click
	End Sub

	Private Sub mnuFile_DropDownOpening(sender As Object, e As EventArgs) Handles mnuFile.DropDownOpening

		' Everything is disabled first and then re-enabled from ViewOnly and DatabaseLoaded each
		' time the menu opens. Exit stays available in every case.
		cMenuSubs.DisableDropdownItems(mnuFile)
		mnuExit.Enabled = True
		If ViewOnly = False Then
			OpenDatabaseToolStripMenuItem.Enabled = True
			NewDatabaseToolStripMenuItem.Enabled = True
			If DatabaseLoaded = True Then
				CloseDatabaseToolStripMenuItem.Enabled = True
				tsmImport.Enabled = True
				mnuImportBookDB.Enabled = True
				mnuImportBorr.Enabled = True
				mnuImportCopies.Enabled = True
				mnuImportLT.Enabled = True
				mnuImportMarc.Enabled = True
				mnuImport.Enabled = True

				tsmExport.Enabled = True
				mnuExport.Enabled = True
				mnuExportCopies.Enabled = True
			End If
		End If

	End Sub

	Private Sub mnuPrint_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuPrint.Click
	End Sub

	Private Sub mnuPrint_DropDownOpening(sender As Object, e As EventArgs) Handles mnuPrint.DropDownOpening

		' Printing needs an editable, loaded database.
		cMenuSubs.DisableDropdownItems(mnuPrint)
		If ViewOnly = False Then
			If DatabaseLoaded = True Then
				mnuPrintData.Enabled = True
			End If
		End If
	End Sub

	Private Sub mnuLibrary_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuLibrary.Click
	End Sub
	Private Sub mnuUtil_DropDownOpening(sender As Object, e As EventArgs) Handles mnuUtil.DropDownOpening
		' The whole Utilities menu is enabled only for an editable, loaded database.
		cMenuSubs.DisableDropdownItems(mnuUtil)

		If ViewOnly = False Then
			If DatabaseLoaded = True Then
				cMenuSubs.EnableDropdownItems(mnuUtil)
			End If
		End If
	End Sub

	Private Sub mnuLibrary_DropDownOpening(sender As Object, e As EventArgs) Handles mnuLibrary.DropDownOpening
		cMenuSubs.DisableDropdownItems(mnuLibrary)

		If ViewOnly = False Then
			If DatabaseLoaded = True Then
				WebServerToolStripMenuItem.Enabled = True
				cMenuSubs.EnableDropdownItems(mnuLibrary)
			End If
		End If

	End Sub
	Private Sub mnuSettings_DropDownOpening(sender As Object, e As EventArgs) Handles mnuSettings.DropDownOpening

		cMenuSubs.DisableDropdownItems(mnuSettings)


		If ViewOnly = False Then
			If DatabaseLoaded = True Then
				cMenuSubs.EnableDropdownItems(mnuSettings)
			End If
		End If

	End Sub

	Private Sub mnuMainHelp_DropDownOpening(sender As Object, e As EventArgs) Handles mnuMainHelp.DropDownOpening

		If ViewOnly = False Then
		End If
	End Sub


	Private Sub OpenDatabaseToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles OpenDatabaseToolStripMenuItem.Click
		Dim FN As String

		' The current database is written before switching. If the write fails, the open is
		' abandoned and the data in memory is kept.
		If DatabaseLoaded = True Then
			If CloseDatabase() = False Then
				Exit Sub
			End If
		End If

		' The dialog starts in the folder of the previously used file, or in My Documents when
		' none is stored.
		FN = cFileSel.AskForFilename("Select a BookDB3 file", "Default.BookDB3",
								 cFile.PathOnly(cSettings.sGet("PreviousFile", My.Computer.FileSystem.SpecialDirectories.MyDocuments)), "*.BookDB3", "BookDB3 Files|*.BookDB3")

		If FN <> "" Then
			' Data is shown only after a full load, because a partial load leaves DatabaseLoaded
			' False.
			If LoadDatabase(FN) = True Then
				DisplayData()
			End If
		End If

	End Sub
	Private Function CloseDatabase() As Boolean

		' Clearing happens only after a successful write. With nothing loaded, the result is True
		' at once.
		If DatabaseLoaded = True Then
			If WriteDatabase() = True Then
				ClearAll()
				Return (True)
			Else
				Return (False)
			End If
		Else
			Return (True)
		End If
	End Function

	Private Sub ClearAll()

		' Clear all data
		DatabaseLoaded = False
		CurrentDatabaseFile = ""
		cPubs.Clear()
		cAuthors.Clear()
		cBorrowers.Clear()
		cCats.Clear()
		cLocations.Clear()
		cBooks.Clear()
		cLoans.Clear()

		' Virtual mode is turned off before the collections below are emptied, so the list views
		' stop asking for rows from them.
		ListBooks.VirtualMode = False
		ListAuthors.VirtualMode = False
		ListPub.VirtualMode = False

		colBooks.Clear()
		colAuthors.Clear()
		colPubs.Clear()

		ShowFullCounts()
		CurrentTitle = ""
		UpdateWindowTitle()

		ListBooks.Refresh()
		ListAuthors.Refresh()

		ListPub.Items.Clear()
		ListBorr.Items.Clear()
		ListCat.Items.Clear()
		ListLoans.Items.Clear()

		' Clearing the combo boxes would otherwise trigger their change handling.
		SuppressChange = True

		cmbCategory.Items.Clear()
		cmbLocation.Items.Clear()

		SuppressChange = False

		'Disable stuff
		cmdAddNew.Enabled = False
		ClearFilters()
		fraFilters.Enabled = False
		TabControl1.Enabled = False

		iWhichList = ShowWhat.BookList
		TabControl1.SelectedTab = tabBooks

	End Sub
	Public Function WriteDatabase() As Boolean


		' Each early case returns True without writing, so CloseDatabase still goes on to clear.
		If ViewOnly = True Then
			Return (True)
		ElseIf DatabaseLoaded = False Then
			cLog.AddAction("WriteDatabase called when there's no database loaded!")
			Return (True)
		ElseIf CurrentDatabaseFile.Trim = "" Then
			cLog.AddAction("WriteDatabase called when the database file was blank!")
			Return (True)
		Else

			Try
				' The .BookDB3 file is overwritten with marker text only, and the data goes to the
				' XML files beside it.
				cFile.WriteTextFile(CurrentDatabaseFile, "BookDB3 by Lorbeto Software", False)

				' If one write throws, the files before it are already updated and the later ones
				' are not. The False result makes CloseDatabase keep the data in memory.
				cAuthors.WriteXML(Path.Combine(DBFolder, XMLFILE_AUTHORS))
				cBooks.WriteXML(Path.Combine(DBFolder, XMLFILE_BOOKS))
				cPubs.WriteXML(Path.Combine(DBFolder, XMLFILE_PUB))
				cCats.WriteXML(Path.Combine(DBFolder, XMLFILE_CAT))
				cBorrowers.WriteXML(Path.Combine(DBFolder, XMLFILE_BORROW))
				cLocations.WriteXML(Path.Combine(DBFolder, XMLFILE_LOCATIONS))
				cLoans.WriteXML(Path.Combine(DBFolder, XMLFILE_LOANS))

				Return (True)

			Catch ex As Exception
				cLog.AddAction(ex, MethodBase.GetCurrentMethod)
				MsgBox(ex.Message)
				Return (False)

			End Try

		End If
	End Function

	Private Sub WebServerToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles WebServerToolStripMenuItem.Click

	End Sub

	Private Sub ListBooks_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ListBooks.SelectedIndexChanged

	End Sub

	Private Sub RegisterToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles RegisterToolStripMenuItem.Click
		Dim frmReg As New frmReg("BDB3", "BookDB3")

		frmReg.ShowDialog()
		' CheckReg rereads the stored name and serial from settings.
		CheckReg()  ' Verify 
		If Registered = True Then
			cLog.LogEvent("Registered to " & RegName)
		End If

	End Sub
	Private Sub CheckReg()
		' State is reset first, so any failure below leaves the program unregistered.
		RegName = ""
		RegSerial = ""
		Registered = False
		Try
			RegName = cDecrypt.DecryptWithUnwrapW(cSettings.sGet("RegName", ""))
			RegSerial = cDecrypt.DecryptWithUnwrapW(cSettings.sGet("RegSer", ""))

		Catch ex As Exception
			cLog.AddAction(ex, MethodBase.GetCurrentMethod)
		End Try
		' This is a separate Try, so a decryption failure still reaches the check with empty
		' values.
		Try
			If cReg.PassedReg("BDB3", RegName, RegSerial) = True Then
				Registered = True
				StartServerIfWanted()
			End If
		Catch ex As Exception
			cLog.AddAction(ex, MethodBase.GetCurrentMethod)
		End Try

		UpdateWindowTitle()

	End Sub

	Private Sub StartServerIfWanted()

		If Registered = True Then
			If cSettings.sGet("SJHTSVRActive", False) = True Then
			End If
		End If

	End Sub
	Private Sub UpdateWindowTitle()
		' The title is built as "BookDB3", then " - " and CurrentTitle when one is set, then the
		' registration suffix.
		Me.Text = "BookDB3"
		If CurrentTitle.Length > 0 Then
			Me.Text = Me.Text & " - " & CurrentTitle
		End If
		If Registered = True Then
			Me.Text = Me.Text & " (Registered Version)"
		Else
			Me.Text = Me.Text & " (Unregistered Version)"
		End If


	End Sub

	Private Sub NewDatabaseToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles NewDatabaseToolStripMenuItem.Click
		Dim FN, FNPath, FNName As String
		'Create a new BookDB3 file.


		If DatabaseLoaded = True Then
			If CloseDatabase() = False Then
				Exit Sub
			End If
		End If


		FNPath = My.Computer.FileSystem.SpecialDirectories.MyDocuments
		FNName = "New.BookDB3"
		' The suggested location is a BookDB3 folder under My Documents, named New.BookDB3.
		FNPath = Path.Combine(FNPath, "BookDB3")
		FN = ""

		Try
			FN = cFileSel.GetOutputFilename("Specify your new database filename", FNPath, FNName, "*.bookdb3")
		Catch ex As Exception
			MsgBox(ex.Message)
		End Try

		If FN <> "" Then
			Try
				' The data files have fixed names, so a folder that is not empty could already
				' hold another database's files. A folder not yet made is made first.
				cFile.MkMissingDir(cFile.PathOnly(FN))
				If cFile.FolderIsEmpty(cFile.PathOnly(FN)) = False Then
					MsgBox("You must create your database in an empty folder.")
				ElseIf LoadDatabase(FN) = True Then
					DisplayData()
				End If
			Catch ex As Exception
				cLog.ShowMinorError(ex, MethodBase.GetCurrentMethod, True)
			End Try
		End If

	End Sub

	Private Sub mnuFontmnu_Click(sender As Object, e As EventArgs) Handles mnuFontmnu.Click
		Dim X As frmSetFontSize

		Try
			X = New frmSetFontSize
			' Only after OK is the chosen UI font applied to every open form.
			If X.ShowDialog() = DialogResult.OK Then
				' Do all the forms.
				For Each frm As Form In Application.OpenForms
					cFormFont.SetFormFont(frm, cUIFont.UIFont, True)
				Next
			End If
		Catch ex As Exception
			cLog.AddAction(ex, MethodBase.GetCurrentMethod)
		End Try
	End Sub


End Class
