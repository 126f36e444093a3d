Imports SYRIRA
Partial Public Class frmLocations

    ' Code to add 30 location customisation feature.

    Dim txtLocation() As TextBox
    Dim lblLocation() As Label

    Public Sub New()

        MyBase.New()

        InitializeComponent()

        ReDim txtLocation(29), lblLocation(29)

        Dim i As Integer

        Dim t As TextBox
        Dim l As Label

        Dim lcnt As Integer

        ' Populate 30 boxes in a wierd way:
        lcnt = 0
        For x = 0 To 2

            For i = 1 To 10

                l = New Label

                With l
                    .Text = lcnt + 1 & ":"
                    .TextAlign = ContentAlignment.MiddleRight
                    .Size = New Size(20, 23)
                    .Parent = Me
                End With

                lblLocation(lcnt) = l

                t = New TextBox

                With t
                    .Size = New Size(154, 23)
                    .TextAlign = HorizontalAlignment.Left
                    ' Tab order follows lcnt, so it runs down each column before moving to the
                    ' next.
                    .TabIndex = lcnt
                    .Parent = Me
                End With

                txtLocation(lcnt) = t

                ' Each column is a 20-wide label plus a 154-wide box, so columns step 174. Column
                ' 1's label sits at 199 and its box at 219.
                t.Left = 25 + (x * (t.Width + l.Width)) + l.Width
                ' Rows start at i = 1, so the first row sits one row height below the 25 margin.
                t.Top = 25 + (i * t.Height)
                l.Top = t.Top
                l.Left = 25 + (x * (t.Width + l.Width))

                lcnt = lcnt + 1

            Next i

        Next x

        ' The form was scaled to its font before the boxes were placed, so it is fitted to them here.
        cmdOK.Top = t.Bottom + 10
        cmdCancel.Top = cmdOK.Top
        Me.ClientSize = New Size(t.Right + 25, cmdOK.Bottom + 10)

    End Sub

    ' Code to add 30 location customisation feature.

    Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click

        Me.Hide()
        Application.DoEvents()


    End Sub

    Private Sub cmdOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOK.Click
        For i = 0 To 29
            Dim l As clsLocation
            ' Tag holds the ID set in Load, so OK finds each location by ID, not by position.
            l = cLocations.ByID(txtLocation(i).Tag)
            l.Title = txtLocation(i).Text
        Next i
        Me.Hide()

    End Sub

    ' Mono closes the form OK or Cancel hid as a user close, and enables the caller again only with a result.
    Private Sub frmLocations_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles Me.FormClosing
        If e.CloseReason = CloseReason.UserClosing And Not Visible Then DialogResult = DialogResult.Cancel
    End Sub

    Private Sub frmLocations_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Me.Icon = My.Resources.BookDB3
        LibLorbetoWin.Globals.modGlobals.cLang.TranslateForm(Me)

        ' Location indexes run 1 to 30 while the boxes run 0 to 29.
        For i = 0 To 29
            'get the locations by their index position... then get their ids
            txtLocation(i).Text = cLocations.ByIndex(i + 1).Title
            txtLocation(i).Tag = cLocations.ByIndex(i + 1).ID
        Next i

    End Sub

End Class
