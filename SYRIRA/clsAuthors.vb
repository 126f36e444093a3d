' Keeps the author list in a keyed collection inherited from clsGenericBase, loads it from and
' saves it to an XML file, and tracks unsaved changes. LoadFromXML records the file it read so
' that SaveIfNeeded and Save write back to it, and WriteXML rewrites the whole list under a
' BOOKDB3 root after sorting. Adds and removes set the dirty flag, which a completed load or write
' clears. SortAuthors keeps authors in LastFirst order, and Combine merges several authors into
' one by repointing books in cBooks.
Option Strict Off
Option Explicit On

Imports LibLorbetoWin.Globals

Public Class clsAuthors
    Inherits SYRIRA.clsGenericBase(Of SYRIRA.clsAuthor)

    Private mvarCurrentFile As String      'copy this into the Load property
    ''' <summary>
    ''' Set by AddAuthor and the remove methods; cleared at the end of LoadFromXML and after a
    ''' successful WriteXML.
    ''' </summary>
    Private mvarDirty As Boolean

    Public Sub New()
        MyBase.New()
        mvarCurrentFile = ""
    End Sub


    Public ReadOnly Property colAuthors() As LibLorbeto.clsCollection(Of clsAuthor)
        Get
            colAuthors = colObjects
        End Get
    End Property


    Default Public ReadOnly Property AuthorByID(ByVal IDCode As Integer) As clsAuthor
        Get
            AuthorByID = ByID(IDCode)
        End Get
    End Property

    Public ReadOnly Property AuthorByIndex(ByVal Index As Integer) As clsAuthor
        Get
            AuthorByIndex = ByIndex(Index)
        End Get
    End Property

    Public Function AddAuthor(ByRef Author As clsAuthor) As Boolean
        ' The list is marked changed whatever Added returns.
        AddAuthor = Added(Author)
        mvarDirty = True
    End Function

    Public Sub RemoveAuthorByID(ByVal IDCode As Integer)
        RemoveByID(IDCode)
        mvarDirty = True
    End Sub

    Public Sub RemoveAuthorByIndex(ByVal Index As Integer)
        RemoveByIndex(Index)
        mvarDirty = True
    End Sub


    Public Function LoadFromXML(ByVal XMLFile As String) As Boolean
        ' With Resume Next at errh, a runtime error sets the result to False, logs it and carries
        ' on with the following statement, so the rest of the load still runs.
        On Error GoTo errh

        Dim cAuth As clsAuthor
        Dim sFileContents As String
        Dim lngCnt As Integer

        sFileContents = ""

        ' If the file cannot be read, the function returns False and leaves the current list and
        ' file name untouched.
        If cFile.ReadUnicodeForced(XMLFile, sFileContents) = False Then
            cLog.AddError("Unable to load file " & XMLFile, System.Reflection.MethodBase.GetCurrentMethod)
            Exit Function
        End If

        LoadFromXML = True
        mvarCurrentFile = XMLFile
        Clear()

        Dim sData(1) As String

        cXML.ExtractXMLArray(sFileContents, "<Authors>", "</Authors>", "</Author>", sData)

        For lngCnt = 0 To UBound(sData)
            ' Only pieces containing an Author start tag, matched case-insensitively, are parsed;
            ' an author whose ID is already in the list is skipped, so the first one in the file
            ' wins.
            If InStr(1, sData(lngCnt), "<Author>", CompareMethod.Text) > 0 Then
                cAuth = New clsAuthor
                cAuth.CreateFromXML(sData(lngCnt))
                If IDUsed(cAuth.ID) = False Then
                    AddAuthor(cAuth)
                End If
            End If
        Next

        ' AddAuthor sets the flag during loading, so it is cleared here because the list now
        ' matches the file.
        mvarDirty = False

        Erase sData

        SortAuthors()
        Exit Function


errh:
        LoadFromXML = False
        cLog.AddAction(Err.Description, System.Reflection.MethodBase.GetCurrentMethod)
        Resume Next


    End Function


    ''' <summary>
    ''' Returns False without writing when the list is view-only or unchanged.
    ''' </summary>
    Public Function SaveIfNeeded() As Boolean
        If ViewOnly = False Then
            If mvarDirty = True Then
                SaveIfNeeded = WriteXML(mvarCurrentFile)

            End If
        End If
    End Function

    Public Function Save() As Boolean
        If ViewOnly = False Then
            Save = WriteXML(mvarCurrentFile)
        End If
    End Function

    Public Function WriteXML(ByVal Filename As String) As Boolean
        If ViewOnly = False Then
            Try
                Dim sRet As New System.Text.StringBuilder
                Dim intCnt As Integer

                'set current file
                mvarCurrentFile = Filename
                ' The file name is recorded before anything is written, so later saves target it
                ' even if this write fails.
                SortAuthors()

                sRet.AppendLine(cXML.XMLHeaderUTF)
                sRet.AppendLine("<BOOKDB3>")
                sRet.AppendLine(vbTab & "<Authors>")

                For intCnt = 1 To Count
                    sRet.AppendLine(ByIndex(intCnt).DataAsXML)
                Next

                sRet.AppendLine(vbTab & "</Authors>")
                sRet.AppendLine("</BOOKDB3>")

                cFile.WriteUnicodeForced(Filename, sRet.ToString)
                mvarDirty = False
                WriteXML = True
            Catch ex As System.Exception
                cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
                WriteXML = False
            End Try
        End If
    End Function


    Private Function GenerateID() As Integer
        Dim nID As Integer

        'to find an unused and non - zero ID code
        Do
            'get it
            nID = RandomIDCode(6)
        Loop While AuthorIDUsed(nID) = True

        'return it
        GenerateID = nID
    End Function

    Public Function AuthorIDUsed(ByVal ID As Integer) As Boolean
        AuthorIDUsed = Contains(ID)
    End Function

    ''' <summary>
    ''' Returns the ID of the first non-deleted author whose surname and first names both match by
    ''' cText.StringsEqual, or -1 when none does.
    ''' </summary>
    Public Function AuthorPresent(ByVal Surname As String, ByVal FirstNames As String) As Integer
        Dim cAuth As clsAuthor
        AuthorPresent = -1

        For Each cAuth In colObjects
            If cAuth.Deleted = True Then
                ' do nothing
            ElseIf cText.StringsEqual(cAuth.Surname, Surname) = True Then
                If cText.StringsEqual(cAuth.FirstNames, FirstNames) = True Then
                    AuthorPresent = cAuth.ID
                    Exit For
                End If
            End If
        Next cAuth

    End Function


    ''' <summary>
    ''' Each ID in colIDS is read by position from 1; any book whose first or second author code
    ''' equals it has that ID removed and the code set to IntoID, and then the author is removed.
    ''' The result is always True.
    ''' </summary>
    Public Function Combine(ByRef colIDS As Collection, ByVal IntoID As Long) As Boolean
        Dim lngCnt As Integer
        Dim cBk As clsBook
        Dim lngID As Long

        Combine = True

        For lngCnt = 1 To colIDS.Count
            lngID = colIDS(lngCnt)

            'repoint all books from this author
            For Each cBk In cBooks
                If cBk.AuthorCode = lngID Then cBk.RemoveAuthorID(lngID) : cBk.AuthorCode = IntoID
                If cBk.SecondAuthorCode = lngID Then cBk.RemoveAuthorID(lngID) : cBk.SecondAuthorCode = IntoID
            Next cBk

            'remove this author
            RemoveAuthorByID(lngID)
        Next lngCnt

    End Function

    Public Sub SortAuthors()
        On Error GoTo errh
        Dim nCnt As Integer
        Dim sortArray() As clsAuthor
        Dim cAuth As clsAuthor
        Dim ArrayIndex As Integer

        If colObjects.Count <= 1 Then
            Exit Sub
        End If

        ReDim sortArray(colObjects.Count - 1)

        nCnt = 0
        ' Copying to an array lets Array.Sort use CompareTo, giving LastFirst order; the
        ' collection is then rebuilt with each author keyed by its ID text.
        For Each cAuth In colObjects
            sortArray(nCnt) = cAuth
            nCnt = nCnt + 1
        Next cAuth

        'sort them
        Array.Sort(sortArray)

        'clear the collection
        colObjects.Clear()

        'refill it in sort order
        For ArrayIndex = 0 To sortArray.Length - 1
            cAuth = sortArray(ArrayIndex)
            colObjects.Add(cAuth, CStr(cAuth.ID))
        Next

        Erase sortArray
        Exit Sub

errh:
        cLog.AddAction(Err.Description, System.Reflection.MethodBase.GetCurrentMethod)
        Resume Next
    End Sub

End Class
