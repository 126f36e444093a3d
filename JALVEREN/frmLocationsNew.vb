''' <summary>
''' Add sets the current ID to -1 and clears the title box, and Save warns when the title is blank.
''' </summary>
Public Class frmLocationsNew

    Private CurrentID As Integer
    Private Sub cmdAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAdd.Click
        CurrentID = -1
        txtLoc.Text = ""
    End Sub

    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        ' Trim makes a title of only spaces count as empty too.
        If Trim(txtLoc.Text) = "" Then
            MsgBox("You must give the location a title. E.g. 'Library' or 'Shelf 1'")
        End If
    End Sub
End Class
