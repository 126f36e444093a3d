''' <summary>
''' Shares program-wide values across the project: fixed names for the .dat data files, their XML
''' counterparts and the barcode .ini settings files, plus two writable fields that are set at run
''' time rather than fixed.
''' </summary>
Public Module modConst
    Public Const BookDBVer As Integer = 3
    Public Const cM As Short = 567
    ''' <summary>
    ''' Unlike the constants around it, this is writable shared state, and it reads False until some
    ''' code assigns it.
    ''' </summary>
    Public StaffMode As Boolean
    Public Const LoanPeriod As Short = 14
    Public Const RevisionLetter As String = ""
    ''' <summary>
    ''' This field holds Nothing until assigned, so any read before then gets Nothing rather than a
    ''' path.
    ''' </summary>
    Public SETTINGS_FILE As String

    ''' <summary>
    ''' These names carry no folder part.
    ''' </summary>
    Public Const FILE_BOOKS As String = "books.dat"
    Public Const FILE_PUB As String = "publishers.dat"
    Public Const FILE_CAT As String = "categories.dat"
    Public Const FILE_AUTHORS As String = "authors.dat"
    Public Const FILE_BORROW As String = "borrowers.dat"
    Public Const FILE_COPIES As String = "copies.dat"
    Public Const FILE_STORIES As String = "stories.dat"
    Public Const FILE_LOANS As String = "loans.dat"
    Public Const FILE_LOCATIONS As String = "locations.dat"

    ''' <summary>
    ''' Each XML name starts with BDB3, which matches BookDBVer being 3.
    ''' </summary>
    Public Const XMLFILE_PUB As String = "BDB3_Publishers.xml"
    Public Const XMLFILE_BOOKS As String = "BDB3_Books.xml"
    Public Const XMLFILE_AUTHORS As String = "BDB3_Authors.xml"
    Public Const XMLFILE_COPIES As String = "BDB3_Copies.xml"
    Public Const XMLFILE_BORROW As String = "BDB3_Borrowers.xml"
    Public Const XMLFILE_CAT As String = "BDB3_Categories.xml"
    Public Const XMLFILE_LOANS As String = "BDB3_Loans.xml"
    Public Const XMLFILE_LOCATIONS As String = "BDB3_Locations.xml"

    Public Const BARCODE_COMMENT_FILE As String = "BarcodeComment.ini"
    Public Const SPECIAL_BARCODES_INI As String = "SpecialBarcodeSettings.ini"
    Public Const NORMAL_BARCODES_INI As String = "NormalBarcodeSettings.ini"

    Public Const LastItem As Integer = 12
End Module
