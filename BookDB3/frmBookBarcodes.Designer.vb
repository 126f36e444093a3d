<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class frmBookBarcodes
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
	Public WithEvents chkHigherCopies As System.Windows.Forms.CheckBox
	Public WithEvents cmbCategory As System.Windows.Forms.ComboBox
	Public WithEvents txtContaining As System.Windows.Forms.TextBox
	Public WithEvents _cmdPrint_1 As System.Windows.Forms.Button
	Public WithEvents _cmdSetup_1 As System.Windows.Forms.Button
	Public WithEvents _Label4_1 As System.Windows.Forms.Label
	Public WithEvents _Label4_2 As System.Windows.Forms.Label
	Public WithEvents _FrameDetails_1 As System.Windows.Forms.GroupBox
	Public WithEvents chkWithBarcode As System.Windows.Forms.CheckBox
	Public WithEvents txtPages As System.Windows.Forms.TextBox
	Public WithEvents txtStartfrom As System.Windows.Forms.TextBox
	Public WithEvents txtLabelText As System.Windows.Forms.TextBox
	Public WithEvents _cmdPrint_0 As System.Windows.Forms.Button
	Public WithEvents _cmdSetup_0 As System.Windows.Forms.Button
	Public WithEvents Label3 As System.Windows.Forms.Label
	Public WithEvents Label1 As System.Windows.Forms.Label
	Public WithEvents Label2 As System.Windows.Forms.Label
	Public WithEvents _Label4_0 As System.Windows.Forms.Label
	Public WithEvents _FrameDetails_0 As System.Windows.Forms.GroupBox
	Public WithEvents Label6 As System.Windows.Forms.Label
	Public WithEvents Label5 As System.Windows.Forms.Label
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.chkHigherCopies = New System.Windows.Forms.CheckBox()
        Me._cmdSetup_1 = New System.Windows.Forms.Button()
        Me.chkWithBarcode = New System.Windows.Forms.CheckBox()
        Me._cmdSetup_0 = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cmdExit = New System.Windows.Forms.Button()
        Me._FrameDetails_1 = New System.Windows.Forms.GroupBox()
        Me.cmbCategory = New System.Windows.Forms.ComboBox()
        Me.txtContaining = New System.Windows.Forms.TextBox()
        Me._cmdPrint_1 = New System.Windows.Forms.Button()
        Me._Label4_1 = New System.Windows.Forms.Label()
        Me._Label4_2 = New System.Windows.Forms.Label()
        Me._FrameDetails_0 = New System.Windows.Forms.GroupBox()
        Me.txtPages = New System.Windows.Forms.TextBox()
        Me.txtStartfrom = New System.Windows.Forms.TextBox()
        Me.txtLabelText = New System.Windows.Forms.TextBox()
        Me._cmdPrint_0 = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me._Label4_0 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtFontName = New System.Windows.Forms.TextBox()
        Me.cmdDefault = New System.Windows.Forms.Button()
        Me._FrameDetails_1.SuspendLayout()
        Me._FrameDetails_0.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.SuspendLayout()
        '
        'chkHigherCopies
        '
        Me.chkHigherCopies.BackColor = System.Drawing.Color.Transparent
        Me.chkHigherCopies.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkHigherCopies.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkHigherCopies.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkHigherCopies.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkHigherCopies.Location = New System.Drawing.Point(10, 90)
        Me.chkHigherCopies.Name = "chkHigherCopies"
        Me.chkHigherCopies.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkHigherCopies.Size = New System.Drawing.Size(315, 24)
        Me.chkHigherCopies.TabIndex = 20
        Me.chkHigherCopies.Text = "Only print for copies after the first"
        Me.ToolTip1.SetToolTip(Me.chkHigherCopies, "When ticked, you'll get labels only for second and subsequent copies of any gi" &
        "ven book")
        Me.chkHigherCopies.UseVisualStyleBackColor = False
        '
        '_cmdSetup_1
        '
        Me._cmdSetup_1.BackColor = System.Drawing.SystemColors.Control
        Me._cmdSetup_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._cmdSetup_1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._cmdSetup_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._cmdSetup_1.Location = New System.Drawing.Point(253, 119)
        Me._cmdSetup_1.Name = "_cmdSetup_1"
        Me._cmdSetup_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cmdSetup_1.Size = New System.Drawing.Size(102, 37)
        Me._cmdSetup_1.TabIndex = 12
        Me._cmdSetup_1.Text = "Page Setup"
        Me.ToolTip1.SetToolTip(Me._cmdSetup_1, "Settings are stored seperately for Simple and Specific labels")
        Me._cmdSetup_1.UseVisualStyleBackColor = True
        '
        'chkWithBarcode
        '
        Me.chkWithBarcode.BackColor = System.Drawing.Color.Transparent
        Me.chkWithBarcode.Checked = True
        Me.chkWithBarcode.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkWithBarcode.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkWithBarcode.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkWithBarcode.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkWithBarcode.Location = New System.Drawing.Point(15, 120)
        Me.chkWithBarcode.Name = "chkWithBarcode"
        Me.chkWithBarcode.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkWithBarcode.Size = New System.Drawing.Size(169, 37)
        Me.chkWithBarcode.TabIndex = 19
        Me.chkWithBarcode.Text = "Include a barcode on the label"
        Me.ToolTip1.SetToolTip(Me.chkWithBarcode, "If ticked, will print a barcode as well as the comment and number. ""3 of 9 Barcod" &
        "e"" font must be installed for this.")
        Me.chkWithBarcode.UseVisualStyleBackColor = False
        '
        '_cmdSetup_0
        '
        Me._cmdSetup_0.BackColor = System.Drawing.SystemColors.Control
        Me._cmdSetup_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._cmdSetup_0.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._cmdSetup_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._cmdSetup_0.Location = New System.Drawing.Point(262, 142)
        Me._cmdSetup_0.Name = "_cmdSetup_0"
        Me._cmdSetup_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cmdSetup_0.Size = New System.Drawing.Size(100, 37)
        Me._cmdSetup_0.TabIndex = 2
        Me._cmdSetup_0.Text = "Page Setup"
        Me.ToolTip1.SetToolTip(Me._cmdSetup_0, "Settings are stored seperately for Simple and Specific labels")
        Me._cmdSetup_0.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(259, 23)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(115, 20)
        Me.Label2.TabIndex = 8
        Me.Label2.Text = "First number"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.ToolTip1.SetToolTip(Me.Label2, "Labels will start with this number and count upwards")
        '
        'cmdExit
        '
        Me.cmdExit.BackColor = System.Drawing.SystemColors.Control
        Me.cmdExit.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdExit.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdExit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdExit.Location = New System.Drawing.Point(434, 305)
        Me.cmdExit.Name = "cmdExit"
        Me.cmdExit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdExit.Size = New System.Drawing.Size(69, 37)
        Me.cmdExit.TabIndex = 0
        Me.cmdExit.Text = "Exit"
        Me.cmdExit.UseVisualStyleBackColor = True
        '
        '_FrameDetails_1
        '
        Me._FrameDetails_1.BackColor = System.Drawing.Color.Transparent
        Me._FrameDetails_1.Controls.Add(Me.chkHigherCopies)
        Me._FrameDetails_1.Controls.Add(Me.cmbCategory)
        Me._FrameDetails_1.Controls.Add(Me.txtContaining)
        Me._FrameDetails_1.Controls.Add(Me._cmdPrint_1)
        Me._FrameDetails_1.Controls.Add(Me._cmdSetup_1)
        Me._FrameDetails_1.Controls.Add(Me._Label4_1)
        Me._FrameDetails_1.Controls.Add(Me._Label4_2)
        Me._FrameDetails_1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._FrameDetails_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._FrameDetails_1.Location = New System.Drawing.Point(16, 17)
        Me._FrameDetails_1.Name = "_FrameDetails_1"
        Me._FrameDetails_1.Padding = New System.Windows.Forms.Padding(0)
        Me._FrameDetails_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._FrameDetails_1.Size = New System.Drawing.Size(458, 164)
        Me._FrameDetails_1.TabIndex = 11
        Me._FrameDetails_1.TabStop = False
        Me._FrameDetails_1.Visible = False
        '
        'cmbCategory
        '
        Me.cmbCategory.BackColor = System.Drawing.SystemColors.Window
        Me.cmbCategory.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmbCategory.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCategory.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbCategory.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmbCategory.Location = New System.Drawing.Point(300, 19)
        Me.cmbCategory.Name = "cmbCategory"
        Me.cmbCategory.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmbCategory.Size = New System.Drawing.Size(151, 22)
        Me.cmbCategory.Sorted = True
        Me.cmbCategory.TabIndex = 15
        '
        'txtContaining
        '
        Me.txtContaining.AcceptsReturn = True
        Me.txtContaining.BackColor = System.Drawing.SystemColors.Window
        Me.txtContaining.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtContaining.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtContaining.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtContaining.Location = New System.Drawing.Point(300, 59)
        Me.txtContaining.MaxLength = 0
        Me.txtContaining.Name = "txtContaining"
        Me.txtContaining.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtContaining.Size = New System.Drawing.Size(151, 20)
        Me.txtContaining.TabIndex = 14
        '
        '_cmdPrint_1
        '
        Me._cmdPrint_1.BackColor = System.Drawing.SystemColors.Control
        Me._cmdPrint_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._cmdPrint_1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._cmdPrint_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._cmdPrint_1.Location = New System.Drawing.Point(361, 119)
        Me._cmdPrint_1.Name = "_cmdPrint_1"
        Me._cmdPrint_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cmdPrint_1.Size = New System.Drawing.Size(69, 37)
        Me._cmdPrint_1.TabIndex = 13
        Me._cmdPrint_1.Text = "Print"
        Me._cmdPrint_1.UseVisualStyleBackColor = True
        '
        '_Label4_1
        '
        Me._Label4_1.BackColor = System.Drawing.Color.Transparent
        Me._Label4_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label4_1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Label4_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Label4_1.Location = New System.Drawing.Point(10, 23)
        Me._Label4_1.Name = "_Label4_1"
        Me._Label4_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label4_1.Size = New System.Drawing.Size(284, 21)
        Me._Label4_1.TabIndex = 17
        Me._Label4_1.Text = "Print labels for books in this category only:"
        '
        '_Label4_2
        '
        Me._Label4_2.BackColor = System.Drawing.Color.Transparent
        Me._Label4_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label4_2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Label4_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Label4_2.Location = New System.Drawing.Point(10, 62)
        Me._Label4_2.Name = "_Label4_2"
        Me._Label4_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label4_2.Size = New System.Drawing.Size(284, 20)
        Me._Label4_2.TabIndex = 16
        Me._Label4_2.Text = "And/or only books with this in title/author:"
        '
        '_FrameDetails_0
        '
        Me._FrameDetails_0.BackColor = System.Drawing.Color.Transparent
        Me._FrameDetails_0.Controls.Add(Me.chkWithBarcode)
        Me._FrameDetails_0.Controls.Add(Me.txtPages)
        Me._FrameDetails_0.Controls.Add(Me.txtStartfrom)
        Me._FrameDetails_0.Controls.Add(Me.txtLabelText)
        Me._FrameDetails_0.Controls.Add(Me._cmdPrint_0)
        Me._FrameDetails_0.Controls.Add(Me._cmdSetup_0)
        Me._FrameDetails_0.Controls.Add(Me.Label3)
        Me._FrameDetails_0.Controls.Add(Me.Label1)
        Me._FrameDetails_0.Controls.Add(Me.Label2)
        Me._FrameDetails_0.Controls.Add(Me._Label4_0)
        Me._FrameDetails_0.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._FrameDetails_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._FrameDetails_0.Location = New System.Drawing.Point(6, 6)
        Me._FrameDetails_0.Name = "_FrameDetails_0"
        Me._FrameDetails_0.Padding = New System.Windows.Forms.Padding(0)
        Me._FrameDetails_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._FrameDetails_0.Size = New System.Drawing.Size(468, 182)
        Me._FrameDetails_0.TabIndex = 1
        Me._FrameDetails_0.TabStop = False
        '
        'txtPages
        '
        Me.txtPages.AcceptsReturn = True
        Me.txtPages.BackColor = System.Drawing.SystemColors.Window
        Me.txtPages.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtPages.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPages.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtPages.Location = New System.Drawing.Point(196, 20)
        Me.txtPages.MaxLength = 0
        Me.txtPages.Name = "txtPages"
        Me.txtPages.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtPages.Size = New System.Drawing.Size(57, 20)
        Me.txtPages.TabIndex = 6
        Me.txtPages.Text = "Text1"
        Me.txtPages.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtStartfrom
        '
        Me.txtStartfrom.AcceptsReturn = True
        Me.txtStartfrom.BackColor = System.Drawing.SystemColors.Window
        Me.txtStartfrom.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtStartfrom.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtStartfrom.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtStartfrom.Location = New System.Drawing.Point(380, 23)
        Me.txtStartfrom.MaxLength = 0
        Me.txtStartfrom.Name = "txtStartfrom"
        Me.txtStartfrom.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtStartfrom.Size = New System.Drawing.Size(57, 20)
        Me.txtStartfrom.TabIndex = 5
        Me.txtStartfrom.Text = "Text2"
        Me.txtStartfrom.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtLabelText
        '
        Me.txtLabelText.AcceptsReturn = True
        Me.txtLabelText.BackColor = System.Drawing.SystemColors.Window
        Me.txtLabelText.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtLabelText.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLabelText.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtLabelText.Location = New System.Drawing.Point(171, 54)
        Me.txtLabelText.MaxLength = 30
        Me.txtLabelText.Name = "txtLabelText"
        Me.txtLabelText.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtLabelText.Size = New System.Drawing.Size(203, 20)
        Me.txtLabelText.TabIndex = 4
        Me.txtLabelText.Text = "Comment Here"
        '
        '_cmdPrint_0
        '
        Me._cmdPrint_0.BackColor = System.Drawing.SystemColors.Control
        Me._cmdPrint_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._cmdPrint_0.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._cmdPrint_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._cmdPrint_0.Location = New System.Drawing.Point(370, 142)
        Me._cmdPrint_0.Name = "_cmdPrint_0"
        Me._cmdPrint_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cmdPrint_0.Size = New System.Drawing.Size(95, 37)
        Me._cmdPrint_0.TabIndex = 3
        Me._cmdPrint_0.Text = "Print"
        Me._cmdPrint_0.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(174, 78)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(279, 34)
        Me.Label3.TabIndex = 18
        Me.Label3.Text = "Insert the variable $BARCODE$ if you need the number included with the label"
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(3, 23)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(190, 29)
        Me.Label1.TabIndex = 9
        Me.Label1.Text = "Pages of Labels to print:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        '_Label4_0
        '
        Me._Label4_0.BackColor = System.Drawing.Color.Transparent
        Me._Label4_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label4_0.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Label4_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Label4_0.Location = New System.Drawing.Point(14, 57)
        Me._Label4_0.Name = "_Label4_0"
        Me._Label4_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label4_0.Size = New System.Drawing.Size(154, 37)
        Me._Label4_0.TabIndex = 7
        Me._Label4_0.Text = "Comment to print on each label:"
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.SystemColors.Control
        Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label6.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.Label6.Location = New System.Drawing.Point(328, 315)
        Me.Label6.Name = "Label6"
        Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label6.Size = New System.Drawing.Size(100, 17)
        Me.Label6.TabIndex = 22
        Me.Label6.Text = "Download font here"
        Me.Label6.Visible = False
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.SystemColors.Control
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(20, 305)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5.Size = New System.Drawing.Size(273, 34)
        Me.Label5.TabIndex = 21
        Me.Label5.Text = "You must have the '3 of 9 Barcode' font installed to print scannable codes"
        Me.Label5.Visible = False
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Location = New System.Drawing.Point(15, 12)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(488, 223)
        Me.TabControl1.TabIndex = 24
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me._FrameDetails_1)
        Me.TabPage1.Location = New System.Drawing.Point(4, 23)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(480, 196)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Simple Labels"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me._FrameDetails_0)
        Me.TabPage2.Location = New System.Drawing.Point(4, 23)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(480, 196)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Specific Labels"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(16, 254)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(115, 14)
        Me.Label4.TabIndex = 25
        Me.Label4.Text = "Name of barcode font:"
        '
        'txtFontName
        '
        Me.txtFontName.Location = New System.Drawing.Point(170, 251)
        Me.txtFontName.Name = "txtFontName"
        Me.txtFontName.Size = New System.Drawing.Size(178, 20)
        Me.txtFontName.TabIndex = 26
        Me.txtFontName.Text = "3 of 9 Barcode"
        '
        'cmdDefault
        '
        Me.cmdDefault.Location = New System.Drawing.Point(411, 251)
        Me.cmdDefault.Name = "cmdDefault"
        Me.cmdDefault.Size = New System.Drawing.Size(75, 23)
        Me.cmdDefault.TabIndex = 27
        Me.cmdDefault.Text = "Default"
        Me.cmdDefault.UseVisualStyleBackColor = True
        '
        'frmBookBarcodes
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(523, 356)
        Me.Controls.Add(Me.cmdDefault)
        Me.Controls.Add(Me.txtFontName)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.cmdExit)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label5)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Location = New System.Drawing.Point(4, 23)
        Me.Name = "frmBookBarcodes"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Book barcodes"
        Me._FrameDetails_1.ResumeLayout(False)
        Me._FrameDetails_1.PerformLayout()
        Me._FrameDetails_0.ResumeLayout(False)
        Me._FrameDetails_0.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage2.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
#End Region
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtFontName As System.Windows.Forms.TextBox
    Friend WithEvents cmdDefault As System.Windows.Forms.Button
End Class
