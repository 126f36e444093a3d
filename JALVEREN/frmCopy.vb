' Provides a dialog for adding or editing one copy of a book held in the shared cBooks collection.
' Callers open it through EditCopy or AddCopy, which set CurrentID and CurrentBookID, fill the
' controls and then block in ShowDialog. The Load handler runs during that call and uses both IDs
' to fill the location combo. AddCopy puts the new copy into its book before the dialog opens, so
' ExitForm removes it again on cancel. cmdSave writes the control values back into the copy and
' reports the outcome through mvarCancelled and mvarEnteredID.
Option Strict Off
Option Explicit On
Imports SYRIRA.modShared
Imports LibLorbeto.LibLorbeto
Imports SYRIRA
Imports LibLorbetoWin.Globals.modGlobals

Public Class frmCopy
	Inherits JALVEREN.frmGenericRecord
	''' <summary>
	''' Book that owns the current copy; with CurrentID it locates the copy through
	''' cBooks.BookByID(...).CopyByID(...).
	''' </summary>
	Private CurrentBookID As Long
	
	''' <summary>
	''' Cancel goes through ExitForm, which also discards a new copy that was never saved.
	''' </summary>
	Private Sub cmdAbort_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdAbort.Click
        ExitForm()
    End Sub
	
	Public Sub EditCopy(ByVal BookIDCode As Integer, ByVal IDCode As Integer)
		' Display Copy Details
        Editing = True
		
		Dim CopyDB As clsCopy
		CopyDB = cBooks.BookByID(BookIDCode).CopyByID(IDCode)

		CurrentID = IDCode
		CurrentBookID = CopyDB.BookID
		
		' Display this book's details
		With CopyDB
            txtBarcode.Text = .Barcode
            ' A blank barcode shows the copy ID instead, so a blank stored barcode compares as
            ' edited in cmdSave and goes through BarcodeOK.
            If txtBarcode.Text = "" Then txtBarcode.Text = CStr(.ID)
			lblCopyOf.Text = cBooks.BookByID(.BookID).Title
			' A date at or before the OLE Automation zero date counts as unset, so today's date is
			' shown.
			If .DateAcquired.ToOADate <= 0 Then
                lblDateAcquired.Text = Now.Date
            Else
                lblDateAcquired.Text = .DateAcquired.Date
            End If
            txtPrice.Text = cMath.fFormat(CDbl(.Price))
            If .OnLoan Then
                lblLoanedTo.Text = BorrowerTitle(.BorrowerID)
                lblLoanDate.Text = .DateLastLent.Date
                lblStatus.Text = "On loan since " & .DateLastLent.Date
            Else
                lblLoanedTo.Text = "N/A"
                lblLoanDate.Text = "N/A"
                lblStatus.Text = "Not on loan"
            End If
		End With
		
		Dim i As Short
        Dim xFound As Boolean
		
		' Runs after CurrentID is set because it filters loans by that ID.
		FillLoanList()
		
		For i = 0 To cmbLoanType.Items.Count - 1
			' Each loan option starts with its number, so Val("14-day Loan") gives 14 and Val("-1
			' Indefinite Loan") gives -1, matching LoanType.
			If Val(cmbLoanType.Items.Item(i)) = CopyDB.LoanType Then
				cmbLoanType.SelectedIndex = i
                xFound = True
				Exit For
			End If
		Next 
        ' A loan type with no listed entry is shown as its bare number, which Val reads back
        ' unchanged on save.
        If Not xFound Then cmbLoanType.Text = CStr(CopyDB.LoanType)
       
		Me.ShowDialog()
	End Sub
	
	Public Sub AddCopy(ByVal BookID As String, ByVal BookTitle As String, ByVal BookPrice As Decimal)
		' Default values on loaded form
		Editing = False

        Dim NewCopy As New clsCopy
		' Allow BookID as copy ID for first copy only; any other new copy takes a free ID.
        If cBooks.BookByID(CInt(BookID)).CopyCount = 0 Then
            NewCopy.ID = CInt(BookID)
        Else
            NewCopy.ID = cBooks.GenerateCopyID()
        End If
		' The copy joins its book now, before the dialog opens, so Load and cmdSave can find it by
		' ID.
		cBooks.BookByID(CInt(BookID)).AddCopy(NewCopy)
		Me.CurrentID = NewCopy.ID
		Me.CurrentBookID = CLng(BookID)
		lblDateAcquired.Text = Format(Now, cDateSubs.DateFormatString())
		lblCopyOf.Text = BookTitle
        lblLoanedTo.Text = "N/A"
        lblLoanDate.Text = "N/A"
		txtPrice.Text = Format(BookPrice, "0.00")
		
		ShowDialog()
	End Sub
	
	Private Sub cmdSave_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSave.Click
		' Any runtime error is logged and execution resumes at the next statement, so the
		' remaining save steps still run.
		On Error GoTo ErrHandler
		Dim iChild As clsCopy
		
		' In read-only mode the button reads Close and only hides the form as cancelled.
		If ViewOnly Then
			mvarCancelled = True
			Me.Hide()
			System.Windows.Forms.Application.DoEvents()
			Exit Sub
		End If

        iChild = cBooks.BookByID(CurrentBookID).CopyByID(CurrentID)
        If Editing Then
			' If this is an existing record, check the Barcode only if it has been edited.
            If txtBarcode.Text <> iChild.Barcode Then
                If Not BarcodeOK(txtBarcode.Text) Then
                    BadBarcodeWarning()
                    Exit Sub
                End If
            End If
		Else
            ' New copies are always checked; an empty barcode passes.
            If Not BarcodeOK(txtBarcode.Text) Then
                BadBarcodeWarning()
                Exit Sub
            End If
        End If
		With iChild
			.BookID = CurrentBookID
			' Val keeps the leading number of the text, e.g. "7-day Loan" becomes 7 and "0 Not for
			' Loan" becomes 0.
			.LoanType = Val(cmbLoanType.Text)
			If cmbLocation.SelectedItem Is Nothing Then
				' -1 records that no location was chosen.
				.LocationID = -1
			Else
				.LocationID = cmbLocation.SelectedItem.ID
			End If
			.DateAcquired = DateValue(lblDateAcquired.Text)
			.Price = cMath.fCur(txtPrice.Text)
			' cBooks moves the barcode lookup over first; it refuses an unchanged barcode, which
			' then needs no storing.
			If cBooks.ChangeBarcode(CurrentBookID, .Barcode, txtBarcode.Text) Then .SetBarcodeByCCopiesOnly(txtBarcode.Text)
		End With
		' The updated copy is passed to AddCopy again for both new and edited copies.
		cBooks.BookByID(CurrentBookID).AddCopy(iChild)
		' The caller reads these after ShowDialog returns.
		mvarEnteredID = iChild.ID
		mvarCancelled = False
		Me.Hide()
		System.Windows.Forms.Application.DoEvents()
		Exit Sub
ErrHandler: 
		cLog.AddAction(Err.Description, System.Reflection.MethodBase.GetCurrentMethod)
		Resume Next
	End Sub
	
	''' <summary>
	''' Lists each non-deleted loan of this copy from cLoans, with returned loans showing both dates
	''' and open loans showing the current borrower.
	''' </summary>
	Private Sub FillLoanList()
		lstPreviousBorrowers.Items.Clear()

        Dim iChild As clsLoan

		For Each iChild In cLoans
            With iChild
                If Not .Deleted Then
                    If .CopyID = Me.CurrentID Then
                        ' A DateReturned equal to the zero date 30 Dec 1899 marks a loan still
                        ' out.
                        If .DateReturned <> #12/30/1899# Then
                            lstPreviousBorrowers.Items.Add(cLang.GetTranslation("Lent:") & " " & cDateSubs.ShortFormatDate(.DateLent) & ", " & cLang.GetTranslation("Returned:") & " " & cDateSubs.ShortFormatDate(.DateReturned) & " - " & BorrowerTitle(.BorrowerID))
                        Else
                            lstPreviousBorrowers.Items.Add(cLang.GetTranslation("Lent:") & " " & cDateSubs.ShortFormatDate(.DateLent) & " " & cLang.GetTranslation("(Still out with") & " " & BorrowerTitle(.BorrowerID) & ")")
                        End If
                    End If
                End If
            End With
		Next 
		
		If lstPreviousBorrowers.Items.Count > 0 Then lstPreviousBorrowers.SelectedIndex = 0
	End Sub
	
	Private Function BorrowerTitle(ByVal BorrowerID As Integer) As String
		Dim thisBorrower As clsBorrower

        ' ID -5 gets a fixed label without any lookup in cBorrowers.
        If BorrowerID = -5 Then
            BorrowerTitle = "Deleted Borrower"
            Exit Function
        Else
            thisBorrower = cBorrowers.BorrowerByID(BorrowerID)
        End If
		With thisBorrower
            ' Both parts are trimmed, e.g. "Smith, Ann".
            BorrowerTitle = Trim(.Surname) & ", " & Trim(.FirstName)
		End With
	End Function
	
	Private Sub lblDateAcquired_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lblDateAcquired.Click
		If Not ViewOnly Then
            Dim fDate As Date

            ' The picker starts at the date already shown, or at now if the label is empty.
            If lblDateAcquired.Text <> "" Then
                fDate = DateValue(lblDateAcquired.Text)
            Else
                fDate = Now
            End If

            Dim ReturnDate As Date = cGetDate.GetDate(cLang.GetTranslation("Enter date this copy was acquired"), fDate)
            ' A zero date back from GetDate leaves the label unchanged.
            If ReturnDate <> #12/30/1899# Then lblDateAcquired.Text = ReturnDate.Date
        End If
	End Sub
	
	Private Sub frmCopy_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
		' A user close is cancelled and sent through ExitForm, so the form hides instead of
		' closing and any new copy is removed.
		If e.CloseReason = System.Windows.Forms.CloseReason.UserClosing Then
			e.Cancel = True
			ExitForm()
		End If
	End Sub
	
	Private Sub frmCopy_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		' Load runs on the first ShowDialog, after EditCopy or AddCopy has set CurrentID.
		lblCopyNumber.Text = CurrentID
		FillLocationCombo()
		Me.Icon = My.Resources.BookDB3

		If ViewOnly Then SetupReadonlyForm()

        cLang.TranslateForm(Me)
	End Sub
	
	''' <summary>
	''' Every entry must begin with its number, because EditCopy and cmdSave map text to LoanType
	''' with Val.
	''' </summary>
	Private Sub FillLoanCombo()
		' Setup Loan Time options
		cmbLoanType.Items.Add(cLang.GetTranslation("3-day Loan"))
        cmbLoanType.Items.Add(cLang.GetTranslation("7-day Loan"))
        cmbLoanType.Items.Add(cLang.GetTranslation("14-day Loan"))
        cmbLoanType.Items.Add(cLang.GetTranslation("21-day Loan"))
        cmbLoanType.Items.Add(cLang.GetTranslation("28-day Loan"))
        cmbLoanType.Items.Add(cLang.GetTranslation("-1 Indefinite Loan"))
        cmbLoanType.Items.Add(cLang.GetTranslation("0 Not for Loan"))
        cmbLoanType.SelectedIndex = 0
	End Sub

	Private Sub FillLocationCombo()
        ' Fill Location combo on this form from collection.
        Dim i As Integer

        Try
            cmbLocation.Items.Clear()
            cmbLocation.DisplayMember = "Title"
            ' Locations are indexed from 1; index 0 would give a blank "N/A" location.
            For i = 1 To cLocations.Count
                cmbLocation.Items.Add(cLocations.ByIndex(i))
            Next
            ' The first location is the default until the copy's stored location replaces it
            ' below.
            If cmbLocation.Items.Count > 0 Then cmbLocation.SelectedIndex = 0

            ' A CurrentID of zero skips the lookup; a LocationID of -1 or 0 keeps the default
            ' selection.
            If Not CurrentID = Nothing Then
                With cBooks.BookByID(CurrentBookID).CopyByID(CurrentID)
                    If Not .LocationID <= 0 Then cmbLocation.SelectedItem = cLocations.ByID(.LocationID)
                End With
            End If
        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
        End Try
    End Sub
	
	''' <summary>
	''' Leaves one Close button and removes the admin tab for viewing only.
	''' </summary>
	Private Sub SetupReadonlyForm()
		cmdSave.Text = "Close"
		cmdSave.Enabled = True
		cmdAbort.Visible = False
		cmdEditLocations.Visible = False
		TabControl1.TabPages.Remove(tabAdmin)
	End Sub
	
	''' <summary>
	''' Reads txtBarcode directly: blank passes, and otherwise it fails only when cBooks reports the
	''' barcode as used.
	''' </summary>
	Private Function BarcodeOK(ByVal Barcode As String) As Boolean
		' Condition 1: check there is a barcode
		If txtBarcode.Text = "" Then
			BarcodeOK = True
			' Condition 2: check that barcode is not in use
        ElseIf cBooks.BarcodeUsed(txtBarcode.Text) Then
            BarcodeOK = False
        Else
            BarcodeOK = True
        End If

    End Function

    Private Sub BadBarcodeWarning()
        MsgBox("Barcode " & txtBarcode.Text & " is already in use." & Chr(13) & Chr(10) & "Please change it or leave the field blank to use a system-generated number.")
    End Sub

    ''' <summary>
    ''' Shared cancel path for the Cancel button and the window close box.
    ''' </summary>
    Private Sub ExitForm()
        If Not ViewOnly Then
            ' If a new copy is to be abandoned, remove it
            If Editing = False Then
                ' Undoes the insertion made by AddCopy, for new copies only.
                cBooks.BookByID(CurrentBookID).RemoveCopy(CInt(CurrentID))
            End If
        End If

        mvarCancelled = True
        Me.Hide()
        ' Lets pending window messages run after the form is hidden.
        System.Windows.Forms.Application.DoEvents()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()

		'This call is required by the Windows Form Designer.
		InitializeComponent()
		' Filled here, as EditCopy picks the copy's loan type before the form loads.
		FillLoanCombo()

	End Sub

    Private Sub cmdEditLocations_Click(sender As Object, e As EventArgs) Handles cmdEditLocations.Click
        Dim FormLocations As New frmLocations
        FormLocations.ShowDialog()
        ' Reloads the combo after the locations editor closes, so changed locations appear and the
        ' copy's stored one is reselected.
        FillLocationCombo()
    End Sub

    Private Sub cmbLocation_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbLocation.SelectedIndexChanged

    End Sub
End Class
