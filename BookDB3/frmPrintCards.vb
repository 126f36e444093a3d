Option Strict Off
Option Explicit On
Imports LibLorbetoWin.Globals
Friend Class frmPrintCards

	Private Sub cmbBorrower_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmbBorrower.TextChanged
		
	End Sub
	
	
	Private Sub cmdExit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdExit.Click
		' Hiding instead of closing keeps this form instance and its current selections for the
		' next time it is shown. DoEvents handles pending window messages so the form disappears
		' before the handler returns.
		Me.Hide()
		System.Windows.Forms.Application.DoEvents()
	End Sub
	
	
	Private Sub cmdSetup_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSetup.Click
		Dim f As frmLabelSetup = New frmLabelSetup()
		
		' Prefix is set before ShowDialog so the setup form already has it while it runs modally.
		f.Prefix = "BORR_"
		f.ShowDialog()
		f.Close()

	End Sub
	
	
	
	Private Sub frmPrintCards_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		' The guard is needed because setting SelectedIndex to 0 on an empty list throws an
		' ArgumentOutOfRangeException.
		If cmbBorrower.Items.Count > 0 Then cmbBorrower.SelectedIndex = 0
		
		
		' The icon is copied from the main form's default instance.
		Me.Icon = My.Forms.frmMain.Icon

        cLang.TranslateForm(Me)

	End Sub
	
End Class
