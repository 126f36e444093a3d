Imports SYRIRA
Friend Class frmPickBorrower

    ''' <summary>
    ''' Starts at -1, no borrower picked, so closing the dialog with its X reports no pick.
    ''' </summary>
    Public Selected As Integer = -1

    Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click


        ' -1 tells the caller that no borrower was picked.
        Selected = -1

        Me.Hide()

        Application.DoEvents()


    End Sub

    Private Sub cmdOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOK.Click

        If cmbBorrowers.Items.Count = 0 Then
            Selected = -1
        Else
            ' The list is sorted by name, so the borrower ID travels in Name as text.
            Selected = CInt(CType(cmbBorrowers.SelectedItem, Windows.Forms.ListViewItem).Name)
        End If
        Me.Hide()


    End Sub

    Public Sub LoadBorrowers()

        Dim i As Short
        Dim b As SYRIRA.clsBorrower
        Dim l As ListViewItem

        ' Errors are logged, then execution resumes at the following statement.
        On Error GoTo ErrHandler

        cmbBorrowers.Items.Clear()
        cmbBorrowers.DisplayMember = "Text"

        For i = 1 To cBorrowers.Count

            b = cBorrowers.BorrowerByIndex(i)

            ' An ID of zero or less ends the scan, and later borrowers are not listed.
            If b.ID <= 0 Then Exit For

            If b.Deleted = False Then

                l = New ListViewItem
                l.Text = Trim(b.Surname) & ", " & Trim(b.FirstName)
                l.Name = b.ID
                cmbBorrowers.Items.Add(l)

            End If

        Next i

        ' Preselect the first name in sorted order so OK always has an item.
        If cmbBorrowers.Items.Count > 0 Then
            cmbBorrowers.SelectedIndex = 0
        End If

Exit Sub

ErrHandler:

        LibLorbetoWin.Globals.modGlobals.cLog.AddAction(Err.Description, System.Reflection.MethodBase.GetCurrentMethod)
        Resume Next

    End Sub

    ''' <summary>
    ''' Under Mono the end of the dialog once OK or Cancel has hidden it comes as a user close; it
    ''' goes through with a result set, as only then does Mono enable again the forms the dialog
    ''' disabled.
    ''' </summary>
    Private Sub frmPickBorrower_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles Me.FormClosing
        If e.CloseReason = CloseReason.UserClosing And Not Visible Then DialogResult = DialogResult.Cancel
    End Sub

    Private Sub frmPickBorrower_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Me.Icon = My.Resources.BookDB3
        LibLorbetoWin.Globals.modGlobals.cLang.TranslateForm(Me)
    End Sub

End Class
