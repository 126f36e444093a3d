' A dialog for adding or editing an author in cAuthors. AddAuthor registers a blank author before
' the form opens, and EditAuthor loads an existing one and lists that author's books. Save copies
' the text boxes into the record, re-sorts the collection and hides the form. Abort and a user
' close both go through ExitForm, which discards the blank author in add mode. Callers read
' mvarCancelled and mvarEnteredID after ShowDialog returns.
Imports SYRIRA
Imports System.ComponentModel
Imports System.Windows.Forms
Imports JALVEREN.modSubs
Imports LibLorbetoWin.Globals
Public Class frmAuthor

    Private Sub cmdAbort_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdAbort.Click
        ExitForm()
    End Sub

    ''' <summary>
    ''' Fills the fields and book list for the given ID, then blocks in ShowDialog until the form
    ''' hides itself.
    ''' </summary>
    Public Sub EditAuthor(ByVal IDCode As Integer)
        Dim thisAuthor As clsAuthor
        thisAuthor = cAuthors.AuthorByID(IDCode)
        CurrentID = IDCode
		txtSurname.Text = Trim(thisAuthor.Surname)
		txtFirstnames.Text = Trim(thisAuthor.FirstNames)
        cmbBooks.Visible = True
        lblBy.Visible = True
        cmdView.Visible = True
        FillCombo()
        Editing = True
		txtSurname.Focus()
        ShowDialog()
    End Sub

    Public Sub AddAuthor()
        ClearForm()
        Dim thisAuthor As clsAuthor
        thisAuthor = New clsAuthor
        ' The author joins the collection before any input so it has an ID to save into later;
        ' ExitForm removes it again if the user backs out.
        cAuthors.AddAuthor(thisAuthor)
        CurrentID = thisAuthor.ID
        cmbBooks.Visible = False
        lblBy.Visible = False
        cmdView.Visible = False
        Editing = False
		txtSurname.Focus()
        ShowDialog()
    End Sub

    Private Sub cmdSave_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSave.Click
		Dim thisAuthor As clsAuthor

        ' In view-only mode Save acts as Exit and reports a cancel.
        If ViewOnly Then
            mvarCancelled = True
            Me.Hide()
            Application.DoEvents()
            Exit Sub
        End If

		' An entry is refused only when both names are blank; either name alone is accepted.
		If Trim(txtSurname.Text) = "" And Trim(txtFirstnames.Text) = "" Then
			FlashRed(txtSurname)
			txtSurname.Focus()
			Exit Sub
		End If

		thisAuthor = cAuthors.AuthorByID(CurrentID)
		With thisAuthor
			.Surname = Me.txtSurname.Text
			.FirstNames = Me.txtFirstnames.Text
		End With
		mvarEnteredID = thisAuthor.ID

		mvarCancelled = False
		cAuthors.SortAuthors()
		Me.Hide()
		Application.DoEvents()
	End Sub

    Private Sub cmdView_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdView.Click
        Dim VID As Integer
        Dim thisForm As frmBook
        Dim thisItem As ListViewItem
        ' Any failure, such as the "No Books" item whose empty Name cannot convert to Integer,
        ' jumps to the label and does nothing.
        On Error GoTo CantDoThat
        thisItem = cmbBooks.SelectedItem
        VID = thisItem.Name
        If VID <= 0 Then
            Exit Sub
        End If
        thisForm = New frmBook
        thisForm.EditBook(VID)
        ' Show the book's title as it stands after editing; setting the item again redraws it.
        thisItem.Text = cBooks.BookByID(VID).Title
        cmbBooks.Items(cmbBooks.SelectedIndex) = thisItem
CantDoThat:
    End Sub

	Private Sub frmAuthor_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing

		' Only a user close is intercepted; cancelling it keeps the form hidden rather than
		' disposed, so its results stay readable.
		If Not (e.CloseReason = CloseReason.UserClosing) Then Exit Sub

		e.Cancel = True

		ExitForm()
	End Sub

    Private Sub frmAuthor_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

		Me.Icon = My.Resources.BookDB3
		If ViewOnly Then SetupReadonlyForm()

		cLang.TranslateForm(Me)
    End Sub

    Private Sub ClearForm()

        txtFirstnames.Text = ""
        txtSurname.Text = ""
        mvarEnteredID = -1

    End Sub

    Private Sub FillCombo()
        Dim thisBook As clsBook
        Dim thisItem As ListViewItem
        cmbBooks.Items.Clear()
        cmbBooks.DisplayMember = "Text"
        ' Books where this author is first or second author are listed, each item's Name holding
        ' the book ID as text.
        For Each thisBook In cBooks
            If thisBook.AuthorCode = CurrentID _
                    Or thisBook.SecondAuthorCode = CurrentID Then
                thisItem = New ListViewItem
                thisItem.Text = thisBook.Title
                thisItem.Name = thisBook.ID
                cmbBooks.Items.Add(thisItem)
            End If
        Next thisBook
        ' A single placeholder item without an ID keeps SelectedIndex 0 valid when no book
        ' matches.
        If cmbBooks.Items.Count = 0 Then
            thisItem = New ListViewItem
            thisItem.Text = cLang.GetTranslation("No Books")
            cmbBooks.Items.Add(thisItem)
        End If
        cmbBooks.SelectedIndex = 0
    End Sub

    Private Sub SetupReadonlyForm()

        txtFirstnames.ReadOnly = True
        txtSurname.ReadOnly = True
        cmdSave.Text = "Exit"
        cmdAbort.Visible = False

    End Sub

    Private Sub ExitForm()

        If Not ViewOnly Then
            ' Only in add mode is the provisional author removed; an edited author stays
            ' untouched.
            If Not Editing Then
                cAuthors.RemoveAuthorByID(CurrentID)
            End If
        End If

        mvarCancelled = True
        Me.Hide()
        Application.DoEvents()

    End Sub
End Class
