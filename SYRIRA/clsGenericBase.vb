' Generic keyed store for items that carry an ID and a Title, backed by one clsCollection in which
' each item's key is its ID as text. Lookups go by that key or by a 1-based position, and a miss
' returns a fresh blank item titled "N/A" rather than Nothing. Added and Inserted give items
' without a positive ID the next free number. Derived sets reach the collection through colObjects
' and iterate it with For Each through GetEnumerator.
Option Strict On
Option Explicit On
Imports LibLorbeto
Imports LibLorbetoWin.Globals.modGlobals
''' <summary>
''' The New constraint lets cBlank build a blank item.
''' </summary>
Public Class clsGenericBase(Of t As {clsBaseIface, New})
  Implements System.Collections.IEnumerable
#Region "Class variables"
  Private colData As New clsCollection(Of t)
#End Region
#Region "Properties"

  ''' <summary>
  ''' The blank returned on a miss is new each time, so writes to it are lost.
  ''' </summary>
  Default Public ReadOnly Property ByID(ByVal ID As Integer) As t
    Get
      If Contains(ID) Then
        Dim Key As String = CStr(ID)
        Return colData(Key)
      Else
        Return cBlank
      End If
    End Get
  End Property
  Public ReadOnly Property ByIndex(ByVal Index As Integer) As t
    Get
      ' Positions start at 1; zero, negatives and anything past Count give the blank.
      If (Index > Count) Or (Index <= 0) Then
        Return cBlank
      Else
        Return colData(Index)
      End If
    End Get
  End Property
  Public ReadOnly Property Count() As Integer
    Get
      If colData Is Nothing Then
        Return 0
      Else
        Return colData.Count
      End If
    End Get
  End Property
#End Region
  Public Function IDUsed(ByVal ID As Integer) As Boolean
    IDUsed = Contains(ID)
  End Function

  Public Function IDFromIndex(ByVal Index As Integer) As Integer
    If (Index > 0) And (Index <= colData.Count) Then
      IDFromIndex = colData(Index).ID
    Else
      IDFromIndex = -1
    End If
  End Function

  Public Function Contains(ByVal ID As Integer) As Boolean
    Contains = colData.Contains(CStr(ID))
  End Function

  ''' <summary>
  ''' Linear scan on each item's ID; -1 when no item has it.
  ''' </summary>
  Public Function IndexFromID(ByVal ID As Integer) As Integer
    Dim i As Integer
    Dim index As Integer = -1
    Try
      For i = 1 To colData.Count
        If colData(i).ID = ID Then
          index = i
          Exit For
        End If
      Next i
    Catch ex As Exception
      cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod())
    End Try
    Return index
  End Function

  Public Sub Clear()
    colData.Clear()
  End Sub

  Public Sub RemoveByID(ByVal ID As Integer)
    Try
      Dim Key As String = CStr(ID)
      If colData.Contains(Key) Then
        colData.Remove(Key)
      End If
    Catch ex As Exception
      cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod())
    End Try
  End Sub

  Public Sub RemoveByIndex(ByVal Index As Integer)
    If (Index > 0) And (Index <= colData.Count) Then
      colData.Remove(Index)
    End If
  End Sub

  Public Function Added(ByRef cObject As t) As Boolean
    Dim Key As String
    Try
      ' An ID of zero or less gets GenerateID's value, e.g. stored IDs 2 and 5 give 6, and an
      ' empty store gives 1.
      If cObject.ID <= 0 Then cObject.ID = GenerateID()
    Catch ex As Exception
      cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod())
    End Try
    Key = CStr(cObject.ID)
    Try
      ' An item already under this key is replaced; the new one goes to the end, so its position
      ' changes.
      If colData.Contains(Key) Then colData.Remove(Key)
    Catch ex As Exception
      cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod())
    End Try
    Try
      colData.Add(cObject, Key)
      Return True
    Catch ex As Exception
      cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod())
      Return False
    End Try
  End Function

  Public Function Inserted(ByRef cObject As t, ByVal BeforeIndex As Integer) As Boolean
    If cObject.ID <= 0 Then cObject.ID = GenerateID()
    Dim Count As Integer = colData.Count
    Dim Key As String = CStr(cObject.ID)
    Try
      ' A BeforeIndex past Count appends; otherwise the item goes in before that position.
      If BeforeIndex > Count Then
        colData.Add(cObject, Key)
      ElseIf BeforeIndex <= Count Then
        colData.Add(cObject, Key, BeforeIndex)
      End If
      Return True
    Catch ex As Exception
      cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod())
      Return False
    End Try
  End Function

  Private ReadOnly Property cBlank() As t
    Get
      cBlank = New t
      cBlank.Title = "N/A"
    End Get
  End Property
  Private Function GenerateID() As Integer
    Dim ThisID As Integer
    Dim HighID As Integer
    ' Highest stored ID plus one; IDs of zero or below leave HighID at zero.
    For Each Item As t In colData
      ThisID = Item.ID
      If ThisID > HighID Then HighID = ThisID
    Next
    Return (HighID + 1)
  End Function

  Public Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
    Return colData.GetEnumerator
  End Function
  Friend ReadOnly Property colObjects() As clsCollection(Of t)
    Get
      Return colData
    End Get
  End Property
End Class
