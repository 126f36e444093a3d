' Lets the user edit a book's author list. Authors are dragged from a virtual list of every known
' author onto the book's own list, or added, edited and removed through buttons and the author
' form. Every change goes to the book object found by CurrentID, and then FillAuthorList rebuilds
' the picked list and the txtAuthors summary from that book. The field eDraggingWhat is set by the
' drag source and read by the drop target, so it decides which drops are accepted.
' colSelectedAuthors holds the row indexes currently selected in the all-authors list.
Imports LibLorbetoWin.Globals.modGlobals
Imports SYRIRA

Partial Public Class frmBook
    Inherits frmGenericRecord

    ''' <summary>
    ''' Tags the source of the drag in progress, so a drop target can refuse items dragged from the
    ''' wrong list.
    ''' </summary>
    Private Enum DraggingWhatEnum
        AllAuthors = 1
        PickedAuthors = 2
        AllCat = 3
        PickedCat = 4
    End Enum

    Private Sub listAuthors_ItemDrag(sender As Object, e As ItemDragEventArgs) Handles listAuthors.ItemDrag
        Dim lstItem As ListViewItem
        Dim aryAuthors() As String
        Dim lIndex As Integer
        Try
            ' Marking the drag as PickedAuthors makes listAuthors_DragEnter refuse it, so authors
            ' cannot be dropped back onto their own list.
            eDraggingWhat = DraggingWhatEnum.PickedAuthors
            ReDim aryAuthors(listAuthors.SelectedItems.Count - 1)
            lIndex = 0
            For Each lstItem In listAuthors.SelectedItems
                ' Each Tag holds the author ID, so the drag data is a string array of IDs that
                ' listAuthors_DragDrop can read.
                aryAuthors(lIndex) = CStr(lstItem.Tag)
                lIndex = lIndex + 1
            Next
            DoDragDrop(aryAuthors, DragDropEffects.Move)
        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod())
        End Try
    End Sub
    Private Sub listAuthors_DragDrop(sender As Object, e As DragEventArgs) Handles listAuthors.DragDrop
        Dim astrIDs() As String
        Dim lID As Long
        Dim lIndex As Integer
        Try
            ' The payload is the array of author ID strings offered by the drag source, for
            ' example {"12","40"}, which adds authors 12 and 40 to the current book.
            astrIDs = e.Data.GetData("System.String[]")
            For lIndex = 0 To astrIDs.Length - 1
                lID = CLng(astrIDs(lIndex))
                cBooks.BookByID(CInt(Me.CurrentID)).AddAuthorID(lID)
            Next
            Me.FillAuthorList(Me.CurrentID)
        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod())
        End Try
    End Sub
    Private Sub listAuthors_DragEnter(sender As Object, e As DragEventArgs) Handles listAuthors.DragEnter
        ' The drop is accepted only while the drag began in the all-authors list, the form is
        ' editable and the data is a string array.
        If Me.eDraggingWhat <> DraggingWhatEnum.AllAuthors Then
            e.Effect = DragDropEffects.None
        Else
            If ViewOnly = False And e.Data.GetDataPresent("System.String[]") Then
                e.Effect = DragDropEffects.Copy
            Else
                e.Effect = DragDropEffects.None
            End If
        End If
    End Sub
    Private Sub cmdRemoveSelAuthor_Click(sender As Object, e As EventArgs)
        Dim lstItem As ListViewItem
        For Each lstItem In listAuthors.SelectedItems
            ' Each selected row's Tag is an author ID. After the loop the list is rebuilt once,
            ' not after every removal.
            cBooks.BookByID(CInt(Me.CurrentID)).RemoveAuthorID(CLng(lstItem.Tag))
        Next
        FillAuthorList(Me.CurrentID)
    End Sub
    Private Sub FillAllAuthors()
        ' The old selected indexes are cleared because the virtual list is resized and its rows
        ' may map to different authors.
        colSelectedAuthors.Clear()
        listAllAuthors.VirtualListSize = cAuthors.Count
        ' In virtual mode the list keeps no items, and each row is built on demand by
        ' ListAllAuthors_RetrieveVirtualItem.
        listAllAuthors.VirtualMode = True
        listAllAuthors.Columns(0).Width = listAllAuthors.ClientRectangle.Width
    End Sub
    Private Sub FillAuthorList(BookID As Long)
        Dim lIndex As Integer
        Dim lCount As Integer
        Dim oAuthor As clsAuthor
        Dim oBook As clsBook
        Dim fullNames As String

        fullNames = ""
        oBook = cBooks.BookByID(BookID)
        listAuthors.Items.Clear()
        lCount = oBook.AuthorCount
        ' The book's author indexes start at 1, so the loop runs from 1 to AuthorCount.
        For lIndex = 1 To lCount
            oAuthor = cAuthors.AuthorByID(oBook.AuthorIDByIndex(lIndex))
            ' Only authors with a positive ID are shown, so an ID that finds no author adds no row
            ' and no name.
            If oAuthor.ID > 0 Then
                listAuthors.Items.Add(CStr(oAuthor.ID), oAuthor.LastFirst, "").Tag = oAuthor.ID
                fullNames = fullNames & oAuthor.Fullname & "; "
            End If
        Next
        ' Each name is followed by "; ", so "Ann Lee; Bo Chan; " is cut to "Ann Lee; Bo Chan". If
        ' there are no authors the text stays empty.
        If fullNames.EndsWith("; ") = True Then
            fullNames = fullNames.Substring(0, fullNames.Length - 2)
        End If
        txtAuthors.Text = fullNames.Trim
        listAuthors.Columns(0).Width = listAuthors.ClientRectangle.Width
    End Sub
    Private Sub listAllAuthors_ItemSelectionChanged(sender As Object, e As ListViewItemSelectionChangedEventArgs) Handles listAllAuthors.ItemSelectionChanged
        Dim lIndex As Integer
        Dim strIndex As String
        Try
            lIndex = e.ItemIndex
            strIndex = CStr(lIndex)
            ' colSelectedAuthors is keyed by the row index as a string. Removing the key before
            ' adding it again prevents a duplicate-key error when a row is reselected.
            If Me.colSelectedAuthors.Contains(strIndex) = True Then
                colSelectedAuthors.Remove(strIndex)
            End If
            If e.IsSelected = True Then
                colSelectedAuthors.Add(lIndex, strIndex)
            End If
        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod())
        End Try
    End Sub
    Private Sub ListAllAuthors_RetrieveVirtualItem(sender As Object, e As RetrieveVirtualItemEventArgs) Handles listAllAuthors.RetrieveVirtualItem
        Dim oAuthor As clsAuthor
        Try
            ' Rows start at 0 but author indexes start at 1, so row 0 shows the author at index 1.
            oAuthor = cAuthors.AuthorByIndex(e.ItemIndex + 1)
            e.Item = New ListViewItem(oAuthor.LastFirst)
            e.Item.Tag = oAuthor.ID
        Catch ex As Exception
            ' If the lookup fails, a blank row is returned, because the virtual list needs an item
            ' for every row index.
            e.Item = New ListViewItem("")
        End Try
    End Sub
    Private Sub listAuthors_DoubleClick(sender As Object, e As EventArgs) Handles listAuthors.DoubleClick
        Dim lAuthorID As Long
        Dim frmAuthor As frmAuthor
        If Me.listAuthors.FocusedItem IsNot Nothing Then
            lAuthorID = CLng(Me.listAuthors.FocusedItem.Tag)
            frmAuthor = New frmAuthor
            frmAuthor.EditAuthor(CInt(lAuthorID))
            ' The picked list is rebuilt only when the edit was saved, so a renamed author shows
            ' at once.
            If frmAuthor.Cancelled = False Then
                FillAuthorList(Me.CurrentID)
            End If
        End If
    End Sub
    Private Sub listAllAuthors_SelectedIndexChanged(sender As Object, e As EventArgs) Handles listAllAuthors.SelectedIndexChanged

    End Sub

    Private Sub listAllAuthors_VirtualItemsSelectionRangeChanged(sender As Object, e As ListViewVirtualItemsSelectionRangeChangedEventArgs) Handles listAllAuthors.VirtualItemsSelectionRangeChanged
        ' A range selection does not raise ItemSelectionChanged for each row, so the tracked
        ' indexes are cleared here.
        Me.colSelectedAuthors.Clear()
    End Sub

    Private Sub cmdEdit_Click(sender As Object, e As EventArgs) Handles cmdEdit.Click
        Me.TabControl1.SelectedTab = Me.TabAuthors
    End Sub

    Private Sub cmdClearCategories_Click(sender As Object, e As EventArgs) Handles cmdClearCategories.Click
        cBooks.BookByID(CInt(Me.CurrentID)).RemoveAllCategories()
        ' The category display is reloaded so it shows the now-empty category list.
        LoadBookCategories()
    End Sub

    Private Sub ListCopies_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ListCopies.SelectedIndexChanged
        CheckItem()
    End Sub

    Private Sub txtSubtitle_TextChanged(sender As Object, e As EventArgs) Handles txtSubtitle.TextChanged
    End Sub

    Private Sub cmdNewAuthor_Click(sender As Object, e As EventArgs) Handles cmdNewAuthor.Click
        Dim frmNewAuth As frmAuthor

        On Error GoTo ErrorSection
        frmNewAuth = New frmAuthor
        ' The author form opens again after each saved author and the all-authors list is
        ' refreshed each time, until the user cancels.
        Do
            frmNewAuth.AddAuthor()
            If frmNewAuth.Cancelled = False Then
                FillAllAuthors()
            End If
        Loop Until frmNewAuth.Cancelled = True
        Exit Sub

ErrorSection:
        ' Errors are logged, and Resume Next goes on at the line after the one that failed.
        cLog.AddAction(Err.Description, System.Reflection.MethodBase.GetCurrentMethod())
        Resume Next
    End Sub

    Private Sub lblCopiesLabel_Click(sender As Object, e As EventArgs) Handles lblCopiesLabel.Click

    End Sub
End Class
