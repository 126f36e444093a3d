' Keeps the list of storage locations and moves it to and from an XML file. LoadFromXML reads the
' file and splits it into one fragment per location. Each fragment is filled by
' clsLocation.CreateFromXML, and the list is then padded to 30 entries. WriteXML rebuilds the
' document from each location's DataAsXML. The file last loaded or written is remembered, so Save
' and SaveIfNeeded write back to it, and each writing method does nothing while ViewOnly is set.
Imports System.Text
Imports LibLorbeto
Imports LibLorbetoWin.Globals

Public Class clsLocation
  Inherits clsBase


  Public Sub Clear()
    BaseClear()

  End Sub

  Public Function CreateFromXML(ByVal XMLData As String) As Boolean

    CreateFromXML = False

    ' Clearing first means values from an earlier load can't carry over into this one.
    Clear()
    Try

      BaseCreateFromXML(XMLData)


      CreateFromXML = True
    Catch ex As Exception
      CreateFromXML = False
      cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
    End Try

  End Function

  Public Function DataAsXML() As String

    ' On a failure the error is logged and the next step runs, so the returned text may lack a
    ' tag.
    On Error GoTo CatchError


    DataAsXML = vbTab & "<Location>" & vbCrLf

    DataAsXML = DataAsXML & BaseDataAsXML()

    DataAsXML = DataAsXML & vbTab & "</Location>"

    Exit Function

CatchError:

    cLog.AddAction(Err.Description, System.Reflection.MethodBase.GetCurrentMethod)
    Resume Next

  End Function

End Class

Public Class clsLocations
  Inherits clsGenericBase(Of clsLocation)

  Private mvarCurrentFile As String = ""
  Private mvarDirty As Boolean


  Public ReadOnly Property colLocations() As clsCollection(Of clsLocation)
    Get
      colLocations = colObjects
    End Get
  End Property


  Default Public ReadOnly Property LocationByID(ByVal IDCode As Integer) As clsLocation
    Get
      LocationByID = ByID(IDCode)
    End Get
  End Property

  Public ReadOnly Property LocationByIndex(ByVal Index As Integer) As clsLocation
    Get
      LocationByIndex = ByIndex(Index)
    End Get
  End Property


  Public Function Add(ByRef Location As clsLocation) As Boolean

    Add = Added(Location)

  End Function


  Public Function LoadFromXML(ByVal XMLFile As String) As Boolean

    On Error GoTo CatchError

    Dim XMLData As String
    XMLData = ""

    ' An unreadable file ends the load here with False, before Clear, so the locations already
    ' held stay in place.
    If cFile.ReadUnicodeForced(XMLFile, XMLData) = False Then
      cLog.AddError("Unable to load file " & XMLFile, System.Reflection.MethodBase.GetCurrentMethod)
      Exit Function
    End If

    LoadFromXML = True
    mvarCurrentFile = XMLFile

    Clear()


    Dim NewLocation As clsLocation
    Dim XMLArray(1) As String

    cXML.ExtractXMLArray(XMLData, "<Locations>", "</Locations>", "</Location>", XMLArray)

    If LoadFromXML = True Then

      For ItemIndex As Integer = 0 To XMLArray.Length - 1
        ' A fragment becomes a location only when it holds an opening Location tag, matched
        ' without regard to case.
        If InStr(1, XMLArray(ItemIndex), "<Location>", CompareMethod.Text) > 0 Then
          NewLocation = New clsLocation
          NewLocation.CreateFromXML(XMLArray(ItemIndex))
          Add(NewLocation)
        End If

      Next

    End If

    ' Add locations 1 - 30 if they don't exist 
    For LocCount As Integer = Me.Count + 1 To 30
      ' The loop runs from one past the current count up to 30. With 12 loaded it adds Location 13
      ' through Location 30; with 30 or more it adds none.
      NewLocation = New clsLocation
      NewLocation.Title = cLang.GetTranslation("Location") & " " & LocCount
      Add(NewLocation)
    Next


    Erase XMLArray


    Exit Function

CatchError:


    ' The result becomes False, but execution resumes at the next line, so the rest of the load
    ' and the padding still run.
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

    Dim CurrentLocation As clsLocation
    Dim SB As System.Text.StringBuilder
    Dim ItemCount As Integer
    Dim Count As Integer

    If ViewOnly = True Then Exit Function


    Try
      ' The name is stored before writing, so later Save calls target this file even if this write
      ' fails.
      mvarCurrentFile = Filename


      SB = New StringBuilder
      SB.AppendLine(cXML.XMLHeaderUTF)
      SB.AppendLine("<BOOKDB3>")

      SB.AppendLine("	<Locations>")

      ItemCount = colObjects.Count()
      For Count = 1 To ItemCount
        CurrentLocation = ByIndex(Count)

        SB.AppendLine(CurrentLocation.DataAsXML())

      Next

      SB.AppendLine("	</Locations>")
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
      ' Keeps drawing from RandomIDCode(6) until the value is not already in the collection.
      MaybeID = RandomIDCode(6)
    Loop While LocationIDUsed(MaybeID) = True

    GenerateID = MaybeID


  End Function

  Public Function LocationIDUsed(ByVal ID As Integer) As Boolean

    LocationIDUsed = colObjects.Contains(ID)
  End Function

  Private Function BlankLocation() As clsLocation
    Dim Retval As New clsLocation
    Retval.ID = -1
    Return Retval
  End Function

End Class
