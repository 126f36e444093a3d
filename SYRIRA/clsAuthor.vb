' Holds one author's surname and first names, formats them into display strings, and reads and
' writes them as an Author XML element alongside the fields handled by clsBase. CreateFromXML and
' DataAsXML are paired: the tags written by one are the tags read by the other, with the base data
' placed before the Surname and FirstNames tags. Sorting goes through CompareTo, which orders
' authors by the LastFirst string.
Option Strict Off
Option Explicit On

Imports LibLorbetoWin.Globals

Public Class clsAuthor
    Inherits SYRIRA.clsBase
    Implements IComparable

    Private mvarFirstNames As String  'copy this to the property if you need storage
    Private mvarSurname As String  'copy this to the property if you need storage
    Private mvarClass As String

    Public Sub New()
        MyBase.New()
        mvarFirstNames = ""
        mvarSurname = ""
        mvarClass = ""
    End Sub


    Public Property Surname() As String
        Get
            Surname = mvarSurname
        End Get
        Set(value As String)
            mvarSurname = value
        End Set
    End Property

    Public Property FirstNames() As String
        Get
            FirstNames = mvarFirstNames
        End Get
        Set(value As String)
            mvarFirstNames = value
        End Set
    End Property

    ''' <summary>
    ''' Only the two-name case trims; a lone name is returned as stored. For example, Surname "Smith
    ''' " and FirstNames " John" give "Smith, John", and both empty give "-".
    ''' </summary>
    Public ReadOnly Property LastFirst() As String
        Get
            If mvarSurname = "" And mvarFirstNames = "" Then
                LastFirst = "-"
            ElseIf mvarSurname = "" Then
                LastFirst = mvarFirstNames
            ElseIf mvarFirstNames = "" Then
                LastFirst = mvarSurname
            Else
                LastFirst = mvarSurname.Trim & ", " & mvarFirstNames.Trim
            End If

        End Get
    End Property

    Public ReadOnly Property Fullname() As String
        Get
            If mvarSurname = "" And mvarFirstNames = "" Then
                Fullname = "-"
            ElseIf mvarSurname = "" Then
                Fullname = mvarFirstNames
            ElseIf mvarFirstNames = "" Then
                Fullname = mvarSurname
            Else
                Fullname = mvarFirstNames.Trim & " " & mvarSurname.Trim
            End If

        End Get
    End Property

    ''' <summary>
    ''' Unlike LastFirst and Fullname, this gives an empty string rather than "-" when both names
    ''' are empty; Trim removes the joining space when only one name is set.
    ''' </summary>
    Public ReadOnly Property FirstLast() As String
        Get
            FirstLast = Trim(mvarFirstNames & " " & mvarSurname)
        End Get
    End Property

    Public Sub Clear()
        BaseClear()
        mvarSurname = ""
        mvarFirstNames = ""

    End Sub

    ''' <summary>
    ''' obj must be a clsAuthor: any other type makes CType throw, and Nothing makes the
    ''' OtherAuthor.LastFirst read throw. Equal LastFirst strings give 0, so "Smith, John" sorts
    ''' before "Taylor, Ann".
    ''' </summary>
    Public Function CompareTo(ByVal obj As Object) As Integer Implements System.IComparable.CompareTo
        Dim OtherAuthor As clsAuthor = CType(obj, clsAuthor)

        If LastFirst > OtherAuthor.LastFirst = True Then
            CompareTo = 1
        ElseIf LastFirst < OtherAuthor.LastFirst = True Then
            CompareTo = -1
        Else
            CompareTo = 0
        End If
    End Function

    Public Function CreateFromXML(ByVal XMLData As String) As Boolean
        Dim bRet As Boolean

        bRet = False
        ' Fields are reset first so nothing from an earlier load survives if parsing throws
        ' partway; the exception is logged and False is returned.
        Clear()
        Try
            BaseCreateFromXML(XMLData)
            mvarSurname = cXML.Extract(XMLData, "<Surname>", "</Surname>")
            mvarFirstNames = cXML.Extract(XMLData, "<FirstNames>", "</FirstNames>")

            bRet = True
        Catch ex As System.Exception
            bRet = False
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
        End Try
        CreateFromXML = bRet

    End Function


    Public Function DataAsXML() As String
        Dim sRet As New System.Text.StringBuilder
        Dim vRet As String

        vRet = ""
        Try
            ' On an exception the partly built text is discarded, and an empty string is returned
            ' after logging.
            sRet.AppendLine(vbTab & "<Author>")
            sRet.Append(BaseDataAsXML)
            sRet.AppendLine(vbTab & vbTab & cXML.Enclose(mvarSurname, "<Surname>", "</Surname>"))
            sRet.AppendLine(vbTab & vbTab & cXML.Enclose(mvarFirstNames, "<FirstNames>", "</FirstNames>"))

            sRet.AppendLine(vbTab & "</Author>")
            vRet = sRet.ToString
        Catch ex As System.Exception
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
        End Try
        DataAsXML = vRet
    End Function

End Class
