' Sets up the barcode-label form and saves its label text. On load it fills the start number from
' the stored "LastBarcode" setting, the label text from a comment file in the database folder, and
' a category list. On exit the label text is written back to that file before the form closes. The
' two setup buttons open the same frmLabelSetup dialog, differing only in the prefix they pass.
Option Strict Off
Option Explicit On

Imports LibLorbetoWin
Imports LibLorbetoWin.Globals
Imports SYRIRA

Friend Class frmBookBarcodes
    Inherits System.Windows.Forms.Form


    Private Sub cmdExit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdExit.Click
        ' Saving before closing carries edits to the next open, where LoadComment reads them back.
        Call SaveComment(Me.txtLabelText.Text)
        Me.Hide()
        ' Processes pending window messages so the hide takes effect before Close runs.
        System.Windows.Forms.Application.DoEvents()
        Me.Close()
    End Sub
    Private Sub cmdPrint0_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _cmdPrint_0.Click
        PrintSimpleLabels()
    End Sub

    Private Sub cmdPrint1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _cmdPrint_1.Click
        PrintSpecificLabels()
    End Sub
    Private Function LoadLastNum() As Integer

        ' Falls back to 500 when no "LastBarcode" setting is stored; the load handler shows this
        ' as the start number.
        LoadLastNum = cSettings.sGet("LastBarcode", 500)

    End Function
    Private Sub SaveLastNum(ByVal LastBarc As Integer)

        ' Uses the same key LoadLastNum reads.
        cSettings.sSet("LastBarcode", LastBarc)
    End Sub
    Private Function LoadComment() As String
        Dim s As String
        Dim s2 As String

        Try

            s2 = IO.Path.Combine(DBFolder, BARCODE_COMMENT_FILE)
            s = ""
            cFile.ReadTextFile(s2, s)

            ' A missing or empty file yields "BookDB", and so does any exception after it is
            ' logged, so a read failure still gives label text.
            If s = "" Then
                s = "BookDB"
            End If

            LoadComment = s
        Catch ex As Exception
            LoadComment = "BookDB"
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
        End Try
    End Function
    Private Function SaveComment(ByVal Comment As String) As Boolean

        Dim thePath As String

        Try
            thePath = IO.Path.Combine(DBFolder, BARCODE_COMMENT_FILE)
            ' Returns True once the write finishes; on an exception it logs and falls through, so
            ' the function returns its default False.
            cFile.WriteTextFile(thePath, Comment, False)
            Return True
        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
        End Try

    End Function
    Private Sub cmdSetup0_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _cmdSetup_0.Click
        ' Any error is logged and Resume Next continues with the following statement, so the
        ' dialog can still open.
        On Error GoTo ErrHandler
        Dim sFile As String
        sFile = IO.Path.Combine(DBFolder, NORMAL_BARCODES_INI)

        Dim newFrm As New frmLabelSetup
        ' This prefix is the only difference from the other setup button, which passes "SBC_".
        newFrm.Prefix = "BBC_"

        newFrm.ShowDialog()

        Exit Sub
ErrHandler:
        cLog.AddAction(Err.Description, System.Reflection.MethodBase.GetCurrentMethod)
        Resume Next
    End Sub

    Private Sub cmdSetup1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _cmdSetup_1.Click
        On Error GoTo ErrHandler
        Dim sFile As String
        sFile = IO.Path.Combine(DBFolder, SPECIAL_BARCODES_INI)

        Dim newFrm As New frmLabelSetup
        newFrm.Prefix = "SBC_"

        newFrm.ShowDialog()

        Exit Sub
ErrHandler:
        cLog.AddAction(Err.Description, System.Reflection.MethodBase.GetCurrentMethod)
        Resume Next
    End Sub

    Private Sub frmBookBarcodes_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

        ' Each failing step is logged and skipped, so the remaining fields, icon and translation
        ' are still set.
        On Error GoTo ErrHandler

        Me.txtPages.Text = 1
        Me.txtStartfrom.Text = LoadLastNum()
        Me.txtLabelText.Text = LoadComment()

        Me.Icon = My.Forms.frmMain.Icon

        LoadCategoriesIntoList()

        ' Index 0 is the "All" entry that LoadCategoriesIntoList always adds first, so it exists
        ' even with no categories.
        cmbCategory.SelectedIndex = 0

        cLang.TranslateForm(Me)

        Exit Sub

ErrHandler:
        cLog.AddAction(Err.Description, System.Reflection.MethodBase.GetCurrentMethod)
        Resume Next
    End Sub
    Private Sub PrintSimpleLabels()

        MsgBox("Not Implemented")

    End Sub
    Private Sub PrintSpecificLabels()
        On Error GoTo ErrHandler

        MsgBox("Not Implemented")

        cSubs.NormalMouse()
        Exit Sub
ErrHandler:
        cSubs.NormalMouse()
    End Sub

    Private Sub PrintLabel(ByRef Across As Short, ByRef Down As Short, ByRef Book As clsBook, ByRef Copy As clsCopy, ByRef Author As clsAuthor, ByVal Category As String, ByVal Containing As String)

        MsgBox("Not Implemented")

    End Sub

    ''' <summary>
    ''' Each combo entry is a ListViewItem shown by its Text, with the category ID kept in Name and
    ''' -1 marking "All".
    ''' </summary>
    Private Sub LoadCategoriesIntoList()
        Dim i As Integer
        Dim l As System.Windows.Forms.ListViewItem

        cmbCategory.Items.Clear()
        cmbCategory.DisplayMember = "Text"

        l = New System.Windows.Forms.ListViewItem(cLang.GetTranslation("All"))
        l.Name = -1
        cmbCategory.Items.Add(l)

        ' Categories are read by 1-based index. The loop stops at the first one whose ID is 0, so
        ' later entries are not listed, and deleted categories are skipped.
        For i = 1 To cCats.Count

            If cCats.CatByIndex(i).ID = 0 Then
                Exit For
            End If

            If Not cCats.CatByIndex(i).Deleted Then
                l = New System.Windows.Forms.ListViewItem()
                l.Text = Trim(cCats.CatByIndex(i).Title)
                l.Name = cCats.CatByIndex(i).ID
                cmbCategory.Items.Add(l)
            End If

        Next i

    End Sub
    Private Sub Label6_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Label6.Click
        cWWW.WebSiteVisit("http://www.barcodesinc.com/free-barcode-font/")
    End Sub

    Private Sub _cmdSetup_1_Click(sender As Object, e As EventArgs) Handles _cmdSetup_1.Click

    End Sub

    Private Sub cmdDefault_Click(sender As Object, e As EventArgs) Handles cmdDefault.Click
        ' Puts the DefaultBarcodeFont value back into the font name box.
        Me.txtFontName.Text = DefaultBarcodeFont
    End Sub
End Class
