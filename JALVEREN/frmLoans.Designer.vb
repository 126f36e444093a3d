<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class frmLoans
    Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
        InitializeComponent()
	End Sub
    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
        If Disposing Then
            If Not components Is Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(Disposing)
    End Sub
	'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer
	Public ToolTip1 As System.Windows.Forms.ToolTip
    Public WithEvents cmdExit As System.Windows.Forms.Button
    Public WithEvents cmdAddAll As System.Windows.Forms.Button
    Public WithEvents cmdReturn As System.Windows.Forms.Button
    Public WithEvents Label7 As System.Windows.Forms.Label
    Public WithEvents FrameItems As System.Windows.Forms.GroupBox
    Public WithEvents cmdItems As System.Windows.Forms.Button
    Public WithEvents cmdClearList As System.Windows.Forms.Button
    Public WithEvents cmdRemoveSelected As System.Windows.Forms.Button
    Public WithEvents cmdCancel As System.Windows.Forms.Button
    Public WithEvents _ListView1_ColumnHeader_1 As System.Windows.Forms.ColumnHeader
    Public WithEvents _ListView1_ColumnHeader_2 As System.Windows.Forms.ColumnHeader
    Public WithEvents _ListView1_ColumnHeader_3 As System.Windows.Forms.ColumnHeader
    Public WithEvents _ListView1_ColumnHeader_4 As System.Windows.Forms.ColumnHeader
    Public WithEvents _ListView1_ColumnHeader_5 As System.Windows.Forms.ColumnHeader
    Public WithEvents ListView1 As System.Windows.Forms.ListView
    Public WithEvents cmdChangeBorr As System.Windows.Forms.Button
    Public WithEvents cmdEnter As System.Windows.Forms.Button
    Public WithEvents txtCopyID As System.Windows.Forms.TextBox
    Public WithEvents lblErr As System.Windows.Forms.Label
    Public WithEvents Label6 As System.Windows.Forms.Label
    Public WithEvents lblScanBorrower As System.Windows.Forms.Label
    Public WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents lblBorrowerName As System.Windows.Forms.Label
    Public WithEvents lblBorrowerID As System.Windows.Forms.Label
    Public WithEvents Label4 As System.Windows.Forms.Label
    Public WithEvents FrameLoans As System.Windows.Forms.GroupBox
    Public WithEvents cmdIN As System.Windows.Forms.Button
    Public WithEvents cmdOUT As System.Windows.Forms.Button
    Public WithEvents FrameMain As System.Windows.Forms.GroupBox
    Public WithEvents cmdEnterBorrID As System.Windows.Forms.Button
    Public WithEvents cmdPickBorr As System.Windows.Forms.Button
    Public WithEvents txtBorrowerID As System.Windows.Forms.TextBox
    Public WithEvents lblNameErr As System.Windows.Forms.Label
    Public WithEvents Label5 As System.Windows.Forms.Label
    Public WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents FrameBorr As System.Windows.Forms.GroupBox
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
        Me.cmdItems = New System.Windows.Forms.Button()
        Me.cmdClearList = New System.Windows.Forms.Button()
        Me.cmdRemoveSelected = New System.Windows.Forms.Button()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.cmdExit = New System.Windows.Forms.Button()
        Me.FrameItems = New System.Windows.Forms.GroupBox()
        Me.ListCurr = New System.Windows.Forms.ListView()
        Me.cmdAddAll = New System.Windows.Forms.Button()
        Me.cmdReturn = New System.Windows.Forms.Button()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.FrameLoans = New System.Windows.Forms.GroupBox()
        Me.ListView1 = New System.Windows.Forms.ListView()
        Me._ListView1_ColumnHeader_1 = New System.Windows.Forms.ColumnHeader()
        Me._ListView1_ColumnHeader_2 = New System.Windows.Forms.ColumnHeader()
        Me._ListView1_ColumnHeader_3 = New System.Windows.Forms.ColumnHeader()
        Me._ListView1_ColumnHeader_4 = New System.Windows.Forms.ColumnHeader()
        Me._ListView1_ColumnHeader_5 = New System.Windows.Forms.ColumnHeader()
        Me.cmdChangeBorr = New System.Windows.Forms.Button()
        Me.cmdEnter = New System.Windows.Forms.Button()
        Me.txtCopyID = New System.Windows.Forms.TextBox()
        Me.lblErr = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.lblScanBorrower = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lblBorrowerName = New System.Windows.Forms.Label()
        Me.lblBorrowerID = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.FrameMain = New System.Windows.Forms.GroupBox()
        Me.cmdIN = New System.Windows.Forms.Button()
        Me.cmdOUT = New System.Windows.Forms.Button()
        Me.FrameBorr = New System.Windows.Forms.GroupBox()
        Me.cmdEnterBorrID = New System.Windows.Forms.Button()
        Me.cmdPickBorr = New System.Windows.Forms.Button()
        Me.txtBorrowerID = New System.Windows.Forms.TextBox()
        Me.lblNameErr = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.FrameItems.SuspendLayout()
        Me.FrameLoans.SuspendLayout()
        Me.FrameMain.SuspendLayout()
        Me.FrameBorr.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmdItems
        '
        Me.cmdItems.Anchor = CType(System.Windows.Forms.AnchorStyles.Bottom, System.Windows.Forms.AnchorStyles)
        Me.cmdItems.BackColor = System.Drawing.SystemColors.Control
        Me.cmdItems.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdItems.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdItems.Location = New System.Drawing.Point(197, 466)
        Me.cmdItems.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.cmdItems.Name = "cmdItems"
        Me.cmdItems.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdItems.Size = New System.Drawing.Size(157, 35)
        Me.cmdItems.TabIndex = 25
        Me.cmdItems.TabStop = False
        Me.cmdItems.Text = "Display items"
        Me.ToolTip1.SetToolTip(Me.cmdItems, "Show this borrower's current item list")
        Me.cmdItems.UseVisualStyleBackColor = True
        '
        'cmdClearList
        '
        Me.cmdClearList.Anchor = CType(System.Windows.Forms.AnchorStyles.Bottom, System.Windows.Forms.AnchorStyles)
        Me.cmdClearList.BackColor = System.Drawing.SystemColors.Control
        Me.cmdClearList.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdClearList.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdClearList.Location = New System.Drawing.Point(373, 466)
        Me.cmdClearList.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.cmdClearList.Name = "cmdClearList"
        Me.cmdClearList.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdClearList.Size = New System.Drawing.Size(153, 35)
        Me.cmdClearList.TabIndex = 24
        Me.cmdClearList.TabStop = False
        Me.cmdClearList.Text = "F11 - Clear List"
        Me.ToolTip1.SetToolTip(Me.cmdClearList, "Clears all scanned books from the list")
        Me.cmdClearList.UseVisualStyleBackColor = True
        '
        'cmdRemoveSelected
        '
        Me.cmdRemoveSelected.Anchor = CType(System.Windows.Forms.AnchorStyles.Bottom, System.Windows.Forms.AnchorStyles)
        Me.cmdRemoveSelected.BackColor = System.Drawing.SystemColors.Control
        Me.cmdRemoveSelected.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdRemoveSelected.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdRemoveSelected.Location = New System.Drawing.Point(13, 466)
        Me.cmdRemoveSelected.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.cmdRemoveSelected.Name = "cmdRemoveSelected"
        Me.cmdRemoveSelected.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdRemoveSelected.Size = New System.Drawing.Size(161, 35)
        Me.cmdRemoveSelected.TabIndex = 23
        Me.cmdRemoveSelected.TabStop = False
        Me.cmdRemoveSelected.Text = "Remove Selected"
        Me.ToolTip1.SetToolTip(Me.cmdRemoveSelected, "Clears all scanned books from the list")
        Me.cmdRemoveSelected.UseVisualStyleBackColor = True
        '
        'cmdCancel
        '
        Me.cmdCancel.Anchor = CType(System.Windows.Forms.AnchorStyles.Bottom, System.Windows.Forms.AnchorStyles)
        Me.cmdCancel.BackColor = System.Drawing.SystemColors.Control
        Me.cmdCancel.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdCancel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdCancel.Location = New System.Drawing.Point(574, 466)
        Me.cmdCancel.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdCancel.Size = New System.Drawing.Size(118, 35)
        Me.cmdCancel.TabIndex = 22
        Me.cmdCancel.TabStop = False
        Me.cmdCancel.Text = "F9 - Cancel"
        Me.ToolTip1.SetToolTip(Me.cmdCancel, "Takes you back to the Book In/Book Out menu")
        Me.cmdCancel.UseVisualStyleBackColor = True
        '
        'cmdExit
        '
        Me.cmdExit.Anchor = CType(System.Windows.Forms.AnchorStyles.Bottom, System.Windows.Forms.AnchorStyles)
        Me.cmdExit.BackColor = System.Drawing.SystemColors.Control
        Me.cmdExit.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdExit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdExit.Location = New System.Drawing.Point(318, 549)
        Me.cmdExit.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.cmdExit.Name = "cmdExit"
        Me.cmdExit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdExit.Size = New System.Drawing.Size(98, 35)
        Me.cmdExit.TabIndex = 0
        Me.cmdExit.TabStop = False
        Me.cmdExit.Text = "F12 - Exit"
        Me.cmdExit.UseVisualStyleBackColor = True
        '
        'FrameItems
        '
        Me.FrameItems.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.FrameItems.BackColor = System.Drawing.SystemColors.Control
        Me.FrameItems.Controls.Add(Me.ListCurr)
        Me.FrameItems.Controls.Add(Me.cmdAddAll)
        Me.FrameItems.Controls.Add(Me.cmdReturn)
        Me.FrameItems.Controls.Add(Me.Label7)
        Me.FrameItems.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FrameItems.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FrameItems.Location = New System.Drawing.Point(12, 9)
        Me.FrameItems.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.FrameItems.Name = "FrameItems"
        Me.FrameItems.Padding = New System.Windows.Forms.Padding(0)
        Me.FrameItems.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FrameItems.Size = New System.Drawing.Size(706, 519)
        Me.FrameItems.TabIndex = 26
        Me.FrameItems.TabStop = False
        Me.FrameItems.Visible = False
        '
        'ListCurr
        '
        Me.ListCurr.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ListCurr.HideSelection = False
        Me.ListCurr.Location = New System.Drawing.Point(37, 74)
        Me.ListCurr.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.ListCurr.Name = "ListCurr"
        Me.ListCurr.Size = New System.Drawing.Size(629, 372)
        Me.ListCurr.TabIndex = 31
        Me.ListCurr.UseCompatibleStateImageBehavior = False
        '
        'cmdAddAll
        '
        Me.cmdAddAll.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdAddAll.BackColor = System.Drawing.SystemColors.Control
        Me.cmdAddAll.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdAddAll.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdAddAll.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdAddAll.Location = New System.Drawing.Point(22, 471)
        Me.cmdAddAll.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.cmdAddAll.Name = "cmdAddAll"
        Me.cmdAddAll.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdAddAll.Size = New System.Drawing.Size(76, 33)
        Me.cmdAddAll.TabIndex = 30
        Me.cmdAddAll.Text = "Add All"
        Me.cmdAddAll.UseVisualStyleBackColor = True
        '
        'cmdReturn
        '
        Me.cmdReturn.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdReturn.BackColor = System.Drawing.SystemColors.Control
        Me.cmdReturn.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdReturn.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdReturn.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdReturn.Location = New System.Drawing.Point(609, 471)
        Me.cmdReturn.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.cmdReturn.Name = "cmdReturn"
        Me.cmdReturn.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdReturn.Size = New System.Drawing.Size(76, 33)
        Me.cmdReturn.TabIndex = 27
        Me.cmdReturn.Text = "Return"
        Me.cmdReturn.UseVisualStyleBackColor = True
        '
        'Label7
        '
        Me.Label7.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label7.BackColor = System.Drawing.SystemColors.Control
        Me.Label7.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label7.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(34, 30)
        Me.Label7.Name = "Label7"
        Me.Label7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label7.Size = New System.Drawing.Size(633, 28)
        Me.Label7.TabIndex = 29
        Me.Label7.Text = "Double-click an item to add it to the scanning list."
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'FrameLoans
        '
        Me.FrameLoans.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.FrameLoans.BackColor = System.Drawing.SystemColors.Control
        Me.FrameLoans.Controls.Add(Me.cmdItems)
        Me.FrameLoans.Controls.Add(Me.cmdClearList)
        Me.FrameLoans.Controls.Add(Me.cmdRemoveSelected)
        Me.FrameLoans.Controls.Add(Me.cmdCancel)
        Me.FrameLoans.Controls.Add(Me.ListView1)
        Me.FrameLoans.Controls.Add(Me.cmdChangeBorr)
        Me.FrameLoans.Controls.Add(Me.cmdEnter)
        Me.FrameLoans.Controls.Add(Me.txtCopyID)
        Me.FrameLoans.Controls.Add(Me.lblErr)
        Me.FrameLoans.Controls.Add(Me.Label6)
        Me.FrameLoans.Controls.Add(Me.lblScanBorrower)
        Me.FrameLoans.Controls.Add(Me.Label1)
        Me.FrameLoans.Controls.Add(Me.lblBorrowerName)
        Me.FrameLoans.Controls.Add(Me.lblBorrowerID)
        Me.FrameLoans.Controls.Add(Me.Label4)
        Me.FrameLoans.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FrameLoans.Location = New System.Drawing.Point(15, 9)
        Me.FrameLoans.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.FrameLoans.Name = "FrameLoans"
        Me.FrameLoans.Padding = New System.Windows.Forms.Padding(0)
        Me.FrameLoans.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FrameLoans.Size = New System.Drawing.Size(701, 516)
        Me.FrameLoans.TabIndex = 9
        Me.FrameLoans.TabStop = False
        Me.FrameLoans.Visible = False
        '
        'ListView1
        '
        Me.ListView1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ListView1.BackColor = System.Drawing.SystemColors.Window
        Me.ListView1.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me._ListView1_ColumnHeader_1, Me._ListView1_ColumnHeader_2, Me._ListView1_ColumnHeader_3, Me._ListView1_ColumnHeader_4, Me._ListView1_ColumnHeader_5})
        Me.ListView1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.ListView1.FullRowSelect = True
        Me.ListView1.HideSelection = False
        Me.ListView1.Location = New System.Drawing.Point(13, 186)
        Me.ListView1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.ListView1.Name = "ListView1"
        Me.ListView1.Size = New System.Drawing.Size(678, 258)
        Me.ListView1.TabIndex = 21
        Me.ListView1.UseCompatibleStateImageBehavior = False
        Me.ListView1.View = System.Windows.Forms.View.Details
        '
        '_ListView1_ColumnHeader_1
        '
        Me._ListView1_ColumnHeader_1.Text = "Title"
        Me._ListView1_ColumnHeader_1.Width = 271
        '
        '_ListView1_ColumnHeader_2
        '
        Me._ListView1_ColumnHeader_2.Text = "ID"
        Me._ListView1_ColumnHeader_2.Width = 106
        '
        '_ListView1_ColumnHeader_3
        '
        Me._ListView1_ColumnHeader_3.Text = "CopyID"
        Me._ListView1_ColumnHeader_3.Width = 106
        '
        '_ListView1_ColumnHeader_4
        '
        Me._ListView1_ColumnHeader_4.Text = "On Loan"
        Me._ListView1_ColumnHeader_4.Width = 59
        '
        '_ListView1_ColumnHeader_5
        '
        Me._ListView1_ColumnHeader_5.Text = "Lent To"
        Me._ListView1_ColumnHeader_5.Width = 142
        '
        'cmdChangeBorr
        '
        Me.cmdChangeBorr.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.cmdChangeBorr.BackColor = System.Drawing.SystemColors.Control
        Me.cmdChangeBorr.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdChangeBorr.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdChangeBorr.Location = New System.Drawing.Point(428, 53)
        Me.cmdChangeBorr.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.cmdChangeBorr.Name = "cmdChangeBorr"
        Me.cmdChangeBorr.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdChangeBorr.Size = New System.Drawing.Size(91, 33)
        Me.cmdChangeBorr.TabIndex = 20
        Me.cmdChangeBorr.TabStop = False
        Me.cmdChangeBorr.Text = "Change"
        Me.cmdChangeBorr.UseVisualStyleBackColor = True
        '
        'cmdEnter
        '
        Me.cmdEnter.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.cmdEnter.BackColor = System.Drawing.SystemColors.Control
        Me.cmdEnter.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdEnter.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdEnter.Location = New System.Drawing.Point(600, 134)
        Me.cmdEnter.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.cmdEnter.Name = "cmdEnter"
        Me.cmdEnter.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdEnter.Size = New System.Drawing.Size(73, 29)
        Me.cmdEnter.TabIndex = 18
        Me.cmdEnter.TabStop = False
        Me.cmdEnter.Text = "Enter"
        Me.cmdEnter.UseVisualStyleBackColor = True
        '
        'txtCopyID
        '
        Me.txtCopyID.AcceptsReturn = True
        Me.txtCopyID.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.txtCopyID.BackColor = System.Drawing.SystemColors.Window
        Me.txtCopyID.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtCopyID.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtCopyID.Location = New System.Drawing.Point(439, 138)
        Me.txtCopyID.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtCopyID.MaxLength = 0
        Me.txtCopyID.Name = "txtCopyID"
        Me.txtCopyID.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtCopyID.Size = New System.Drawing.Size(144, 25)
        Me.txtCopyID.TabIndex = 16
        '
        'lblErr
        '
        Me.lblErr.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.lblErr.BackColor = System.Drawing.SystemColors.Control
        Me.lblErr.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblErr.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblErr.Location = New System.Drawing.Point(159, 95)
        Me.lblErr.Name = "lblErr"
        Me.lblErr.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblErr.Size = New System.Drawing.Size(139, 24)
        Me.lblErr.TabIndex = 31
        Me.lblErr.Text = "Unknown ID"
        Me.lblErr.Visible = False
        '
        'Label6
        '
        Me.Label6.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Label6.BackColor = System.Drawing.SystemColors.Control
        Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(127, 141)
        Me.Label6.Name = "Label6"
        Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label6.Size = New System.Drawing.Size(274, 28)
        Me.Label6.TabIndex = 17
        Me.Label6.Text = "Enter or scan the book barcode:"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblScanBorrower
        '
        Me.lblScanBorrower.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.lblScanBorrower.BackColor = System.Drawing.SystemColors.Control
        Me.lblScanBorrower.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblScanBorrower.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold)
        Me.lblScanBorrower.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblScanBorrower.Location = New System.Drawing.Point(27, 19)
        Me.lblScanBorrower.Name = "lblScanBorrower"
        Me.lblScanBorrower.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblScanBorrower.Size = New System.Drawing.Size(647, 26)
        Me.lblScanBorrower.TabIndex = 15
        Me.lblScanBorrower.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label1
        '
        Me.Label1.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(36, 60)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(101, 22)
        Me.Label1.TabIndex = 14
        Me.Label1.Text = "Borrower:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblBorrowerName
        '
        Me.lblBorrowerName.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.lblBorrowerName.BackColor = System.Drawing.SystemColors.Control
        Me.lblBorrowerName.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblBorrowerName.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblBorrowerName.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblBorrowerName.Location = New System.Drawing.Point(149, 56)
        Me.lblBorrowerName.Name = "lblBorrowerName"
        Me.lblBorrowerName.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblBorrowerName.Size = New System.Drawing.Size(267, 27)
        Me.lblBorrowerName.TabIndex = 13
        '
        'lblBorrowerID
        '
        Me.lblBorrowerID.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.lblBorrowerID.BackColor = System.Drawing.SystemColors.Control
        Me.lblBorrowerID.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblBorrowerID.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblBorrowerID.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblBorrowerID.Location = New System.Drawing.Point(579, 60)
        Me.lblBorrowerID.Name = "lblBorrowerID"
        Me.lblBorrowerID.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblBorrowerID.Size = New System.Drawing.Size(94, 27)
        Me.lblBorrowerID.TabIndex = 11
        Me.lblBorrowerID.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.lblBorrowerID.Visible = False
        '
        'Label4
        '
        Me.Label4.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(527, 61)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(44, 22)
        Me.Label4.TabIndex = 10
        Me.Label4.Text = "ID:"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.Label4.Visible = False
        '
        'FrameMain
        '
        Me.FrameMain.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.FrameMain.BackColor = System.Drawing.SystemColors.Control
        Me.FrameMain.Controls.Add(Me.cmdIN)
        Me.FrameMain.Controls.Add(Me.cmdOUT)
        Me.FrameMain.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FrameMain.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FrameMain.Location = New System.Drawing.Point(19, 19)
        Me.FrameMain.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.FrameMain.Name = "FrameMain"
        Me.FrameMain.Padding = New System.Windows.Forms.Padding(0)
        Me.FrameMain.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FrameMain.Size = New System.Drawing.Size(698, 505)
        Me.FrameMain.TabIndex = 1
        Me.FrameMain.TabStop = False
        '
        'cmdIN
        '
        Me.cmdIN.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.cmdIN.BackColor = System.Drawing.SystemColors.Control
        Me.cmdIN.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdIN.Font = New System.Drawing.Font("Arial", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdIN.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdIN.Location = New System.Drawing.Point(164, 279)
        Me.cmdIN.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.cmdIN.Name = "cmdIN"
        Me.cmdIN.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdIN.Size = New System.Drawing.Size(358, 68)
        Me.cmdIN.TabIndex = 3
        Me.cmdIN.Text = "F8 - Book IN"
        Me.cmdIN.UseVisualStyleBackColor = True
        '
        'cmdOUT
        '
        Me.cmdOUT.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.cmdOUT.BackColor = System.Drawing.SystemColors.Control
        Me.cmdOUT.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdOUT.Font = New System.Drawing.Font("Arial", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdOUT.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdOUT.Location = New System.Drawing.Point(164, 148)
        Me.cmdOUT.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.cmdOUT.Name = "cmdOUT"
        Me.cmdOUT.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdOUT.Size = New System.Drawing.Size(358, 68)
        Me.cmdOUT.TabIndex = 2
        Me.cmdOUT.Text = "F4 - Book OUT"
        Me.cmdOUT.UseVisualStyleBackColor = True
        '
        'FrameBorr
        '
        Me.FrameBorr.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.FrameBorr.BackColor = System.Drawing.SystemColors.Control
        Me.FrameBorr.Controls.Add(Me.cmdEnterBorrID)
        Me.FrameBorr.Controls.Add(Me.cmdPickBorr)
        Me.FrameBorr.Controls.Add(Me.txtBorrowerID)
        Me.FrameBorr.Controls.Add(Me.lblNameErr)
        Me.FrameBorr.Controls.Add(Me.Label5)
        Me.FrameBorr.Controls.Add(Me.Label2)
        Me.FrameBorr.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FrameBorr.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FrameBorr.Location = New System.Drawing.Point(15, 19)
        Me.FrameBorr.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.FrameBorr.Name = "FrameBorr"
        Me.FrameBorr.Padding = New System.Windows.Forms.Padding(0)
        Me.FrameBorr.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FrameBorr.Size = New System.Drawing.Size(701, 505)
        Me.FrameBorr.TabIndex = 4
        Me.FrameBorr.TabStop = False
        Me.FrameBorr.Visible = False
        '
        'cmdEnterBorrID
        '
        Me.cmdEnterBorrID.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.cmdEnterBorrID.BackColor = System.Drawing.SystemColors.Control
        Me.cmdEnterBorrID.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdEnterBorrID.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdEnterBorrID.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdEnterBorrID.Location = New System.Drawing.Point(497, 180)
        Me.cmdEnterBorrID.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.cmdEnterBorrID.Name = "cmdEnterBorrID"
        Me.cmdEnterBorrID.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdEnterBorrID.Size = New System.Drawing.Size(73, 36)
        Me.cmdEnterBorrID.TabIndex = 19
        Me.cmdEnterBorrID.TabStop = False
        Me.cmdEnterBorrID.Text = "Enter"
        Me.cmdEnterBorrID.UseVisualStyleBackColor = True
        '
        'cmdPickBorr
        '
        Me.cmdPickBorr.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.cmdPickBorr.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPickBorr.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdPickBorr.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPickBorr.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPickBorr.Location = New System.Drawing.Point(323, 268)
        Me.cmdPickBorr.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.cmdPickBorr.Name = "cmdPickBorr"
        Me.cmdPickBorr.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdPickBorr.Size = New System.Drawing.Size(247, 44)
        Me.cmdPickBorr.TabIndex = 8
        Me.cmdPickBorr.TabStop = False
        Me.cmdPickBorr.Text = "F4 - Select"
        Me.cmdPickBorr.UseVisualStyleBackColor = True
        '
        'txtBorrowerID
        '
        Me.txtBorrowerID.AcceptsReturn = True
        Me.txtBorrowerID.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.txtBorrowerID.BackColor = System.Drawing.SystemColors.Window
        Me.txtBorrowerID.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtBorrowerID.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBorrowerID.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtBorrowerID.Location = New System.Drawing.Point(302, 177)
        Me.txtBorrowerID.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtBorrowerID.MaxLength = 0
        Me.txtBorrowerID.Name = "txtBorrowerID"
        Me.txtBorrowerID.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtBorrowerID.Size = New System.Drawing.Size(187, 26)
        Me.txtBorrowerID.TabIndex = 5
        '
        'lblNameErr
        '
        Me.lblNameErr.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.lblNameErr.BackColor = System.Drawing.SystemColors.Control
        Me.lblNameErr.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblNameErr.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNameErr.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblNameErr.Location = New System.Drawing.Point(301, 217)
        Me.lblNameErr.Name = "lblNameErr"
        Me.lblNameErr.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblNameErr.Size = New System.Drawing.Size(98, 28)
        Me.lblNameErr.TabIndex = 32
        Me.lblNameErr.Text = "Unknown ID"
        Me.lblNameErr.Visible = False
        '
        'Label5
        '
        Me.Label5.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.Label5.BackColor = System.Drawing.SystemColors.Control
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(94, 268)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5.Size = New System.Drawing.Size(195, 44)
        Me.Label5.TabIndex = 7
        Me.Label5.Text = "You may also pick the borrower from a list:"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label2
        '
        Me.Label2.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(146, 177)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(143, 47)
        Me.Label2.TabIndex = 6
        Me.Label2.Text = "Enter or scan the borrower's ID:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'frmLoans
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 17.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(731, 599)
        Me.Controls.Add(Me.cmdExit)
        Me.Controls.Add(Me.FrameLoans)
        Me.Controls.Add(Me.FrameMain)
        Me.Controls.Add(Me.FrameBorr)
        Me.Controls.Add(Me.FrameItems)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.KeyPreview = True
        Me.Location = New System.Drawing.Point(4, 23)
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.MaximizeBox = False
        Me.MinimumSize = New System.Drawing.Size(738, 632)
        Me.Name = "frmLoans"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Book In/Out (This feature is still experimental)"
        Me.FrameItems.ResumeLayout(False)
        Me.FrameLoans.ResumeLayout(False)
        Me.FrameLoans.PerformLayout()
        Me.FrameMain.ResumeLayout(False)
        Me.FrameBorr.ResumeLayout(False)
        Me.FrameBorr.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ListCurr As ListView
#End Region 
End Class
