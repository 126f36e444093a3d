' Dialog for adding or editing a publisher's title in the shared cPubs collection. AddPub creates
' and registers an empty publisher before showing the form, so ExitForm must remove it again when
' the user cancels or closes. EditPub loads an existing publisher and lists its books. Save writes
' the title, records mvarEnteredID, clears mvarCancelled and re-sorts the collection. Each exit
' path hides the form rather than closing it.
Option Strict Off
Option Explicit On

Imports SYRIRA.modShared
Imports LibLorbetoWin.Globals.modGlobals
Partial Public Class frmPub
    Inherits frmGenericRecord

    Private Sub cmdAbort_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdAbort.Click
        ExitForm()
    End Sub

    Public Sub EditPub(ByVal IDCode As Integer)
        Dim pb As SYRIRA.clsPub

        ' CurrentID must be set before SetupForm runs, because FillCombo filters books by it.
        CurrentID = IDCode

        pb = cPubs.PubByID(IDCode)

        Me.txtPubTitle.Text = Trim(pb.Title)

        Editing = True
        Call SetupForm()

        Me.ShowDialog()
    End Sub

    Public Sub AddPub()
        ' SetupForm must run before CurrentID is set, because in add mode it resets CurrentID to
        ' -1 and Save would then look up -1. Editing is cleared first, as a form that edited a
        ' publisher before would otherwise take the edit branch.
        Editing = False
        Call SetupForm()
        Dim createdPub As New SYRIRA.clsPub
        cPubs.AddPub(createdPub)
        CurrentID = createdPub.ID
        Me.ShowDialog()
    End Sub

    Private Sub cmdSave_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSave.Click

        ' In view-only mode the Save button acts as Close, so it leaves without writing anything
        ' and reports the dialog as cancelled.
        If ViewOnly Then
            mvarCancelled = True
            Me.Hide()
            System.Windows.Forms.Application.DoEvents()
            Exit Sub
        End If

        ' A blank or whitespace-only title is refused: the field flashes, keeps focus and the form
        ' stays open.
        If Trim(txtPubTitle.Text) = "" Then
            Call modSubs.FlashRed(txtPubTitle)
            txtPubTitle.Focus()
            Exit Sub
        End If

        Dim pb As SYRIRA.clsPub

        pb = cPubs.PubByID(CurrentID)
        ' The title is stored as typed, without trimming; EditPub trims it when loading.
        pb.Title = txtPubTitle.Text

        mvarEnteredID = pb.ID
        mvarCancelled = False

        cPubs.SortPubs()
        Me.Hide()
        System.Windows.Forms.Application.DoEvents()
    End Sub

    Private Sub SetupForm()
        If Editing Then
            FillCombo()
        Else
            cmbBooks.Visible = False
            lblBy.Visible = False

            CurrentID = -1
            Me.txtPubTitle.Text = ""
        End If

        If ViewOnly Then SetupReadonlyForm()
    End Sub

    Private Sub frmPub_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        If e.CloseReason = System.Windows.Forms.CloseReason.UserClosing Then
            'Close the form directly instead
            'Setting a cancel of this event does not take control now
            e.Cancel = True
            ExitForm()
        End If
    End Sub

    Private Sub frmPub_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Me.Icon = My.Resources.BookDB3
        cLang.TranslateForm(Me)
    End Sub

    Private Sub FillCombo()
        Dim bk As SYRIRA.clsBook
        Dim thisAuthor As SYRIRA.clsAuthor

        cmbBooks.Items.Clear()

        For Each bk In cBooks
            If bk.PubCode = Me.CurrentID Then
                thisAuthor = cAuthors.AuthorByID(bk.AuthorCode)
                cmbBooks.Items.Add(bk.Title & " - " & thisAuthor.LastFirst)
            End If
        Next

        ' A publisher with no books gets a translated "None" entry, so setting SelectedIndex to 0
        ' below always has an item to select.
        If cmbBooks.Items.Count = 0 Then cmbBooks.Items.Add(cLang.GetTranslation("None"))

        cmbBooks.SelectedIndex = 0
    End Sub

    Private Sub SetupReadonlyForm()
        Me.cmdAbort.Visible = False
        Me.cmdSave.Text = "Close"
        Me.txtPubTitle.ReadOnly = True
    End Sub

    Private Sub ExitForm()
        If ViewOnly = False Then
            If Me.Editing = False Then
                ' Only an added, unsaved publisher is removed here, which discards the empty
                ' record AddPub registered. An edited publisher stays unchanged.
                cPubs.RemovePubByID(Me.CurrentID)
            End If
        End If

        mvarCancelled = True
        Me.Hide()
        System.Windows.Forms.Application.DoEvents()

    End Sub

End Class
