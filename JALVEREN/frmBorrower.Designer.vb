<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class frmBorrower
#Region "Windows Form Designer generated code "
    <System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
        MyBase.New()
        'This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub
    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
        Try
            If Disposing Then
                If Not components Is Nothing Then
                    components.Dispose()
                End If
            End If
        Finally
            MyBase.Dispose(Disposing)
        End Try
    End Sub
    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer
    Public ToolTip1 As System.Windows.Forms.ToolTip
    Public WithEvents txtFirstName As System.Windows.Forms.TextBox
    Public WithEvents txtSurname As System.Windows.Forms.TextBox
    Public WithEvents txtClass As System.Windows.Forms.TextBox
    Public WithEvents txtContact As System.Windows.Forms.TextBox
    Public WithEvents txtBarcode As System.Windows.Forms.TextBox
    Public WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents Label3 As System.Windows.Forms.Label
    Public WithEvents Label4 As System.Windows.Forms.Label
    Public WithEvents Label5 As System.Windows.Forms.Label
    Public WithEvents Frame1 As System.Windows.Forms.GroupBox
    Public WithEvents _ListCurr_ColumnHeader_1 As System.Windows.Forms.ColumnHeader
    Public WithEvents _ListCurr_ColumnHeader_2 As System.Windows.Forms.ColumnHeader
    Public WithEvents _ListCurr_ColumnHeader_3 As System.Windows.Forms.ColumnHeader
    Public WithEvents _ListCurr_ColumnHeader_4 As System.Windows.Forms.ColumnHeader
    Public WithEvents ListCurr As System.Windows.Forms.ListView
    Public WithEvents _ListHist_ColumnHeader_1 As System.Windows.Forms.ColumnHeader
    Public WithEvents _ListHist_ColumnHeader_2 As System.Windows.Forms.ColumnHeader
    Public WithEvents ListHist As System.Windows.Forms.ListView
    Public WithEvents lblCurrent As System.Windows.Forms.Label
    Public WithEvents lblPrev As System.Windows.Forms.Label
    Public WithEvents Frame2 As System.Windows.Forms.GroupBox
    Public WithEvents cmdAbort As System.Windows.Forms.Button
    Public WithEvents cmdSave As System.Windows.Forms.Button
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
        Me.Frame1 = New System.Windows.Forms.GroupBox
        Me.txtFirstName = New System.Windows.Forms.TextBox
        Me.txtSurname = New System.Windows.Forms.TextBox
        Me.txtClass = New System.Windows.Forms.TextBox
        Me.txtContact = New System.Windows.Forms.TextBox
        Me.txtBarcode = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Frame2 = New System.Windows.Forms.GroupBox
        Me.ListCurr = New System.Windows.Forms.ListView
        Me._ListCurr_ColumnHeader_1 = New System.Windows.Forms.ColumnHeader
        Me._ListCurr_ColumnHeader_2 = New System.Windows.Forms.ColumnHeader
        Me._ListCurr_ColumnHeader_3 = New System.Windows.Forms.ColumnHeader
        Me._ListCurr_ColumnHeader_4 = New System.Windows.Forms.ColumnHeader
        Me.ListHist = New System.Windows.Forms.ListView
        Me._ListHist_ColumnHeader_1 = New System.Windows.Forms.ColumnHeader
        Me._ListHist_ColumnHeader_2 = New System.Windows.Forms.ColumnHeader
        Me.lblCurrent = New System.Windows.Forms.Label
        Me.lblPrev = New System.Windows.Forms.Label
        Me.cmdAbort = New System.Windows.Forms.Button
        Me.cmdSave = New System.Windows.Forms.Button
        Me.Frame1.SuspendLayout()
        Me.Frame2.SuspendLayout()
        Me.SuspendLayout()
        '
        'Frame1
        '
        Me.Frame1.BackColor = System.Drawing.SystemColors.Control
        Me.Frame1.Controls.Add(Me.txtFirstName)
        Me.Frame1.Controls.Add(Me.txtSurname)
        Me.Frame1.Controls.Add(Me.txtClass)
        Me.Frame1.Controls.Add(Me.txtContact)
        Me.Frame1.Controls.Add(Me.txtBarcode)
        Me.Frame1.Controls.Add(Me.Label1)
        Me.Frame1.Controls.Add(Me.Label2)
        Me.Frame1.Controls.Add(Me.Label3)
        Me.Frame1.Controls.Add(Me.Label4)
        Me.Frame1.Controls.Add(Me.Label5)
        Me.Frame1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.Location = New System.Drawing.Point(8, 4)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame1.Size = New System.Drawing.Size(504, 120)
        Me.Frame1.TabIndex = 3
        Me.Frame1.TabStop = False
        '
        'txtFirstName
        '
        Me.txtFirstName.AcceptsReturn = True
        Me.txtFirstName.BackColor = System.Drawing.SystemColors.Window
        Me.txtFirstName.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtFirstName.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFirstName.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtFirstName.Location = New System.Drawing.Point(12, 16)
        Me.txtFirstName.MaxLength = 0
        Me.txtFirstName.Name = "txtFirstName"
        Me.txtFirstName.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtFirstName.Size = New System.Drawing.Size(180, 23)
        Me.txtFirstName.TabIndex = 0
        '
        'txtSurname
        '
        Me.txtSurname.AcceptsReturn = True
        Me.txtSurname.BackColor = System.Drawing.SystemColors.Window
        Me.txtSurname.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtSurname.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSurname.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtSurname.Location = New System.Drawing.Point(204, 16)
        Me.txtSurname.MaxLength = 0
        Me.txtSurname.Name = "txtSurname"
        Me.txtSurname.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtSurname.Size = New System.Drawing.Size(180, 23)
        Me.txtSurname.TabIndex = 1
        '
        'txtClass
        '
        Me.txtClass.AcceptsReturn = True
        Me.txtClass.BackColor = System.Drawing.SystemColors.Window
        Me.txtClass.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtClass.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtClass.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtClass.Location = New System.Drawing.Point(396, 16)
        Me.txtClass.MaxLength = 0
        Me.txtClass.Name = "txtClass"
        Me.txtClass.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtClass.Size = New System.Drawing.Size(96, 23)
        Me.txtClass.TabIndex = 2
        '
        'txtContact
        '
        Me.txtContact.AcceptsReturn = True
        Me.txtContact.BackColor = System.Drawing.SystemColors.Window
        Me.txtContact.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtContact.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtContact.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtContact.Location = New System.Drawing.Point(12, 66)
        Me.txtContact.MaxLength = 0
        Me.txtContact.Name = "txtContact"
        Me.txtContact.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtContact.Size = New System.Drawing.Size(372, 23)
        Me.txtContact.TabIndex = 3
        '
        'txtBarcode
        '
        Me.txtBarcode.AcceptsReturn = True
        Me.txtBarcode.BackColor = System.Drawing.SystemColors.Window
        Me.txtBarcode.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtBarcode.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBarcode.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtBarcode.Location = New System.Drawing.Point(396, 66)
        Me.txtBarcode.MaxLength = 0
        Me.txtBarcode.Name = "txtBarcode"
        Me.txtBarcode.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtBarcode.Size = New System.Drawing.Size(96, 23)
        Me.txtBarcode.TabIndex = 4
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(12, 42)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(180, 17)
        Me.Label1.TabIndex = 5
        Me.Label1.Text = "First Name"
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(204, 42)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(180, 17)
        Me.Label2.TabIndex = 6
        Me.Label2.Text = "Surname"
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(396, 42)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(96, 17)
        Me.Label3.TabIndex = 7
        Me.Label3.Text = "Class"
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(12, 92)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(372, 17)
        Me.Label4.TabIndex = 8
        Me.Label4.Text = "Contact"
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.SystemColors.Control
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(396, 92)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5.Size = New System.Drawing.Size(96, 17)
        Me.Label5.TabIndex = 9
        Me.Label5.Text = "Barcode"
        '
        'Frame2
        '
        Me.Frame2.BackColor = System.Drawing.SystemColors.Control
        Me.Frame2.Controls.Add(Me.ListCurr)
        Me.Frame2.Controls.Add(Me.ListHist)
        Me.Frame2.Controls.Add(Me.lblCurrent)
        Me.Frame2.Controls.Add(Me.lblPrev)
        Me.Frame2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame2.Location = New System.Drawing.Point(8, 128)
        Me.Frame2.Name = "Frame2"
        Me.Frame2.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame2.Size = New System.Drawing.Size(504, 244)
        Me.Frame2.TabIndex = 4
        Me.Frame2.TabStop = False
        Me.Frame2.Text = "Loans"
        '
        'lblCurrent
        '
        Me.lblCurrent.BackColor = System.Drawing.SystemColors.Control
        Me.lblCurrent.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblCurrent.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCurrent.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblCurrent.Location = New System.Drawing.Point(10, 18)
        Me.lblCurrent.Name = "lblCurrent"
        Me.lblCurrent.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblCurrent.Size = New System.Drawing.Size(300, 17)
        Me.lblCurrent.TabIndex = 2
        Me.lblCurrent.Text = "Current loans"
        '
        'ListCurr
        '
        Me.ListCurr.BackColor = System.Drawing.SystemColors.Window
        Me.ListCurr.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me._ListCurr_ColumnHeader_1, Me._ListCurr_ColumnHeader_2, Me._ListCurr_ColumnHeader_3, Me._ListCurr_ColumnHeader_4})
        Me.ListCurr.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ListCurr.ForeColor = System.Drawing.SystemColors.WindowText
        Me.ListCurr.FullRowSelect = True
        Me.ListCurr.HideSelection = False
        Me.ListCurr.Location = New System.Drawing.Point(10, 36)
        Me.ListCurr.Name = "ListCurr"
        Me.ListCurr.Size = New System.Drawing.Size(484, 90)
        Me.ListCurr.TabIndex = 0
        Me.ListCurr.TabStop = False
        Me.ListCurr.UseCompatibleStateImageBehavior = False
        Me.ListCurr.View = System.Windows.Forms.View.Details
        '
        '_ListCurr_ColumnHeader_1
        '
        Me._ListCurr_ColumnHeader_1.Text = "Title"
        Me._ListCurr_ColumnHeader_1.Width = 170
        '
        '_ListCurr_ColumnHeader_2
        '
        Me._ListCurr_ColumnHeader_2.Text = "Date Lent"
        Me._ListCurr_ColumnHeader_2.Width = 80
        '
        '_ListCurr_ColumnHeader_3
        '
        Me._ListCurr_ColumnHeader_3.Text = "Date Due"
        Me._ListCurr_ColumnHeader_3.Width = 80
        '
        '_ListCurr_ColumnHeader_4
        '
        Me._ListCurr_ColumnHeader_4.Text = "Barcode"
        Me._ListCurr_ColumnHeader_4.Width = 80
        '
        'lblPrev
        '
        Me.lblPrev.BackColor = System.Drawing.SystemColors.Control
        Me.lblPrev.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblPrev.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPrev.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblPrev.Location = New System.Drawing.Point(10, 132)
        Me.lblPrev.Name = "lblPrev"
        Me.lblPrev.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblPrev.Size = New System.Drawing.Size(300, 17)
        Me.lblPrev.TabIndex = 3
        Me.lblPrev.Text = "Previous loans"
        '
        'ListHist
        '
        Me.ListHist.BackColor = System.Drawing.SystemColors.Window
        Me.ListHist.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me._ListHist_ColumnHeader_1, Me._ListHist_ColumnHeader_2})
        Me.ListHist.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ListHist.ForeColor = System.Drawing.SystemColors.WindowText
        Me.ListHist.FullRowSelect = True
        Me.ListHist.HideSelection = False
        Me.ListHist.Location = New System.Drawing.Point(10, 150)
        Me.ListHist.Name = "ListHist"
        Me.ListHist.Size = New System.Drawing.Size(484, 84)
        Me.ListHist.TabIndex = 1
        Me.ListHist.TabStop = False
        Me.ListHist.UseCompatibleStateImageBehavior = False
        Me.ListHist.View = System.Windows.Forms.View.Details
        '
        '_ListHist_ColumnHeader_1
        '
        Me._ListHist_ColumnHeader_1.Text = "Title"
        Me._ListHist_ColumnHeader_1.Width = 260
        '
        '_ListHist_ColumnHeader_2
        '
        Me._ListHist_ColumnHeader_2.Text = "Date Returned"
        Me._ListHist_ColumnHeader_2.Width = 120
        '
        'cmdAbort
        '
        Me.cmdAbort.BackColor = System.Drawing.SystemColors.Control
        Me.cmdAbort.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdAbort.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdAbort.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdAbort.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdAbort.Location = New System.Drawing.Point(15, 380)
        Me.cmdAbort.Name = "cmdAbort"
        Me.cmdAbort.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdAbort.Size = New System.Drawing.Size(81, 33)
        Me.cmdAbort.TabIndex = 1
        Me.cmdAbort.TabStop = False
        Me.cmdAbort.Text = "Cancel"
        Me.cmdAbort.UseVisualStyleBackColor = True
        '
        'cmdSave
        '
        Me.cmdSave.BackColor = System.Drawing.SystemColors.Control
        Me.cmdSave.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdSave.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSave.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdSave.Location = New System.Drawing.Point(431, 380)
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdSave.Size = New System.Drawing.Size(81, 33)
        Me.cmdSave.TabIndex = 2
        Me.cmdSave.TabStop = False
        Me.cmdSave.Text = "Save"
        Me.cmdSave.UseVisualStyleBackColor = True
        '
        'frmBorrower
        '
        Me.AcceptButton = Me.cmdSave
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.CancelButton = Me.cmdAbort
        Me.ClientSize = New System.Drawing.Size(520, 423)
        Me.Controls.Add(Me.Frame1)
        Me.Controls.Add(Me.Frame2)
        Me.Controls.Add(Me.cmdAbort)
        Me.Controls.Add(Me.cmdSave)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Location = New System.Drawing.Point(3, 22)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmBorrower"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Borrower Record"
        Me.Frame1.ResumeLayout(False)
        Me.Frame1.PerformLayout()
        Me.Frame2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
#End Region 
End Class
