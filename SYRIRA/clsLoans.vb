' Keeps the set of loans in the generic ID-keyed store plus a second index, colOutstanding. It
' maps "BorrowerID:CopyID" to the ID of that borrower's loan of that copy which is still out.
' Adding, removing, returning and re-borrowing loans update the index one entry at a time, and
' RecreateUnreturnedIndex rebuilds it from OnLoan after a load or write. LoadFromXML fills the set
' from a file and remembers the path for Save and SaveIfNeeded, which write every loan back
' through WriteXML in store order.
Option Strict On
Option Explicit On
Imports LibLorbetoWin.Globals.modGlobals
Public Class clsLoans
  Inherits clsGenericBase(Of clsLoan)
#Region "Class variables"
  Private mvarCurrentFile As String = ""
  Private mvarDirty As Boolean
  ''' <summary>
  ''' Key example: borrower 12 and copy 345 give "12:345", with the loan ID as value.
  ''' </summary>
  Private colOutstanding As New Collection
#End Region
#Region "Helper functions"
  ''' <summary>
  ''' Scans every loan, so it also picks up loans whose return date changed without the index being
  ''' told.
  ''' </summary>
  Private Sub RecreateUnreturnedIndex()
    Dim ThisLoan As clsLoan
    colOutstanding.Clear()
    For Each ThisLoan In colObjects
      If ThisLoan.OnLoan Then
        AddToOutstanding(ThisLoan.ID)
      End If
    Next
  End Sub
#End Region
#Region "Properties"
  ''' <summary>
  ''' CShort raises once the count passes 32767.
  ''' </summary>
  Public ReadOnly Property OutstandingCount() As Short
    Get
      Return CShort(colOutstanding.Count)
    End Get
  End Property
  Default Public ReadOnly Property LoanByID(ByVal IDCode As Integer) As clsLoan
    Get
      LoanByID = ByID(IDCode)
    End Get
  End Property
  Public ReadOnly Property LoanByIndex(ByVal Index As Integer) As clsLoan
    Get
      Return ByIndex(Index)
    End Get
  End Property
#End Region
  ''' <summary>
  ''' A loan still out is indexed as outstanding at once, so it can be marked returned in the same
  ''' run. It takes over the entry of any earlier loan of the same borrower and copy.
  ''' </summary>
  Public Function AddLoan(ByRef Loan As clsLoan) As Boolean
    AddLoan = Added(Loan)
    If AddLoan And Loan.OnLoan Then
      RemoveFromOutstanding(Loan.ID)
      AddToOutstanding(Loan.ID)
    End If
  End Function
  Public Sub RemoveLoanByID(ByVal IDCode As Integer)
    ' A loan still out leaves the outstanding index with it.
    If LoanByID(IDCode).OnLoan Then RemoveFromOutstanding(IDCode)
    RemoveByID(IDCode)
  End Sub

  ''' <summary>
  ''' The key is built from the stored loan, so the loan must already be in the store.
  ''' </summary>
  Private Sub AddToOutstanding(ByVal LoanID As Integer)
    Dim TheLoan As clsLoan
    TheLoan = LoanByID(LoanID)
    colOutstanding.Add(TheLoan.ID, CStr(TheLoan.BorrowerID) & ":" & CStr(TheLoan.CopyID))
  End Sub
  ''' <summary>
  ''' The key is read from the loan as it stands now, so this must run before BorrowerID or CopyID
  ''' changes, as ChangeBorrowerIDInLoan does.
  ''' </summary>
  Private Sub RemoveFromOutstanding(ByVal LoanID As Integer)
    Dim TheLoan As clsLoan = LoanByID(LoanID)
    Dim IndexedOn As String = CStr(TheLoan.BorrowerID) & ":" & CStr(TheLoan.CopyID)
    If colOutstanding.Contains(IndexedOn) Then colOutstanding.Remove(IndexedOn)
  End Sub

  Public Sub RemoveLoanByIndex(ByVal Index As Integer)
    If LoanByIndex(Index).OnLoan Then RemoveFromOutstanding(LoanByIndex(Index).ID)
    RemoveByIndex(Index)
  End Sub

  Public Overloads Sub Clear()
    Call MyBase.Clear()
    colOutstanding.Clear()
  End Sub
#Region "load and save"
  Public Function LoadFromXML(ByVal XMLFile As String) As Boolean
    On Error GoTo LoadError
    Dim TempString As String = ""
    ' A failed read logs and returns False before anything is cleared.
    If Not (cFile.ReadUnicodeForced(XMLFile, TempString)) Then
      cLog.AddError("Unable to load file " & XMLFile, System.Reflection.MethodBase.GetCurrentMethod())
      Exit Function
    End If
    LoadFromXML = True
    mvarCurrentFile = XMLFile
    Me.Clear()
    Dim Individuals() As String = New String() {}
    cXML.ExtractXMLArray(TempString, "<Loans>", "</Loans>", "</Loan>", Individuals)
    Dim ThisString As String
    Dim ThisLoan As clsLoan
    For Each ThisString In Individuals
      If InStr(1, ThisString, "<Loan>", CompareMethod.Text) > 0 Then
        ThisLoan = New clsLoan
        ThisLoan.CreateFromXML(ThisString)
        AddLoan(ThisLoan)
      End If
    Next
    Individuals = New String() {}
    ' Rebuilt once every loan is in, as after a write.
    RecreateUnreturnedIndex()
    Exit Function
LoadError:
    LoadFromXML = False
    cLog.AddAction(Err.Description, System.Reflection.MethodBase.GetCurrentMethod())
    Resume Next
  End Function
#Region "load and save"
  Public Function SaveIfNeeded() As Boolean
    If Not (ViewOnly) Then
      If mvarDirty Then Return WriteXML(mvarCurrentFile)
    End If
  End Function

  Public Function Save() As Boolean
    If Not (ViewOnly) Then
      Return WriteXML(mvarCurrentFile)
    End If
  End Function

  ''' <summary>
  ''' Unlike the category set, loans are written in store order without sorting.
  ''' </summary>
  Public Function WriteXML(ByVal Filename As String) As Boolean
    If Not (ViewOnly) Then
      Try
        mvarCurrentFile = Filename
        Dim XMLBuilder As New System.Text.StringBuilder
        XMLBuilder.AppendLine(cXML.XMLHeaderUTF)
        XMLBuilder.AppendLine("<BOOKDB3>")
        XMLBuilder.AppendLine(vbTab & "<Loans>")
        For i As Integer = 1 To colObjects.Count
          XMLBuilder.AppendLine(LoanByIndex(i).DataAsXML)
        Next i
        XMLBuilder.AppendLine(vbTab & "</Loans>")
        XMLBuilder.AppendLine("</BOOKDB3>")
        cFile.WriteUnicodeForced(Filename, XMLBuilder.ToString)
        RecreateUnreturnedIndex()
        Return True
      Catch ex As Exception
        cLog.AddAction(Err.Description, System.Reflection.MethodBase.GetCurrentMethod())
        Return False
      End Try
    End If
  End Function
#End Region
#End Region
  Private Function GenerateID() As Integer
    Dim newid As Integer
    ' Draws codes until one is not yet a key in the store.
    Do
      newid = RandomIDCode(6)
    Loop While LoanIDUsed(newid)
    GenerateID = newid
  End Function

  ''' <summary>
  ''' Same key test as the base Contains.
  ''' </summary>
  Public Function LoanIDUsed(ByVal ID As Integer) As Boolean
    LoanIDUsed = colObjects.Contains(CStr(ID))
  End Function
  Private Function BlankLoan() As clsLoan
    BlankLoan = New clsLoan
    BlankLoan.ID = -1
  End Function

  ''' <summary>
  ''' Gives -1 when no open loan of that copy to that borrower is indexed, or when the lookup
  ''' raises.
  ''' </summary>
  Public Function OutstandingLoanID(ByVal BorrowerID As Integer, ByVal CopyID As Integer) As Integer
    Try
      Dim StringID As String = CStr(BorrowerID) & ":" & CStr(CopyID)
      If colOutstanding.Contains(StringID) Then
        OutstandingLoanID = CInt(colOutstanding(StringID))
      Else
        OutstandingLoanID = -1
      End If
    Catch ex As Exception
      OutstandingLoanID = -1
    End Try
  End Function

  ''' <summary>
  ''' Finds the loan through the index rather than by scanning, so a loan missing from the index is
  ''' not marked and False is returned.
  ''' </summary>
  Public Function MarkLoanAsReturned(ByVal BorrowerID As Integer, ByVal CopyID As Integer, ByVal DateReturned As Date) As Boolean
    Dim TheLoanID As Integer = OutstandingLoanID(BorrowerID, CopyID)
    If TheLoanID <> -1 Then
      LoanByID(TheLoanID).DateReturned = DateReturned
      RemoveFromOutstanding(TheLoanID)
      Return True
    End If
  End Function

  ''' <summary>
  ''' Only the date changes; the index keeps or lacks its entry until the next load or write
  ''' rebuilds it.
  ''' </summary>
  Public Function ChangeReturnDate(ByVal LoanID As Integer, ByVal NewDate As Date) As Boolean
    If LoanIDUsed(LoanID) Then
      LoanByID(LoanID).DateReturned = NewDate
      Return True
    End If
  End Function

  ''' <summary>
  ''' A loan still out is re-keyed: its entry is removed under the old borrower before the change
  ''' and added under the new one. A returned loan is not indexed. CInt raises if NewID isn't a
  ''' whole number.
  ''' </summary>
  Public Function ChangeBorrowerIDInLoan(ByVal LoanID As Integer, ByVal NewID As String) As Boolean
    If cLoans.LoanIDUsed(LoanID) Then
      Dim OnLoan As Boolean = LoanByID(LoanID).OnLoan
      If OnLoan Then RemoveFromOutstanding(LoanID)
      LoanByID(LoanID).BorrowerID = CInt(NewID)
      If OnLoan Then AddToOutstanding(LoanID)
      Return True
    End If
  End Function

  ''' <summary>
  ''' Each open loan of the copy is marked returned and its book's BookCopyIn is called. The result
  ''' is that of the last call, or False when no loan of the copy was out. The index is not updated
  ''' here, so those pairs stay in it until the next rebuild.
  ''' </summary>
  Public Function BookLoansInByCopy(ByVal CopyID As Integer, ByVal DateReturned As Date) As Boolean
    Dim ThisLoan As clsLoan
    For Each ThisLoan In colObjects
      If ThisLoan.CopyID = CopyID Then
        If ThisLoan.OnLoan Then
          ThisLoan.DateReturned = DateReturned
          BookLoansInByCopy = cBooks.ByID(ThisLoan.BookID).BookCopyIn(CopyID)
        End If
      End If
    Next
  End Function
End Class
