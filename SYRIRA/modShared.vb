''' <summary>
''' The program's data, one collection of each kind, created when the main window loads, and the
''' view-only switch that every collection and form reads.
''' </summary>
Public Module modShared
    Public cBooks As clsBooks
    Public cAuthors As clsAuthors
    Public cCats As clsCats
    Public cPubs As clsPubs
    Public cBorrowers As clsBorrowers
    Public cLoans As clsLoans
    Public cLocations As clsLocations
    Public ViewOnly As Boolean
End Module
