Option Strict Off
Option Explicit On

Imports System.Text
Imports LibLorbetoWin.Globals

''' <summary>
''' Book catalogue kept in the base collection keyed by ID, with side collections of barcodes and
''' copy IDs keyed by string.
''' </summary>
Public Class clsBooks
    Inherits clsGenericBase(Of clsBook)
  
    ''' <summary>
    ''' LoadFromXML and WriteXML set this path; Save and SaveIfNeeded reuse it.
    ''' </summary>
    Private mvarCurrentFile As String = ""
    Private mvarDirty As Boolean
    Private Barcodes As New Collection
    Private CopyIDs As New Collection

    Default Public ReadOnly Property BookByID(ByVal IDCode As Integer) As clsBook
        Get
            Return ByID(IDCode)
        End Get
    End Property

    Public ReadOnly Property BookByIndex(ByVal Index As Integer) As clsBook
        Get
            Return ByIndex(Index)
        End Get
    End Property

    ''' <summary>
    ''' The handler is attached and the list marked dirty whatever Added returns; any exception is
    ''' logged and gives False.
    ''' </summary>
    Public Function AddBook(ByRef Book As clsBook) As Boolean
        Dim c As clsCopy
        Try
            AddBook = MyBase.Added(Book)
            AddHandler Book.RemovedCopy, AddressOf Book_RemovedCopy
            ' Copies the book holds already are indexed here, and later ones as they are added.
            AddHandler Book.AddedCopy, AddressOf Book_AddedCopy
            For Each c In Book
                Book_AddedCopy(c.ID, c.Barcode)
            Next
            mvarDirty = True
        Catch ex As Exception
            cLog.AddAction(Err.Description, System.Reflection.MethodBase.GetCurrentMethod)
        End Try
    End Function

    ''' <summary>
    ''' Keeps the barcode and copy ID lookups in step when a book drops a copy.
    ''' </summary>
    Private Sub Book_RemovedCopy(ByVal ID As Integer, ByVal Barcode As String)
        RemoveCopyID(ID)
        RemoveBarcode(Barcode)
    End Sub

    ''' <summary>
    ''' Both lookups are sets, each entry holding its own key. A blank barcode is not indexed, and
    ''' one already indexed stays with its first holder.
    ''' </summary>
    Private Sub Book_AddedCopy(ByVal ID As Integer, ByVal Barcode As String)
        If Not CopyIDs.Contains(CStr(ID)) Then CopyIDs.Add(CStr(ID), CStr(ID))
        If Barcode <> "" And Not BarcodeUsed(Barcode) Then Barcodes.Add(Barcode, Barcode)
    End Sub

    ''' <summary>
    ''' The book's copies leave the lookups with it.
    ''' </summary>
    Public Sub RemoveBookByID(ByVal IDCode As Integer)
        Dim c As clsCopy
        For Each c In BookByID(IDCode)
            Book_RemovedCopy(c.ID, c.Barcode)
        Next
        RemoveByID(IDCode)
    End Sub

    Public Sub RemoveBookByIndex(ByVal Index As Integer)
        RemoveByIndex(Index)
    End Sub

    ''' <summary>
    ''' Also empties the lookups, so a reload keeps none of the old barcodes or copy IDs.
    ''' </summary>
    Public Overloads Sub Clear()
        MyBase.Clear()
        CopyIDs.Clear()
        Barcodes.Clear()
    End Sub

    ''' <summary>
    ''' On an error the step is logged, the result becomes False and execution resumes at the next
    ''' statement, so later books may still load.
    ''' </summary>
    Public Function LoadFromXML(ByVal XMLFile As String) As Boolean
        On Error GoTo ErrH
        Dim strFile As String = ""
        Dim strArray() As String
        Dim c As Integer
        Dim book As clsBook

        If cFile.ReadUnicodeForced(XMLFile, strFile) = False Then
            cLog.AddError("Unable to load file " & XMLFile, System.Reflection.MethodBase.GetCurrentMethod)
            Return False
        Else

            LoadFromXML = True
            mvarCurrentFile = XMLFile
            ' Clearing first makes the file replace the catalogue rather than merge into it.
            Call Clear()

            ReDim strArray(1)
            cXML.ExtractXMLArray(strFile, "<Books>", "</Books>", "</Book>", strArray)

            For c = 0 To strArray.Length - 1
                ' Only pieces holding a <Book> tag, in any letter case, become books.
                If InStr(1, strArray(c), "<Book>", vbTextCompare) > 0 Then
                    book = New clsBook
                    book.CreateFromXML(strArray(c))
                    Call AddBook(book)
                End If
            Next
            ' AddBook sets the dirty flag for every book, so it is reset here or SaveIfNeeded
            ' would rewrite a file just loaded.
            mvarDirty = False
            strArray = Nothing
            SortBooks()
            Exit Function
        End If
    ErrH:
        LoadFromXML = False
        cLog.AddAction(Err.Description, System.Reflection.MethodBase.GetCurrentMethod)
        Resume Next
    End Function

    ''' <summary>
    ''' Returns False when view-only or when nothing has changed.
    ''' </summary>
    Public Function SaveIfNeeded() As Boolean
        If ViewOnly Then Exit Function
        If mvarDirty Then SaveIfNeeded = WriteXML(mvarCurrentFile)
    End Function

    ''' <summary>
    ''' Writes even when nothing has changed.
    ''' </summary>
    Public Function Save() As Boolean
        If ViewOnly Then Exit Function
        Return WriteXML(mvarCurrentFile)
    End Function

    Public Function WriteXML(ByVal Filename As String) As Boolean
        'Writes the books to XML file
        If ViewOnly Then Exit Function
        Dim bk As clsBook
        Dim s As StringBuilder

        Try
            mvarCurrentFile = Filename
            WriteXML = True

            SortBooks()

            s = New StringBuilder
            s.AppendLine(cXML.XMLHeaderUTF)
            s.AppendLine("<BOOKDB3>")
            s.AppendLine(vbTab & "<BOOKS>")

            ' Deleted books are left out of the file.
            For Each bk In colObjects
                If Not bk.Deleted Then s.AppendLine(bk.DataAsXML)
            Next
            s.AppendLine(vbTab & "</BOOKS>")
            s.AppendLine("</BOOKDB3>")
            cFile.WriteUnicodeForced(Filename, s.ToString)
            ' Deleted books leave memory only after the file is written; an exception before this
            ' keeps them.
            RemoveDeletedBooks()
            ' Must follow RemoveDeletedBooks, which sets the dirty flag.
            mvarDirty = False
            Return True
        Catch ex As Exception
            cLog.AddAction(Err.Description, System.Reflection.MethodBase.GetCurrentMethod)
            WriteXML = False
        End Try
    End Function

    ''' <summary>
    ''' Draws again until BookIDUsed reports the value free.
    ''' </summary>
    Private Function GenerateID() As Integer
        Dim i As Integer
        Do
            i = RandomIDCode(6)
        Loop While BookIDUsed(i)
        Return i
    End Function

    Public Function BookIDUsed(ByVal ID As Integer) As Boolean
        Return Contains(ID)
    End Function

    ''' <summary>
    ''' An ID of -1 lets callers test for not found instead of Nothing.
    ''' </summary>
    Private Function BlankBook() As clsBook
        'Creates a blank book with an id of -1
        Dim Bk As New clsBook
        Bk.ID = -1
        Bk.Title = "Unknown"
        Return Bk
    End Function

    Private Function BlankCopy() As clsCopy
        'Creates a blank copy with an id of -1
        Dim tmp As New clsCopy
        tmp.ID = -1
        Return tmp
    End Function

    ''' <summary>
    ''' Matches on trimmed title and PubCode; the earlier book in index order is kept.
    ''' </summary>
    Public Sub DeleteDupes()
        'Deletes any books in the collection with the same title and publisher

        Dim c, i, p As Integer
        Dim Title As String

        For i = 1 To Count - 1
            If Not colObjects.Item(i).Deleted Then
                Title = Trim(colObjects.Item(i).Title)
                p = colObjects.Item(i).PubCode
                For c = i + 1 To Count
                    If Title = Trim(colObjects.Item(c).Title) And p = colObjects.Item(c).PubCode Then
                        colObjects.Item(c).Deleted = True
                    End If
                Next c
            End If
        Next i
        ' Always ends with a save to the current file unless view-only.
        Call Save()
    End Sub

    ''' <summary>
    ''' A book with no copies counts its Cost once; each copy counts its Price, or the book's Cost
    ''' when the Price is 0. Cost 10 with copies priced 0 and 12 totals 22. Books flagged Deleted
    ''' are counted too.
    ''' </summary>
    Public Function CalcTotalValue() As Double
        'Totals the values of each book and copy
        Dim Total As Double
        Dim i As Integer
        Dim book As clsBook, tmpCopy As clsCopy

        Total = 0
        For Each book In colObjects
            If book.CopyCount = 0 Then
                Total = Total + book.Cost
            Else
                For i = 1 To book.CopyCount
                    tmpCopy = book.CopyByIndex(i)
                    If tmpCopy.Price = 0 Then
                        Total = Total + book.Cost
                    Else
                        Total = Total + tmpCopy.Price
                    End If
                Next i
            End If
        Next

        Return Total
    End Function

    Public Sub RemoveDeletedBooks()
        Dim i As Integer
        Dim bk As clsBook

        ' Runs backwards so removing an item does not shift the indexes still to be visited.
        For i = colObjects.Count To 1 Step -1
            bk = BookByIndex(i)
            If bk.Deleted Then RemoveBookByID(bk.ID)
        Next
        ' Set even when nothing was removed.
        mvarDirty = True
    End Sub

    Private Sub RemoveBarcode(ByVal Barcode As String)
        If BarcodeUsed(Barcode) Then Barcodes.Remove(Barcode)
    End Sub

    ''' <summary>
    ''' Looks up by collection key, which ignores letter case.
    ''' </summary>
    Public Function BarcodeUsed(ByVal Barcode As String) As Boolean
        'Determines if a barcode is already used
        If Barcodes.Contains(Barcode) Then BarcodeUsed = True
    End Function

    Public Sub RemoveCopyID(ByVal IDCode As Integer)
        ' Copy IDs are stored under their string form.
        If CopyIDs.Contains(CStr(IDCode)) Then CopyIDs.Remove(CStr(IDCode))
    End Sub

    ''' <summary>
    ''' Searches every copy of every book, deleted or not; returns a copy with ID -1 when none
    ''' matches.
    ''' </summary>
    Public Overloads Function CopyByID(ByVal ID As Integer) As clsCopy
        'Searches the copyIDs for a specific book code and returns it
        Dim tmp As clsCopy
        Dim book As clsBook
        Dim c As clsCopy

        tmp = BlankCopy()
        For Each book In colObjects
            For Each c In book
                If c.ID = ID Then
                    Return c
                End If
            Next
        Next
        Return tmp
    End Function

    ''' <summary>
    ''' Moves a barcode in the lookup from Oldone to Newone; the caller then stores Newone. Returns
    ''' False, changing nothing, when Newone is already in use (an unchanged barcode included). A
    ''' blank Newone is not indexed.
    ''' </summary>
    Public Function ChangeBarcode(ByVal BookID As Integer, ByVal Oldone As String, ByVal Newone As String) As Boolean
        If BarcodeUsed(Newone) Then Return False
        RemoveBarcode(Oldone)
        If Newone <> "" Then Barcodes.Add(Newone, Newone)
        Return True
    End Function

    ''' <summary>
    ''' Draws again until no copy of any book holds the value.
    ''' </summary>
    Public Function GenerateCopyID() As Integer
        Dim i As Integer
        Do
            i = RandomIDCode(6)
        Loop While CopyIDs.Contains(CStr(i))
        Return i
    End Function

    ''' <summary>
    ''' The copies of every book, deleted books included.
    ''' </summary>
    Public ReadOnly Property CopyCount() As Short
        Get
            Dim Total As Short = 0
            Dim book As clsBook
            For Each book In colObjects
                Total = Total + book.CopyCount
            Next
            Return Total
        End Get
    End Property

    Public Sub SortBooks()
        On Error GoTo ErrEd
        ' Fewer than two books need no ordering.
        If colObjects.Count <= 1 Then Exit Sub

        Dim arrBooks(colObjects.Count - 1) As clsBook
        Dim book As clsBook
        Dim i As Integer

        For Each book In colObjects
            arrBooks(i) = book
            i = i + 1
        Next
        ' Ordering comes from the books' own comparison.
        Array.Sort(arrBooks)

        colObjects.Clear()
        For i = 0 To arrBooks.Length - 1
            book = arrBooks(i)
            ' Rebuilt keyed by ID; a duplicate ID makes Add fail, the error is logged and that
            ' book is not put back.
            colObjects.Add(book, book.ID)
        Next
        arrBooks = Nothing
        Exit Sub

ErrEd:
        cLog.AddAction(Err.Description, System.Reflection.MethodBase.GetCurrentMethod)
        Resume Next
    End Sub
End Class
