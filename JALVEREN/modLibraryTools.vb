Option Strict Off
Option Explicit On

Module modLibraryTools

    'Call up a form for manging books checked out
    'The CurID code will contain the ID code of the selected borrower
    Public Function GetBorrowerID() As Integer
        Dim cFrm As frmPickBorrower
        Dim curID As Integer

        cFrm = New frmPickBorrower
        cFrm.LoadBorrowers()
        ' The dialog is modal, so Selected is read only after the user has finished picking.
        cFrm.ShowDialog()

        curID = cFrm.Selected
        cFrm.Close()

        GetBorrowerID = curID

    End Function

End Module
