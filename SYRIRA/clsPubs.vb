' Keeps the publisher list sorted by title and moves it to and from an XML file. clsPub compares
' publishers by title, so SortPubs can sort them with Array.Sort and rebuild the collection in
' that order. LoadFromXML sorts after reading and WriteXML sorts before writing. Combine merges
' publishers by repointing books in cBooks and then removing the old entries. The file last loaded
' or written is remembered for Save and SaveIfNeeded, and the writing methods do nothing while
' ViewOnly is set.
Imports System.Text
Imports LibLorbeto
Imports LibLorbetoWin.Globals

Public Class clsPub
  Inherits clsBase
  Implements IComparable

  Public Sub Clear()
    BaseClear()
  End Sub

  Public Function CompareTo(ByVal obj As Object) As Integer Implements IComparable.CompareTo

    ' DirectCast throws if obj is not a clsPub, so only publishers can be compared.
    Dim OtherPub As clsPub = DirectCast(obj, clsPub)

    ' Titles are compared with the string operators, so the order follows the project's Option
    ' Compare setting; equal titles give 0.
    If mvarTITLE > OtherPub.Title Then Return 1
    If mvarTITLE < OtherPub.Title Then Return -1

    Return 0

  End Function

  Public Function CreateFromXML(ByVal XMLData As String) As Boolean

    CreateFromXML = False

    Clear()
    Try
      BaseCreateFromXML(XMLData)

      CreateFromXML = True
    Catch ex As Exception
      CreateFromXML = False
      cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
    End Try


  End Function

  ''' <summary>
  ''' Each part ends with a line break from AppendLine, unlike clsLocation.DataAsXML, so the
  ''' AppendLine in WriteXML leaves a blank line after each publisher.
  ''' </summary>
  Public Function DataAsXML() As String
    Dim SB As New System.Text.StringBuilder

    SB.AppendLine(vbTab & "<PUBLISHER>")

    SB.AppendLine(BaseDataAsXML())

    SB.AppendLine(vbTab & "</PUBLISHER>")

    DataAsXML = SB.ToString

  End Function


End Class

Public Class clsPubs
  Inherits clsGenericBase(Of clsPub)

  Private mvarCurrentFile As String = ""
  Private mvarDirty As Boolean


  Public ReadOnly Property colPubs() As clsCollection(Of clsPub)
    Get
      colPubs = colObjects
    End Get
  End Property


  Default Public ReadOnly Property PubByID(ByVal IDCode As Integer) As clsPub
    Get
      PubByID = ByID(IDCode)
    End Get
  End Property
  Public ReadOnly Property PubIDByTitle(ByVal Title As String) As Integer
    Get
      ' Returns the ID of the first publisher whose title cText.StringsEqual matches, or -1 when
      ' none matches or the list is empty.
      For Each ThisPub As clsPub In colObjects
        If cText.StringsEqual(ThisPub.Title, Title) Then
          Return ThisPub.ID
        End If

      Next
      PubIDByTitle = -1
    End Get
  End Property

  Public ReadOnly Property PubByIndex(ByVal Index As Integer) As clsPub
    Get
      PubByIndex = ByIndex(Index)
    End Get
  End Property


  Public Function AddPub(ByRef Pub As clsPub) As Boolean
    AddPub = Added(Pub)
  End Function

  Public Sub RemovePubByID(ByVal IDCode As Integer)
    RemoveByID(IDCode)
  End Sub

  Public Sub RemovePubByIndex(ByVal Index As Integer)
    RemoveByIndex(Index)
  End Sub

  Public Function LoadFromXML(ByVal XMLFile As String) As Boolean

    On Error GoTo CatchError

    Dim XMLData As String
    XMLData = ""

    ' An unreadable file ends the load here with False, before Clear, so the publishers already
    ' held stay in place.
    If cFile.ReadUnicodeForced(XMLFile, XMLData) = False Then
      cLog.AddError("Unable to load file " & XMLFile, System.Reflection.MethodBase.GetCurrentMethod)
      Exit Function
    End If

    LoadFromXML = True
    mvarCurrentFile = XMLFile

    Clear()


    Dim NewPub As clsPub
    Dim XMLArray(1) As String

    cXML.ExtractXMLArray(XMLData, "<PUBLISHERS>", "</PUBLISHERS>", "</PUBLISHER>", XMLArray)


    For ItemIndex As Integer = 0 To XMLArray.Length - 1
      ' A fragment becomes a publisher only when it holds an opening PUBLISHER tag, matched
      ' without regard to case; the file's order holds until SortPubs reorders by title.
      If InStr(1, XMLArray(ItemIndex), "<PUBLISHER>", CompareMethod.Text) > 0 Then
        NewPub = New clsPub
        NewPub.CreateFromXML(XMLArray(ItemIndex))
        AddPub(NewPub)
      End If

    Next

    Erase XMLArray

    SortPubs()

    Exit Function

CatchError:

    ' The result becomes False, but execution resumes at the next line, so loading and sorting
    ' continue.
    LoadFromXML = False
    cLog.AddAction(Err.Description, System.Reflection.MethodBase.GetCurrentMethod)
    Resume Next

  End Function

  Public Function SaveIfNeeded() As Boolean
    ' Returns False without writing while ViewOnly is set, and writes only when mvarDirty is set.
    If ViewOnly = True Then Exit Function

    If mvarDirty = True Then
      SaveIfNeeded = WriteXML(mvarCurrentFile)
    End If

  End Function

  Public Function Save() As Boolean
    If ViewOnly = True Then Exit Function

    Save = WriteXML(mvarCurrentFile)

  End Function

  Public Function WriteXML(ByVal Filename As String) As Boolean

    Dim CurrentPub As clsPub
    Dim SB As System.Text.StringBuilder
    Dim ItemCount As Integer
    Dim Count As Integer

    If ViewOnly = True Then Exit Function


    Try
      ' Stored before writing, so later Save calls target this file even if this write fails.
      mvarCurrentFile = Filename

      ' Sorting first means the file lists publishers in title order.
      Me.SortPubs()

      WriteXML = True


      SB = New StringBuilder
      SB.AppendLine(cXML.XMLHeaderUTF)
      SB.AppendLine("<BOOKDB3>")

      SB.AppendLine("	<Publishers>")

      ItemCount = colObjects.Count()
      ' Publishers are fetched by one-based index, from 1 to the count.
      For Count = 1 To ItemCount
        CurrentPub = PubByIndex(Count)

        SB.AppendLine(CurrentPub.DataAsXML())

      Next

      SB.AppendLine("	</Publishers>")
      SB.AppendLine("</BOOKDB3>")

      WriteXML = cFile.WriteUnicodeForced(Filename, SB.ToString)
    Catch ex As Exception
      cLog.AddAction(Err.Description, System.Reflection.MethodBase.GetCurrentMethod)
      WriteXML = False
    End Try

  End Function

  Private Function GenerateID() As Integer
    Dim MaybeID As Integer
    Do
      MaybeID = RandomIDCode(6)
    Loop While PubIDUsed(MaybeID) = True

    GenerateID = MaybeID


  End Function

  Public Function PubIDUsed(ByVal ID As Integer) As Boolean

    PubIDUsed = Contains(ID)
  End Function


  Public Function Combine(ByRef colIDS As Collection, ByVal IntoID As Long) As Boolean
    ' Changes all books with an ID in colIDS to the IntoID, then deletes the Publisher
    ' by cycling through books.

    Dim IDIndex As Integer
    Dim CurrentBook As clsBook
    Dim CurrentID As Long

    ' Assume True
    Combine = True

    ' And get going
    For IDIndex = 1 To colIDS.Count
      ' Example: with colIDS holding 5 and 9 and IntoID 3, every book with PubCode 5 or 9 gets
      ' PubCode 3, and publishers 5 and 9 are removed. Nothing sets the result to False, so it
      ' stays True.
      CurrentID = colIDS(IDIndex)
      For Each CurrentBook In cBooks
        If CurrentBook.PubCode = CurrentID Then CurrentBook.PubCode = IntoID
      Next
      RemovePubByID(CurrentID)
    Next


  End Function


  Public Sub SortPubs()

    On Error GoTo CatchError

    Dim Count As Integer
    Dim ThisPub As clsPub


    ' With zero or one publisher there is nothing to order.
    If colObjects.Count() <= 1 Then Exit Sub

    ' Rewrite the publisher collection to an array
    Dim ColArray(colObjects.Count() - 1) As clsPub

    For Each ThisPub In colObjects
      ColArray(Count) = ThisPub
      Count = Count + 1
    Next

    ' Array.Sort uses clsPub.CompareTo and is not a stable sort, so publishers with equal titles
    ' may swap places.
    Array.Sort(ColArray)

    ' Now rewrite back to the collection
    colObjects.Clear()
    For Count = 0 To ColArray.Length - 1
      ThisPub = ColArray(Count)
      ' Each publisher is re-added with its ID as the key, in sorted order.
      colObjects.Add(ThisPub, ThisPub.ID)
    Next

    Erase ColArray

    Exit Sub

CatchError:

    ' A failure is logged and execution resumes at the next line.
    cLog.AddAction(Err.Description, System.Reflection.MethodBase.GetCurrentMethod)
    Resume Next

  End Sub


End Class
