' TEMPORARY scaffold so the build runs; replaced by the real members (frmBook.EditBook/AddBook/CheckItem, frmBorrower).
Partial Public Class frmBook
    Public Sub EditBook(ID As Integer)
    End Sub
    Public Sub AddBook()
    End Sub
    Private Sub CheckItem()
    End Sub
End Class
