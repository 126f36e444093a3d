''' <summary>
''' What every stored record offers: clsBase implements it, and clsGenericBase holds records by it.
''' </summary>
Public Interface clsBaseIface
    Sub BaseClear()
    Property ID As Integer
    Property BookID As Integer
    Property BorrowerID As Integer
    Property CopyID As Integer
    Property Title As String
    Property Deleted As Boolean
    ReadOnly Property SplitTags As String()
    Property Tags As String
    Property SortOrder As Integer
    Property ImageFile As String
    Property DescText As String
    Property Notes As String
    Function HasNote() As Boolean
    Function PassesTagFilter(TagFilter As String) As Boolean
    Function BaseDataAsXML() As String
    Function BaseCreateFromXML(XMLData As String) As Boolean
End Interface
