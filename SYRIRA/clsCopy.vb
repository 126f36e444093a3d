' Holds one copy record on top of the clsBase fields: its barcode, acquisition and lending dates,
' loan flag, price, loan type and location. It also turns that record into an XML block and back.
' CreateFromXML resets the base part, reads the base fields, then reads each local tag. DataAsXML
' writes the same tag names back, so a block written by one is read by the other.
Option Strict On
Option Explicit On
Imports LibLorbetoWin.Globals.modGlobals

Public Class clsCopy
  Inherits clsBase
#Region "Class variables"
  ''' <summary>
  ''' Read-only to callers; SetBarcodeByCCopiesOnly is its only setter.
  ''' </summary>
  Private mvarBarcode As String = ""    'local copy
  Private mvarDateAcquired As Date 'local copy
  Private mvarOnLoan As Boolean 'local copy
  Private mvarDateLastLent As Date 'local copy
  Private mvarPrice As Decimal    'local copy
  Private mvarLoanType As Short 'local copy
  'only one location now
  Private mvarLocation As Long 'local copy
#End Region
#Region "Structors"
  ''' <summary>
  ''' Resets only the clsBase part; the local fields keep their values.
  ''' </summary>
  Private Sub Clear()
    BaseClear()
  End Sub
#End Region
#Region "Properties"
  Public ReadOnly Property Barcode() As String
    Get
      Barcode = mvarBarcode
    End Get
  End Property
  Public Sub SetBarcodeByCCopiesOnly(ByVal NewBarcode As String)
    mvarBarcode = NewBarcode
  End Sub

  Public Property DateAcquired() As Date
    Get
      DateAcquired = mvarDateAcquired
    End Get
    Set(ByVal Value As Date)
      mvarDateAcquired = Value
    End Set
  End Property

  Public Property OnLoan() As Boolean
    Get
      OnLoan = mvarOnLoan
    End Get
    Set(ByVal Value As Boolean)
      mvarOnLoan = Value
    End Set
  End Property

  Public Property DateLastLent() As Date
    Get
      DateLastLent = mvarDateLastLent
    End Get
    Set(ByVal Value As Date)
      mvarDateLastLent = Value
    End Set
  End Property

  Public Property Price() As Decimal
    Get
      Price = mvarPrice
    End Get
    Set(ByVal Value As Decimal)
      mvarPrice = Value
    End Set
  End Property

  Public Property LoanType() As Short
    Get
      LoanType = mvarLoanType
    End Get
    Set(ByVal Value As Short)
      mvarLoanType = Value
    End Set
  End Property

  Public Property LocationID() As Integer
    Get
      LocationID = CInt(mvarLocation)
    End Get
    Set(ByVal Value As Integer)
      mvarLocation = Value
    End Set
  End Property
#End Region
#Region "IO functions"
  Public Function CreateFromXML(ByVal XMLData As String) As Boolean
    Dim OK As Boolean = False
    Clear()
    Try
      ' Every local field is assigned below, so after a full parse none keeps an old value. If one
      ' extract raises, the fields before it hold new values and those after it old ones, and
      ' False is returned.
      BaseCreateFromXML(XMLData)
      mvarBarcode = cXML.Extract(XMLData, "<Barcode>", "</Barcode>")
      mvarDateAcquired = cXML.ExtractDate(XMLData, "<DateAcquired>", "</DateAcquired>")
      mvarOnLoan = cXML.ExtractBool(XMLData, "<OnLoan>", "</OnLoan>")
      mvarDateLastLent = cXML.ExtractDate(XMLData, "<DateLastLent>", "</DateLastLent>")
      ' Price passes through Double both here and in DataAsXML, so only about 15 significant
      ' digits survive a round trip.
      mvarPrice = CDec(cXML.ExtractFloat(XMLData, "<Price>", "</Price>"))
      ' CShort raises for a value outside -32768 to 32767, which lands in the Catch and gives
      ' False.
      mvarLoanType = CShort(cXML.ExtractInt(XMLData, "<LoanType>", "</LoanType>"))
      mvarLocation = cXML.ExtractInt(XMLData, "<Location>", "</Location>")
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
    ' The Copy tags sit one tab in and each field two tabs in, one per line; no line break follows
    ' the closing tag.
    ThisString = vbTab & "<Copy>" & vbCrLf
    ThisString &= BaseDataAsXML()
    Block = vbTab & vbTab & cXML.Enclose(mvarBarcode, "<Barcode>", "</Barcode>")
    ThisString = cText.JoinStrings(ThisString, Block & vbCrLf)
    Block = vbTab & vbTab & cXML.EncloseDate(mvarDateAcquired, "<DateAcquired>", "</DateAcquired>")
    ThisString = cText.JoinStrings(ThisString, (Block & vbCrLf))
    Block = vbTab & vbTab & cXML.EncloseBool(mvarOnLoan, "<OnLoan>", "</OnLoan>")
    ThisString = cText.JoinStrings(ThisString, (Block & vbCrLf))
    Block = vbTab & vbTab & cXML.EncloseDate(mvarDateLastLent, "<DateLastLent>", "</DateLastLent>")
    ThisString = cText.JoinStrings(ThisString, Block & vbCrLf)
    Block = vbTab & vbTab & cXML.EncloseFloat(CDbl(mvarPrice), "<Price>", "</Price>")
    ThisString = cText.JoinStrings(ThisString, Block & vbCrLf)
    Block = vbTab & vbTab & cXML.EncloseInt(mvarLoanType, "<LoanType>", "</LoanType>")
    ThisString = cText.JoinStrings(ThisString, Block & vbCrLf)
    Block = vbTab & vbTab & cXML.EncloseInt(CInt(mvarLocation), "<Location>", "</Location>")
    ThisString = cText.JoinStrings(ThisString, Block & vbCrLf)
    DataAsXML = ThisString & vbTab & "</Copy>"
    Exit Function
ErrorHandler:
    cLog.AddAction(Err.Description, System.Reflection.MethodBase.GetCurrentMethod())
    Resume Next
  End Function
#End Region
End Class
