Partial Class frmBook
	Inherits frmGenericRecord
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container()
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
		Me._cmdAmazon_5 = New System.Windows.Forms.Button()
		Me.cmdAmazonTitle = New System.Windows.Forms.Button()
		Me.cmbPublishers = New System.Windows.Forms.ComboBox()
		Me._cmdAmazon_0 = New System.Windows.Forms.Button()
		Me._cmdAmazon_1 = New System.Windows.Forms.Button()
		Me.txtLanguage = New System.Windows.Forms.TextBox()
		Me.txtOtherLang = New System.Windows.Forms.TextBox()
		Me.Button3 = New System.Windows.Forms.Button()
		Me.Button4 = New System.Windows.Forms.Button()
		Me.Button5 = New System.Windows.Forms.Button()
		Me.Button7 = New System.Windows.Forms.Button()
		Me.Button8 = New System.Windows.Forms.Button()
		Me.cmdAmazonAuthor = New System.Windows.Forms.Button()
		Me.chkEditors = New System.Windows.Forms.CheckBox()
		Me.txtCost = New System.Windows.Forms.TextBox()
		Me.txtSubtitle = New System.Windows.Forms.TextBox()
		Me.cmdAbort = New System.Windows.Forms.Button()
		Me.cmdSave = New System.Windows.Forms.Button()
		Me.txtTitle = New System.Windows.Forms.TextBox()
		Me.lblStatus = New System.Windows.Forms.Label()
		Me.Label6 = New System.Windows.Forms.Label()
		Me.Label1 = New System.Windows.Forms.Label()
		Me.TabControl1 = New System.Windows.Forms.TabControl()
		Me.Details = New System.Windows.Forms.TabPage()
		Me.cmdEditIllust = New System.Windows.Forms.Button()
		Me.cmdEdit = New System.Windows.Forms.Button()
		Me.txtDesc = New System.Windows.Forms.TextBox()
		Me.cmdAmzIllust = New System.Windows.Forms.Button()
		Me.Label15 = New System.Windows.Forms.Label()
		Me.Label14 = New System.Windows.Forms.Label()
		Me.ListMainBookCat = New System.Windows.Forms.ListView()
		Me.ColumnHeader3 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
		Me.cmdAddPublisher = New System.Windows.Forms.Button()
		Me.Label21 = New System.Windows.Forms.Label()
		Me.Label18 = New System.Windows.Forms.Label()
		Me.Label13 = New System.Windows.Forms.Label()
		Me.txtIllust = New System.Windows.Forms.TextBox()
		Me.txtAuthors = New System.Windows.Forms.TextBox()
		Me.txtISBN = New System.Windows.Forms.TextBox()
		Me.Label9 = New System.Windows.Forms.Label()
		Me.txtPubYear = New System.Windows.Forms.TextBox()
		Me.Label8 = New System.Windows.Forms.Label()
		Me.txtEdition = New System.Windows.Forms.TextBox()
		Me.Label7 = New System.Windows.Forms.Label()
		Me.txtPages = New System.Windows.Forms.TextBox()
		Me.Label2 = New System.Windows.Forms.Label()
		Me.txtCallNum = New System.Windows.Forms.TextBox()
		Me.Label4 = New System.Windows.Forms.Label()
		Me.Extra = New System.Windows.Forms.TabPage()
		Me.GroupBox2 = New System.Windows.Forms.GroupBox()
		Me.txtPoints = New System.Windows.Forms.TextBox()
		Me.Label3 = New System.Windows.Forms.Label()
		Me.Label5 = New System.Windows.Forms.Label()
		Me.txtReadingLevel = New System.Windows.Forms.TextBox()
		Me.Label17 = New System.Windows.Forms.Label()
		Me.Label10 = New System.Windows.Forms.Label()
		Me.txtOrigLangTitle = New System.Windows.Forms.TextBox()
		Me.Label20 = New System.Windows.Forms.Label()
		Me.Copies = New System.Windows.Forms.TabPage()
		Me.ListCopies = New System.Windows.Forms.ListView()
		Me.frameCopyButtons = New System.Windows.Forms.GroupBox()
		Me.cmdDeleteCopy = New System.Windows.Forms.Button()
		Me.cmdAddCopy = New System.Windows.Forms.Button()
		Me.cmdBookInOut = New System.Windows.Forms.Button()
		Me.cmdEditCopy = New System.Windows.Forms.Button()
		Me.cmdViewCopy = New System.Windows.Forms.Button()
		Me.TabAuthors = New System.Windows.Forms.TabPage()
		Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
		Me.listAuthors = New System.Windows.Forms.ListView()
		Me.ColumnHeader4 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
		Me.cmdNewAuthor = New System.Windows.Forms.Button()
		Me.listAllAuthors = New System.Windows.Forms.ListView()
		Me.ColumnHeader5 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
		Me.TabCategories = New System.Windows.Forms.TabPage()
		Me.SplitContainer2 = New System.Windows.Forms.SplitContainer()
		Me.cmdClearCategories = New System.Windows.Forms.Button()
		Me.ListEditBookCat = New System.Windows.Forms.ListView()
		Me.ColumnHeader2 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
		Me.cmdAddCat = New System.Windows.Forms.Button()
		Me.ListAllCat = New System.Windows.Forms.ListView()
		Me.ColumnHeader1 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
		Me.Contents = New System.Windows.Forms.TabPage()
		Me.ListView2 = New System.Windows.Forms.ListView()
		Me.Label11 = New System.Windows.Forms.Label()
		Me.TabPage1 = New System.Windows.Forms.TabPage()
		Me.txtBarcode = New System.Windows.Forms.TextBox()
		Me.cmbFormat = New System.Windows.Forms.ComboBox()
		Me.Label16 = New System.Windows.Forms.Label()
		Me.lblAcquired = New System.Windows.Forms.Label()
		Me.lblCost = New System.Windows.Forms.Label()
		Me.Label19 = New System.Windows.Forms.Label()
		Me.Label12 = New System.Windows.Forms.Label()
		Me.lblCopiesLabel = New System.Windows.Forms.Label()
		Me.TabPage4 = New System.Windows.Forms.TabPage()
		Me.GroupBox3 = New System.Windows.Forms.GroupBox()
		Me.TextBox1 = New System.Windows.Forms.TextBox()
		Me.ListView3 = New System.Windows.Forms.ListView()
		Me.CheckBox1 = New System.Windows.Forms.CheckBox()
		Me.Button6 = New System.Windows.Forms.Button()
		Me.TabPage5 = New System.Windows.Forms.TabPage()
		Me.ListView4 = New System.Windows.Forms.ListView()
		Me.TabControl1.SuspendLayout()
		Me.Details.SuspendLayout()
		Me.Extra.SuspendLayout()
		Me.GroupBox2.SuspendLayout()
		Me.Copies.SuspendLayout()
		Me.frameCopyButtons.SuspendLayout()
		Me.TabAuthors.SuspendLayout()
		CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.SplitContainer1.Panel1.SuspendLayout()
		Me.SplitContainer1.Panel2.SuspendLayout()
		Me.SplitContainer1.SuspendLayout()
		Me.TabCategories.SuspendLayout()
		CType(Me.SplitContainer2, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.SplitContainer2.Panel1.SuspendLayout()
		Me.SplitContainer2.Panel2.SuspendLayout()
		Me.SplitContainer2.SuspendLayout()
		Me.Contents.SuspendLayout()
		Me.TabPage1.SuspendLayout()
		Me.TabPage4.SuspendLayout()
		Me.GroupBox3.SuspendLayout()
		Me.TabPage5.SuspendLayout()
		Me.SuspendLayout()
		'
		'_cmdAmazon_5
		'
		Me._cmdAmazon_5.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me._cmdAmazon_5.BackColor = System.Drawing.SystemColors.Control
		Me._cmdAmazon_5.Cursor = System.Windows.Forms.Cursors.Default
		Me._cmdAmazon_5.FlatStyle = System.Windows.Forms.FlatStyle.System
		Me._cmdAmazon_5.ForeColor = System.Drawing.SystemColors.ControlText
		Me._cmdAmazon_5.Location = New System.Drawing.Point(747, 22)
		Me._cmdAmazon_5.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
		Me._cmdAmazon_5.Name = "_cmdAmazon_5"
		Me._cmdAmazon_5.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._cmdAmazon_5.Size = New System.Drawing.Size(33, 28)
		Me._cmdAmazon_5.TabIndex = 70
		Me._cmdAmazon_5.Text = "A"
		Me.ToolTip1.SetToolTip(Me._cmdAmazon_5, "Show Amazon.com search for this title")
		Me._cmdAmazon_5.UseVisualStyleBackColor = True
		'
		'cmdAmazonTitle
		'
		Me.cmdAmazonTitle.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.cmdAmazonTitle.BackColor = System.Drawing.SystemColors.Control
		Me.cmdAmazonTitle.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdAmazonTitle.FlatStyle = System.Windows.Forms.FlatStyle.System
		Me.cmdAmazonTitle.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdAmazonTitle.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdAmazonTitle.Location = New System.Drawing.Point(769, 15)
		Me.cmdAmazonTitle.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
		Me.cmdAmazonTitle.Name = "cmdAmazonTitle"
		Me.cmdAmazonTitle.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdAmazonTitle.Size = New System.Drawing.Size(36, 29)
		Me.cmdAmazonTitle.TabIndex = 67
		Me.cmdAmazonTitle.Text = "A"
		Me.ToolTip1.SetToolTip(Me.cmdAmazonTitle, "Show Amazon.com search for this title")
		Me.cmdAmazonTitle.UseVisualStyleBackColor = True
		'
		'cmbPublishers
		'
		Me.cmbPublishers.BackColor = System.Drawing.SystemColors.Window
		Me.cmbPublishers.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmbPublishers.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cmbPublishers.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cmbPublishers.Location = New System.Drawing.Point(131, 108)
		Me.cmbPublishers.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
		Me.cmbPublishers.Name = "cmbPublishers"
		Me.cmbPublishers.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmbPublishers.Size = New System.Drawing.Size(181, 25)
		Me.cmbPublishers.Sorted = True
		Me.cmbPublishers.TabIndex = 10
		Me.ToolTip1.SetToolTip(Me.cmbPublishers, "Start typing to jump to a publisher")
		'
		'_cmdAmazon_0
		'
		Me._cmdAmazon_0.BackColor = System.Drawing.SystemColors.Control
		Me._cmdAmazon_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._cmdAmazon_0.FlatStyle = System.Windows.Forms.FlatStyle.System
		Me._cmdAmazon_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me._cmdAmazon_0.Location = New System.Drawing.Point(322, 155)
		Me._cmdAmazon_0.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
		Me._cmdAmazon_0.Name = "_cmdAmazon_0"
		Me._cmdAmazon_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._cmdAmazon_0.Size = New System.Drawing.Size(33, 29)
		Me._cmdAmazon_0.TabIndex = 65
		Me._cmdAmazon_0.TabStop = False
		Me._cmdAmazon_0.Text = "A"
		Me.ToolTip1.SetToolTip(Me._cmdAmazon_0, "Show Amazon.com page for this book")
		Me._cmdAmazon_0.UseVisualStyleBackColor = True
		'
		'_cmdAmazon_1
		'
		Me._cmdAmazon_1.BackColor = System.Drawing.SystemColors.Control
		Me._cmdAmazon_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._cmdAmazon_1.FlatStyle = System.Windows.Forms.FlatStyle.System
		Me._cmdAmazon_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me._cmdAmazon_1.Location = New System.Drawing.Point(362, 155)
		Me._cmdAmazon_1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
		Me._cmdAmazon_1.Name = "_cmdAmazon_1"
		Me._cmdAmazon_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._cmdAmazon_1.Size = New System.Drawing.Size(35, 29)
		Me._cmdAmazon_1.TabIndex = 66
		Me._cmdAmazon_1.TabStop = False
		Me._cmdAmazon_1.Text = "B"
		Me.ToolTip1.SetToolTip(Me._cmdAmazon_1, "Show ABEBOOKS page for this book")
		Me._cmdAmazon_1.UseVisualStyleBackColor = True
		'
		'txtLanguage
		'
		Me.txtLanguage.AcceptsReturn = True
		Me.txtLanguage.BackColor = System.Drawing.SystemColors.Window
		Me.txtLanguage.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtLanguage.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtLanguage.Location = New System.Drawing.Point(227, 95)
		Me.txtLanguage.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
		Me.txtLanguage.MaxLength = 0
		Me.txtLanguage.Name = "txtLanguage"
		Me.txtLanguage.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtLanguage.Size = New System.Drawing.Size(164, 25)
		Me.txtLanguage.TabIndex = 7
		Me.ToolTip1.SetToolTip(Me.txtLanguage, "The language the book is written in")
		'
		'txtOtherLang
		'
		Me.txtOtherLang.AcceptsReturn = True
		Me.txtOtherLang.BackColor = System.Drawing.SystemColors.Window
		Me.txtOtherLang.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtOtherLang.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtOtherLang.Location = New System.Drawing.Point(227, 130)
		Me.txtOtherLang.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
		Me.txtOtherLang.MaxLength = 0
		Me.txtOtherLang.Name = "txtOtherLang"
		Me.txtOtherLang.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtOtherLang.Size = New System.Drawing.Size(363, 25)
		Me.txtOtherLang.TabIndex = 7
		Me.ToolTip1.SetToolTip(Me.txtOtherLang, "(Separate with ;)")
		'
		'Button3
		'
		Me.Button3.BackColor = System.Drawing.SystemColors.Control
		Me.Button3.Cursor = System.Windows.Forms.Cursors.Default
		Me.Button3.FlatStyle = System.Windows.Forms.FlatStyle.System
		Me.Button3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Button3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Button3.Location = New System.Drawing.Point(136, 172)
		Me.Button3.Name = "Button3"
		Me.Button3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Button3.Size = New System.Drawing.Size(20, 24)
		Me.Button3.TabIndex = 69
		Me.Button3.TabStop = False
		Me.Button3.Text = "A"
		Me.ToolTip1.SetToolTip(Me.Button3, "Show Amazon.com search for selected author")
		Me.Button3.UseVisualStyleBackColor = True
		'
		'Button4
		'
		Me.Button4.BackColor = System.Drawing.SystemColors.Control
		Me.Button4.Cursor = System.Windows.Forms.Cursors.Default
		Me.Button4.FlatStyle = System.Windows.Forms.FlatStyle.System
		Me.Button4.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Button4.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Button4.Location = New System.Drawing.Point(200, 69)
		Me.Button4.Name = "Button4"
		Me.Button4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Button4.Size = New System.Drawing.Size(31, 27)
		Me.Button4.TabIndex = 38
		Me.Button4.TabStop = False
		Me.Button4.Text = "P"
		Me.ToolTip1.SetToolTip(Me.Button4, "Pick an author from those in the database")
		Me.Button4.UseVisualStyleBackColor = True
		'
		'Button5
		'
		Me.Button5.BackColor = System.Drawing.SystemColors.Control
		Me.Button5.Cursor = System.Windows.Forms.Cursors.Default
		Me.Button5.FlatStyle = System.Windows.Forms.FlatStyle.System
		Me.Button5.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Button5.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Button5.Location = New System.Drawing.Point(162, 142)
		Me.Button5.Name = "Button5"
		Me.Button5.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Button5.Size = New System.Drawing.Size(29, 27)
		Me.Button5.TabIndex = 38
		Me.Button5.TabStop = False
		Me.Button5.Text = "+"
		Me.ToolTip1.SetToolTip(Me.Button5, "Enter a partial surname and click to add the nearest match. E.g. Shakes should fi" &
        "nd Shakespeare, if you've added him already")
		Me.Button5.UseVisualStyleBackColor = True
		'
		'Button7
		'
		Me.Button7.BackColor = System.Drawing.SystemColors.Control
		Me.Button7.Cursor = System.Windows.Forms.Cursors.Default
		Me.Button7.FlatStyle = System.Windows.Forms.FlatStyle.System
		Me.Button7.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Button7.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Button7.Location = New System.Drawing.Point(162, 69)
		Me.Button7.Name = "Button7"
		Me.Button7.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Button7.Size = New System.Drawing.Size(29, 27)
		Me.Button7.TabIndex = 38
		Me.Button7.TabStop = False
		Me.Button7.Text = "-"
		Me.ToolTip1.SetToolTip(Me.Button7, "Remove selected authors")
		Me.Button7.UseVisualStyleBackColor = True
		'
		'Button8
		'
		Me.Button8.Location = New System.Drawing.Point(76, 150)
		Me.Button8.Name = "Button8"
		Me.Button8.Size = New System.Drawing.Size(75, 23)
		Me.Button8.TabIndex = 1
		Me.Button8.Text = "Add Selected"
		Me.ToolTip1.SetToolTip(Me.Button8, "Add selected authors to this record")
		Me.Button8.UseVisualStyleBackColor = True
		'
		'cmdAmazonAuthor
		'
		Me.cmdAmazonAuthor.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.cmdAmazonAuthor.BackColor = System.Drawing.SystemColors.Control
		Me.cmdAmazonAuthor.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdAmazonAuthor.FlatStyle = System.Windows.Forms.FlatStyle.System
		Me.cmdAmazonAuthor.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdAmazonAuthor.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdAmazonAuthor.Location = New System.Drawing.Point(321, 447)
		Me.cmdAmazonAuthor.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
		Me.cmdAmazonAuthor.Name = "cmdAmazonAuthor"
		Me.cmdAmazonAuthor.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdAmazonAuthor.Size = New System.Drawing.Size(49, 33)
		Me.cmdAmazonAuthor.TabIndex = 69
		Me.cmdAmazonAuthor.TabStop = False
		Me.cmdAmazonAuthor.Text = "A"
		Me.ToolTip1.SetToolTip(Me.cmdAmazonAuthor, "Show Amazon.com search for selected author")
		Me.cmdAmazonAuthor.UseVisualStyleBackColor = True
		'
		'chkEditors
		'
		Me.chkEditors.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
		Me.chkEditors.BackColor = System.Drawing.Color.Transparent
		Me.chkEditors.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
		Me.chkEditors.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkEditors.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.chkEditors.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkEditors.Location = New System.Drawing.Point(20, 452)
		Me.chkEditors.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
		Me.chkEditors.Name = "chkEditors"
		Me.chkEditors.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkEditors.Size = New System.Drawing.Size(100, 26)
		Me.chkEditors.TabIndex = 39
		Me.chkEditors.Text = "Editor(s)"
		Me.ToolTip1.SetToolTip(Me.chkEditors, "Tick if the 'authors' are really editors")
		Me.chkEditors.UseVisualStyleBackColor = False
		'
		'txtCost
		'
		Me.txtCost.AcceptsReturn = True
		Me.txtCost.BackColor = System.Drawing.SystemColors.Window
		Me.txtCost.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtCost.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtCost.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtCost.Location = New System.Drawing.Point(297, 165)
		Me.txtCost.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
		Me.txtCost.MaxLength = 0
		Me.txtCost.Name = "txtCost"
		Me.txtCost.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtCost.Size = New System.Drawing.Size(97, 20)
		Me.txtCost.TabIndex = 78
		Me.txtCost.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		Me.ToolTip1.SetToolTip(Me.txtCost, "Don't include the currency symbol (e.g. use 1.00 not $1.00)")
		Me.txtCost.Visible = False
		'
		'txtSubtitle
		'
		Me.txtSubtitle.AcceptsReturn = True
		Me.txtSubtitle.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
			Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.txtSubtitle.BackColor = System.Drawing.SystemColors.Window
		Me.txtSubtitle.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtSubtitle.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtSubtitle.Location = New System.Drawing.Point(227, 60)
		Me.txtSubtitle.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
		Me.txtSubtitle.MaxLength = 0
		Me.txtSubtitle.Name = "txtSubtitle"
		Me.txtSubtitle.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtSubtitle.Size = New System.Drawing.Size(538, 25)
		Me.txtSubtitle.TabIndex = 1
		'
		'cmdAbort
		'
		Me.cmdAbort.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
		Me.cmdAbort.BackColor = System.Drawing.SystemColors.Control
		Me.cmdAbort.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdAbort.DialogResult = System.Windows.Forms.DialogResult.Cancel
		Me.cmdAbort.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdAbort.Location = New System.Drawing.Point(14, 588)
		Me.cmdAbort.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
		Me.cmdAbort.Name = "cmdAbort"
		Me.cmdAbort.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdAbort.Size = New System.Drawing.Size(94, 35)
		Me.cmdAbort.TabIndex = 16
		Me.cmdAbort.Text = "Exit"
		Me.cmdAbort.UseVisualStyleBackColor = True
		'
		'cmdSave
		'
		Me.cmdSave.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.cmdSave.BackColor = System.Drawing.SystemColors.Control
		Me.cmdSave.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdSave.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdSave.Location = New System.Drawing.Point(709, 588)
		Me.cmdSave.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
		Me.cmdSave.Name = "cmdSave"
		Me.cmdSave.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdSave.Size = New System.Drawing.Size(94, 35)
		Me.cmdSave.TabIndex = 17
		Me.cmdSave.Text = "Save"
		Me.cmdSave.UseVisualStyleBackColor = True
		'
		'txtTitle
		'
		Me.txtTitle.AcceptsReturn = True
		Me.txtTitle.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
			Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.txtTitle.BackColor = System.Drawing.SystemColors.Window
		Me.txtTitle.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtTitle.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtTitle.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtTitle.Location = New System.Drawing.Point(77, 15)
		Me.txtTitle.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
		Me.txtTitle.MaxLength = 0
		Me.txtTitle.Name = "txtTitle"
		Me.txtTitle.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtTitle.Size = New System.Drawing.Size(684, 20)
		Me.txtTitle.TabIndex = 0
		'
		'lblStatus
		'
		Me.lblStatus.BackColor = System.Drawing.SystemColors.Control
		Me.lblStatus.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblStatus.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblStatus.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblStatus.Location = New System.Drawing.Point(127, 463)
		Me.lblStatus.Name = "lblStatus"
		Me.lblStatus.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblStatus.Size = New System.Drawing.Size(315, 21)
		Me.lblStatus.TabIndex = 71
		Me.lblStatus.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'Label6
		'
		Me.Label6.BackColor = System.Drawing.Color.Transparent
		Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label6.Location = New System.Drawing.Point(145, 62)
		Me.Label6.Name = "Label6"
		Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label6.Size = New System.Drawing.Size(76, 23)
		Me.Label6.TabIndex = 20
		Me.Label6.Text = "Subtitle:"
		Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'Label1
		'
		Me.Label1.BackColor = System.Drawing.SystemColors.Control
		Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label1.Location = New System.Drawing.Point(10, 18)
		Me.Label1.Name = "Label1"
		Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label1.Size = New System.Drawing.Size(59, 24)
		Me.Label1.TabIndex = 18
		Me.Label1.Text = "Title:"
		Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'TabControl1
		'
		Me.TabControl1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
			Or System.Windows.Forms.AnchorStyles.Left) _
			Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.TabControl1.Controls.Add(Me.Details)
		Me.TabControl1.Controls.Add(Me.Extra)
		Me.TabControl1.Controls.Add(Me.Copies)
		Me.TabControl1.Controls.Add(Me.TabAuthors)
		Me.TabControl1.Controls.Add(Me.TabCategories)
		Me.TabControl1.Controls.Add(Me.Contents)
		Me.TabControl1.Controls.Add(Me.TabPage1)
		Me.TabControl1.Location = New System.Drawing.Point(8, 60)
		Me.TabControl1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
		Me.TabControl1.Name = "TabControl1"
		Me.TabControl1.SelectedIndex = 0
		Me.TabControl1.Size = New System.Drawing.Size(805, 521)
		Me.TabControl1.TabIndex = 74
		'
		'Details
		'
		Me.Details.Controls.Add(Me.cmdEditIllust)
		Me.Details.Controls.Add(Me.cmdEdit)
		Me.Details.Controls.Add(Me.txtDesc)
		Me.Details.Controls.Add(Me.cmdAmzIllust)
		Me.Details.Controls.Add(Me._cmdAmazon_5)
		Me.Details.Controls.Add(Me.Label15)
		Me.Details.Controls.Add(Me.Label14)
		Me.Details.Controls.Add(Me.ListMainBookCat)
		Me.Details.Controls.Add(Me._cmdAmazon_1)
		Me.Details.Controls.Add(Me._cmdAmazon_0)
		Me.Details.Controls.Add(Me.cmdAddPublisher)
		Me.Details.Controls.Add(Me.cmbPublishers)
		Me.Details.Controls.Add(Me.Label21)
		Me.Details.Controls.Add(Me.Label18)
		Me.Details.Controls.Add(Me.Label13)
		Me.Details.Controls.Add(Me.txtIllust)
		Me.Details.Controls.Add(Me.txtAuthors)
		Me.Details.Controls.Add(Me.txtISBN)
		Me.Details.Controls.Add(Me.Label9)
		Me.Details.Controls.Add(Me.txtPubYear)
		Me.Details.Controls.Add(Me.Label8)
		Me.Details.Controls.Add(Me.txtEdition)
		Me.Details.Controls.Add(Me.Label7)
		Me.Details.Controls.Add(Me.txtPages)
		Me.Details.Controls.Add(Me.Label2)
		Me.Details.Controls.Add(Me.txtCallNum)
		Me.Details.Controls.Add(Me.Label4)
		Me.Details.Location = New System.Drawing.Point(4, 26)
		Me.Details.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
		Me.Details.Name = "Details"
		Me.Details.Padding = New System.Windows.Forms.Padding(3, 4, 3, 4)
		Me.Details.Size = New System.Drawing.Size(797, 491)
		Me.Details.TabIndex = 0
		Me.Details.Text = "Details"
		Me.Details.UseVisualStyleBackColor = True
		'
		'cmdEditIllust
		'
		Me.cmdEditIllust.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.cmdEditIllust.Location = New System.Drawing.Point(678, 67)
		Me.cmdEditIllust.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
		Me.cmdEditIllust.Name = "cmdEditIllust"
		Me.cmdEditIllust.Size = New System.Drawing.Size(64, 28)
		Me.cmdEditIllust.TabIndex = 68
		Me.cmdEditIllust.Text = "Edit"
		Me.cmdEditIllust.UseVisualStyleBackColor = True
		'
		'cmdEdit
		'
		Me.cmdEdit.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.cmdEdit.Location = New System.Drawing.Point(678, 22)
		Me.cmdEdit.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
		Me.cmdEdit.Name = "cmdEdit"
		Me.cmdEdit.Size = New System.Drawing.Size(64, 28)
		Me.cmdEdit.TabIndex = 68
		Me.cmdEdit.Text = "Edit"
		Me.cmdEdit.UseVisualStyleBackColor = True
		'
		'txtDesc
		'
		Me.txtDesc.AcceptsReturn = True
		Me.txtDesc.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
			Or System.Windows.Forms.AnchorStyles.Left) _
			Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.txtDesc.BackColor = System.Drawing.SystemColors.Window
		Me.txtDesc.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtDesc.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtDesc.Location = New System.Drawing.Point(7, 312)
		Me.txtDesc.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
		Me.txtDesc.MaxLength = 0
		Me.txtDesc.Multiline = True
		Me.txtDesc.Name = "txtDesc"
		Me.txtDesc.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtDesc.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
		Me.txtDesc.Size = New System.Drawing.Size(772, 156)
		Me.txtDesc.TabIndex = 56
		'
		'cmdAmzIllust
		'
		Me.cmdAmzIllust.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.cmdAmzIllust.BackColor = System.Drawing.SystemColors.Control
		Me.cmdAmzIllust.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdAmzIllust.FlatStyle = System.Windows.Forms.FlatStyle.System
		Me.cmdAmzIllust.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdAmzIllust.Location = New System.Drawing.Point(747, 67)
		Me.cmdAmzIllust.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
		Me.cmdAmzIllust.Name = "cmdAmzIllust"
		Me.cmdAmzIllust.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdAmzIllust.Size = New System.Drawing.Size(33, 28)
		Me.cmdAmzIllust.TabIndex = 70
		Me.cmdAmzIllust.Text = "A"
		Me.cmdAmzIllust.UseVisualStyleBackColor = True
		'
		'Label15
		'
		Me.Label15.AutoSize = True
		Me.Label15.Location = New System.Drawing.Point(17, 289)
		Me.Label15.Name = "Label15"
		Me.Label15.Size = New System.Drawing.Size(153, 19)
		Me.Label15.TabIndex = 67
		Me.Label15.Text = "Description/Comments:"
		'
		'Label14
		'
		Me.Label14.AutoSize = True
		Me.Label14.Location = New System.Drawing.Point(421, 112)
		Me.Label14.Name = "Label14"
		Me.Label14.Size = New System.Drawing.Size(77, 19)
		Me.Label14.TabIndex = 67
		Me.Label14.Text = "Categories:"
		'
		'ListMainBookCat
		'
		Me.ListMainBookCat.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader3})
		Me.ListMainBookCat.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.None
		Me.ListMainBookCat.HideSelection = False
		Me.ListMainBookCat.Location = New System.Drawing.Point(421, 138)
		Me.ListMainBookCat.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
		Me.ListMainBookCat.Name = "ListMainBookCat"
		Me.ListMainBookCat.Size = New System.Drawing.Size(269, 134)
		Me.ListMainBookCat.TabIndex = 1
		Me.ListMainBookCat.UseCompatibleStateImageBehavior = False
		Me.ListMainBookCat.View = System.Windows.Forms.View.Details
		'
		'ColumnHeader3
		'
		Me.ColumnHeader3.Text = "This Book"
		Me.ColumnHeader3.Width = 180
		'
		'cmdAddPublisher
		'
		Me.cmdAddPublisher.BackColor = System.Drawing.SystemColors.Control
		Me.cmdAddPublisher.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdAddPublisher.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdAddPublisher.Location = New System.Drawing.Point(322, 106)
		Me.cmdAddPublisher.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
		Me.cmdAddPublisher.Name = "cmdAddPublisher"
		Me.cmdAddPublisher.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdAddPublisher.Size = New System.Drawing.Size(75, 33)
		Me.cmdAddPublisher.TabIndex = 29
		Me.cmdAddPublisher.TabStop = False
		Me.cmdAddPublisher.Text = "New"
		Me.cmdAddPublisher.UseVisualStyleBackColor = True
		'
		'Label21
		'
		Me.Label21.AutoSize = True
		Me.Label21.BackColor = System.Drawing.Color.Transparent
		Me.Label21.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label21.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label21.Location = New System.Drawing.Point(22, 70)
		Me.Label21.Name = "Label21"
		Me.Label21.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label21.Size = New System.Drawing.Size(85, 19)
		Me.Label21.TabIndex = 34
		Me.Label21.Text = "Illustrator(s):"
		Me.Label21.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'Label18
		'
		Me.Label18.AutoSize = True
		Me.Label18.BackColor = System.Drawing.Color.Transparent
		Me.Label18.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label18.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label18.Location = New System.Drawing.Point(41, 26)
		Me.Label18.Name = "Label18"
		Me.Label18.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label18.Size = New System.Drawing.Size(69, 19)
		Me.Label18.TabIndex = 34
		Me.Label18.Text = "Author(s):"
		Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'Label13
		'
		Me.Label13.AutoSize = True
		Me.Label13.BackColor = System.Drawing.Color.Transparent
		Me.Label13.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label13.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label13.Location = New System.Drawing.Point(41, 112)
		Me.Label13.Name = "Label13"
		Me.Label13.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label13.Size = New System.Drawing.Size(68, 19)
		Me.Label13.TabIndex = 34
		Me.Label13.Text = "Publisher:"
		Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'txtIllust
		'
		Me.txtIllust.AcceptsReturn = True
		Me.txtIllust.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
			Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.txtIllust.BackColor = System.Drawing.SystemColors.Window
		Me.txtIllust.Cursor = System.Windows.Forms.Cursors.Arrow
		Me.txtIllust.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtIllust.Location = New System.Drawing.Point(131, 67)
		Me.txtIllust.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
		Me.txtIllust.MaxLength = 0
		Me.txtIllust.Name = "txtIllust"
		Me.txtIllust.ReadOnly = True
		Me.txtIllust.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtIllust.Size = New System.Drawing.Size(539, 25)
		Me.txtIllust.TabIndex = 11
		'
		'txtAuthors
		'
		Me.txtAuthors.AcceptsReturn = True
		Me.txtAuthors.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
			Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.txtAuthors.BackColor = System.Drawing.SystemColors.Window
		Me.txtAuthors.Cursor = System.Windows.Forms.Cursors.Arrow
		Me.txtAuthors.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtAuthors.Location = New System.Drawing.Point(131, 22)
		Me.txtAuthors.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
		Me.txtAuthors.MaxLength = 0
		Me.txtAuthors.Name = "txtAuthors"
		Me.txtAuthors.ReadOnly = True
		Me.txtAuthors.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtAuthors.Size = New System.Drawing.Size(539, 25)
		Me.txtAuthors.TabIndex = 11
		'
		'txtISBN
		'
		Me.txtISBN.AcceptsReturn = True
		Me.txtISBN.BackColor = System.Drawing.SystemColors.Window
		Me.txtISBN.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtISBN.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtISBN.Location = New System.Drawing.Point(131, 155)
		Me.txtISBN.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
		Me.txtISBN.MaxLength = 0
		Me.txtISBN.Name = "txtISBN"
		Me.txtISBN.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtISBN.Size = New System.Drawing.Size(181, 25)
		Me.txtISBN.TabIndex = 11
		'
		'Label9
		'
		Me.Label9.AutoSize = True
		Me.Label9.BackColor = System.Drawing.Color.Transparent
		Me.Label9.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label9.Location = New System.Drawing.Point(57, 209)
		Me.Label9.Name = "Label9"
		Me.Label9.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label9.Size = New System.Drawing.Size(56, 19)
		Me.Label9.TabIndex = 30
		Me.Label9.Text = "Call No:"
		Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'txtPubYear
		'
		Me.txtPubYear.AcceptsReturn = True
		Me.txtPubYear.BackColor = System.Drawing.SystemColors.Window
		Me.txtPubYear.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtPubYear.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtPubYear.Location = New System.Drawing.Point(322, 205)
		Me.txtPubYear.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
		Me.txtPubYear.MaxLength = 0
		Me.txtPubYear.Name = "txtPubYear"
		Me.txtPubYear.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtPubYear.Size = New System.Drawing.Size(70, 25)
		Me.txtPubYear.TabIndex = 13
		'
		'Label8
		'
		Me.Label8.AutoSize = True
		Me.Label8.BackColor = System.Drawing.Color.Transparent
		Me.Label8.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label8.Location = New System.Drawing.Point(261, 249)
		Me.Label8.Name = "Label8"
		Me.Label8.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label8.Size = New System.Drawing.Size(48, 19)
		Me.Label8.TabIndex = 31
		Me.Label8.Text = "Pages:"
		Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'txtEdition
		'
		Me.txtEdition.AcceptsReturn = True
		Me.txtEdition.BackColor = System.Drawing.SystemColors.Window
		Me.txtEdition.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtEdition.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtEdition.Location = New System.Drawing.Point(131, 245)
		Me.txtEdition.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
		Me.txtEdition.MaxLength = 0
		Me.txtEdition.Name = "txtEdition"
		Me.txtEdition.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtEdition.Size = New System.Drawing.Size(119, 25)
		Me.txtEdition.TabIndex = 12
		'
		'Label7
		'
		Me.Label7.AutoSize = True
		Me.Label7.BackColor = System.Drawing.Color.Transparent
		Me.Label7.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label7.Location = New System.Drawing.Point(59, 249)
		Me.Label7.Name = "Label7"
		Me.Label7.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label7.Size = New System.Drawing.Size(54, 19)
		Me.Label7.TabIndex = 32
		Me.Label7.Text = "Edition:"
		Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'txtPages
		'
		Me.txtPages.AcceptsReturn = True
		Me.txtPages.BackColor = System.Drawing.SystemColors.Window
		Me.txtPages.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtPages.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtPages.Location = New System.Drawing.Point(322, 245)
		Me.txtPages.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
		Me.txtPages.MaxLength = 0
		Me.txtPages.Name = "txtPages"
		Me.txtPages.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtPages.Size = New System.Drawing.Size(70, 25)
		Me.txtPages.TabIndex = 14
		'
		'Label2
		'
		Me.Label2.AutoSize = True
		Me.Label2.BackColor = System.Drawing.Color.Transparent
		Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label2.Location = New System.Drawing.Point(273, 209)
		Me.Label2.Name = "Label2"
		Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label2.Size = New System.Drawing.Size(38, 19)
		Me.Label2.TabIndex = 33
		Me.Label2.Text = "Year:"
		Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'txtCallNum
		'
		Me.txtCallNum.AcceptsReturn = True
		Me.txtCallNum.BackColor = System.Drawing.SystemColors.Window
		Me.txtCallNum.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtCallNum.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtCallNum.Location = New System.Drawing.Point(131, 205)
		Me.txtCallNum.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
		Me.txtCallNum.MaxLength = 0
		Me.txtCallNum.Name = "txtCallNum"
		Me.txtCallNum.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtCallNum.Size = New System.Drawing.Size(119, 25)
		Me.txtCallNum.TabIndex = 15
		'
		'Label4
		'
		Me.Label4.AutoSize = True
		Me.Label4.BackColor = System.Drawing.Color.Transparent
		Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label4.Location = New System.Drawing.Point(75, 160)
		Me.Label4.Name = "Label4"
		Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label4.Size = New System.Drawing.Size(41, 19)
		Me.Label4.TabIndex = 34
		Me.Label4.Text = "ISBN:"
		Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'Extra
		'
		Me.Extra.Controls.Add(Me.txtOtherLang)
		Me.Extra.Controls.Add(Me.GroupBox2)
		Me.Extra.Controls.Add(Me.Label17)
		Me.Extra.Controls.Add(Me.txtLanguage)
		Me.Extra.Controls.Add(Me.Label10)
		Me.Extra.Controls.Add(Me.txtOrigLangTitle)
		Me.Extra.Controls.Add(Me.Label20)
		Me.Extra.Controls.Add(Me.txtSubtitle)
		Me.Extra.Controls.Add(Me.Label6)
		Me.Extra.Location = New System.Drawing.Point(4, 26)
		Me.Extra.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
		Me.Extra.Name = "Extra"
		Me.Extra.Size = New System.Drawing.Size(797, 491)
		Me.Extra.TabIndex = 4
		Me.Extra.Text = "Additional Details"
		Me.Extra.UseVisualStyleBackColor = True
		'
		'GroupBox2
		'
		Me.GroupBox2.Controls.Add(Me.txtPoints)
		Me.GroupBox2.Controls.Add(Me.Label3)
		Me.GroupBox2.Controls.Add(Me.Label5)
		Me.GroupBox2.Controls.Add(Me.txtReadingLevel)
		Me.GroupBox2.Location = New System.Drawing.Point(80, 206)
		Me.GroupBox2.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
		Me.GroupBox2.Name = "GroupBox2"
		Me.GroupBox2.Padding = New System.Windows.Forms.Padding(3, 4, 3, 4)
		Me.GroupBox2.Size = New System.Drawing.Size(562, 103)
		Me.GroupBox2.TabIndex = 71
		Me.GroupBox2.TabStop = False
		Me.GroupBox2.Text = "Schools"
		'
		'txtPoints
		'
		Me.txtPoints.AcceptsReturn = True
		Me.txtPoints.BackColor = System.Drawing.SystemColors.Window
		Me.txtPoints.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtPoints.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtPoints.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtPoints.Location = New System.Drawing.Point(489, 39)
		Me.txtPoints.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
		Me.txtPoints.MaxLength = 0
		Me.txtPoints.Name = "txtPoints"
		Me.txtPoints.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtPoints.Size = New System.Drawing.Size(56, 20)
		Me.txtPoints.TabIndex = 6
		Me.txtPoints.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'Label3
		'
		Me.Label3.AutoSize = True
		Me.Label3.BackColor = System.Drawing.Color.Transparent
		Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label3.Location = New System.Drawing.Point(22, 43)
		Me.Label3.Name = "Label3"
		Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label3.Size = New System.Drawing.Size(78, 14)
		Me.Label3.TabIndex = 26
		Me.Label3.Text = "Reading Level:"
		Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'Label5
		'
		Me.Label5.AutoSize = True
		Me.Label5.BackColor = System.Drawing.Color.Transparent
		Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label5.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label5.Location = New System.Drawing.Point(345, 43)
		Me.Label5.Name = "Label5"
		Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label5.Size = New System.Drawing.Size(81, 14)
		Me.Label5.TabIndex = 27
		Me.Label5.Text = "Reading Points:"
		Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'txtReadingLevel
		'
		Me.txtReadingLevel.AcceptsReturn = True
		Me.txtReadingLevel.BackColor = System.Drawing.SystemColors.Window
		Me.txtReadingLevel.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtReadingLevel.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtReadingLevel.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtReadingLevel.Location = New System.Drawing.Point(149, 39)
		Me.txtReadingLevel.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
		Me.txtReadingLevel.MaxLength = 0
		Me.txtReadingLevel.Name = "txtReadingLevel"
		Me.txtReadingLevel.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtReadingLevel.Size = New System.Drawing.Size(107, 20)
		Me.txtReadingLevel.TabIndex = 5
		Me.txtReadingLevel.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'Label17
		'
		Me.Label17.AutoSize = True
		Me.Label17.BackColor = System.Drawing.Color.Transparent
		Me.Label17.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label17.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label17.Location = New System.Drawing.Point(77, 134)
		Me.Label17.Name = "Label17"
		Me.Label17.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label17.Size = New System.Drawing.Size(118, 19)
		Me.Label17.TabIndex = 72
		Me.Label17.Text = "Other Languages:"
		Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'Label10
		'
		Me.Label10.AutoSize = True
		Me.Label10.BackColor = System.Drawing.Color.Transparent
		Me.Label10.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label10.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label10.Location = New System.Drawing.Point(71, 98)
		Me.Label10.Name = "Label10"
		Me.Label10.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label10.Size = New System.Drawing.Size(123, 19)
		Me.Label10.TabIndex = 72
		Me.Label10.Text = "Primary Language:"
		Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'txtOrigLangTitle
		'
		Me.txtOrigLangTitle.AcceptsReturn = True
		Me.txtOrigLangTitle.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
			Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.txtOrigLangTitle.BackColor = System.Drawing.SystemColors.Window
		Me.txtOrigLangTitle.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtOrigLangTitle.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtOrigLangTitle.Location = New System.Drawing.Point(227, 24)
		Me.txtOrigLangTitle.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
		Me.txtOrigLangTitle.MaxLength = 0
		Me.txtOrigLangTitle.Name = "txtOrigLangTitle"
		Me.txtOrigLangTitle.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtOrigLangTitle.Size = New System.Drawing.Size(538, 25)
		Me.txtOrigLangTitle.TabIndex = 1
		'
		'Label20
		'
		Me.Label20.BackColor = System.Drawing.Color.Transparent
		Me.Label20.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label20.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label20.Location = New System.Drawing.Point(19, 27)
		Me.Label20.Name = "Label20"
		Me.Label20.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label20.Size = New System.Drawing.Size(206, 23)
		Me.Label20.TabIndex = 20
		Me.Label20.Text = "Title (Original Language):"
		Me.Label20.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'Copies
		'
		Me.Copies.Controls.Add(Me.ListCopies)
		Me.Copies.Controls.Add(Me.frameCopyButtons)
		Me.Copies.Location = New System.Drawing.Point(4, 23)
		Me.Copies.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
		Me.Copies.Name = "Copies"
		Me.Copies.Padding = New System.Windows.Forms.Padding(3, 4, 3, 4)
		Me.Copies.Size = New System.Drawing.Size(797, 494)
		Me.Copies.TabIndex = 2
		Me.Copies.Text = "Copies"
		Me.Copies.UseVisualStyleBackColor = True
		'
		'ListCopies
		'
		Me.ListCopies.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
			Or System.Windows.Forms.AnchorStyles.Left) _
			Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.ListCopies.BackColor = System.Drawing.SystemColors.Window
		Me.ListCopies.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.ListCopies.ForeColor = System.Drawing.SystemColors.WindowText
		Me.ListCopies.FullRowSelect = True
		Me.ListCopies.GridLines = True
		Me.ListCopies.HideSelection = False
		Me.ListCopies.Location = New System.Drawing.Point(7, 10)
		Me.ListCopies.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
		Me.ListCopies.Name = "ListCopies"
		Me.ListCopies.Size = New System.Drawing.Size(772, 391)
		Me.ListCopies.TabIndex = 60
		Me.ListCopies.UseCompatibleStateImageBehavior = False
		Me.ListCopies.View = System.Windows.Forms.View.Details
		'
		'frameCopyButtons
		'
		Me.frameCopyButtons.Anchor = System.Windows.Forms.AnchorStyles.Bottom
		Me.frameCopyButtons.BackColor = System.Drawing.Color.Transparent
		Me.frameCopyButtons.Controls.Add(Me.cmdDeleteCopy)
		Me.frameCopyButtons.Controls.Add(Me.cmdAddCopy)
		Me.frameCopyButtons.Controls.Add(Me.cmdBookInOut)
		Me.frameCopyButtons.Controls.Add(Me.cmdEditCopy)
		Me.frameCopyButtons.Controls.Add(Me.cmdViewCopy)
		Me.frameCopyButtons.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.frameCopyButtons.ForeColor = System.Drawing.SystemColors.ControlText
		Me.frameCopyButtons.Location = New System.Drawing.Point(154, 409)
		Me.frameCopyButtons.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
		Me.frameCopyButtons.Name = "frameCopyButtons"
		Me.frameCopyButtons.Padding = New System.Windows.Forms.Padding(0)
		Me.frameCopyButtons.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.frameCopyButtons.Size = New System.Drawing.Size(509, 63)
		Me.frameCopyButtons.TabIndex = 61
		Me.frameCopyButtons.TabStop = False
		'
		'cmdDeleteCopy
		'
		Me.cmdDeleteCopy.BackColor = System.Drawing.SystemColors.Control
		Me.cmdDeleteCopy.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdDeleteCopy.FlatStyle = System.Windows.Forms.FlatStyle.System
		Me.cmdDeleteCopy.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdDeleteCopy.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdDeleteCopy.Location = New System.Drawing.Point(121, 18)
		Me.cmdDeleteCopy.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
		Me.cmdDeleteCopy.Name = "cmdDeleteCopy"
		Me.cmdDeleteCopy.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdDeleteCopy.Size = New System.Drawing.Size(103, 39)
		Me.cmdDeleteCopy.TabIndex = 64
		Me.cmdDeleteCopy.Text = "Delete Copy"
		Me.cmdDeleteCopy.UseVisualStyleBackColor = True
		'
		'cmdAddCopy
		'
		Me.cmdAddCopy.BackColor = System.Drawing.SystemColors.Control
		Me.cmdAddCopy.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdAddCopy.FlatStyle = System.Windows.Forms.FlatStyle.System
		Me.cmdAddCopy.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdAddCopy.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdAddCopy.Location = New System.Drawing.Point(325, 18)
		Me.cmdAddCopy.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
		Me.cmdAddCopy.Name = "cmdAddCopy"
		Me.cmdAddCopy.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdAddCopy.Size = New System.Drawing.Size(79, 39)
		Me.cmdAddCopy.TabIndex = 63
		Me.cmdAddCopy.Text = "Add Copy"
		Me.cmdAddCopy.UseVisualStyleBackColor = True
		'
		'cmdBookInOut
		'
		Me.cmdBookInOut.BackColor = System.Drawing.SystemColors.Control
		Me.cmdBookInOut.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdBookInOut.FlatStyle = System.Windows.Forms.FlatStyle.System
		Me.cmdBookInOut.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdBookInOut.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdBookInOut.Location = New System.Drawing.Point(7, 18)
		Me.cmdBookInOut.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
		Me.cmdBookInOut.Name = "cmdBookInOut"
		Me.cmdBookInOut.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdBookInOut.Size = New System.Drawing.Size(76, 39)
		Me.cmdBookInOut.TabIndex = 62
		Me.cmdBookInOut.Text = BookOutCaption
		Me.cmdBookInOut.UseVisualStyleBackColor = True
		'
		'cmdEditCopy
		'
		Me.cmdEditCopy.BackColor = System.Drawing.SystemColors.Control
		Me.cmdEditCopy.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdEditCopy.FlatStyle = System.Windows.Forms.FlatStyle.System
		Me.cmdEditCopy.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdEditCopy.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdEditCopy.Location = New System.Drawing.Point(234, 18)
		Me.cmdEditCopy.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
		Me.cmdEditCopy.Name = "cmdEditCopy"
		Me.cmdEditCopy.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdEditCopy.Size = New System.Drawing.Size(82, 39)
		Me.cmdEditCopy.TabIndex = 61
		Me.cmdEditCopy.Text = "Edit Copy"
		Me.cmdEditCopy.UseVisualStyleBackColor = True
		'
		'cmdViewCopy
		'
		Me.cmdViewCopy.BackColor = System.Drawing.SystemColors.Control
		Me.cmdViewCopy.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdViewCopy.FlatStyle = System.Windows.Forms.FlatStyle.System
		Me.cmdViewCopy.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdViewCopy.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdViewCopy.Location = New System.Drawing.Point(416, 18)
		Me.cmdViewCopy.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
		Me.cmdViewCopy.Name = "cmdViewCopy"
		Me.cmdViewCopy.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdViewCopy.Size = New System.Drawing.Size(85, 39)
		Me.cmdViewCopy.TabIndex = 60
		Me.cmdViewCopy.Text = "View Copy"
		Me.cmdViewCopy.UseVisualStyleBackColor = True
		'
		'TabAuthors
		'
		Me.TabAuthors.Controls.Add(Me.SplitContainer1)
		Me.TabAuthors.Location = New System.Drawing.Point(4, 23)
		Me.TabAuthors.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
		Me.TabAuthors.Name = "TabAuthors"
		Me.TabAuthors.Padding = New System.Windows.Forms.Padding(3, 4, 3, 4)
		Me.TabAuthors.Size = New System.Drawing.Size(797, 494)
		Me.TabAuthors.TabIndex = 5
		Me.TabAuthors.Text = "Authors"
		Me.TabAuthors.UseVisualStyleBackColor = True
		'
		'SplitContainer1
		'
		Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
		Me.SplitContainer1.IsSplitterFixed = True
		Me.SplitContainer1.Location = New System.Drawing.Point(3, 4)
		Me.SplitContainer1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
		Me.SplitContainer1.Name = "SplitContainer1"
		'
		'SplitContainer1.Panel1
		'
		Me.SplitContainer1.Panel1.Controls.Add(Me.listAuthors)
		Me.SplitContainer1.Panel1.Controls.Add(Me.cmdAmazonAuthor)
		Me.SplitContainer1.Panel1.Controls.Add(Me.chkEditors)
		Me.SplitContainer1.Panel1.Padding = New System.Windows.Forms.Padding(2)
		'
		'SplitContainer1.Panel2
		'
		Me.SplitContainer1.Panel2.Controls.Add(Me.cmdNewAuthor)
		Me.SplitContainer1.Panel2.Controls.Add(Me.listAllAuthors)
		Me.SplitContainer1.Panel2.Padding = New System.Windows.Forms.Padding(2)
		Me.SplitContainer1.Size = New System.Drawing.Size(791, 486)
		Me.SplitContainer1.SplitterDistance = 389
		Me.SplitContainer1.SplitterWidth = 5
		Me.SplitContainer1.TabIndex = 38
		'
		'listAuthors
		'
		Me.listAuthors.AllowDrop = True
		Me.listAuthors.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
			Or System.Windows.Forms.AnchorStyles.Left) _
			Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.listAuthors.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader4})
		Me.listAuthors.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.None
		Me.listAuthors.HideSelection = False
		Me.listAuthors.Location = New System.Drawing.Point(6, 6)
		Me.listAuthors.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
		Me.listAuthors.Name = "listAuthors"
		Me.listAuthors.Size = New System.Drawing.Size(377, 434)
		Me.listAuthors.TabIndex = 70
		Me.listAuthors.UseCompatibleStateImageBehavior = False
		Me.listAuthors.View = System.Windows.Forms.View.Details
		'
		'cmdNewAuthor
		'
		Me.cmdNewAuthor.Anchor = System.Windows.Forms.AnchorStyles.Bottom
		Me.cmdNewAuthor.BackColor = System.Drawing.SystemColors.Control
		Me.cmdNewAuthor.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdNewAuthor.FlatStyle = System.Windows.Forms.FlatStyle.System
		Me.cmdNewAuthor.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdNewAuthor.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdNewAuthor.Location = New System.Drawing.Point(135, 447)
		Me.cmdNewAuthor.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
		Me.cmdNewAuthor.Name = "cmdNewAuthor"
		Me.cmdNewAuthor.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdNewAuthor.Size = New System.Drawing.Size(132, 33)
		Me.cmdNewAuthor.TabIndex = 38
		Me.cmdNewAuthor.TabStop = False
		Me.cmdNewAuthor.Text = "Add New Author"
		Me.cmdNewAuthor.UseVisualStyleBackColor = True
		'
		'listAllAuthors
		'
		Me.listAllAuthors.AllowDrop = True
		Me.listAllAuthors.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
			Or System.Windows.Forms.AnchorStyles.Left) _
			Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.listAllAuthors.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader5})
		Me.listAllAuthors.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.None
		Me.listAllAuthors.HideSelection = False
		Me.listAllAuthors.Location = New System.Drawing.Point(6, 6)
		Me.listAllAuthors.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
		Me.listAllAuthors.Name = "listAllAuthors"
		Me.listAllAuthors.Size = New System.Drawing.Size(385, 434)
		Me.listAllAuthors.TabIndex = 0
		Me.listAllAuthors.UseCompatibleStateImageBehavior = False
		Me.listAllAuthors.View = System.Windows.Forms.View.Details
		Me.listAllAuthors.VirtualMode = True
		'
		'TabCategories
		'
		Me.TabCategories.Controls.Add(Me.SplitContainer2)
		Me.TabCategories.Location = New System.Drawing.Point(4, 23)
		Me.TabCategories.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
		Me.TabCategories.Name = "TabCategories"
		Me.TabCategories.Padding = New System.Windows.Forms.Padding(3, 4, 3, 4)
		Me.TabCategories.Size = New System.Drawing.Size(797, 494)
		Me.TabCategories.TabIndex = 1
		Me.TabCategories.Text = "Categories"
		Me.TabCategories.UseVisualStyleBackColor = True
		'
		'SplitContainer2
		'
		Me.SplitContainer2.Dock = System.Windows.Forms.DockStyle.Fill
		Me.SplitContainer2.IsSplitterFixed = True
		Me.SplitContainer2.Location = New System.Drawing.Point(3, 4)
		Me.SplitContainer2.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
		Me.SplitContainer2.Name = "SplitContainer2"
		'
		'SplitContainer2.Panel1
		'
		Me.SplitContainer2.Panel1.Controls.Add(Me.cmdClearCategories)
		Me.SplitContainer2.Panel1.Controls.Add(Me.ListEditBookCat)
		Me.SplitContainer2.Panel1.Padding = New System.Windows.Forms.Padding(2)
		'
		'SplitContainer2.Panel2
		'
		Me.SplitContainer2.Panel2.Controls.Add(Me.cmdAddCat)
		Me.SplitContainer2.Panel2.Controls.Add(Me.ListAllCat)
		Me.SplitContainer2.Panel2.Padding = New System.Windows.Forms.Padding(2)
		Me.SplitContainer2.Size = New System.Drawing.Size(791, 486)
		Me.SplitContainer2.SplitterDistance = 389
		Me.SplitContainer2.SplitterWidth = 5
		Me.SplitContainer2.TabIndex = 5
		'
		'cmdClearCategories
		'
		Me.cmdClearCategories.Anchor = System.Windows.Forms.AnchorStyles.Bottom
		Me.cmdClearCategories.FlatStyle = System.Windows.Forms.FlatStyle.System
		Me.cmdClearCategories.Location = New System.Drawing.Point(152, 446)
		Me.cmdClearCategories.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
		Me.cmdClearCategories.Name = "cmdClearCategories"
		Me.cmdClearCategories.Size = New System.Drawing.Size(87, 34)
		Me.cmdClearCategories.TabIndex = 1
		Me.cmdClearCategories.Text = "Clear All"
		Me.cmdClearCategories.UseVisualStyleBackColor = True
		'
		'ListEditBookCat
		'
		Me.ListEditBookCat.AllowDrop = True
		Me.ListEditBookCat.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
			Or System.Windows.Forms.AnchorStyles.Left) _
			Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.ListEditBookCat.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader2})
		Me.ListEditBookCat.FullRowSelect = True
		Me.ListEditBookCat.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.None
		Me.ListEditBookCat.HideSelection = False
		Me.ListEditBookCat.Location = New System.Drawing.Point(6, 6)
		Me.ListEditBookCat.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
		Me.ListEditBookCat.Name = "ListEditBookCat"
		Me.ListEditBookCat.Size = New System.Drawing.Size(377, 432)
		Me.ListEditBookCat.Sorting = System.Windows.Forms.SortOrder.Ascending
		Me.ListEditBookCat.TabIndex = 0
		Me.ListEditBookCat.UseCompatibleStateImageBehavior = False
		Me.ListEditBookCat.View = System.Windows.Forms.View.Details
		'
		'ColumnHeader2
		'
		Me.ColumnHeader2.Text = "This Book"
		Me.ColumnHeader2.Width = 240
		'
		'cmdAddCat
		'
		Me.cmdAddCat.Anchor = System.Windows.Forms.AnchorStyles.Bottom
		Me.cmdAddCat.FlatStyle = System.Windows.Forms.FlatStyle.System
		Me.cmdAddCat.Location = New System.Drawing.Point(104, 446)
		Me.cmdAddCat.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
		Me.cmdAddCat.Name = "cmdAddCat"
		Me.cmdAddCat.Size = New System.Drawing.Size(191, 34)
		Me.cmdAddCat.TabIndex = 3
		Me.cmdAddCat.Text = "Create New Category"
		Me.cmdAddCat.UseVisualStyleBackColor = True
		'
		'ListAllCat
		'
		Me.ListAllCat.AllowDrop = True
		Me.ListAllCat.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
			Or System.Windows.Forms.AnchorStyles.Left) _
			Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.ListAllCat.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1})
		Me.ListAllCat.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.None
		Me.ListAllCat.HideSelection = False
		Me.ListAllCat.Location = New System.Drawing.Point(6, 6)
		Me.ListAllCat.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
		Me.ListAllCat.Name = "ListAllCat"
		Me.ListAllCat.Size = New System.Drawing.Size(385, 432)
		Me.ListAllCat.Sorting = System.Windows.Forms.SortOrder.Ascending
		Me.ListAllCat.TabIndex = 0
		Me.ListAllCat.UseCompatibleStateImageBehavior = False
		Me.ListAllCat.View = System.Windows.Forms.View.Details
		'
		'ColumnHeader1
		'
		Me.ColumnHeader1.Text = "All Categories"
		Me.ColumnHeader1.Width = 232
		'
		'Contents
		'
		Me.Contents.Controls.Add(Me.ListView2)
		Me.Contents.Controls.Add(Me.Label11)
		Me.Contents.Location = New System.Drawing.Point(4, 23)
		Me.Contents.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
		Me.Contents.Name = "Contents"
		Me.Contents.Padding = New System.Windows.Forms.Padding(3, 4, 3, 4)
		Me.Contents.Size = New System.Drawing.Size(797, 494)
		Me.Contents.TabIndex = 3
		Me.Contents.Text = "Contents"
		Me.Contents.UseVisualStyleBackColor = True
		'
		'ListView2
		'
		Me.ListView2.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
			Or System.Windows.Forms.AnchorStyles.Left) _
			Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.ListView2.BackColor = System.Drawing.SystemColors.Window
		Me.ListView2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.ListView2.ForeColor = System.Drawing.SystemColors.WindowText
		Me.ListView2.FullRowSelect = True
		Me.ListView2.GridLines = True
		Me.ListView2.HideSelection = False
		Me.ListView2.Location = New System.Drawing.Point(7, 7)
		Me.ListView2.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
		Me.ListView2.Name = "ListView2"
		Me.ListView2.Size = New System.Drawing.Size(772, 425)
		Me.ListView2.TabIndex = 76
		Me.ListView2.UseCompatibleStateImageBehavior = False
		Me.ListView2.View = System.Windows.Forms.View.Details
		'
		'Label11
		'
		Me.Label11.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
		Me.Label11.BackColor = System.Drawing.Color.Transparent
		Me.Label11.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label11.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label11.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label11.Location = New System.Drawing.Point(133, 452)
		Me.Label11.Name = "Label11"
		Me.Label11.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label11.Size = New System.Drawing.Size(413, 29)
		Me.Label11.TabIndex = 77
		Me.Label11.Text = "This feature is not available yet"
		'
		'TabPage1
		'
		Me.TabPage1.Controls.Add(Me.txtBarcode)
		Me.TabPage1.Controls.Add(Me.cmbFormat)
		Me.TabPage1.Controls.Add(Me.Label16)
		Me.TabPage1.Controls.Add(Me.txtCost)
		Me.TabPage1.Controls.Add(Me.lblAcquired)
		Me.TabPage1.Controls.Add(Me.lblCost)
		Me.TabPage1.Controls.Add(Me.Label19)
		Me.TabPage1.Controls.Add(Me.Label12)
		Me.TabPage1.Location = New System.Drawing.Point(4, 23)
		Me.TabPage1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
		Me.TabPage1.Name = "TabPage1"
		Me.TabPage1.Padding = New System.Windows.Forms.Padding(3, 4, 3, 4)
		Me.TabPage1.Size = New System.Drawing.Size(797, 494)
		Me.TabPage1.TabIndex = 6
		Me.TabPage1.Text = "Unused"
		Me.TabPage1.UseVisualStyleBackColor = True
		'
		'txtBarcode
		'
		Me.txtBarcode.AcceptsReturn = True
		Me.txtBarcode.BackColor = System.Drawing.SystemColors.Window
		Me.txtBarcode.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtBarcode.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtBarcode.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtBarcode.Location = New System.Drawing.Point(278, 128)
		Me.txtBarcode.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
		Me.txtBarcode.MaxLength = 0
		Me.txtBarcode.Name = "txtBarcode"
		Me.txtBarcode.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtBarcode.Size = New System.Drawing.Size(164, 20)
		Me.txtBarcode.TabIndex = 79
		Me.txtBarcode.Visible = False
		'
		'cmbFormat
		'
		Me.cmbFormat.BackColor = System.Drawing.SystemColors.Window
		Me.cmbFormat.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmbFormat.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cmbFormat.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmbFormat.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cmbFormat.Location = New System.Drawing.Point(456, 163)
		Me.cmbFormat.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
		Me.cmbFormat.Name = "cmbFormat"
		Me.cmbFormat.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmbFormat.Size = New System.Drawing.Size(186, 22)
		Me.cmbFormat.Sorted = True
		Me.cmbFormat.TabIndex = 83
		Me.cmbFormat.Visible = False
		'
		'Label16
		'
		Me.Label16.AutoSize = True
		Me.Label16.BackColor = System.Drawing.Color.Transparent
		Me.Label16.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label16.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label16.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label16.Location = New System.Drawing.Point(195, 131)
		Me.Label16.Name = "Label16"
		Me.Label16.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label16.Size = New System.Drawing.Size(51, 14)
		Me.Label16.TabIndex = 82
		Me.Label16.Text = "Barcode:"
		Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		Me.Label16.Visible = False
		'
		'lblAcquired
		'
		Me.lblAcquired.BackColor = System.Drawing.SystemColors.Window
		Me.lblAcquired.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.lblAcquired.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblAcquired.FlatStyle = System.Windows.Forms.FlatStyle.System
		Me.lblAcquired.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblAcquired.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblAcquired.Location = New System.Drawing.Point(297, 197)
		Me.lblAcquired.Name = "lblAcquired"
		Me.lblAcquired.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblAcquired.Size = New System.Drawing.Size(135, 26)
		Me.lblAcquired.TabIndex = 80
		Me.lblAcquired.TextAlign = System.Drawing.ContentAlignment.BottomCenter
		Me.lblAcquired.Visible = False
		'
		'lblCost
		'
		Me.lblCost.AutoSize = True
		Me.lblCost.BackColor = System.Drawing.Color.Transparent
		Me.lblCost.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblCost.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblCost.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblCost.Location = New System.Drawing.Point(243, 166)
		Me.lblCost.Name = "lblCost"
		Me.lblCost.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblCost.Size = New System.Drawing.Size(32, 14)
		Me.lblCost.TabIndex = 81
		Me.lblCost.Text = "Cost:"
		Me.lblCost.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		Me.lblCost.Visible = False
		'
		'Label19
		'
		Me.Label19.AutoSize = True
		Me.Label19.BackColor = System.Drawing.Color.Transparent
		Me.Label19.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label19.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label19.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label19.Location = New System.Drawing.Point(171, 200)
		Me.Label19.Name = "Label19"
		Me.Label19.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label19.Size = New System.Drawing.Size(78, 14)
		Me.Label19.TabIndex = 85
		Me.Label19.Text = "Date Acquired:"
		Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		Me.Label19.Visible = False
		'
		'Label12
		'
		Me.Label12.AutoSize = True
		Me.Label12.BackColor = System.Drawing.Color.Transparent
		Me.Label12.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label12.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label12.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label12.Location = New System.Drawing.Point(383, 166)
		Me.Label12.Name = "Label12"
		Me.Label12.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label12.Size = New System.Drawing.Size(43, 14)
		Me.Label12.TabIndex = 84
		Me.Label12.Text = "Format:"
		Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		Me.Label12.Visible = False
		'
		'lblCopiesLabel
		'
		Me.lblCopiesLabel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
			Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.lblCopiesLabel.BackColor = System.Drawing.Color.Transparent
		Me.lblCopiesLabel.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblCopiesLabel.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblCopiesLabel.Location = New System.Drawing.Point(140, 595)
		Me.lblCopiesLabel.Name = "lblCopiesLabel"
		Me.lblCopiesLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblCopiesLabel.Size = New System.Drawing.Size(545, 27)
		Me.lblCopiesLabel.TabIndex = 40
		Me.lblCopiesLabel.Text = "Copies:"
		'
		'TabPage4
		'
		Me.TabPage4.Controls.Add(Me.GroupBox3)
		Me.TabPage4.Location = New System.Drawing.Point(4, 25)
		Me.TabPage4.Name = "TabPage4"
		Me.TabPage4.Padding = New System.Windows.Forms.Padding(3)
		Me.TabPage4.Size = New System.Drawing.Size(239, 177)
		Me.TabPage4.TabIndex = 0
		Me.TabPage4.Text = "Authors"
		Me.TabPage4.UseVisualStyleBackColor = True
		'
		'GroupBox3
		'
		Me.GroupBox3.BackColor = System.Drawing.Color.Transparent
		Me.GroupBox3.Controls.Add(Me.TextBox1)
		Me.GroupBox3.Controls.Add(Me.ListView3)
		Me.GroupBox3.Controls.Add(Me.Button3)
		Me.GroupBox3.Controls.Add(Me.CheckBox1)
		Me.GroupBox3.Controls.Add(Me.Button4)
		Me.GroupBox3.Controls.Add(Me.Button5)
		Me.GroupBox3.Controls.Add(Me.Button6)
		Me.GroupBox3.Controls.Add(Me.Button7)
		Me.GroupBox3.Dock = System.Windows.Forms.DockStyle.Fill
		Me.GroupBox3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.GroupBox3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.GroupBox3.Location = New System.Drawing.Point(3, 3)
		Me.GroupBox3.Name = "GroupBox3"
		Me.GroupBox3.Padding = New System.Windows.Forms.Padding(0)
		Me.GroupBox3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.GroupBox3.Size = New System.Drawing.Size(233, 171)
		Me.GroupBox3.TabIndex = 36
		Me.GroupBox3.TabStop = False
		'
		'TextBox1
		'
		Me.TextBox1.Location = New System.Drawing.Point(13, 145)
		Me.TextBox1.Name = "TextBox1"
		Me.TextBox1.Size = New System.Drawing.Size(143, 20)
		Me.TextBox1.TabIndex = 71
		'
		'ListView3
		'
		Me.ListView3.AllowDrop = True
		Me.ListView3.HideSelection = False
		Me.ListView3.Location = New System.Drawing.Point(13, 26)
		Me.ListView3.Name = "ListView3"
		Me.ListView3.Size = New System.Drawing.Size(143, 113)
		Me.ListView3.TabIndex = 70
		Me.ListView3.UseCompatibleStateImageBehavior = False
		Me.ListView3.View = System.Windows.Forms.View.List
		'
		'CheckBox1
		'
		Me.CheckBox1.BackColor = System.Drawing.Color.Transparent
		Me.CheckBox1.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
		Me.CheckBox1.Cursor = System.Windows.Forms.Cursors.Default
		Me.CheckBox1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.CheckBox1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.CheckBox1.Location = New System.Drawing.Point(13, 175)
		Me.CheckBox1.Name = "CheckBox1"
		Me.CheckBox1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.CheckBox1.Size = New System.Drawing.Size(86, 21)
		Me.CheckBox1.TabIndex = 39
		Me.CheckBox1.Text = "Editor(s)"
		Me.CheckBox1.UseVisualStyleBackColor = False
		'
		'Button6
		'
		Me.Button6.BackColor = System.Drawing.SystemColors.Control
		Me.Button6.Cursor = System.Windows.Forms.Cursors.Default
		Me.Button6.FlatStyle = System.Windows.Forms.FlatStyle.System
		Me.Button6.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Button6.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Button6.Location = New System.Drawing.Point(197, 142)
		Me.Button6.Name = "Button6"
		Me.Button6.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Button6.Size = New System.Drawing.Size(34, 27)
		Me.Button6.TabIndex = 38
		Me.Button6.TabStop = False
		Me.Button6.Text = "New"
		Me.Button6.UseVisualStyleBackColor = True
		'
		'TabPage5
		'
		Me.TabPage5.Controls.Add(Me.Button8)
		Me.TabPage5.Controls.Add(Me.ListView4)
		Me.TabPage5.Location = New System.Drawing.Point(4, 25)
		Me.TabPage5.Name = "TabPage5"
		Me.TabPage5.Padding = New System.Windows.Forms.Padding(3)
		Me.TabPage5.Size = New System.Drawing.Size(239, 177)
		Me.TabPage5.TabIndex = 1
		Me.TabPage5.Text = "All Authors"
		Me.TabPage5.UseVisualStyleBackColor = True
		'
		'ListView4
		'
		Me.ListView4.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.None
		Me.ListView4.HideSelection = False
		Me.ListView4.Location = New System.Drawing.Point(6, 6)
		Me.ListView4.Name = "ListView4"
		Me.ListView4.Size = New System.Drawing.Size(227, 139)
		Me.ListView4.TabIndex = 0
		Me.ListView4.UseCompatibleStateImageBehavior = False
		Me.ListView4.View = System.Windows.Forms.View.List
		'
		'frmBook
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 17.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.BackColor = System.Drawing.SystemColors.ButtonFace
		Me.CancelButton = Me.cmdAbort
		Me.ClientSize = New System.Drawing.Size(822, 633)
		Me.Controls.Add(Me.TabControl1)
		Me.Controls.Add(Me.cmdAmazonTitle)
		Me.Controls.Add(Me.lblCopiesLabel)
		Me.Controls.Add(Me.cmdAbort)
		Me.Controls.Add(Me.cmdSave)
		Me.Controls.Add(Me.txtTitle)
		Me.Controls.Add(Me.lblStatus)
		Me.Controls.Add(Me.Label1)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.DoubleBuffered = True
		Me.Font = New System.Drawing.Font("Segoe UI", 10.0!)
		Me.Location = New System.Drawing.Point(3, 28)
		Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
		Me.Name = "frmBook"
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
		Me.Text = "Book Record"
		Me.TabControl1.ResumeLayout(False)
		Me.Details.ResumeLayout(False)
		Me.Details.PerformLayout()
		Me.Extra.ResumeLayout(False)
		Me.Extra.PerformLayout()
		Me.GroupBox2.ResumeLayout(False)
		Me.GroupBox2.PerformLayout()
		Me.Copies.ResumeLayout(False)
		Me.frameCopyButtons.ResumeLayout(False)
		Me.TabAuthors.ResumeLayout(False)
		Me.SplitContainer1.Panel1.ResumeLayout(False)
		Me.SplitContainer1.Panel2.ResumeLayout(False)
		CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
		Me.SplitContainer1.ResumeLayout(False)
		Me.TabCategories.ResumeLayout(False)
		Me.SplitContainer2.Panel1.ResumeLayout(False)
		Me.SplitContainer2.Panel2.ResumeLayout(False)
		CType(Me.SplitContainer2, System.ComponentModel.ISupportInitialize).EndInit()
		Me.SplitContainer2.ResumeLayout(False)
		Me.Contents.ResumeLayout(False)
		Me.TabPage1.ResumeLayout(False)
		Me.TabPage1.PerformLayout()
		Me.TabPage4.ResumeLayout(False)
		Me.GroupBox3.ResumeLayout(False)
		Me.GroupBox3.PerformLayout()
		Me.TabPage5.ResumeLayout(False)
		Me.ResumeLayout(False)
		Me.PerformLayout()

	End Sub
#End Region 
End Class
