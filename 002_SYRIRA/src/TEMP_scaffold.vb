' TEMPORARY scaffold so the build runs; replaced by the real importers.
Public Class clsImportV2Pubs
    Public Function Import(path As String) As Boolean
    End Function
End Class
Public Class clsImportV2Borrowers
    Public Function Import(path As String) As Boolean
    End Function
End Class
Public Class clsImportV2Cat
    Public Function Import(path As String) As Boolean
    End Function
End Class
Public Class clsImportV2Locations
    Public Function Import(path As String) As Boolean
    End Function
End Class
Public Class clsImportV2Loans
    Public Function Import(path As String) As Boolean
    End Function
End Class
