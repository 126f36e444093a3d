' TEMPORARY scaffold so the build runs; replaced by the real members (frmBorrower).
Public Class frmBorrower
    Inherits frmGenericRecord
    Public Sub EditBorrower(ID As Integer)
    End Sub
    Public Sub AddBorrower()
    End Sub
End Class
