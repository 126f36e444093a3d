' Holds the fields that every derived record shares: ID, title, description, notes, tags, image
' file, sort order, a deleted flag and links to a book, borrower and copy. It also turns those
' fields into a block of tab-indented XML elements and reads them back. BaseClear sets the reset
' values. BaseCreateFromXML calls BaseClear before reading, so a reused instance keeps no earlier
' data, and it reads the same tags that BaseDataAsXML writes. Tags are a single string treated as
' a semicolon-separated list by SplitTags and matched as plain text by PassesTagFilter.
Imports LibLorbetoWin.Globals

Public MustInherit Class clsBase
    Implements clsBaseIface

    ''' <summary>
    ''' Semicolon-separated tag list, such as "Fiction;Travel". It is read both split apart by
    ''' SplitTags and as one whole string by PassesTagFilter.
    ''' </summary>
    Friend mvarTags As String = ""

    Friend mvarDeleted As Boolean
    Friend mvarIDCode As Int32
    Friend mvarTITLE As String = "" 'Title
    Friend mvarSortOrder As Integer
    Friend mvarImageFile As String = ""

    Friend mvarDesc As String = "" 'Short description

    Friend mvarNotes As String = "" 'Notes from the user

    ''' <summary>
    ''' These three link IDs are -1 after BaseClear. BaseDataAsXML writes each one only when it is
    ''' above zero, so 0 and -1 both leave the element out.
    ''' </summary>
    Friend mvarBorrowerID As Integer
    Friend mvarCopyID As Integer
    Friend mvarBookID As Integer

    Public Sub BaseClear() Implements clsBaseIface.BaseClear
        mvarTags = ""

        mvarDeleted = False

        ' A new instance starts with its integer fields at 0. Only BaseClear moves the ID fields
        ' to -1, so code that tests for -1 relies on BaseClear having run.
        mvarIDCode = -1

        mvarTITLE = ""
        mvarSortOrder = 0

        mvarImageFile = ""

        mvarDesc = ""
        mvarNotes = ""

        mvarBorrowerID = -1
        mvarBookID = -1
        mvarCopyID = -1
    End Sub

    Public Property ID As Integer Implements clsBaseIface.ID
        Get
            Return mvarIDCode
        End Get
        Set(value As Integer)
            mvarIDCode = value
        End Set
    End Property

    Public Property BookID As Integer Implements clsBaseIface.BookID
        Get
            Return mvarBookID
        End Get
        Set(value As Integer)
            mvarBookID = value
        End Set
    End Property

    Public Property BorrowerID As Integer Implements clsBaseIface.BorrowerID
        Get
            Return mvarBorrowerID
        End Get
        Set(value As Integer)
            mvarBorrowerID = value
        End Set
    End Property

    Public Property CopyID As Integer Implements clsBaseIface.CopyID
        Get
            Return mvarCopyID
        End Get
        Set(value As Integer)
            mvarCopyID = value
        End Set
    End Property

    Public Property Title As String Implements clsBaseIface.Title
        Get
            Return mvarTITLE
        End Get
        Set(value As String)
            mvarTITLE = value
        End Set
    End Property


    Public Property Deleted As Boolean Implements clsBaseIface.Deleted
        Get
            Return mvarDeleted
        End Get
        Set(ByVal vdata As Boolean)
            mvarDeleted = vdata
        End Set
    End Property

    Public ReadOnly Property SplitTags As String() Implements clsBaseIface.SplitTags
        Get
            ' With no semicolon the whole string comes back as one element, so empty tags give an
            ' array holding one empty string, not an empty array. A trailing semicolon gives a
            ' trailing empty entry: "a;b;" becomes {"a","b",""}.
            If mvarTags.Contains(";") = True Then
                Return Split(mvarTags, ";")
            Else
                Return New String() {mvarTags}
            End If
        End Get
    End Property

    Public Property Tags As String Implements clsBaseIface.Tags
        Get
            Return mvarTags
        End Get
        Set(value As String)
            mvarTags = value
        End Set
    End Property

    Public Property SortOrder As Integer Implements clsBaseIface.SortOrder
        Get
            Return mvarSortOrder
        End Get
        Set(ByVal vdata As Integer)
            mvarSortOrder = vdata
        End Set
    End Property

    Public Property ImageFile As String Implements clsBaseIface.ImageFile
        Get
            Return mvarImageFile
        End Get
        Set(value As String)
            mvarImageFile = value
        End Set
    End Property

    ''' <summary>
    ''' Short description
    ''' </summary>
    ''' <returns></returns>
    Public Property DescText As String Implements clsBaseIface.DescText
        Get
            Return mvarDesc
        End Get
        Set(ByVal vdata As String)
            mvarDesc = vdata
        End Set
    End Property


    Public Property Notes As String Implements clsBaseIface.Notes
        Get
            Return mvarNotes
        End Get
        Set(ByVal vdata As String)
            mvarNotes = vdata
        End Set
    End Property

    Public Function HasNote() As Boolean Implements clsBaseIface.HasNote
        ' Notes made only of spaces count as no note.
        If Trim(mvarNotes) = "" Then
            Return False
        Else
            Return True
        End If
    End Function

    Public Function PassesTagFilter(TagFilter As String) As Boolean Implements clsBaseIface.PassesTagFilter
        ' A blank filter lets every record through.
        If TagFilter.Trim = "" Then
            Return True
        End If

        ' The match is a case-insensitive substring search over the whole tag string, not a
        ' per-tag comparison. For example, the filter "art" passes the tags "Smart;Fiction". The
        ' filter is not trimmed for this search, so leading or trailing spaces must match too.
        If InStr(mvarTags, TagFilter, CompareMethod.Text) <> 0 Then
            Return True
        Else
            Return False
        End If

    End Function

    Public Function BaseDataAsXML() As String Implements clsBaseIface.BaseDataAsXML
        Dim sLine As String = ""
        Dim sb As New System.Text.StringBuilder

        ' Each element is built in its own Try. A failure is logged and drops only that element,
        ' and the rest of the block is still written.
        Try
            sLine = vbTab & vbTab & "<ID>" & mvarIDCode & "</ID>"
            sb.AppendLine(sLine)
        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodInfo.GetCurrentMethod)
        End Try

        If mvarBookID > 0 Then
            Try
                sLine = vbTab & vbTab & "<BookID>" & mvarBookID & "</BookID>"
                sb.AppendLine(sLine)
            Catch ex As Exception
                cLog.AddAction(ex, System.Reflection.MethodInfo.GetCurrentMethod)
            End Try
        End If

        If mvarBorrowerID > 0 Then
            Try
                sLine = vbTab & vbTab & "<BorrowerID>" & mvarBorrowerID & "</BorrowerID>"
                sb.AppendLine(sLine)
            Catch ex As Exception
                cLog.AddAction(ex, System.Reflection.MethodInfo.GetCurrentMethod)
            End Try
        End If

        If mvarCopyID > 0 Then
            Try
                sLine = vbTab & vbTab & "<CopyID>" & mvarCopyID & "</CopyID>"
                sb.AppendLine(sLine)
            Catch ex As Exception
                cLog.AddAction(ex, System.Reflection.MethodInfo.GetCurrentMethod)
            End Try
        End If

        Try
            ' Stamps the running application's major version, which BaseCreateFromXML later
            ' compares against its own.
            sLine = vbTab & vbTab & cXML.EncloseInt(My.Application.Info.Version.Major, "<Ver>", "</Ver>")
            sb.AppendLine(sLine)
        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodInfo.GetCurrentMethod)
        End Try

        Try
            ' Title, Ver, Deleted, SortOrder and ID are always written. Desc, Tags, ImageFile and
            ' Notes below are written only when not blank.
            sLine = vbTab & vbTab & cXML.Enclose(mvarTITLE, "<Title>", "</Title>")
            sb.AppendLine(sLine)
        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodInfo.GetCurrentMethod)
        End Try

        Try
            If mvarDesc.Trim <> "" Then
                sLine = vbTab & vbTab & cXML.Enclose(mvarDesc, "<Desc>", "</Desc>")
                sb.AppendLine(sLine)
            End If
        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodInfo.GetCurrentMethod)
        End Try

        Try
            If mvarTags.Trim <> "" Then
                sLine = vbTab & vbTab & cXML.Enclose(mvarTags, "<Tags>", "</Tags>")
                sb.AppendLine(sLine)
            End If
        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodInfo.GetCurrentMethod)
        End Try

        Try
            If mvarImageFile.Trim <> "" Then
                sLine = vbTab & vbTab & cXML.Enclose(mvarImageFile, "<ImageFile>", "</ImageFile>")
                sb.AppendLine(sLine)
            End If
        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodInfo.GetCurrentMethod)
        End Try


        Try
            If mvarNotes.Trim <> "" Then
                sLine = vbTab & vbTab & cXML.Enclose(mvarNotes, "<Notes>", "</Notes>")
                sb.AppendLine(sLine)
            End If
        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodInfo.GetCurrentMethod)
        End Try

        Try
            sLine = vbTab & vbTab & cXML.EncloseBool(mvarDeleted, "<Deleted>", "</Deleted>")
            sb.AppendLine(sLine)
        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodInfo.GetCurrentMethod)
        End Try

        Try
            sLine = vbTab & vbTab & cXML.EncloseInt(mvarSortOrder, "<SortOrder>", "</SortOrder>")
            sb.AppendLine(sLine)
        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodInfo.GetCurrentMethod)
        End Try

        ' Returns only the inner lines, each ending with a newline, and no enclosing element, so
        ' the caller must wrap them in the record's own tag.
        Return sb.ToString

    End Function

    Public Function BaseCreateFromXML(XMLData As String) As Boolean Implements clsBaseIface.BaseCreateFromXML
        Dim bResult As Boolean = False

        ' Clearing first means fields not read below keep their reset values.
        BaseClear()

        'OK, this is for all.
        Try
            ' Data from a newer major version only produces a log entry, and loading goes on with
            ' the same tag reads.
            If cXML.ExtractInt(XMLData, "<Ver>", "</Ver>") > My.Application.Info.Version.Major Then
                cLog.AddAction("Trying to load a database from a more recent version of BookDB??")
            End If

            ' Each field is filled straight from its tag. A tag that BaseDataAsXML left out gets
            ' whatever the cXML extractor returns when the tag is absent, which replaces the value
            ' set by BaseClear.
            mvarDeleted = cXML.ExtractBool(XMLData, "<Deleted>", "</Deleted>")

            mvarIDCode = cXML.ExtractInt(XMLData, "<ID>", "</ID>")
            mvarBookID = cXML.ExtractInt(XMLData, "<BookID>", "</BookID>")
            mvarCopyID = cXML.ExtractInt(XMLData, "<CopyID>", "</CopyID>")
            mvarBorrowerID = cXML.ExtractInt(XMLData, "<BorrowerID>", "</BorrowerID>")

            mvarTITLE = cXML.Extract(XMLData, "<Title>", "</Title>")
            mvarDesc = cXML.Extract(XMLData, "<Desc>", "</Desc>")
            mvarTags = cXML.Extract(XMLData, "<Tags>", "</Tags>")
            ' Only the image path is passed through cFile.FileOnly before it is stored.
            ' BaseDataAsXML writes back the stored result, so if FileOnly changes the text, a load
            ' followed by a save does not give back the original element.
            mvarImageFile = cFile.FileOnly(cXML.Extract(XMLData, "<ImageFile>", "</ImageFile>"))

            mvarNotes = cXML.Extract(XMLData, "<Notes>", "</Notes>")
            mvarSortOrder = cXML.ExtractInt(XMLData, "<SortOrder>", "</SortOrder>")

            ' Reached only if no step above threw. After an exception, fields read before the
            ' failure keep their new values and later fields keep their BaseClear values, and
            ' False is returned.
            bResult = True

        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodInfo.GetCurrentMethod)
        End Try

        Return bResult

    End Function

End Class
