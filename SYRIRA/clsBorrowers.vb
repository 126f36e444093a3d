' Keeps the borrower list together with a barcode lookup in which each barcode key holds its
' borrower's ID, so a scanned barcode leads to the borrower. Adding, removing and clearing
' borrowers update both stores together. LoadFromXML reads a file and adds each borrower found in
' it, and WriteXML writes every borrower back to a path that Save and SaveIfNeeded later reuse.
' The two Fill methods put the current loans and the returned loans of one borrower into a
' ListView.
Option Strict Off
Option Explicit On

Imports System.Text
Imports LibLorbetoWin.Globals

Public Class clsBorrowers
    Inherits clsGenericBase(Of clsBorrower)
    Private Barcodes As New Collection
    Private mvarCurrentFile As String = ""
    Private mvarDirty As Boolean

    Default Public ReadOnly Property BorrowerByID(ByVal IDCode As Integer) As clsBorrower
        Get
            Return ByID(IDCode)
        End Get
    End Property

    Public ReadOnly Property BorrowerByBarcode(ByVal Barcode As String) As clsBorrower
        Get
            If BarcodeUsed(Barcode) Then
                ' The lookup gives the ID, which is then used as a text key into colObjects. A
                ' barcode that is not known gives a blank borrower with ID -1 instead of raising
                ' an error.
                Return colObjects.Item(CStr(Barcodes.Item(Barcode)))
            Else
                Return BlankBorrower()
            End If
        End Get
    End Property

    Public ReadOnly Property BorrowerByIndex(ByVal Index As Integer) As clsBorrower
        Get
            Return ByIndex(Index)
        End Get
    End Property

    Public Function AddBorrower(ByRef Borrower As clsBorrower) As Boolean

        ' If the base class refuses the borrower, its barcode is not indexed and False is
        ' returned.
        If MyBase.Added(Borrower) Then
            If Borrower.Barcode = "" Then
                Dim s As String

                ' A borrower with no barcode gets "B" and its ID, for example "B42" for ID 42,
                ' made longer until no other borrower uses it.
                s = "B" & CStr(Borrower.ID)
                Do While BarcodeUsed(s) = True
                    s = s & CStr(Int(Rnd(9)))
                Loop
                Borrower.Barcode = s
            End If
            AddBarcode(Borrower)
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' The borrower's barcode leaves the lookup with it.
    ''' </summary>
    Public Sub RemoveBorrowerByID(ByVal IDCode As Integer)
        ' The ID is checked first, so an unknown ID removes no barcode.
        If BorrowerIDUsed(IDCode) Then RemoveBarcode(BorrowerByID(IDCode).Barcode)
        RemoveByID(IDCode)
    End Sub

    Public Sub RemoveBorrowerByIndex(ByVal Index As Integer)
        RemoveBarcode(BorrowerByIndex(Index).Barcode)
        RemoveByIndex(Index)
    End Sub

    Public Overloads Sub Clear()
        MyBase.Clear()
        Barcodes.Clear()
    End Sub

    Public Function LoadFromXML(ByVal XMLFile As String) As Boolean
        On Error GoTo ErrH

        Dim strFile As String = ""
        Dim strArray(1) As String
        Dim c As Integer
        Dim Borrower As clsBorrower

        ' When the file cannot be read, the error is logged and the borrowers already loaded stay
        ' as they are.
        If Not cFile.ReadUnicodeForced(XMLFile, strFile) Then
            cLog.AddError("Unable to load file " & XMLFile, System.Reflection.MethodBase.GetCurrentMethod)
            Return False
        Else
            LoadFromXML = True
            mvarCurrentFile = XMLFile
            Call Clear()

            ' Each part of the Borrowers element, cut at each closing Borrower tag, becomes one
            ' array entry; entries without an opening Borrower tag, compared without regard to
            ' case, are skipped.
            cXML.ExtractXMLArray(strFile, "<Borrowers>", "</Borrowers>", "</Borrower>", strArray)

            For c = 0 To UBound(strArray)
                If InStr(1, strArray(c), "<Borrower>", CompareMethod.Text) > 0 Then
                    Borrower = New clsBorrower
                    Borrower.CreateFromXML(strArray(c))
                    AddBorrower(Borrower)
                End If
            Next
            strArray = Nothing
            Exit Function
        End If
ErrH:
        LoadFromXML = False
        cLog.AddAction(Err.Description, System.Reflection.MethodBase.GetCurrentMethod)
        ' After logging the error, loading goes on with the next statement, so one bad entry does
        ' not stop the rest, but False is returned.
        Resume Next
    End Function

    Public Function SaveIfNeeded() As Boolean
        ' When nothing is flagged as changed, nothing is written and False is returned.
        If mvarDirty Then SaveIfNeeded = WriteXML(mvarCurrentFile)
    End Function

    ''' <summary>
    ''' Writes to the path last given to LoadFromXML or WriteXML whether or not anything changed.
    ''' </summary>
    Public Function Save() As Boolean
        Save = WriteXML(mvarCurrentFile)
    End Function

    Public Function WriteXML(ByVal Filename As String) As Boolean
        'Writes the borrowers to XML file
        Try
            ' The path is stored before writing, so a later Save targets this file even if this
            ' write fails.
            mvarCurrentFile = Filename

            Dim strFile As New StringBuilder
            Dim c As Integer

            strFile.AppendLine(cXML.XMLHeaderUTF)
            strFile.AppendLine("<BOOKDB3>")
            strFile.AppendLine(vbTab & "<Borrowers>")

            ' Borrowers are written by index from 1, and deleted ones are not filtered out here.
            For c = 1 To colObjects.Count
                strFile.AppendLine(BorrowerByIndex(c).DataAsXML)
            Next

            strFile.AppendLine(vbTab & "</Borrowers>")
            strFile.AppendLine("</BOOKDB3>")
            cFile.WriteUnicodeForced(Filename, strFile.ToString)
            Return True
        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
            Return False

        End Try
    End Function

    Private Function GenerateID() As Integer
        Dim i As Integer
        Do
            ' Draws again until the value is not the ID of any borrower in the list.
            i = RandomIDCode(6)
        Loop While BorrowerIDUsed(i)
        Return i
    End Function

    Public Function BorrowerIDUsed(ByVal ID As Integer) As Boolean
        Return Contains(ID)
    End Function

    Public Function BarcodeUsed(ByVal Barcode As String) As Boolean
        'Determines if a barcode is already used
        If Barcodes.Contains(Barcode) Then BarcodeUsed = True
    End Function

    Private Function BlankBorrower() As clsBorrower
        Dim tmp As New clsBorrower
        tmp.ID = -1
        tmp.Surname = "Unknown"
        tmp.FirstName = ""
        Return tmp
    End Function

    Public Function BorrowerPresent(ByVal FirstPlusLastName As String) As Integer
        'Searches the borrowers, returns their borrowerID if found, -1 if not
        Dim Borrower As clsBorrower

        BorrowerPresent = -1
        For Each Borrower In colObjects
            If Not Borrower.Deleted Then
                ' The name is matched as first name, a comma and surname, each trimmed, with no
                ' space: Ann Smith is found only by "Ann,Smith". The first borrower that matches
                ' and is not deleted wins.
                If cText.StringsEqual(Trim(Borrower.FirstName) & "," & Trim(Borrower.Surname), Trim(FirstPlusLastName)) Then
                    Return Borrower.ID
                End If
            End If
        Next
    End Function

    Public Sub FillCurrentLoans(ByRef ListCurr As ListView, ByVal BorrowerID As Integer)
        'Puts all the current loans into the listview
        On Error GoTo ErrH
        Dim tmpLoan As clsLoan
        Dim tmpBook As clsBook
        Dim tmpCopy As clsCopy
        Dim ListItem As ListViewItem

        ListCurr.Items.Clear()
        For Each tmpLoan In cLoans
            If tmpLoan.OnLoan Then
                If tmpLoan.BorrowerID = BorrowerID Then
                    tmpBook = cBooks.BookByID(tmpLoan.BookID)
                    tmpCopy = tmpBook.CopyByID(tmpLoan.CopyID)

                    ListItem = ListCurr.Items.Add(Trim(tmpBook.Title))
                    ListItem.SubItems.Add(CStr(tmpLoan.DateLent.Date))
                    ' The due date is the lend date plus the copy's LoanType, taken as a number of
                    ' days.
                    ListItem.SubItems.Add(CStr(tmpLoan.DateLent.AddDays(tmpCopy.LoanType).Date))
                    ListItem.SubItems.Add(tmpCopy.Barcode)
                    ' The item's Name holds the copy ID and its Tag holds the loan ID, so the
                    ' chosen row leads back to both.
                    ListItem.Name = tmpCopy.ID
                    ListItem.Tag = tmpLoan.ID
                End If
            End If
        Next

        If ListCurr.Items.Count > 0 Then ListCurr.FocusedItem = ListCurr.Items.Item(0)
        Exit Sub
ErrH:
        cLog.AddAction(Err.Description, System.Reflection.MethodBase.GetCurrentMethod)
        Resume Next
    End Sub

    Public Sub FillPrevLoans(ByRef ListHist As ListView, ByVal BorrowerID As Integer)
        'Puts all the loan history into the listview
        On Error GoTo ErrH
        Dim tmpLoan As clsLoan
        Dim tmpBook As clsBook
        Dim ListItem As ListViewItem

        ListHist.Items.Clear()

        For Each tmpLoan In cLoans
            ' A loan counts as returned only when DateReturned is not the OLE Automation zero
            ' date, which stands for not yet returned.
            If tmpLoan.BorrowerID = BorrowerID And tmpLoan.DateReturned <> Date.FromOADate(0) Then
                tmpBook = cBooks.BookByID(tmpLoan.BookID)
                If tmpBook.ID > 0 Then
                    ListItem = ListHist.Items.Add(Trim(tmpBook.Title))
                Else
                    ListItem = ListHist.Items.Add("Unknown Copy")
                End If
                ListItem.SubItems.Add(CStr(tmpLoan.DateReturned.Date))
                ' The two empty columns give each history row the same number of columns as a
                ' current-loans row.
                ListItem.SubItems.Add("")
                ListItem.SubItems.Add("")
                ListItem.Tag = tmpLoan.ID
            End If
        Next

        If ListHist.Items.Count > 0 Then ListHist.FocusedItem = ListHist.Items.Item(0)
        Exit Sub
ErrH:
        cLog.AddAction(Err.Description, System.Reflection.MethodBase.GetCurrentMethod)
        Resume Next
    End Sub

    Private Sub ReindexBarcodes()
        'Clears and re-indexes the barcodes collection
        Dim tmpBor As clsBorrower

        Barcodes.Clear()

        ' Barcodes are rebuilt in list order: a blank barcode, or one already taken by an earlier
        ' borrower, is replaced by the borrower's ID as text, so the first holder keeps it.
        For Each tmpBor In colObjects
            If tmpBor.Barcode = "" Then
                tmpBor.Barcode = CStr(tmpBor.ID)
            ElseIf BarcodeUsed(tmpBor.Barcode) Then
                tmpBor.Barcode = CStr(tmpBor.ID)
            End If
            AddBarcode(tmpBor)
        Next
    End Sub

    Private Function AddBarcode(ByVal cBor As clsBorrower) As Boolean
        'Adds the barcode
        If cBor.Barcode = "" Then cBor.Barcode = CStr(cBor.ID)
        ' Any entry already under this barcode is removed first, so the borrower added last takes
        ' the barcode over instead of Add failing on a duplicate key.
        RemoveBarcode(cBor.Barcode)
        Barcodes.Add(cBor.ID, cBor.Barcode)
    End Function

    Private Sub RemoveBarcode(ByVal Barcode As String)
        'If the barcode is used then remove it
        If BarcodeUsed(Barcode) Then Barcodes.Remove(Barcode)
    End Sub

End Class
