Imports LibLorbetoWin
Imports LibLorbetoWin.Globals.modGlobals

''' <summary>
''' Prints a list as it is shown, on the default printer with no print dialog: the title and the
''' column headings at the top of each page, then a line for each row. As slips, each row is
''' printed as its own block of "Heading: value" lines with a cut line after it.
''' </summary>
Module modPrint
    Private PrintTitle As String
    Private PrintHeadings() As String
    Private PrintWidths() As Single
    Private PrintTotalWidth As Single
    Private PrintRows()() As String
    Private PrintAsSlips As Boolean
    Private NextRow As Integer

    Public Sub PrintList(ByVal Title As String, ByVal aList As ListView, Optional ByVal AsSlips As Boolean = False)
        Dim doc As System.Drawing.Printing.PrintDocument
        Dim li As ListViewItem
        Dim Cells() As String
        Dim n As Integer
        Dim c As Integer

        On Error GoTo oops
        cSubs.BusyMouse()

        PrintTitle = Title
        PrintAsSlips = AsSlips
        ReDim PrintHeadings(aList.Columns.Count - 1)
        ReDim PrintWidths(aList.Columns.Count - 1)
        PrintTotalWidth = 0
        For c = 0 To aList.Columns.Count - 1
            PrintHeadings(c) = aList.Columns(c).Text
            PrintWidths(c) = aList.Columns(c).Width
            PrintTotalWidth = PrintTotalWidth + PrintWidths(c)
        Next c

        ' Items.Count of a virtual list is its VirtualListSize, and each row read from it comes
        ' through the list's RetrieveVirtualItem handler, so a virtual list prints what it shows.
        ReDim PrintRows(aList.Items.Count - 1)
        For n = 0 To aList.Items.Count - 1
            li = aList.Items(n)
            ReDim Cells(aList.Columns.Count - 1)
            For c = 0 To aList.Columns.Count - 1
                If c < li.SubItems.Count Then Cells(c) = li.SubItems(c).Text Else Cells(c) = ""
            Next c
            PrintRows(n) = Cells
        Next n
        NextRow = 0

        doc = New System.Drawing.Printing.PrintDocument
        doc.DocumentName = Title
        ' Each screen pixel of a column is printed as a point. A list wider than a portrait page
        ' between its margins (in hundredths of an inch; an inch is 72 points) is printed across
        ' a landscape page.
        With doc.DefaultPageSettings
            .Landscape = (Not AsSlips) And (PrintTotalWidth > (.Bounds.Width - .Margins.Left - .Margins.Right) * 0.72)
        End With
        AddHandler doc.PrintPage, AddressOf PrintPage
        doc.Print()
        doc.Dispose()

        cSubs.NormalMouse()
        Exit Sub
oops:
        cSubs.NormalMouse()
        cLog.AddAction(Err.Description, System.Reflection.MethodBase.GetCurrentMethod)
    End Sub

    ''' <summary>
    ''' Prints as many rows or slips as fit on the page and asks for another page while some
    ''' remain. A column is as many points wide as it is pixels on screen, all shrunk together
    ''' when wider than the page; a column of width 0 is hidden on screen and is not printed.
    ''' </summary>
    Private Sub PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs)
        Dim fText As New Font("Arial", 9)
        Dim fBold As New Font("Arial", 9, FontStyle.Bold)
        Dim sf As New StringFormat(StringFormatFlags.NoWrap)
        Dim Margin As RectangleF
        Dim LineHeight As Single
        Dim Scale As Single
        Dim y As Single
        Dim c As Integer

        ' Drawing is done in points: Mono places text in points whatever the page unit but lines
        ' in the page unit, so only in points do both land where they should. The margins come
        ' in hundredths of an inch; an inch is 72 points.
        e.Graphics.PageUnit = GraphicsUnit.Point
        Margin = New RectangleF(e.MarginBounds.Left * 0.72, e.MarginBounds.Top * 0.72, e.MarginBounds.Width * 0.72, e.MarginBounds.Height * 0.72)
        sf.Trimming = StringTrimming.EllipsisCharacter
        LineHeight = fText.GetHeight(e.Graphics)
        y = Margin.Top

        If PrintAsSlips Then
            Do While NextRow < PrintRows.Length
                ' A slip that does not fit goes to the next page, unless the page is still empty.
                If y + LineHeight * (PrintHeadings.Length + 1) > Margin.Bottom And y > Margin.Top Then Exit Do
                For c = 0 To PrintHeadings.Length - 1
                    e.Graphics.DrawString(PrintHeadings(c) & ":", fBold, Brushes.Black, Margin.Left, y)
                    e.Graphics.DrawString(PrintRows(NextRow)(c), fText, Brushes.Black, New RectangleF(Margin.Left + Margin.Width / 4, y, Margin.Width * 3 / 4, LineHeight), sf)
                    y = y + LineHeight
                Next c
                Dim p As New Pen(Color.Black)
                p.DashStyle = Drawing2D.DashStyle.Dash
                e.Graphics.DrawLine(p, Margin.Left, y + LineHeight / 2, Margin.Right, y + LineHeight / 2)
                p.Dispose()
                y = y + LineHeight * 2
                NextRow = NextRow + 1
            Loop
        Else
            e.Graphics.DrawString(PrintTitle, fBold, Brushes.Black, Margin.Left, y)
            y = y + LineHeight * 2

            Scale = 1
            If PrintTotalWidth > Margin.Width Then Scale = Margin.Width / PrintTotalWidth

            DrawRow(e.Graphics, PrintHeadings, fBold, sf, Scale, Margin.Left, y, LineHeight)
            y = y + LineHeight * 1.5
            Do While NextRow < PrintRows.Length And y + LineHeight <= Margin.Bottom
                DrawRow(e.Graphics, PrintRows(NextRow), fText, sf, Scale, Margin.Left, y, LineHeight)
                y = y + LineHeight
                NextRow = NextRow + 1
            Loop
        End If

        e.HasMorePages = (NextRow < PrintRows.Length)
        fText.Dispose()
        fBold.Dispose()
        sf.Dispose()
    End Sub

    Private Sub DrawRow(ByVal g As Graphics, ByVal Cells() As String, ByVal f As Font, ByVal sf As StringFormat, ByVal Scale As Single, ByVal x As Single, ByVal y As Single, ByVal LineHeight As Single)
        Dim c As Integer

        For c = 0 To Cells.Length - 1
            If PrintWidths(c) > 0 Then
                g.DrawString(Cells(c), f, Brushes.Black, New RectangleF(x, y, PrintWidths(c) * Scale - 3, LineHeight), sf)
                x = x + PrintWidths(c) * Scale
            End If
        Next c
    End Sub
End Module
