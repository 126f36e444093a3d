' A dialog for adding, editing or viewing one borrower, kept in the shared cBorrowers collection.
' AddBorrower and EditBorrower each set CurrentID and the Editing flag, fill the boxes and call
' ShowDialog, which blocks until the form is hidden. Save writes the boxes back into the record
' found by CurrentID. Abort, the close box and a view-only Save all hide the form with
' mvarCancelled set. ExitForm uses Editing to drop a record that AddBorrower created and the user
' then abandoned.
Imports SYRIRA.modShared
Imports LibLorbetoWin.Globals.modGlobals
Partial Public Class frmBorrower
    Inherits frmGenericRecord

    Private Sub cmdAbort_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdAbort.Click
        ExitForm()
    End Sub

    Public Sub EditBorrower(ByVal IDCode As Integer)
        Dim thisBorrower As SYRIRA.clsBorrower

        ' CurrentID is set first because Save and ExitForm later find the record only through it.
        CurrentID = IDCode
        thisBorrower = cBorrowers.BorrowerByID(IDCode)

        With thisBorrower
            ' Fields are trimmed for display, but Save writes back whatever the boxes then hold.
            txtFirstName.Text = Trim(.FirstName)
            txtSurname.Text = Trim(.Surname)
            txtContact.Text = Trim(.Contact)
            txtClass.Text = Trim(.strClass)
            txtBarcode.Text = Trim(.Barcode)
        End With

        ' Loans out and loans returned, each list read from cLoans.
        cBorrowers.FillCurrentLoans(ListCurr, IDCode)
        cBorrowers.FillPrevLoans(ListHist, IDCode)

        ' Editing must be True before ShowDialog, so that cancelling keeps this existing record.
        Editing = True
        ShowDialog()
    End Sub

    Public Sub AddBorrower()
        ClearForm()
        Dim thisBorrower As New SYRIRA.clsBorrower

        ' The blank borrower is added to the collection before the dialog opens, so ExitForm must
        ' remove it again if the user cancels. AddBorrower gives it a barcode, shown here.
        cBorrowers.AddBorrower(thisBorrower)
        CurrentID = thisBorrower.ID
        txtBarcode.Text = thisBorrower.Barcode
        Editing = False
        ShowDialog()
    End Sub

    Private Sub cmdSave_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSave.Click
        Dim thisBorrower As SYRIRA.clsBorrower

        ' In view-only mode this button is the Close button set up by SetupReadonlyForm: nothing
        ' is written and the result counts as cancelled.
        If ViewOnly Then
            mvarCancelled = True
            Me.Hide()
            System.Windows.Forms.Application.DoEvents()
            Exit Sub
        End If

        ' A borrower needs a surname or a first name; with both blank, the surname box flashes,
        ' gets focus and the dialog stays open.
        If Trim(txtSurname.Text) = "" And Trim(txtFirstName.Text) = "" Then
            Call modSubs.FlashRed(txtSurname)
            txtSurname.Focus()
            Exit Sub
        End If

        thisBorrower = cBorrowers.BorrowerByID(CurrentID)
        With thisBorrower
            .FirstName = txtFirstName.Text
            .Surname = txtSurname.Text
            .Contact = txtContact.Text
            .strClass = txtClass.Text
            .Barcode = txtBarcode.Text
        End With

        mvarEnteredID = thisBorrower.ID
        mvarCancelled = False
        Me.Hide()
        System.Windows.Forms.Application.DoEvents()
    End Sub

    Private Sub frmBorrower_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        ' Only a close by the user is caught; it is cancelled and sent through ExitForm, so the
        ' form is hidden rather than disposed and an abandoned new record is removed.
        If e.CloseReason = System.Windows.Forms.CloseReason.UserClosing Then
            e.Cancel = True
            ExitForm()
        End If
    End Sub

    Private Sub frmBorrower_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Me.Icon = My.Resources.BookDB3
        If ViewOnly Then SetupReadonlyForm()

        cLang.TranslateForm(Me)
    End Sub

    Private Sub ClearForm()
        txtFirstName.Text = ""
        txtSurname.Text = ""
        txtContact.Text = ""
        txtClass.Text = ""
        txtBarcode.Text = ""
        ListCurr.Items.Clear()
        ListHist.Items.Clear()
        ' mvarEnteredID stays -1 until Save stores the saved record's ID in it.
        mvarEnteredID = -1
    End Sub

    Private Sub SetupReadonlyForm()
        cmdAbort.Visible = False
        cmdSave.Text = "Close"
        txtFirstName.ReadOnly = True
        txtSurname.ReadOnly = True
        txtContact.ReadOnly = True
        txtClass.ReadOnly = True
        txtBarcode.ReadOnly = True
    End Sub

    Private Sub ExitForm()
        ' Only a record created by AddBorrower is removed; edited and viewed records stay.
        If ViewOnly = False Then
            If Editing = False Then
                cBorrowers.RemoveBorrowerByID(CurrentID)
            End If
        End If

        mvarCancelled = True
        Me.Hide()
        System.Windows.Forms.Application.DoEvents()
    End Sub

End Class
