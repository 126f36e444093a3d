' Models a library book as an in-memory record: the fields handled by the base class, the book's
' own bibliographic fields, an ordered set of author IDs, a set of category IDs and a keyed set of
' copies. CreateFromXML fills the record from one book element, and DataAsXML writes it back using
' the same tag names, so the two must change together. Copies are added and removed through
' AddCopy and RemoveCopy, which raise AddedCopy and RemovedCopy so a listener can follow them,
' while loan state is changed on copies found by ID. All three collections are VB Collections,
' indexed from 1 and keyed by the string form of each ID.
Imports System.Text
Imports LibLorbetoWin.Globals

Public Class clsBook : Inherits clsBase : Implements IComparable, IEnumerable

    ''' <summary>
    ''' Raised after the copy has left the collection, with the barcode read before removal.
    ''' </summary>
    Public Event RemovedCopy(ID As String, Barcode As String)
    ''' <summary>
    ''' Raised once the copy is in the collection, so clsBooks can index its ID and barcode.
    ''' </summary>
    Public Event AddedCopy(ID As String, Barcode As String)

    ''' <summary>
    ''' String fields start as "" rather than Nothing, so the Trim and comparison tests in DataAsXML
    ''' can run on a record that has never been loaded.
    ''' </summary>
    Private mvarOriginalTitle As String = "", mvarSubTitle As String = "", mvarISBN As String = "", mvarPubYear As String = "", mvarPubCode As Integer
    Private mvarChildrens As Boolean, mvarEditors As Boolean, mvarFiction As Boolean, mvarBookFormat As Short, mvarShortStories As Boolean
    Private mvarCost As Double
    Private mvarReadingLevel As String = "", mvarPoints As String = "", mvarDateAdded As Date
    Private mvarPages As String = "", mvarEdition As String = "", mvarCallNum As String = "", mvarLanguage As String = ""
    Private mvarBarcode As String = ""

    ''' <summary>
    ''' Copies are keyed by the copy's ID as a string, so a given ID appears at most once.
    ''' </summary>
    Private Copies As Collection = New Collection
    ''' <summary>
    ''' Author IDs are stored with the ID as both item and key, and their order matters: position 1
    ''' is the primary author read by AuthorCode, position 2 is read by SecondAuthorCode.
    ''' </summary>
    Private colAuthors As New Collection
    ''' <summary>
    ''' Category IDs are keyed by CStr(ID); the clsCat objects are looked up only when read through
    ''' CatByIndex.
    ''' </summary>
    Private colCats As New Collection


    Public ReadOnly Property AuthorCount As Integer
        Get
            AuthorCount = colAuthors.Count
        End Get
    End Property

    ''' <summary>
    ''' As the default property, book(i) returns the i-th author ID, or -1 when i is past the last
    ''' author.
    ''' </summary>
    Default Public ReadOnly Property AuthorIDByIndex(ByVal Index As Integer) As Long
        Get
            If Index <= AuthorCount Then
                Return colAuthors.Item(Index)
            Else
                AuthorIDByIndex = -1
            End If
        End Get
    End Property

    ''' <summary>
    ''' Duplicates are ignored, so an author is listed once and keeps its first position.
    ''' </summary>
    Public Sub AddAuthorID(ID As Long)
        If Not colAuthors.Contains(ID) Then
            colAuthors.Add(ID, ID)
        End If
    End Sub

    Public Sub RemoveAuthorID(ID As Long)
        If colAuthors.Contains(ID) Then
            colAuthors.Remove(CStr(ID))
        End If
    End Sub

    ''' <summary>
    ''' An existing copy with the same ID is replaced, and it ends up at the end of the order. Only
    ''' AddedCopy is raised in that case, not RemovedCopy.
    ''' </summary>
    Public Sub AddCopy(ByRef NewCopy As clsCopy)
        Dim ID As String

        ID = NewCopy.ID
        If Copies.Contains(ID) Then Copies.Remove(ID)
        Copies.Add(NewCopy, ID, , )
        RaiseEvent AddedCopy(ID, NewCopy.Barcode)
    End Sub

    Public ReadOnly Property CopyByIndex(ByVal Index As Integer) As clsCopy
        Get
            If Index <= Copies.Count Then
                CopyByIndex = Copies.Item(Index)
            Else
                ' A missing position yields a fresh copy with ID -1 rather than Nothing, so
                ' callers test ID = -1.
                Return BlankCopy()
            End If
        End Get
    End Property

    Public ReadOnly Property CopyByID(ByVal IDCode As Integer) As clsCopy
        Get
            Dim ID As String

            ' The integer is turned into its string form, because Collection keys are strings; for
            ' example, 42 becomes the key "42".
            ID = IDCode
            If Copies.Contains(ID) Then
                Return Copies.Item(ID)
            Else
                Return BlankCopy()
            End If
        End Get
    End Property

    Public Function CopyCount() As Integer
        CopyCount = Copies.Count
    End Function

    Public Sub RemoveCopy(ByVal ID As Integer)
        Dim Key As String

        Key = ID
        If Copies.Contains(Key) Then
            ' The copy is fetched before Remove so that its barcode can still be passed to
            ' RemovedCopy.
            Dim c As clsCopy = Copies.Item(Key)
            Copies.Remove(Key)

            RaiseEvent RemovedCopy(ID, c.Barcode)
        End If
    End Sub

    ''' <summary>
    ''' Sentinel returned by the copy lookups when nothing matches; it is never added to Copies.
    ''' </summary>
    Private Function BlankCopy() As clsCopy
        Dim c As New clsCopy
        c.ID = -1

        Return c
    End Function

    ''' <summary>
    ''' Records the borrower, the lending date and the on-loan flag on the stored copy. Returns True
    ''' when the copy exists; otherwise it falls through to the default False and changes nothing.
    ''' </summary>
    Public Function BookCopyOut(ByVal CopyID As Integer, ByVal BorrowerID As Integer, ByVal DateLent As Date) As Boolean
        Dim Key As String, c As clsCopy

        Key = CStr(CopyID)
        If Copies.Contains(Key) Then
            c = Copies.Item(Key)
            c.BorrowerID = BorrowerID
            c.DateLastLent = DateLent
            c.OnLoan = True

            Return True
        End If
    End Function

    ''' <summary>
    ''' Changes only the borrower; OnLoan and DateLastLent stay as they were. Returns False when no
    ''' copy has this ID.
    ''' </summary>
    Public Function ChangeBorrowerIDInCopy(ByVal CopyID As Integer, ByVal NewBorrowerID As Integer) As Boolean
        Dim Key As String
        Key = CStr(CopyID)

        If Copies.Contains(Key) Then
            CType(Copies.Item(Key), clsCopy).BorrowerID = NewBorrowerID
            Return True
        End If
    End Function

    Public Function BookCopyIn(ByVal CopyID As Integer) As Boolean
        Dim c As clsCopy

        ' The existence check comes first, so the blank sentinel from CopyByID is never altered
        ' and a missing ID gives False.
        If CopyIDUsed(CopyID) Then
            c = CopyByID(CopyID)
            ' A borrower of -1 stands for no borrower, in step with clearing OnLoan.
            c.BorrowerID = -1
            c.OnLoan = False

            Return True
        End If
    End Function

    Private Function CopyIDUsed(ByVal CopyID As Integer) As Boolean
        Dim Key As String
        Key = CopyID
        Return Copies.Contains(Key)
    End Function

    ''' <summary>
    ''' Adding the same category ID twice leaves a single entry.
    ''' </summary>
    Public Function AddCategory(ByVal ID As Integer) As Boolean
        If Not colCats.Contains(CStr(ID)) Then colCats.Add(ID, ID)
    End Function

    Public Sub RemoveAllCategories()
        colCats.Clear()
    End Sub

    Public Function RemoveCategory(ByVal ID As Integer) As Boolean
        If colCats.Contains(CStr(ID)) Then colCats.Remove(CStr(ID))
    End Function

    ''' <summary>
    ''' Falls through to the default False when the ID is absent.
    ''' </summary>
    Public Function InCat(ByVal ID As Integer) As Boolean
        If colCats.Contains(CStr(ID)) Then Return True
    End Function

    Public Function CatCount() As Integer
        CatCount = colCats.Count
    End Function

    Public ReadOnly Property CatByIndex(ByVal Index As Integer) As clsCat
        Get
            If Index <= colCats.Count Then
                ' The stored category ID is resolved to its category object through cCats.
                CatByIndex = cCats.CatByID(colCats.Item(Index))
            Else
                ' Past the end, a placeholder category titled "Unknown Category" is returned
                ' instead of failing.
                CatByIndex = New clsCat
                CatByIndex.Title = "Unknown Category"
            End If
        End Get
    End Property

#Region " Interface methods"

    ''' <summary>
    ''' Orders books by title using VB string comparison, for example "Apple" against "Banana" gives
    ''' -1, so a sorted list of books runs by title. The argument must be a clsBook.
    ''' </summary>
    Public Function CompareTo(ByVal obj As Object) As Integer Implements IComparable.CompareTo
        Dim second As clsBook = obj

        If mvarTITLE > second.Title Then
            Return 1
        ElseIf mvarTITLE < second.Title Then
            Return -1
        Else
            Return 0
        End If
    End Function

#End Region

    ''' <summary>
    ''' Empties copies, authors and categories before the base fields. No RemovedCopy events are
    ''' raised for the dropped copies.
    ''' </summary>
    Public Sub Clear()
        Copies.Clear()
        colAuthors.Clear()
        colCats.Clear()

        BaseClear()
    End Sub

    ''' <summary>
    ''' Gets the primary author, or -1 when there is none. Setting it makes the value the first
    ''' author and moves the others down.
    ''' </summary>
    Public Property AuthorCode() As Integer
        Get
            If colAuthors.Count > 0 Then
                Return colAuthors.Item(1)
            Else
                Return -1
            End If
        End Get
        Set(ByVal Value As Integer)
            ' An ID already held leaves its place first, so the book holds it once.
            If colAuthors.Contains(Value) Then colAuthors.Remove(CStr(Value))
            If colAuthors.Count = 0 Then
                colAuthors.Add(Value, Value)
            Else
                ' Inserts before position 1. For example, with authors [5, 7], setting 7 removes 7
                ' to leave [5], then inserts it to give [7, 5].
                colAuthors.Add(Value, Value, 1)
            End If
        End Set
    End Property

    Public Property OriginalTitle() As String
        Get
            OriginalTitle = mvarOriginalTitle
        End Get
        Set(ByVal Value As String)
            mvarOriginalTitle = Value
        End Set
    End Property

    Public Property SubTitle() As String
        Get
            SubTitle = mvarSubTitle
        End Get
        Set(ByVal Value As String)
            mvarSubTitle = Value
        End Set
    End Property

    Public Property Barcode() As String
        Get
            Barcode = mvarBarcode
        End Get
        Set(ByVal value As String)
            mvarBarcode = value
        End Set
    End Property

    Public Property ISBN() As String
        Get
            ISBN = mvarISBN
        End Get
        Set(ByVal Value As String)
            mvarISBN = Value
        End Set
    End Property

    Public Property PubYear() As String
        Get
            PubYear = mvarPubYear
        End Get
        Set(ByVal Value As String)
            mvarPubYear = Value
        End Set
    End Property

    Public Property PubCode() As Integer
        Get
            PubCode = mvarPubCode
        End Get
        Set(ByVal Value As Integer)
            mvarPubCode = Value
        End Set
    End Property

    Public Property Desc() As String
        Get
            Desc = mvarDesc
        End Get
        Set(ByVal Value As String)
            mvarDesc = Value
        End Set
    End Property

    Public Property SecondAuthorCode() As Long
        Get
            ' Gets the author at position 2, or -1 when fewer than two are held.
            If colAuthors.Count >= 2 Then
                Return colAuthors.Item(2)
            Else
                Return -1
            End If
        End Get
        Set(ByVal Value As Long)
            ' A value that is already present is left where it is, even if that is not position 2.
            If Not colAuthors.Contains(Value) Then
                ' With zero authors, the value is appended and so becomes the first author; with
                ' one author, it becomes the second.
                If colAuthors.Count <= 1 Then
                    colAuthors.Add(Value, Value)
                Else
                    ' Inserts after position 1. For example, [3, 4] with 9 becomes [3, 9, 4].
                    colAuthors.Add(Value, Value, , 1)
                End If
            End If
        End Set
    End Property

    Public Property Editors() As Boolean
        Get
            Editors = mvarEditors
        End Get
        Set(ByVal Value As Boolean)
            mvarEditors = Value
        End Set
    End Property

    Public Property BookFormat() As Short
        Get
            BookFormat = mvarBookFormat
        End Get
        Set(ByVal Value As Short)
            mvarBookFormat = Value
        End Set
    End Property

    Public Property Cost() As Double
        Get
            Cost = mvarCost
        End Get
        Set(ByVal Value As Double)
            mvarCost = Value
        End Set
    End Property

    Public Property ReadingLevel() As String
        Get
            ReadingLevel = mvarReadingLevel
        End Get
        Set(ByVal Value As String)
            mvarReadingLevel = Value
        End Set
    End Property

    Public Property Points() As String
        Get
            Points = mvarPoints
        End Get
        Set(ByVal Value As String)
            mvarPoints = Value
        End Set
    End Property

    Public Property DateAdded() As Date
        Get
            DateAdded = mvarDateAdded
        End Get
        Set(ByVal Value As Date)
            mvarDateAdded = Value
        End Set
    End Property

    Public Property Pages() As String
        Get
            Pages = mvarPages
        End Get
        Set(ByVal Value As String)
            mvarPages = Value
        End Set
    End Property

    Public Property Edition() As String
        Get
            Edition = mvarEdition
        End Get
        Set(ByVal Value As String)
            mvarEdition = Value
        End Set
    End Property

    Public Property CallNum() As String
        Get
            CallNum = mvarCallNum
        End Get
        Set(ByVal Value As String)
            mvarCallNum = Value
        End Set
    End Property

    Public Property Language() As String
        Get
            Language = mvarLanguage
        End Get
        Set(ByVal Value As String)
            mvarLanguage = Value
        End Set
    End Property

    Public Function CreateFromXML(ByVal XMLData As String) As Boolean

        'This function expects 1 book record

        Try
            ' Receives the pieces of each repeated element from cXML.ExtractXMLArray; the same
            ' array is reused for authors, categories and copies.
            Dim ca(1) As String
            ' Cleared first so copies, authors and categories from an earlier record do not merge
            ' into this one.
            Clear()
            ' Copies hold tags named as the book's own (Barcode, Notes ...), so the book's own fields
            ' are read with the copies cut out.
            Dim BookXML As String = XMLData
            Dim p As Integer = InStr(1, XMLData, "<Copies>", CompareMethod.Text)
            ' Cuts from the start of the copies opening tag to just past its closing tag, which is
            ' 9 characters long. For example, with the opening tag at 50 and the closing tag at
            ' 120, characters 1–49 are kept plus everything from 129 on.
            If p > 0 Then BookXML = Left(XMLData, p - 1) & Mid(XMLData, InStr(p, XMLData, "</Copies>", CompareMethod.Text) + 9)
            BaseCreateFromXML(BookXML)

            Dim tmpVal As Integer
            cXML.ExtractXMLArray(XMLData, "<AuthorIDs>", "</AuthorIDs>", "</AuthorID>", ca)
            For i As Short = 0 To CShort(UBound(ca))
                tmpVal = cXML.ExtractInt(ca(i), "<AuthorID>", "</AuthorID>")
                ' IDs of zero or less are skipped, so empty or unreadable entries add nothing;
                ' duplicates collapse through AddAuthorID.
                If tmpVal > 0 Then AddAuthorID(tmpVal)
            Next

            cXML.ExtractXMLArray(XMLData, "<CatIDs>", "</CatIDs>", "</CatID>", ca)
            For i As Short = 0 To CShort(UBound(ca))
                tmpVal = cXML.ExtractInt(ca(i), "<CatID>", "</CatID>")
                If tmpVal > 0 Then AddCategory(tmpVal)
            Next

            Dim c As clsCopy
            cXML.ExtractXMLArray(XMLData, "<Copies>", "</Copies>", "</Copy>", ca)
            For i As Short = 0 To ca.Length - 1
                ' Only pieces that contain a copy opening tag become copies, which drops any
                ' trailing fragment after the last closing tag.
                If InStr(1, ca(i), "<Copy>", CompareMethod.Text) > 0 Then
                    c = New clsCopy
                    c.CreateFromXML(ca(i))
                    ' Each loaded copy goes through AddCopy, so AddedCopy is raised once per copy
                    ' as the record loads.
                    AddCopy(c)
                End If
            Next

            mvarOriginalTitle = cXML.Extract(XMLData, "<OriginalTitle>", "</OriginalTitle>")
            mvarSubTitle = cXML.Extract(XMLData, "<Subtitle>", "</Subtitle>")
            mvarISBN = cXML.Extract(XMLData, "<ISBN>", "</ISBN>")
            mvarPubYear = cXML.Extract(XMLData, "<PubYear>", "</PubYear>")
            ' Barcode is read from the text with the copies removed, so a copy's barcode cannot be
            ' taken as the book's.
            mvarBarcode = cXML.Extract(BookXML, "<Barcode>", "</Barcode>")
            mvarReadingLevel = cXML.Extract(XMLData, "<ReadingLevel>", "</ReadingLevel>")
            mvarPoints = cXML.Extract(XMLData, "<Points>", "</Points>")
            mvarPages = cXML.Extract(XMLData, "<Pages>", "</Pages>")
            mvarEdition = cXML.Extract(XMLData, "<Edition>", "</Edition>")
            mvarCallNum = cXML.Extract(XMLData, "<CallNum>", "</CallNum>")
            mvarLanguage = cXML.Extract(XMLData, "<Language>", "</Language>")

            mvarPubCode = cXML.ExtractInt(XMLData, "<PubCode>", "</PubCode>")
            mvarBookFormat = cXML.ExtractInt(XMLData, "<BookFormat>", "</BookFormat>")
            mvarEditors = cXML.ExtractBool(XMLData, "<Editors>", "</Editors>")

            mvarCost = cXML.ExtractFloat(XMLData, "<Cost>", "</Cost>")
            mvarDateAdded = cXML.ExtractDate(XMLData, "<DateAdded>", "</DateAdded>")

            Return True

        Catch ex As Exception
            ' Fields read before the exception keep their values after the earlier Clear, so on
            ' False the record may be partly filled.
            CreateFromXML = False

            cLog.AddAction(ex, System.Reflection.MethodInfo.GetCurrentMethod())
        End Try

    End Function

    Public Function DataAsXML() As String
        ' Any failing step is logged, then skipped by Resume Next, and the XML is still built from
        ' the remaining steps.
        On Error GoTo ErrorHandler

        Dim Book As New StringBuilder("")

        Book.Append(vbTab & "<Book>" & vbCrLf)
        Book.Append(BaseDataAsXML())

        Book.Append(vbTab & vbTab & "<AuthorIDs>" & vbCrLf)
        For i As Short = 1 To CShort(AuthorCount)
            ' Author IDs of zero or less are not written.
            If colAuthors(i) > 0 Then Book.Append(vbTab & vbTab & vbTab & cXML.EncloseInt(colAuthors.Item(i), "<AuthorID>", "</AuthorID>") & vbCrLf)
        Next
        Book.Append(vbTab & vbTab & "</AuthorIDs>" & vbCrLf)

        ' Optional text fields are written only when they are not blank, so an empty field leaves
        ' no tag in the output.
        If Not OriginalTitle.Trim = "" Then Book.Append(vbTab & vbTab & cXML.Enclose(mvarOriginalTitle, "<OriginalTitle>", "</OriginalTitle>") & vbCrLf)
        If Not SubTitle.Trim = "" Then Book.Append(vbTab & vbTab & cXML.Enclose(mvarSubTitle, "<Subtitle>", "</Subtitle>") & vbCrLf)

        Book.Append(vbTab & vbTab & "<CatIDs>" & vbCrLf)
        For i As Short = 1 To CShort(CatCount())
            Book.AppendLine(vbTab & vbTab & vbTab & cXML.EncloseInt(colCats.Item(i), "<CatID>", "</CatID>"))
        Next
        Book.AppendLine(vbTab & vbTab & "</CatIDs>")

        Book.Append(vbTab & vbTab & "<Copies>" & vbCrLf)
        ' Each copy writes its own XML, and it is placed inside the copies element that
        ' CreateFromXML cuts out and parses separately.
        For i As Short = 1 To CShort(Copies.Count)
            Book.AppendLine(vbTab & vbTab & vbTab & CopyByIndex(i).DataAsXML())
        Next
        Book.AppendLine(vbTab & vbTab & "</Copies>")

        If Not mvarISBN = "" Then Book.Append(vbTab & vbTab & cXML.Enclose(mvarISBN, "<ISBN>", "</ISBN>") & vbCrLf)
        If Not PubYear.Trim = "" Then Book.Append(vbTab & vbTab & cXML.Enclose(mvarPubYear, "<PubYear>", "</PubYear>") & vbCrLf)
        ' PubCode is always written, even when it is 0.
        Book.Append(vbTab & vbTab & cXML.EncloseInt(mvarPubCode, "<PubCode>", "</PubCode>") & vbCrLf)
        If Not Barcode.Trim = "" Then Book.Append(vbTab & vbTab & cXML.Enclose(mvarBarcode, "<Barcode>", "</Barcode>") & vbCrLf)
        ' Editors is written only when it is True.
        If Editors Then Book.Append(vbTab & vbTab & cXML.EncloseBool(mvarEditors, "<Editors>", "</Editors>") & vbCrLf)
        If BookFormat <> 0 Then Book.Append(vbTab & vbTab & cXML.EncloseInt(mvarBookFormat, "<BookFormat>", "</BookFormat>") & vbCrLf)
        If Cost <> 0 Then Book.Append(vbTab & vbTab & cXML.EncloseFloat(mvarCost, "<Cost>", "</Cost>") & vbCrLf)
        If ReadingLevel <> "" Then Book.Append(vbTab & vbTab & cXML.Enclose(mvarReadingLevel, "<ReadingLevel>", "</ReadingLevel>") & vbCrLf)
        If Not Points.Trim = "" Then Book.Append(vbTab & vbTab & cXML.Enclose(mvarPoints, "<Points>", "</Points>") & vbCrLf)
        ' The year test keeps an unset Date, whose year is 1, out of the output.
        If DateAdded.Year > 1900 Then Book.Append(vbTab & vbTab & cXML.EncloseDate(mvarDateAdded, "<DateAdded>", "</DateAdded>") & vbCrLf)
        If Not Pages.Trim = "" Then Book.Append(vbTab & vbTab & cXML.Enclose(mvarPages, "<Pages>", "</Pages>") & vbCrLf)
        If Not Edition.Trim = "" Then Book.Append(vbTab & vbTab & cXML.Enclose(mvarEdition, "<Edition>", "</Edition>") & vbCrLf)
        If Not CallNum.Trim = "" Then Book.Append(vbTab & vbTab & cXML.Enclose(mvarCallNum, "<CallNum>", "</CallNum>") & vbCrLf)
        If Not Language.Trim = "" Then Book.Append(vbTab & vbTab & cXML.Enclose(mvarLanguage, "<Language>", "</Language>") & vbCrLf)
        Book.Append(vbTab & "</Book>")

        DataAsXML = Book.ToString
        Exit Function
ErrorHandler:
        cLog.AddAction(Err.Description, System.Reflection.MethodInfo.GetCurrentMethod())
        Resume Next

    End Function

    ''' <summary>
    ''' Enumerates the copies, so For Each over a book yields its clsCopy objects in collection
    ''' order.
    ''' </summary>
    Public Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
        Return Copies.GetEnumerator
    End Function

    Public Function BookToTemplate(ByVal strText As String) As String
        ' The author data comes from the primary author only, via AuthorCode, which is -1 when the
        ' book has no authors.
        Dim a As clsAuthor = cAuthors(AuthorCode)

        strText = Replace(strText, "@ID@", ID, , , CompareMethod.Text)
        strText = Replace(strText, "@Title@", Title, , , CompareMethod.Text)
        strText = Replace(strText, "@Subtitle@", SubTitle, , , CompareMethod.Text)

        strText = Replace(strText, "@FirstLast@", a.FirstLast, , , CompareMethod.Text)

        strText = Replace(strText, "@ISBN@", ISBN, , , CompareMethod.Text)

        strText = Replace(strText, "@AuthorID@", a.ID, , , CompareMethod.Text)

        strText = Replace(strText, "@PubYear@", PubYear, , , CompareMethod.Text)

        ' The copy count is converted to text as it is substituted; for example, 3 copies give
        ' "3".
        strText = Replace(strText, "@CopyCount@", CopyCount(), , , CompareMethod.Text)

        Return strText
    End Function
End Class
