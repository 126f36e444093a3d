' Holds one borrower's surname, first name, contact, class and barcode on top of the shared base
' record, and builds display names from them. CreateFromXML and DataAsXML read and write the same
' five elements, so a borrower written out by DataAsXML can be read back by CreateFromXML.
Option Strict Off
Option Explicit On

Imports LibLorbetoWin.Globals

Public Class clsBorrower
    Inherits clsBase

    Private mvarSurname As String = ""
    Private mvarFirstName As String = ""
    Private mvarContact As String = ""
    Private mvarBarcode As String = ""
    Private mvarClass As String = ""

    Public Property Surname() As String
        Get
            Surname = mvarSurname
        End Get
        Set(ByVal Value As String)
            mvarSurname = Value
        End Set
    End Property

    Public ReadOnly Property LastFirst() As String
        Get
            LastFirst = mvarSurname & ", " & mvarFirstName
        End Get
    End Property
    ''' <summary>
    ''' When the class is blank or only spaces, the parentheses are left out: Smith and Ann with
    ''' class 5B give "Smith, Ann (5B)", and with no class they give "Smith, Ann".
    ''' </summary>
    Public ReadOnly Property LastFirstClass() As String
        Get
            If mvarClass.Trim = "" Then
                LastFirstClass = mvarSurname & ", " & mvarFirstName
            Else
                LastFirstClass = mvarSurname & ", " & mvarFirstName & " (" & mvarClass & ")"
            End If
        End Get
    End Property
    Public ReadOnly Property FirstLast() As String
        Get
            FirstLast = mvarFirstName & " " & mvarSurname
        End Get
    End Property


    Public Property Barcode() As String
        Get
            Barcode = mvarBarcode
        End Get
        Set(ByVal Value As String)
            mvarBarcode = Value
        End Set
    End Property

    Public Property strClass() As String
        Get
            strClass = mvarClass
        End Get
        Set(ByVal Value As String)
            mvarClass = Value
        End Set
    End Property

    Public Property FirstName() As String
        Get
            FirstName = mvarFirstName
        End Get
        Set(ByVal Value As String)
            mvarFirstName = Value
        End Set
    End Property

    Public Property Contact() As String
        Get
            Contact = mvarContact
        End Get
        Set(ByVal Value As String)
            mvarContact = Value
        End Set
    End Property

    ''' <summary>
    ''' Only the base fields are reset here; the five borrower fields keep their values until they
    ''' are assigned again, as CreateFromXML does for all of them.
    ''' </summary>
    Public Sub Clear()
        Me.BaseClear()
    End Sub

    Public Function CreateFromXML(ByVal XMLData As String) As Boolean
        '*Fills this borrower from the XML passed in
        Dim blnRet As Boolean = False
        Try
            Clear()
            Me.BaseCreateFromXML(XMLData)
            mvarBarcode = cXML.ExtractCData(XMLData, "<Barcode>", "</Barcode>")
            ' Data with no Barcode element gets the ID as text for its barcode, so a borrower read
            ' from such data still has a barcode to be indexed by.
            If mvarBarcode = "" Then mvarBarcode = mvarIDCode    'for backwards compatibility
            mvarSurname = cXML.ExtractCData(XMLData, "<Surname>", "</Surname>")
            mvarFirstName = cXML.ExtractCData(XMLData, "<FirstName>", "</FirstName>")
            mvarContact = cXML.ExtractCData(XMLData, "<Contact>", "</Contact>")
            mvarClass = cXML.ExtractCData(XMLData, "<Class>", "</Class>")
            blnRet = True
        Catch ex As Exception
            blnRet = False
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
        End Try
        Return blnRet
    End Function

    ''' <summary>
    ''' Each field is written as CData on its own line, indented two tabs, inside Borrower tags. The
    ''' closing tag ends without a line break, so the caller adds it.
    ''' </summary>
    Public Function DataAsXML() As String
        'Returns borrower data in XML format
        On Error GoTo ErrEd
        Dim str, Tmp As String

        str = vbTab & "<Borrower>" & vbCrLf & Me.BaseDataAsXML

        Tmp = vbTab & vbTab & cXML.EncloseCData(mvarSurname, "<Surname>", "</Surname>")
        str = cText.JoinStrings(str, Tmp & vbCrLf)

        Tmp = vbTab & vbTab & cXML.EncloseCData(mvarFirstName, "<FirstName>", "</FirstName>")
        str = cText.JoinStrings(str, Tmp & vbCrLf)

        Tmp = vbTab & vbTab & cXML.EncloseCData(mvarContact, "<Contact>", "</Contact>")
        str = cText.JoinStrings(str, Tmp & vbCrLf)

        Tmp = vbTab & vbTab & cXML.EncloseCData(mvarClass, "<Class>", "</Class>")
        str = cText.JoinStrings(str, Tmp & vbCrLf)

        Tmp = vbTab & vbTab & cXML.EncloseCData(mvarBarcode, "<Barcode>", "</Barcode>")
        str = cText.JoinStrings(str, Tmp & vbCrLf)

        DataAsXML = str & vbTab & "</Borrower>"
        Exit Function

ErrEd:
        cLog.AddAction(Err.Description, System.Reflection.MethodBase.GetCurrentMethod)
        ' Any error is logged and the next statement runs, so a field that fails to encode is
        ' skipped and the rest are still written.
        Resume Next
    End Function

End Class
