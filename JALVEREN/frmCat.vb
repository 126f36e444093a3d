Option Strict Off
Option Explicit On

Imports SYRIRA.modShared
Imports LibLorbetoWin.Globals.modGlobals

Public Class frmCat
    Inherits frmGenericRecord
	Private OriginalTitle As String 'Used when editing

	Private Sub cmdAbort_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdAbort.Click
		ExitForm()
	End Sub

	Public Sub EditCat(ByVal IDCode As Integer)
        CurrentID = IDCode
        Editing = True

        With cCats.CatByID(IDCode)
            txtCatTitle.Text = .Title
            OriginalTitle = .Title
        End With

        FillCombo()
        ShowDialog()
    End Sub

	'---------------------------------------------------------------------------------------
	' Procedure : AddCat
	' DateTime  : 24/08/2004 11:43
	' Purpose   : Add new category to db
	'---------------------------------------------------------------------------------------
	'
	Public Sub AddCat()
		Dim objCat As New SYRIRA.clsCat

		' The new category is stored before the dialog opens, so ExitForm must remove it if the
		' user cancels; otherwise a blank category is left behind.
		cCats.AddCat(objCat)
		CurrentID = objCat.ID
        ClearForm()

        cmbBooks.Visible = False
        lblBy.Visible = False
        Editing = False
        ShowDialog()
    End Sub

    '---------------------------------------------------------------------------------------
    ' Procedure : cmdSave_Click
    ' DateTime  : 28/02/2004 13:50
    ' Purpose   : Close and save
    '---------------------------------------------------------------------------------------
    '
    Private Sub cmdSave_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSave.Click
        ' In view-only mode, Close never writes anything and reports the dialog as cancelled.
        If ViewOnly Then
            mvarCancelled = True
            Me.Hide()
            Application.DoEvents()
            Exit Sub
        End If

        'Standard checks
        If Trim(txtCatTitle.Text) = "" Then
            MsgBox("You haven't entered anything!")
            Exit Sub
        End If

        If Editing = False Then
            If cCats.CatIDByTitle(txtCatTitle.Text) <> -1 Then
                MsgBox("That category already exists in the database. " _
                    & "Please change the title or cancel your entry.")
                Exit Sub
            Else
                cCats.CatByID(CurrentID).Title = txtCatTitle.Text
            End If

        Else
            ' An unchanged title is not written back, and a new one must not be another category's.
            If OriginalTitle <> txtCatTitle.Text Then
                If cCats.CatIDByTitle(txtCatTitle.Text) <> -1 And cCats.CatIDByTitle(txtCatTitle.Text) <> CurrentID Then
                    MsgBox("That category already exists in the database. " _
                        & "Please change the title or cancel your entry.")
                    Exit Sub
                End If
                cCats.CatByID(CurrentID).Title = txtCatTitle.Text
            End If
        End If

        mvarCancelled = False
        mvarEnteredID = CurrentID
        ' The list is re-sorted and the title index rebuilt because a title may have just been set
        ' or changed.
        cCats.SortCats()
        cCats.Reindex()
        Me.Hide()
        Application.DoEvents()
    End Sub

	'---------------------------------------------------------------------------------------
	' Procedure : ClearForm
	' DateTime  : 28/02/2004 13:26
	' Purpose   : Clear all form controls
	'---------------------------------------------------------------------------------------
	'
	Private Sub ClearForm()
		txtCatTitle.Text = ""
		OriginalTitle = ""
    End Sub

    Private Sub frmCat_FormClosed(ByVal sender As Object, ByVal e As FormClosedEventArgs) Handles Me.FormClosed

    End Sub

    Private Sub frmCat_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles Me.FormClosing
        ' A user close is handled as Cancel and the form is only hidden, so the caller can still
        ' read the cancelled flag after ShowDialog returns. Other close reasons are let through.
        If e.CloseReason = CloseReason.UserClosing Then
            Call ExitForm()
            e.Cancel = True
        End If
    End Sub

    Private Sub frmCat_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Icon = My.Resources.BookDB3

        ' ViewOnly has to be set before ShowDialog, because the form reads it here on Load.
        If ViewOnly Then SetupReadonlyForm()

        cLang.TranslateForm(Me)
    End Sub

    '---------------------------------------------------------------------------------------
    ' Procedure : FillCombo
    ' DateTime  : 22/03/2005 12:43
    ' Purpose   : Add all books in category to the combo
    '---------------------------------------------------------------------------------------
    '
    Private Sub FillCombo()
        Dim objBook As SYRIRA.clsBook

        cmbBooks.Items.Clear()

        For Each objBook In cBooks
            With objBook
                If Not .Deleted Then
                    'Is book non-deleted and of this cat ID?
                    If .InCat(CurrentID) Then _
                        cmbBooks.Items.Add(.Title)
                End If
            End With
        Next

        'If no items found then add the 'no books' text
        If cmbBooks.Items.Count = 0 Then cmbBooks.Items.Add("None")

        'set selection to first book
        cmbBooks.SelectedIndex = 0
    End Sub

    '---------------------------------------------------------------------------------------
    ' Procedure : SetupReadonlyForm
    ' DateTime  : 07/04/2008 21:34
    ' Purpose   : Setup form for read only use
    '---------------------------------------------------------------------------------------
    '
    Private Sub SetupReadonlyForm()
        cmdAbort.Visible = False
        cmdSave.Text = "Close"
        txtCatTitle.ReadOnly = True
    End Sub

    Private Sub ExitForm()
        If ViewOnly = False Then
            ' Only a category created by AddCat is removed. Edits and view-only sessions keep the
            ' record.
            If Editing = False Then cCats.RemoveCatByID(CurrentID)
        End If

        mvarCancelled = True
        Me.Hide()
        Application.DoEvents()
    End Sub
End Class
