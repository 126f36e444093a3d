Option Explicit On

Imports SYRIRA
Imports SYRIRA.modShared
Imports LibLorbetoWin
Imports LibLorbetoWin.cSubs
Imports LibLorbetoWin.Globals.modGlobals


Module modImportCSV
    ''' <summary>
    ''' Returns True once every line has been processed, even if some fields raised logged errors. A
    ''' file with no CRLF at all has only one element after the split, so it shows the "no data"
    ''' message and returns False. The same happens when loading fails and FileText stays empty.
    ''' </summary>
    Public Function ImportCSV(Filename As String) As Boolean
        On Error GoTo ErrHandler

        ' Each ...Col variable holds the zero-based field index of its header column, or -1 when
        ' the header lacks that column. Later rows read a field only when its index is 0 or more.
        Dim TitleCol As Short = -1
        Dim CatCol As Short = -1
        Dim SurnameCol As Short = -1
        Dim FirstNamesCol As Short = -1
        Dim PublicationCol As Short = -1
        Dim PubCol As Short = -1
        Dim Second_SurnameCol As Short = -1
        Dim Second_FirstNamesCol As Short = -1
        Dim OtherAuthorsCol As Short = -1
        Dim AuthorCol As Short = -1
        Dim ISBNCol As Short = -1
        Dim DescCol As Short = -1
        Dim PublishedCol As Short = -1
        Dim DateAddedCol As Short = -1
        Dim FormatCol As Short = -1
        Dim FictionCol As Short = -1
        Dim CostCol As Short = -1
        Dim ReadingLevelCol As Short = -1
        Dim PointsCol As Short = -1
        Dim OriginalTitleCol As Short = -1
        Dim LanguageCol As Short = -1
        Dim LCCallNumCol As Short = -1
        Dim PagesCol As Short = -1
        Dim Author As clsAuthor
        Dim Pub As clsPub
        Dim C As clsCat
        ' TagsCollection receives the indexes of columns named in the cat0 to cat9 range, in
        ' header order. It is read only when no tags or categories column was found.
        Dim TagsCollection As New Collection
        Dim AddSecondAuthor As Boolean
        Dim TagsIncludeCategory As Boolean

        Dim FileText As String = ""
        TagsCollection.Clear()
        ImportCSV = False
        cFile.LoadTextFile(Filename, FileText, False)
        ' Only CRLF separates lines, so a quoted field containing a line break is split across two
        ' rows.
        Dim A() As String = Split(FileText, vbCrLf)

        If UBound(A) > 0 Then
            BusyMouse()
            ' The last element holds whatever follows the final CRLF: the last row when the file
            ' does not end with a line break, else empty and skipped as a blank line.
            For X As Integer = 0 To UBound(A)
                Dim BookData As String = A(X)
                Dim I As Integer
                ' Blank lines and lines without a comma are skipped. The header test uses X = 0,
                ' so if the first line has no comma, no header is read and every later row gets
                ' Title "Unknown" and the other defaults.
                If Trim(BookData) <> "" And InStr(BookData, ",") > 0 Then
                    Dim TA() As String
                    ' Commas outside quotes become Chr(1), and the line is then split on Chr(1).
                    ' For example, a,"b,c",d gives three fields, and the middle one keeps its
                    ' quotes for RemoveQuotes. A doubled quote toggles InQuote twice, so the quote
                    ' state is unchanged after it.
                    If InStr(BookData, Chr(34)) > 0 Then
                        Dim InQuote As Boolean = False
                        For I = 1 To Len(BookData)
                            If Mid(BookData, I, 1) = Chr(34) Then
                                InQuote = Not InQuote
                            End If
                            If Mid(BookData, I, 1) = "," Then
                                If InQuote = False Then
                                    Mid(BookData, I, 1) = Chr(1)
                                End If
                            End If
                        Next
                        TA = Split(BookData, Chr(1))
                    Else
                        TA = Split(BookData, ",")
                    End If
                    If X = 0 Then
                        For k As Short = 0 To CShort(UBound(TA))
                            ' Names are lower-cased and unquoted before matching, so header case
                            ' does not matter. When a name appears twice, the later column wins,
                            ' except for the date-added aliases, where the first is kept.
                            Select Case cText.RemoveQuotes(LCase(TA(k)))
                                Case "title"
                                    TitleCol = k
                                Case "publication"
                                    PublicationCol = k
                                Case "surname"
                                    SurnameCol = k
                                Case "firstnames"
                                    FirstNamesCol = k
                                Case "2ndsurname"
                                    Second_SurnameCol = k
                                Case "2ndfirstnames"
                                    Second_FirstNamesCol = k
                                Case "other authors"
                                    OtherAuthorsCol = k
                                Case "author l-f", "author (last, first)"
                                    AuthorCol = k
                                Case "publisher"
                                    PubCol = k
                                Case "tags", "your tags", "categories"
                                    CatCol = k
                                ' This is a string range comparison, so it also matches names that
                                ' sort between the bounds, such as "cat10" or "cat3b".
                                Case "cat0" To "cat9"
                                    If cText.RemoveQuotes(LCase(TA(k))) = "cat10" Then
                                        I = 10
                                    Else
                                        I = CInt(Val(Right(cText.RemoveQuotes(TA(k)), 1)))
                                    End If
                                    TagsCollection.Add(k)
                                Case "isbn"
                                    ISBNCol = k
                                Case "description", "desc", "comments"
                                    DescCol = k
                                Case "published", "date", "data"
                                    PublishedCol = k
                                Case "date added", "added", "entry date"
                                    If DateAddedCol = -1 Then
                                        DateAddedCol = k
                                    End If
                                Case "format", "edition"
                                    FormatCol = k
                                Case "fiction"
                                    FictionCol = k
                                Case "cost"
                                    CostCol = k
                                Case "readinglevel"
                                    ReadingLevelCol = k
                                Case "points", "stars"
                                    PointsCol = k
                                Case "originaltitle", "subtitle"
                                    OriginalTitleCol = k
                                Case "language", "language 1"
                                    LanguageCol = k
                                Case "callnum", "lc call number", "lcc"
                                    LCCallNumCol = k
                                Case "pages"
                                    PagesCol = k
                            End Select
                        Next
                    Else
                        Dim B As New clsBook
                        B.ID = -1
                        ' A row with fewer fields than a header index raises an error on that
                        ' field. The error is logged, that property stays unset, and the book is
                        ' still added.
                        If TitleCol >= 0 Then
                            B.Title = cText.RemoveQuotes(TA(TitleCol))
                        Else
                            B.Title = "Unknown"
                        End If

                        ' The author defaults to "Unknown". The separate surname and first-names
                        ' columns are applied first, and then a combined "Last, First" column
                        ' overrides both. For example, "Smith, John A." gives Surname "Smith" and
                        ' FirstNames "John A."; "Plato" gives Surname "Plato" and empty first
                        ' names.
                        Author = New clsAuthor()
                        Author.Surname = "Unknown"
                        Author.FirstNames = ""
                        If SurnameCol >= 0 Then
                            Author.Surname = cText.RemoveQuotes(TA(SurnameCol))
                        End If
                        If FirstNamesCol >= 0 Then
                            Author.FirstNames = cText.RemoveQuotes(TA(FirstNamesCol))
                        End If
                        If AuthorCol >= 0 Then
                            Dim Temp As String = cText.RemoveQuotes(TA(AuthorCol))
                            If InStr(Temp, ",") = 0 Then
                                Author.Surname = Temp
                                Author.FirstNames = ""
                            Else
                                Author.FirstNames = Trim(Mid(Temp, InStr(Temp, ",") + 1))
                                Author.Surname = Trim(Left(Temp, InStr(Temp, ",") - 1))
                            End If
                        End If
                        ' AuthorPresent returns -1 when no match exists, and AddAuthor is then
                        ' called. B.AuthorCode takes whatever ID the author object holds after
                        ' that.
                        Author.ID = SYRIRA.modShared.cAuthors.AuthorPresent(Author.Surname, Author.FirstNames)
                        If Author.ID = -1 Then
                            SYRIRA.modShared.cAuthors.AddAuthor(Author)
                        End If
                        B.AuthorCode = Author.ID

                        ' A second author is attempted whenever any of the other-authors,
                        ' 2ndsurname or 2ndfirstnames columns exists, even if this row's cells are
                        ' empty.
                        If OtherAuthorsCol >= 0 Then
                            AddSecondAuthor = True
                        Else
                            If Second_FirstNamesCol >= 0 Or Second_SurnameCol >= 0 Then
                                AddSecondAuthor = True
                            Else
                                AddSecondAuthor = False
                            End If
                        End If

                        If AddSecondAuthor Then
                            Author = New clsAuthor()
                            Author.Surname = "Unknown"
                            Author.FirstNames = ""
                            If Second_FirstNamesCol >= 0 Then
                                Author.FirstNames = cText.RemoveQuotes(TA(Second_FirstNamesCol))
                            End If
                            If Second_SurnameCol >= 0 Then
                                Author.Surname = cText.RemoveQuotes(TA(Second_SurnameCol))
                            End If
                            ' Other Authors is read as "First Last" and split at the first space.
                            ' "John Smith" gives FirstNames "John" and Surname "Smith"; "Mary Ann
                            ' Evans" gives "Mary" and "Ann Evans". A value with no space leaves
                            ' the names set above unchanged.
                            If OtherAuthorsCol >= 0 Then
                                Dim Temp As String = cText.RemoveQuotes(TA(OtherAuthorsCol))
                                If InStr(Temp, " ") > 0 Then
                                    Author.Surname = Trim(Mid(Temp, InStr(Temp, " ") + 1))
                                    Author.FirstNames = Trim(Left(Temp, InStr(Temp, " ") - 1))
                                End If
                            End If
                            ' A second author left as "Unknown" or blank is not stored, and
                            ' SecondAuthorCode stays -1.
                            If Author.Surname <> "Unknown" And Author.Surname <> "" Then
                                Author.ID = SYRIRA.modShared.cAuthors.AuthorPresent(Author.Surname, Author.FirstNames)
                                If Author.ID = -1 Then
                                    SYRIRA.modShared.cAuthors.AddAuthor(Author)
                                End If
                                B.SecondAuthorCode = Author.ID
                            End If
                        End If

                        ' The publisher column is used as is. The publication column is checked
                        ' afterwards, so it wins when both exist, and it is parsed down to a
                        ' publisher name.
                        Pub = New clsPub
                        Pub.Title = "Unknown"
                        If PubCol >= 0 Then
                            Pub.Title = cText.RemoveQuotes(TA(PubCol))
                        End If
                        If PublicationCol >= 0 Then
                            Dim Temp As String = cText.RemoveQuotes(TA(PublicationCol))
                            ' A format word is detected only when the text has a "(" or "[".
                            ' Everything from the first bracket onward is then dropped.
                            If InStr(Temp, "(") > 0 Or InStr(Temp, "[") > 0 Then
                                If InStr(1, Temp, "paperback", CompareMethod.Text) > 0 Then
                                    B.BookFormat = BookFormats.Paperback
                                ElseIf InStr(1, Temp, "hardback", CompareMethod.Text) > 0 Then
                                    B.BookFormat = BookFormats.Hardback
                                End If
                                If InStr(Temp, "(") > 0 Then
                                    Temp = Left(Temp, InStr(Temp, "(") - 1)
                                End If
                                If InStr(Temp, "[") > 0 Then
                                    Temp = Left(Temp, InStr(Temp, "[") - 1)
                                End If
                            End If
                            ' Worked example: "London: Penguin Books (1990), Paperback" sets
                            ' Paperback, is cut at "(" to "London: Penguin Books ", loses
                            ' everything up to the colon, and trims to "Penguin Books".
                            If InStr(Temp, ":") > 0 Then Temp = Mid(Temp, InStr(Temp, ":") + 1)
                            If InStr(Temp, ",") > 0 Then Temp = Left(Temp, InStr(Temp, ",") - 1)
                            If InStr(Temp, ";") > 0 Then Temp = Left(Temp, InStr(Temp, ";") - 1)
                            ' Cutting at a four-digit year starting with 1 or 2 removes a year such
                            ' as 1995 or 2003 when no comma or semicolon came before it. Other
                            ' digits in the name, as in "Studio 21", stay.
                            Dim YearFound As System.Text.RegularExpressions.Match = System.Text.RegularExpressions.Regex.Match(Temp, "[12]\d{3}")
                            If YearFound.Success Then Temp = Left(Temp, YearFound.Index)

                            ' A publication that reduces to empty text is looked up and stored as
                            ' an empty title, not as "Unknown".
                            Pub.Title = Trim(Temp)
                        End If
                        Pub.ID = cPubs.PubIDByTitle(Pub.Title)
                        If Pub.ID = -1 Then
                            cPubs.AddPub(Pub)
                        End If
                        B.PubCode = Pub.ID

                        TagsIncludeCategory = False
                        ' A tags cell is split on ";" if it contains one, otherwise on ",". For
                        ' example, "fiction; history, war" yields "fiction" and "history, war".
                        ' When AddCat returns False, the ID is set to -1, and that -1 is still
                        ' passed to AddCategory.
                        If CatCol >= 0 Then
                            Dim Temp As String = cText.RemoveQuotes(TA(CatCol))
                            Dim Cs() As String
                            Dim Ck As Short
                            If InStr(Temp, ";") > 0 Then
                                Cs = Split(Temp, ";")
                            Else
                                Cs = Split(Temp, ",")
                            End If
                            Ck = CShort(UBound(Cs))
                            For I = 0 To UBound(Cs)
                                Cs(I) = Trim(Cs(I))
                                If Cs(I) <> "" Then
                                    C = New clsCat
                                    C.ID = cCats.CatIDByTitle(Cs(I))
                                    If C.ID = -1 Then
                                        C.Title = Cs(I)
                                        If cCats.AddCat(C) = False Then
                                            C.ID = -1
                                        End If
                                    End If
                                    B.AddCategory(C.ID)
                                    If C.ID <> -1 Then
                                        TagsIncludeCategory = True
                                    End If
                                End If
                            Next
                        Else
                            ' In the cat-column path, each listed column's cell is one category
                            ' name, and empty cells are skipped. AddCat's return value is not
                            ' checked here, so C.ID is whatever the object holds after the call.
                            For I = 1 To TagsCollection.Count
                                C = New clsCat
                                C.Title = cText.RemoveQuotes(TA(CInt(TagsCollection.Item(I))))
                                If C.Title <> "" Then
                                    C.ID = cCats.CatIDByTitle(C.Title)
                                    If C.ID = -1 Then
                                        cCats.AddCat(C)
                                    End If
                                    B.AddCategory(C.ID)
                                    TagsIncludeCategory = True
                                End If
                            Next
                        End If

                        ' Square brackets are stripped, so "[0140449132]" becomes "0140449132".
                        If ISBNCol >= 0 Then
                            B.ISBN = cText.RemoveQuotes(TA(ISBNCol))
                            B.ISBN = Replace(B.ISBN, "[", "")
                            B.ISBN = Replace(B.ISBN, "]", "")
                            B.ISBN = Trim(B.ISBN)
                        End If
                        If PointsCol >= 0 Then
                            B.Points = cText.RemoveQuotes(TA(PointsCol))
                        End If
                        If PublishedCol >= 0 Then
                            B.PubYear = cText.RemoveQuotes(TA(PublishedCol))
                        End If
                        If DateAddedCol >= 0 Then
                            ' DateValue parses with the current culture. An unparseable date
                            ' raises an error, the handler logs it, Resume Next skips the
                            ' assignment, and DateAdded keeps its default.
                            B.DateAdded = DateValue(cText.RemoveQuotes(TA(DateAddedCol)))
                        End If
                        ' The format cell must be a numeric BookFormats code, such as "2" for
                        ' Hardback. It overrides any format found in the publication text, and a
                        ' non-numeric value is logged and skipped.
                        If FormatCol >= 0 Then
                            B.BookFormat = CShort(cText.RemoveQuotes(TA(FormatCol)))
                        End If
                        ' CDbl also follows the current culture, so a cost written with a
                        ' different decimal separator may fail or be read differently.
                        If CostCol >= 0 Then
                            B.Cost = CDbl(cText.RemoveQuotes(TA(CostCol)))
                        End If
                        If ReadingLevelCol >= 0 Then
                            B.ReadingLevel = cText.RemoveQuotes(TA(ReadingLevelCol))
                        End If
                        If OriginalTitleCol >= 0 Then
                            B.OriginalTitle = cText.RemoveQuotes(TA(OriginalTitleCol))
                        End If
                        If LanguageCol >= 0 Then
                            B.Language = cText.RemoveQuotes(TA(LanguageCol))
                        End If
                        If LCCallNumCol >= 0 Then
                            B.CallNum = cText.RemoveQuotes(TA(LCCallNumCol))
                        End If
                        If PagesCol >= 0 Then
                            B.Pages = cText.RemoveQuotes(TA(PagesCol))
                        End If
                        ' An empty description is not assigned, so B.Desc keeps its default.
                        If DescCol >= 0 Then
                            Dim Temp As String = cText.RemoveQuotes(TA(DescCol))
                            If Temp <> "" Then
                                B.Desc = Temp
                            End If
                        End If
                        cBooks.AddBook(B)
                    End If
                End If
                If X Mod 20 = 0 Then
                    System.Windows.Forms.Application.DoEvents()
                End If
            Next

            ImportCSV = True
            NormalMouse()
            Exit Function
        End If
        NormalMouse()
        MsgBox(cLang.GetTranslation("That file contains no data"))
        Exit Function
' The handler logs the error with this method's name and resumes at the next statement, so one
' failing field or row never aborts the loop.
ErrHandler:
        cLog.AddAction(Err.Description, System.Reflection.MethodBase.GetCurrentMethod())
        Resume Next
    End Function

End Module
