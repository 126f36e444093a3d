' Keeps the set of categories in the generic ID-keyed store and adds a second index, CatTitles,
' from title to ID, so a category can be found by title and two categories can't share one. Adds
' and removes update the title index together with the store and set the dirty flag. Reindex
' rebuilds the index from the store after a load, sort or write. LoadFromXML fills the set from a
' file and remembers the path, which Save and SaveIfNeeded later hand to WriteXML to write back in
' sorted order.
Option Explicit On
Imports LibLorbeto
Imports LibLorbetoWin.Globals.modGlobals
Public Class clsCats
  Inherits clsGenericBase(Of clsCat)
#Region "Class variables"
  ''' <summary>
  ''' Title-to-ID index; VB Collection keys ignore case, so "Poetry" and "poetry" count as one
  ''' title.
  ''' </summary>
  Private CatTitles As New Collection
  Private mvarCurrentFile As String = ""
  Private mvarDirty As Boolean
#End Region
#Region "Properties"

  Default Public ReadOnly Property CatByID(ByVal IDCode As Integer) As clsCat
    Get
      CatByID = ByID(IDCode)
    End Get
  End Property

  Public ReadOnly Property CatByIndex(ByVal Index As Integer) As clsCat
    Get
      Return ByIndex(Index)
    End Get
  End Property

  Public ReadOnly Property CatIDByTitle(ByVal Title As String) As Integer
    Get
      ' An empty index is rebuilt on the first lookup, so a lookup works before any Reindex; a set
      ' with no categories rebuilds to nothing and gives -1.
      If CatTitles.Count = 0 Then Reindex()
      If CatTitles.Contains(Title) Then
        Return CInt(CatTitles(Title))
      Else
        Return -1
      End If
    End Get
  End Property
#End Region
#Region "User Operations"
  ''' <summary>
  ''' Wraps a bare title in a new category with no ID set, so the store assigns one as it adds it.
  ''' </summary>
  Public Function AddCat(ByVal Title As String) As Boolean
    Dim TempCat As New clsCat
    TempCat.Title = Title
    Return AddCat(TempCat)
  End Function
  Public Function AddCat(ByRef Cat As clsCat) As Boolean
    ' A title already indexed, in any letter case, is refused with False and nothing changes.
    If CatTitles.Contains(Cat.Title) Then
      Return False
    Else
      ' Added gives a category with an ID of zero or less the highest stored ID plus one, e.g. IDs
      ' 3 and 7 give 8. The title is indexed only after that, since the index stores the ID.
      AddCat = Added(Cat)
      AddTitle(Cat)
      mvarDirty = True
    End If
  End Function
  'NB Note that if you remove a cat you will need to re-validate all objects that referenced it

  Public Sub RemoveCatByID(ByVal IDCode As Integer)
    ' The title is dropped only for an ID that exists, and RemoveTitle drops it only if the index
    ' still points at this ID.
    If IDUsed(IDCode) Then RemoveTitle(CatByID(IDCode))
    RemoveByID(IDCode)
    mvarDirty = True
  End Sub

  Public Sub RemoveCatByIndex(ByVal Index As Integer)
    Dim ThisCat As clsCat = CatByIndex(Index)
    RemoveTitle(ThisCat)
    RemoveByIndex(Index)
    mvarDirty = True
  End Sub
#End Region
  ''' <summary>
  ''' Hides the base Clear so the title index is emptied too; a cleared set counts as unchanged.
  ''' </summary>
  Public Overloads Sub Clear()
    Call MyBase.Clear()
    CatTitles.Clear()
    mvarDirty = False
  End Sub
#Region "Load and Save"
  Public Function LoadFromXML(ByVal XMLFile As String) As Boolean
    On Error GoTo LoadError
    Dim TempString As String = ""
    ' A failed read logs and returns False before anything is cleared, so the current set and file
    ' name survive.
    If Not (cFile.ReadUnicodeForced(XMLFile, TempString)) Then
      cLog.AddError("Unable to load file " & XMLFile, System.Reflection.MethodBase.GetCurrentMethod())
      Exit Function
    End If
    LoadFromXML = True
    mvarCurrentFile = XMLFile
    Me.Clear()
    Dim Individuals() As String = New String() {}
    cXML.ExtractXMLArray(TempString, "<Cats>", "</Cats>", "</Cat>", Individuals)
    Dim ThisString As String
    Dim ThisCat As clsCat
    For Each ThisString In Individuals
      If InStr(1, ThisString, "<Cat>", CompareMethod.Text) > 0 Then
        ThisCat = New clsCat
        ThisCat.CreateFromXML(ThisString)
        ' Categories whose title is already loaded are dropped. Since AddCat sets the dirty flag,
        ' a load of at least one category leaves the set marked changed.
        AddCat(ThisCat)
      End If
    Next
    Individuals = New String() {}
    SortCats()
    Reindex()
    Exit Function
LoadError:
    LoadFromXML = False
    cLog.AddAction(Err.Description, System.Reflection.MethodBase.GetCurrentMethod())
    Resume Next
  End Function
#Region "Load and Save"
  ''' <summary>
  ''' Returns False without writing in view-only mode or when the dirty flag is clear.
  ''' </summary>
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

  Public Function WriteXML(ByVal Filename As String) As Boolean
    If Not (ViewOnly) Then
      Try
        mvarCurrentFile = Filename
        ' Sorting first keeps the file in the order clsCat's comparison defines.
        SortCats()
        Dim XMLBuilder As New System.Text.StringBuilder(24000)
        XMLBuilder.AppendLine(cXML.XMLHeaderUTF)
        XMLBuilder.AppendLine("<BOOKDB3>")
        XMLBuilder.AppendLine(vbTab & "<Cats>")
        For i As Integer = 1 To colObjects.Count
          XMLBuilder.AppendLine(CatByIndex(i).DataAsXML)
        Next i
        XMLBuilder.AppendLine(vbTab & "</Cats>")
        XMLBuilder.AppendLine("</BOOKDB3>")
        cFile.WriteUnicodeForced(Filename, XMLBuilder.ToString)
        ' Only a completed write clears the dirty flag. If anything raises, the flag stays set and
        ' False is returned, though the new file name has already been taken over.
        mvarDirty = False
        Reindex()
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
    Dim NewID As Integer
    Do
      ' Draws codes until one is not yet a key in the store.
      NewID = RandomIDCode(7)
    Loop While CatIDUsed(NewID)
    GenerateID = NewID
  End Function

  ''' <summary>
  ''' Returns the store itself, so items added or removed through it bypass the title index and
  ''' dirty flag until the next Reindex.
  ''' </summary>
  Public ReadOnly Property colCats() As clsCollection(Of clsCat)
    Get
      colCats = colObjects
    End Get
  End Property

  Public Function CatIDUsed(ByVal ID As Integer) As Boolean
    CatIDUsed = Contains(ID)
  End Function

#Region "Title Index"
  Private Function BlankCat() As clsCat
    BlankCat = New clsCat
    BlankCat.ID = -1
    BlankCat.Title = "Unknown"
  End Function
  ''' <summary>
  ''' When the index entry for this title holds this category's own ID, it is dropped first, so
  ''' re-adding the same category does not hit a duplicate key.
  ''' </summary>
  Private Overloads Sub AddTitle(ByVal cCat As clsCat)
    If CatTitles.Contains(cCat.Title) Then RemoveTitle(cCat)
    CatTitles.Add(cCat.ID, cCat.Title)
  End Sub
  ''' <summary>
  ''' The ID check keeps a category from removing an entry that belongs to another category with the
  ''' same title.
  ''' </summary>
  Private Overloads Sub RemoveTitle(ByVal cCat As clsCat)
    If CatTitles.Contains(cCat.Title) Then
      If CatTitles(cCat.Title) = cCat.ID Then CatTitles.Remove(cCat.Title)
    End If
  End Sub
  Public Sub Reindex()
    Dim ThisCat As clsCat
    CatTitles.Clear()
    For Each ThisCat In colObjects
      AddTitle(ThisCat)
    Next
  End Sub
#End Region
#Region "Sort"
  Public Sub SortCats()
    On Error GoTo ErrorHandler
    If colObjects.Count <= 1 Then Exit Sub
    Dim CatArray(colObjects.Count - 1) As clsCat
    Dim ArrayIndex As Integer
    Dim ThisCat As clsCat
    For Each ThisCat In colObjects
      CatArray(ArrayIndex) = ThisCat
      ArrayIndex = ArrayIndex + 1
    Next
    ' Array.Sort orders by the comparison clsCat supplies.
    Array.Sort(CatArray)
    ' The store is emptied and refilled in sorted order, each category added with its ID as key.
    colObjects.Clear()
    For ArrayIndex = 0 To CatArray.Length - 1
      ThisCat = CatArray(ArrayIndex)
      colObjects.Add(ThisCat, ThisCat.ID)
    Next ArrayIndex
    CatArray = New clsCat() {}
    Exit Sub
ErrorHandler:
    cLog.AddAction(Err.Description, System.Reflection.MethodBase.GetCurrentMethod())
    Resume Next
  End Sub
#End Region

End Class
