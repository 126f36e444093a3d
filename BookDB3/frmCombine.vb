' Shows a modal list of radio buttons, one for each ID and title pair, and returns the ID the user
' picks. Combine builds the buttons, checks the first one and blocks in ShowDialog. Clicking a
' button stores its ID in SelectedID, and the two command buttons set Saved and close the dialog.
Imports LibLorbetoWin.Globals

Public Class frmCombine
    Private Saved As Boolean
    Private SelectedID As Long

    Private Sub frmCombine_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub

    Public Sub HandleClick(sender As Object, e As EventArgs)
        ' The Tag holds the ID that Combine copied from colIDs.
        SelectedID = CLng(sender.tag)
    End Sub

    Public Function Combine(colIDs As Collection, colTitles As Collection) As Integer
        Dim rdo As RadioButton
        Dim colButtons As New Collection
        Dim I As Integer
        'clear the form, including the buttons of an earlier call
        For Each rdo In Me.Controls.OfType(Of RadioButton).ToList
            rdo.Dispose()
        Next
        Saved = False
        Combine = 0
        ' The function accepts only 2 to 10 IDs; otherwise it logs the problem and returns 0
        ' without showing the form.
        If colIDs.Count < 2 Or colIDs.Count > 10 Then
            cLog.AddAction("colID out of range in Combine.")
            Exit Function
        End If
        If colTitles.Count <> colIDs.Count Then
            cLog.AddAction("Title/ID count mismatch in Combine.")
            Exit Function
        Else
            For I = 1 To colIDs.Count
                rdo = New RadioButton
                rdo.Tag = colIDs(I)
                rdo.Text = colTitles(I)
                rdo.UseMnemonic = False
                rdo.Left = 55
                rdo.Width = Me.Width - 110
                ' Buttons stack one Height apart; with Height 24, the first button sits at 36 and
                ' the second at 60.
                rdo.Top = 10 + I * rdo.Height + 2
                rdo.Parent = Me
                AddHandler rdo.Click, AddressOf HandleClick
                colButtons.Add(rdo)
                rdo.Checked = False
            Next
        End If
        ' The first button starts checked and SelectedID matches it, so confirming without a click
        ' returns the first ID.
        colButtons(1).checked = True
        SelectedID = CLng(colIDs(1))
        Me.ShowDialog()
        If Saved Then
            ' A cancelled or closed dialog leaves Saved False and yields -1.
            Combine = SelectedID
        Else
            Combine = -1
        End If
    End Function

    Private Sub cmdCancel_Click(sender As Object, e As EventArgs) Handles cmdCancel.Click
        Saved = False
        ' Setting DialogResult ends ShowDialog (under Mono, unlike Hide, it also enables the
        ' main window again); Saved is read afterwards.
        Me.DialogResult = DialogResult.Cancel
    End Sub

    Private Sub cmdCombine_Click(sender As Object, e As EventArgs) Handles cmdCombine.Click
        Saved = True
        Me.DialogResult = DialogResult.OK
    End Sub
End Class
