' Holds one category as a plain base record, read from and written to Cat tags. It can be sorted
' because CompareTo orders categories by title.
Option Strict Off
Option Explicit On
Imports LibLorbetoWin.Globals

Public Class clsCat
    Inherits clsBase
    Implements IComparable

    Public Overloads Sub Clear()
        BaseClear()
    End Sub

    Public Function CompareTo(ByVal obj As Object) As Integer Implements IComparable.CompareTo
        Dim OtherCat As clsCat

        OtherCat = obj
        ' obj must be a clsCat. Titles are compared with the string operators, so equal titles
        ' give 0, and this instance's title field is compared with the other category's Title
        ' property.
        If Me.mvarTITLE > OtherCat.Title Then
            Return 1
        ElseIf Me.mvarTITLE < OtherCat.Title Then
            Return -1
        Else
            Return 0
        End If
    End Function

    Public Function CreateFromXML(ByVal XMLData As String) As Boolean
        '*Creates a clsCat from the XML passed in
        Dim blnRet As Boolean = False
        ' Clear runs before the Try, so the base fields are reset even when reading the XML then
        ' fails and False is returned.
        Clear()
        Try
            BaseCreateFromXML(XMLData)
            blnRet = True
        Catch ex As Exception
            blnRet = False
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
        End Try
        Return blnRet
    End Function

    Public Function DataAsXML() As String
        '*Returns category data as a string of XML
        Dim strXML As String
        strXML = vbTab & "<Cat>" & vbCrLf &
                        BaseDataAsXML() &
                        vbTab & "</Cat>"
        Return strXML
    End Function

End Class
