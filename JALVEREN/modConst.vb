' Holds two public constants, a Short and a String, shared program-wide.
Option Explicit On

Public Module modConst

    Public Const MAXCAT As Short = 11
    Public Const AssociatesID As String = "YOUR_ASSOCIATE_TAG"
End Module
