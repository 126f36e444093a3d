<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmZ39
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
	Public WithEvents txtLookup As System.Windows.Forms.TextBox
	Public WithEvents cmdLookup As System.Windows.Forms.Button
	Public WithEvents txtTitle As System.Windows.Forms.TextBox
	Public WithEvents txtAuthor As System.Windows.Forms.TextBox
	Public WithEvents txtFirstName As System.Windows.Forms.TextBox
	Public WithEvents txtDate As System.Windows.Forms.TextBox
	Public WithEvents txtPages As System.Windows.Forms.TextBox
	Public WithEvents txtEdition As System.Windows.Forms.TextBox
	Public WithEvents txtPublisher As System.Windows.Forms.TextBox
	Public WithEvents Label11 As System.Windows.Forms.Label
	Public WithEvents Label5 As System.Windows.Forms.Label
	Public WithEvents Label6 As System.Windows.Forms.Label
	Public WithEvents Label7 As System.Windows.Forms.Label
	Public WithEvents Label8 As System.Windows.Forms.Label
	Public WithEvents Label9 As System.Windows.Forms.Label
	Public WithEvents Label10 As System.Windows.Forms.Label
	Public WithEvents Frame2 As System.Windows.Forms.GroupBox
	Public WithEvents _txtPort_4 As System.Windows.Forms.TextBox
	Public WithEvents _txtServer_4 As System.Windows.Forms.TextBox
	Public WithEvents _txtPort_3 As System.Windows.Forms.TextBox
	Public WithEvents _txtServer_3 As System.Windows.Forms.TextBox
	Public WithEvents _txtPort_2 As System.Windows.Forms.TextBox
	Public WithEvents _txtServer_2 As System.Windows.Forms.TextBox
	Public WithEvents _txtPort_1 As System.Windows.Forms.TextBox
	Public WithEvents _txtServer_1 As System.Windows.Forms.TextBox
	Public WithEvents _txtPort_0 As System.Windows.Forms.TextBox
	Public WithEvents _txtServer_0 As System.Windows.Forms.TextBox
	Public WithEvents Label12 As System.Windows.Forms.Label
	Public WithEvents Label4 As System.Windows.Forms.Label
	Public WithEvents Label3 As System.Windows.Forms.Label
	Public WithEvents _Label2_4 As System.Windows.Forms.Label
	Public WithEvents _Label1_4 As System.Windows.Forms.Label
	Public WithEvents _Label2_3 As System.Windows.Forms.Label
	Public WithEvents _Label1_3 As System.Windows.Forms.Label
	Public WithEvents _Label2_2 As System.Windows.Forms.Label
	Public WithEvents _Label1_2 As System.Windows.Forms.Label
	Public WithEvents _Label2_1 As System.Windows.Forms.Label
	Public WithEvents _Label1_1 As System.Windows.Forms.Label
	Public WithEvents _Label2_0 As System.Windows.Forms.Label
	Public WithEvents _Label1_0 As System.Windows.Forms.Label
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.txtLookup = New System.Windows.Forms.TextBox()
        Me.cmdLookup = New System.Windows.Forms.Button()
        Me.Frame2 = New System.Windows.Forms.GroupBox()
        Me.txtTitle = New System.Windows.Forms.TextBox()
        Me.txtAuthor = New System.Windows.Forms.TextBox()
        Me.txtFirstName = New System.Windows.Forms.TextBox()
        Me.txtDate = New System.Windows.Forms.TextBox()
        Me.txtPages = New System.Windows.Forms.TextBox()
        Me.txtEdition = New System.Windows.Forms.TextBox()
        Me.txtPublisher = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me._txtPort_4 = New System.Windows.Forms.TextBox()
        Me._txtServer_4 = New System.Windows.Forms.TextBox()
        Me._txtPort_3 = New System.Windows.Forms.TextBox()
        Me._txtServer_3 = New System.Windows.Forms.TextBox()
        Me._txtPort_2 = New System.Windows.Forms.TextBox()
        Me._txtServer_2 = New System.Windows.Forms.TextBox()
        Me._txtPort_1 = New System.Windows.Forms.TextBox()
        Me._txtServer_1 = New System.Windows.Forms.TextBox()
        Me._txtPort_0 = New System.Windows.Forms.TextBox()
        Me._txtServer_0 = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me._Label2_4 = New System.Windows.Forms.Label()
        Me._Label1_4 = New System.Windows.Forms.Label()
        Me._Label2_3 = New System.Windows.Forms.Label()
        Me._Label1_3 = New System.Windows.Forms.Label()
        Me._Label2_2 = New System.Windows.Forms.Label()
        Me._Label1_2 = New System.Windows.Forms.Label()
        Me._Label2_1 = New System.Windows.Forms.Label()
        Me._Label1_1 = New System.Windows.Forms.Label()
        Me._Label2_0 = New System.Windows.Forms.Label()
        Me._Label1_0 = New System.Windows.Forms.Label()
        Me.Frame2.SuspendLayout()
        Me.SuspendLayout()
        '
        'txtLookup
        '
        Me.txtLookup.AcceptsReturn = True
        Me.txtLookup.BackColor = System.Drawing.SystemColors.Window
        Me.txtLookup.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtLookup.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLookup.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtLookup.Location = New System.Drawing.Point(106, 16)
        Me.txtLookup.MaxLength = 0
        Me.txtLookup.Name = "txtLookup"
        Me.txtLookup.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtLookup.Size = New System.Drawing.Size(161, 20)
        Me.txtLookup.TabIndex = 38
        '
        'cmdLookup
        '
        Me.cmdLookup.BackColor = System.Drawing.SystemColors.Control
        Me.cmdLookup.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdLookup.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdLookup.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdLookup.Location = New System.Drawing.Point(320, 349)
        Me.cmdLookup.Name = "cmdLookup"
        Me.cmdLookup.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdLookup.Size = New System.Drawing.Size(88, 30)
        Me.cmdLookup.TabIndex = 37
        Me.cmdLookup.Text = "Lookup"
        Me.cmdLookup.UseVisualStyleBackColor = True
        '
        'Frame2
        '
        Me.Frame2.BackColor = System.Drawing.SystemColors.Control
        Me.Frame2.Controls.Add(Me.txtTitle)
        Me.Frame2.Controls.Add(Me.txtAuthor)
        Me.Frame2.Controls.Add(Me.txtFirstName)
        Me.Frame2.Controls.Add(Me.txtDate)
        Me.Frame2.Controls.Add(Me.txtPages)
        Me.Frame2.Controls.Add(Me.txtEdition)
        Me.Frame2.Controls.Add(Me.txtPublisher)
        Me.Frame2.Controls.Add(Me.Label11)
        Me.Frame2.Controls.Add(Me.Label5)
        Me.Frame2.Controls.Add(Me.Label6)
        Me.Frame2.Controls.Add(Me.Label7)
        Me.Frame2.Controls.Add(Me.Label8)
        Me.Frame2.Controls.Add(Me.Label9)
        Me.Frame2.Controls.Add(Me.Label10)
        Me.Frame2.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame2.Location = New System.Drawing.Point(13, 212)
        Me.Frame2.Name = "Frame2"
        Me.Frame2.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame2.Size = New System.Drawing.Size(405, 121)
        Me.Frame2.TabIndex = 22
        Me.Frame2.TabStop = False
        Me.Frame2.Text = "Derived Book Info"
        '
        'txtTitle
        '
        Me.txtTitle.AcceptsReturn = True
        Me.txtTitle.BackColor = System.Drawing.SystemColors.Window
        Me.txtTitle.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtTitle.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTitle.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtTitle.Location = New System.Drawing.Point(67, 21)
        Me.txtTitle.MaxLength = 0
        Me.txtTitle.Name = "txtTitle"
        Me.txtTitle.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtTitle.Size = New System.Drawing.Size(325, 20)
        Me.txtTitle.TabIndex = 29
        '
        'txtAuthor
        '
        Me.txtAuthor.AcceptsReturn = True
        Me.txtAuthor.BackColor = System.Drawing.SystemColors.Window
        Me.txtAuthor.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtAuthor.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAuthor.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtAuthor.Location = New System.Drawing.Point(67, 42)
        Me.txtAuthor.MaxLength = 0
        Me.txtAuthor.Name = "txtAuthor"
        Me.txtAuthor.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtAuthor.Size = New System.Drawing.Size(100, 20)
        Me.txtAuthor.TabIndex = 28
        '
        'txtFirstName
        '
        Me.txtFirstName.AcceptsReturn = True
        Me.txtFirstName.BackColor = System.Drawing.SystemColors.Window
        Me.txtFirstName.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtFirstName.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFirstName.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtFirstName.Location = New System.Drawing.Point(223, 42)
        Me.txtFirstName.MaxLength = 0
        Me.txtFirstName.Name = "txtFirstName"
        Me.txtFirstName.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtFirstName.Size = New System.Drawing.Size(100, 20)
        Me.txtFirstName.TabIndex = 27
        '
        'txtDate
        '
        Me.txtDate.AcceptsReturn = True
        Me.txtDate.BackColor = System.Drawing.SystemColors.Window
        Me.txtDate.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtDate.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDate.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtDate.Location = New System.Drawing.Point(67, 89)
        Me.txtDate.MaxLength = 0
        Me.txtDate.Name = "txtDate"
        Me.txtDate.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtDate.Size = New System.Drawing.Size(100, 20)
        Me.txtDate.TabIndex = 26
        '
        'txtPages
        '
        Me.txtPages.AcceptsReturn = True
        Me.txtPages.BackColor = System.Drawing.SystemColors.Window
        Me.txtPages.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtPages.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPages.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtPages.Location = New System.Drawing.Point(230, 87)
        Me.txtPages.MaxLength = 0
        Me.txtPages.Name = "txtPages"
        Me.txtPages.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtPages.Size = New System.Drawing.Size(100, 20)
        Me.txtPages.TabIndex = 25
        '
        'txtEdition
        '
        Me.txtEdition.AcceptsReturn = True
        Me.txtEdition.BackColor = System.Drawing.SystemColors.Window
        Me.txtEdition.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtEdition.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEdition.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtEdition.Location = New System.Drawing.Point(309, 66)
        Me.txtEdition.MaxLength = 0
        Me.txtEdition.Name = "txtEdition"
        Me.txtEdition.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtEdition.Size = New System.Drawing.Size(65, 20)
        Me.txtEdition.TabIndex = 24
        '
        'txtPublisher
        '
        Me.txtPublisher.AcceptsReturn = True
        Me.txtPublisher.BackColor = System.Drawing.SystemColors.Window
        Me.txtPublisher.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtPublisher.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPublisher.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtPublisher.Location = New System.Drawing.Point(67, 66)
        Me.txtPublisher.MaxLength = 0
        Me.txtPublisher.Name = "txtPublisher"
        Me.txtPublisher.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtPublisher.Size = New System.Drawing.Size(184, 20)
        Me.txtPublisher.TabIndex = 23
        '
        'Label11
        '
        Me.Label11.BackColor = System.Drawing.SystemColors.Control
        Me.Label11.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label11.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label11.Location = New System.Drawing.Point(16, 21)
        Me.Label11.Name = "Label11"
        Me.Label11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label11.Size = New System.Drawing.Size(46, 16)
        Me.Label11.TabIndex = 36
        Me.Label11.Text = "Title:"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.SystemColors.Control
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(16, 42)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5.Size = New System.Drawing.Size(46, 16)
        Me.Label5.TabIndex = 35
        Me.Label5.Text = "Surname:"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.SystemColors.Control
        Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label6.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(175, 42)
        Me.Label6.Name = "Label6"
        Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label6.Size = New System.Drawing.Size(40, 16)
        Me.Label6.TabIndex = 34
        Me.Label6.Text = "First:"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.SystemColors.Control
        Me.Label7.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label7.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(16, 89)
        Me.Label7.Name = "Label7"
        Me.Label7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label7.Size = New System.Drawing.Size(47, 16)
        Me.Label7.TabIndex = 33
        Me.Label7.Text = "Date:"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.SystemColors.Control
        Me.Label8.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label8.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label8.Location = New System.Drawing.Point(179, 87)
        Me.Label8.Name = "Label8"
        Me.Label8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label8.Size = New System.Drawing.Size(47, 16)
        Me.Label8.TabIndex = 32
        Me.Label8.Text = "Pages:"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.SystemColors.Control
        Me.Label9.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label9.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label9.Location = New System.Drawing.Point(259, 66)
        Me.Label9.Name = "Label9"
        Me.Label9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label9.Size = New System.Drawing.Size(47, 16)
        Me.Label9.TabIndex = 31
        Me.Label9.Text = "Edition:"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.SystemColors.Control
        Me.Label10.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label10.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label10.Location = New System.Drawing.Point(16, 66)
        Me.Label10.Name = "Label10"
        Me.Label10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label10.Size = New System.Drawing.Size(46, 16)
        Me.Label10.TabIndex = 30
        Me.Label10.Text = "Publisher:"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        '_txtPort_4
        '
        Me._txtPort_4.AcceptsReturn = True
        Me._txtPort_4.BackColor = System.Drawing.SystemColors.Window
        Me._txtPort_4.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtPort_4.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtPort_4.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtPort_4.Location = New System.Drawing.Point(336, 157)
        Me._txtPort_4.MaxLength = 0
        Me._txtPort_4.Name = "_txtPort_4"
        Me._txtPort_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtPort_4.Size = New System.Drawing.Size(40, 20)
        Me._txtPort_4.TabIndex = 18
        Me._txtPort_4.Text = "220"
        Me._txtPort_4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        '_txtServer_4
        '
        Me._txtServer_4.AcceptsReturn = True
        Me._txtServer_4.BackColor = System.Drawing.SystemColors.Window
        Me._txtServer_4.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtServer_4.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtServer_4.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtServer_4.Location = New System.Drawing.Point(103, 157)
        Me._txtServer_4.MaxLength = 0
        Me._txtServer_4.Name = "_txtServer_4"
        Me._txtServer_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtServer_4.Size = New System.Drawing.Size(168, 20)
        Me._txtServer_4.TabIndex = 16
        Me._txtServer_4.Text = "library.anu.edu.au"
        '
        '_txtPort_3
        '
        Me._txtPort_3.AcceptsReturn = True
        Me._txtPort_3.BackColor = System.Drawing.SystemColors.Window
        Me._txtPort_3.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtPort_3.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtPort_3.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtPort_3.Location = New System.Drawing.Point(336, 132)
        Me._txtPort_3.MaxLength = 0
        Me._txtPort_3.Name = "_txtPort_3"
        Me._txtPort_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtPort_3.Size = New System.Drawing.Size(40, 20)
        Me._txtPort_3.TabIndex = 14
        Me._txtPort_3.Text = "220"
        Me._txtPort_3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        '_txtServer_3
        '
        Me._txtServer_3.AcceptsReturn = True
        Me._txtServer_3.BackColor = System.Drawing.SystemColors.Window
        Me._txtServer_3.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtServer_3.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtServer_3.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtServer_3.Location = New System.Drawing.Point(103, 132)
        Me._txtServer_3.MaxLength = 0
        Me._txtServer_3.Name = "_txtServer_3"
        Me._txtServer_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtServer_3.Size = New System.Drawing.Size(168, 20)
        Me._txtServer_3.TabIndex = 12
        Me._txtServer_3.Text = "library.anu.edu.au"
        '
        '_txtPort_2
        '
        Me._txtPort_2.AcceptsReturn = True
        Me._txtPort_2.BackColor = System.Drawing.SystemColors.Window
        Me._txtPort_2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtPort_2.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtPort_2.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtPort_2.Location = New System.Drawing.Point(336, 106)
        Me._txtPort_2.MaxLength = 0
        Me._txtPort_2.Name = "_txtPort_2"
        Me._txtPort_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtPort_2.Size = New System.Drawing.Size(40, 20)
        Me._txtPort_2.TabIndex = 10
        Me._txtPort_2.Text = "220"
        Me._txtPort_2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        '_txtServer_2
        '
        Me._txtServer_2.AcceptsReturn = True
        Me._txtServer_2.BackColor = System.Drawing.SystemColors.Window
        Me._txtServer_2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtServer_2.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtServer_2.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtServer_2.Location = New System.Drawing.Point(103, 106)
        Me._txtServer_2.MaxLength = 0
        Me._txtServer_2.Name = "_txtServer_2"
        Me._txtServer_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtServer_2.Size = New System.Drawing.Size(168, 20)
        Me._txtServer_2.TabIndex = 8
        Me._txtServer_2.Text = "library.anu.edu.au"
        '
        '_txtPort_1
        '
        Me._txtPort_1.AcceptsReturn = True
        Me._txtPort_1.BackColor = System.Drawing.SystemColors.Window
        Me._txtPort_1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtPort_1.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtPort_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtPort_1.Location = New System.Drawing.Point(336, 80)
        Me._txtPort_1.MaxLength = 0
        Me._txtPort_1.Name = "_txtPort_1"
        Me._txtPort_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtPort_1.Size = New System.Drawing.Size(40, 20)
        Me._txtPort_1.TabIndex = 6
        Me._txtPort_1.Text = "220"
        Me._txtPort_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        '_txtServer_1
        '
        Me._txtServer_1.AcceptsReturn = True
        Me._txtServer_1.BackColor = System.Drawing.SystemColors.Window
        Me._txtServer_1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtServer_1.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtServer_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtServer_1.Location = New System.Drawing.Point(103, 80)
        Me._txtServer_1.MaxLength = 0
        Me._txtServer_1.Name = "_txtServer_1"
        Me._txtServer_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtServer_1.Size = New System.Drawing.Size(168, 20)
        Me._txtServer_1.TabIndex = 4
        Me._txtServer_1.Text = "library.anu.edu.au"
        '
        '_txtPort_0
        '
        Me._txtPort_0.AcceptsReturn = True
        Me._txtPort_0.BackColor = System.Drawing.SystemColors.Window
        Me._txtPort_0.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtPort_0.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtPort_0.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtPort_0.Location = New System.Drawing.Point(336, 55)
        Me._txtPort_0.MaxLength = 0
        Me._txtPort_0.Name = "_txtPort_0"
        Me._txtPort_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtPort_0.Size = New System.Drawing.Size(40, 20)
        Me._txtPort_0.TabIndex = 2
        Me._txtPort_0.Text = "220"
        Me._txtPort_0.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        '_txtServer_0
        '
        Me._txtServer_0.AcceptsReturn = True
        Me._txtServer_0.BackColor = System.Drawing.SystemColors.Window
        Me._txtServer_0.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtServer_0.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtServer_0.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtServer_0.Location = New System.Drawing.Point(103, 55)
        Me._txtServer_0.MaxLength = 0
        Me._txtServer_0.Name = "_txtServer_0"
        Me._txtServer_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtServer_0.Size = New System.Drawing.Size(168, 20)
        Me._txtServer_0.TabIndex = 0
        Me._txtServer_0.Text = "library.anu.edu.au"
        '
        'Label12
        '
        Me.Label12.BackColor = System.Drawing.SystemColors.Control
        Me.Label12.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label12.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label12.Location = New System.Drawing.Point(26, 20)
        Me.Label12.Name = "Label12"
        Me.Label12.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label12.Size = New System.Drawing.Size(75, 17)
        Me.Label12.TabIndex = 39
        Me.Label12.Text = "Find:"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(29, 186)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(97, 17)
        Me.Label4.TabIndex = 21
        Me.Label4.Text = "More servers:"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.Label4.Visible = False
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.Font = New System.Drawing.Font("Arial", 7.8!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.Highlight
        Me.Label3.Location = New System.Drawing.Point(135, 186)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(164, 17)
        Me.Label3.TabIndex = 20
        Me.Label3.Text = "http://targettest.indexdata.com/"
        Me.Label3.Visible = False
        '
        '_Label2_4
        '
        Me._Label2_4.BackColor = System.Drawing.SystemColors.Control
        Me._Label2_4.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label2_4.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Label2_4.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Label2_4.Location = New System.Drawing.Point(282, 160)
        Me._Label2_4.Name = "_Label2_4"
        Me._Label2_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label2_4.Size = New System.Drawing.Size(43, 14)
        Me._Label2_4.TabIndex = 19
        Me._Label2_4.Text = "Port:"
        Me._Label2_4.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        '_Label1_4
        '
        Me._Label1_4.BackColor = System.Drawing.SystemColors.Control
        Me._Label1_4.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label1_4.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Label1_4.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Label1_4.Location = New System.Drawing.Point(45, 160)
        Me._Label1_4.Name = "_Label1_4"
        Me._Label1_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label1_4.Size = New System.Drawing.Size(43, 14)
        Me._Label1_4.TabIndex = 17
        Me._Label1_4.Text = "Server"
        Me._Label1_4.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        '_Label2_3
        '
        Me._Label2_3.BackColor = System.Drawing.SystemColors.Control
        Me._Label2_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label2_3.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Label2_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Label2_3.Location = New System.Drawing.Point(282, 135)
        Me._Label2_3.Name = "_Label2_3"
        Me._Label2_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label2_3.Size = New System.Drawing.Size(43, 14)
        Me._Label2_3.TabIndex = 15
        Me._Label2_3.Text = "Port:"
        Me._Label2_3.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        '_Label1_3
        '
        Me._Label1_3.BackColor = System.Drawing.SystemColors.Control
        Me._Label1_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label1_3.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Label1_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Label1_3.Location = New System.Drawing.Point(45, 135)
        Me._Label1_3.Name = "_Label1_3"
        Me._Label1_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label1_3.Size = New System.Drawing.Size(43, 14)
        Me._Label1_3.TabIndex = 13
        Me._Label1_3.Text = "Server"
        Me._Label1_3.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        '_Label2_2
        '
        Me._Label2_2.BackColor = System.Drawing.SystemColors.Control
        Me._Label2_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label2_2.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Label2_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Label2_2.Location = New System.Drawing.Point(282, 109)
        Me._Label2_2.Name = "_Label2_2"
        Me._Label2_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label2_2.Size = New System.Drawing.Size(43, 14)
        Me._Label2_2.TabIndex = 11
        Me._Label2_2.Text = "Port:"
        Me._Label2_2.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        '_Label1_2
        '
        Me._Label1_2.BackColor = System.Drawing.SystemColors.Control
        Me._Label1_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label1_2.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Label1_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Label1_2.Location = New System.Drawing.Point(45, 109)
        Me._Label1_2.Name = "_Label1_2"
        Me._Label1_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label1_2.Size = New System.Drawing.Size(43, 14)
        Me._Label1_2.TabIndex = 9
        Me._Label1_2.Text = "Server"
        Me._Label1_2.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        '_Label2_1
        '
        Me._Label2_1.BackColor = System.Drawing.SystemColors.Control
        Me._Label2_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label2_1.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Label2_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Label2_1.Location = New System.Drawing.Point(282, 84)
        Me._Label2_1.Name = "_Label2_1"
        Me._Label2_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label2_1.Size = New System.Drawing.Size(43, 14)
        Me._Label2_1.TabIndex = 7
        Me._Label2_1.Text = "Port:"
        Me._Label2_1.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        '_Label1_1
        '
        Me._Label1_1.BackColor = System.Drawing.SystemColors.Control
        Me._Label1_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label1_1.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Label1_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Label1_1.Location = New System.Drawing.Point(45, 84)
        Me._Label1_1.Name = "_Label1_1"
        Me._Label1_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label1_1.Size = New System.Drawing.Size(43, 14)
        Me._Label1_1.TabIndex = 5
        Me._Label1_1.Text = "Server"
        Me._Label1_1.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        '_Label2_0
        '
        Me._Label2_0.BackColor = System.Drawing.SystemColors.Control
        Me._Label2_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label2_0.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Label2_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Label2_0.Location = New System.Drawing.Point(282, 58)
        Me._Label2_0.Name = "_Label2_0"
        Me._Label2_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label2_0.Size = New System.Drawing.Size(43, 14)
        Me._Label2_0.TabIndex = 3
        Me._Label2_0.Text = "Port:"
        Me._Label2_0.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        '_Label1_0
        '
        Me._Label1_0.BackColor = System.Drawing.SystemColors.Control
        Me._Label1_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label1_0.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Label1_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Label1_0.Location = New System.Drawing.Point(45, 58)
        Me._Label1_0.Name = "_Label1_0"
        Me._Label1_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label1_0.Size = New System.Drawing.Size(43, 14)
        Me._Label1_0.TabIndex = 1
        Me._Label1_0.Text = "Server"
        Me._Label1_0.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'frmZ39
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(435, 395)
        Me.Controls.Add(Me.txtLookup)
        Me.Controls.Add(Me.cmdLookup)
        Me.Controls.Add(Me.Frame2)
        Me.Controls.Add(Me._txtPort_4)
        Me.Controls.Add(Me._txtServer_4)
        Me.Controls.Add(Me._txtPort_3)
        Me.Controls.Add(Me._txtServer_3)
        Me.Controls.Add(Me._txtPort_2)
        Me.Controls.Add(Me._txtServer_2)
        Me.Controls.Add(Me._txtPort_1)
        Me.Controls.Add(Me._txtServer_1)
        Me.Controls.Add(Me._txtPort_0)
        Me.Controls.Add(Me._txtServer_0)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me._Label2_4)
        Me.Controls.Add(Me._Label1_4)
        Me.Controls.Add(Me._Label2_3)
        Me.Controls.Add(Me._Label1_3)
        Me.Controls.Add(Me._Label2_2)
        Me.Controls.Add(Me._Label1_2)
        Me.Controls.Add(Me._Label2_1)
        Me.Controls.Add(Me._Label1_1)
        Me.Controls.Add(Me._Label2_0)
        Me.Controls.Add(Me._Label1_0)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Location = New System.Drawing.Point(4, 22)
        Me.Name = "frmZ39"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Text = "Z39.50 lookup"
        Me.Frame2.ResumeLayout(False)
        Me.Frame2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
#End Region 
End Class
