' Exposes one clsAmazon instance that every caller in the program shares.
Option Strict Off
Option Explicit On

Public Module modShared
    Public cAmazon As New LibLorbetoWin.clsAmazon
End Module
