' Holds one loan, with lent and returned dates on top of the clsBase fields, and reads and writes
' it as a Loan XML block. OnLoan is derived from the return date, not stored.
Option Strict On
Option Explicit On
Imports LibLorbetoWin.Globals.modGlobals
Public Class clsLoan
  Inherits clsBase
#Region "Class variables"
  Private mvarDateLent As Date   'local copy
  Private mvarDateReturned As Date   'local copy
#End Region
#Region "Structors"
  ''' <summary>
  ''' Resets only the clsBase part; CreateFromXML then assigns both dates.
  ''' </summary>
  Public Sub Clear()
    BaseClear()
  End Sub
#End Region
#Region "Properties"

  Public Property DateLent() As Date
    Get
      DateLent = mvarDateLent
    End Get
    Set(ByVal Value As Date)
      mvarDateLent = Value
    End Set
  End Property
  Public Property DateReturned() As Date
    Get
      DateReturned = mvarDateReturned
    End Get
    Set(ByVal Value As Date)
      mvarDateReturned = Value
    End Set
  End Property
  Public ReadOnly Property OnLoan() As Boolean
    Get
      ' A loan counts as out while its return date is at or before the OLE Automation base date.
      ' The default Date value is earlier still, so a loan whose return date was never set is out.
      ' Otherwise the property gives False.
      If DateReturned <= Date.FromOADate(0) Then
        Return True
      End If
    End Get
  End Property
#End Region
#Region "IO functions"
  Public Function CreateFromXML(ByVal XMLData As String) As Boolean
    Dim OK As Boolean = False
    Clear()
    Try
      BaseCreateFromXML(XMLData)
      mvarDateLent = cXML.ExtractDate(XMLData, "<DateLent>", "</DateLent>")
      mvarDateReturned = cXML.ExtractDate(XMLData, "<DateReturned>", "</DateReturned>")
      OK = True
    Catch ex As Exception
      OK = False
      cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod())
    End Try
    Return OK
  End Function

  Public Function DataAsXML() As String
    On Error GoTo ErrorHandler
    Dim ThisString As String = ""
    Dim Block As String
    ' Same layout as a copy block: tags one tab in, fields two tabs in.
    ThisString = vbTab & "<Loan>" & vbCrLf
    ThisString &= BaseDataAsXML()
    Block = vbTab & vbTab & cXML.EncloseDate(mvarDateLent, "<DateLent>", "</DateLent>")
    ThisString = cText.JoinStrings(ThisString, Block & vbCrLf)
    Block = vbTab & vbTab & cXML.EncloseDate(mvarDateReturned, "<DateReturned>", "</DateReturned>")
    ThisString = cText.JoinStrings(ThisString, Block & vbCrLf)
    DataAsXML = ThisString & vbTab & "</Loan>"
    Exit Function
ErrorHandler:
    cLog.AddAction(Err.Description, System.Reflection.MethodBase.GetCurrentMethod())
    Resume Next
  End Function
#End Region
End Class
