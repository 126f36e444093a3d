Partial Class frmGenericRecord
    Inherits System.Windows.Forms.Form

    'Do not delete or move this routine. Form Designer needs it

    Private Sub InitializeComponent()
        SuspendLayout()
        ' 
        ' frmGenericRecord
        ' 
        ClientSize = New Size(292, 266)
        Name = "frmGenericRecord"
        ResumeLayout(False)
    End Sub

End Class
