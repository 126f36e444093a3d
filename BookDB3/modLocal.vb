' Shared registration name, serial and flag, and the default barcode font.
Option Explicit On

Public Module modLocal
    Public RegName As String = ""
    Public RegSerial As String = ""
    Public Registered As Boolean = False
    Public Const DefaultBarcodeFont As String = "3 of 9 Barcode"
End Module
