''' <summary>
''' Pairs an ID string with a barcode string; both public fields start as Nothing until assigned.
''' </summary>
Public Class clsIdxRec
     Public ID As String
     Public Barcode As String
End Class
