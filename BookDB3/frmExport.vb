' On load, fills the body, header and footer template lists. Each list starts with a built-in V1
' name, and then each .txt file in the Templates folder is added without its extension to one
' list.
Imports LibLorbeto
Imports LibLorbeto.SJFile
Imports LibLorbetoWin
Imports LibLorbetoWin.Globals
Imports VB = Microsoft.VisualBasic

Friend Class frmExport

    Private Sub frmExport_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Dim sFiles As clsCollection(Of String)
        Dim I As Int16

        Me.Icon = frmMain.Icon
        cmbBody.Items.Add("HTMLBookTemplateV1")
        cmbHeader.Items.Add("HTMLHeaderTemplateV1")
        cmbFooter.Items.Add("HTMLFooterTemplateV1")
        sFiles = New clsCollection(Of String)
        cFile.FillFiles(My.Application.Info.DirectoryPath & "\Templates\", ".txt", sFiles)
        For I = 1 To sFiles.Count
            ' The tests ignore case and run in order, so a name containing both Footer and Book
            ' lands only in the footer list, and names matching none are skipped.
            If InStr(1, sFiles(I), "Footer", CompareMethod.Text) > 0 Then
                cmbFooter.Items.Add(cFile.FileWithoutExt(sFiles(I)))
            ElseIf InStr(1, sFiles(I), "Header", CompareMethod.Text) > 0 Then
                cmbHeader.Items.Add(cFile.FileWithoutExt(sFiles(I)))
            ElseIf InStr(1, sFiles(I), "Book", CompareMethod.Text) > 0 Then
                cmbBody.Items.Add(cFile.FileWithoutExt(sFiles(I)))
            End If
        Next
    End Sub

End Class
