<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class frmCopy
	Inherits JALVEREN.frmGenericRecord

	'Form overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		If Disposing Then
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(Disposing)
	End Sub
	Private components As System.ComponentModel.IContainer
	Public ToolTip1 As System.Windows.Forms.ToolTip
	Public WithEvents lstPreviousBorrowers As System.Windows.Forms.ListBox
	Public WithEvents Label5 As System.Windows.Forms.Label
	Public WithEvents lblLoanedTo As System.Windows.Forms.Label
	Public WithEvents Label6 As System.Windows.Forms.Label
	Public WithEvents lblLoanDate As System.Windows.Forms.Label
	Public WithEvents txtBarcode As System.Windows.Forms.TextBox
	Public WithEvents cmbLocation As System.Windows.Forms.ComboBox
	Public WithEvents cmbLoanType As System.Windows.Forms.ComboBox
	Public WithEvents txtPrice As System.Windows.Forms.TextBox
	Public WithEvents Label9 As System.Windows.Forms.Label
	Public WithEvents Label2 As System.Windows.Forms.Label
	Public WithEvents Label1 As System.Windows.Forms.Label
	Public WithEvents lblCopyOf As System.Windows.Forms.Label
	Public WithEvents Label3 As System.Windows.Forms.Label
	Public WithEvents lblDateAcquired As System.Windows.Forms.Label
	Public WithEvents lblCopyNumber As System.Windows.Forms.Label
	Public WithEvents Label7 As System.Windows.Forms.Label
	Public WithEvents Label4 As System.Windows.Forms.Label
	Public WithEvents Label8 As System.Windows.Forms.Label
	Public WithEvents cmdAbort As System.Windows.Forms.Button
	Public WithEvents cmdSave As System.Windows.Forms.Button
	Public WithEvents lblIDCode As System.Windows.Forms.Label
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.  
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container()
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
		Me.cmdSave = New System.Windows.Forms.Button()
		Me.cmbLocation = New System.Windows.Forms.ComboBox()
		Me.cmdEditLocations = New System.Windows.Forms.Button()
		Me.lstPreviousBorrowers = New System.Windows.Forms.ListBox()
		Me.Label5 = New System.Windows.Forms.Label()
		Me.lblLoanedTo = New System.Windows.Forms.Label()
		Me.Label6 = New System.Windows.Forms.Label()
		Me.lblLoanDate = New System.Windows.Forms.Label()
		Me.txtBarcode = New System.Windows.Forms.TextBox()
		Me.cmbLoanType = New System.Windows.Forms.ComboBox()
		Me.txtPrice = New System.Windows.Forms.TextBox()
		Me.Label9 = New System.Windows.Forms.Label()
		Me.Label2 = New System.Windows.Forms.Label()
		Me.Label1 = New System.Windows.Forms.Label()
		Me.lblCopyOf = New System.Windows.Forms.Label()
		Me.Label3 = New System.Windows.Forms.Label()
		Me.lblDateAcquired = New System.Windows.Forms.Label()
		Me.lblCopyNumber = New System.Windows.Forms.Label()
		Me.Label7 = New System.Windows.Forms.Label()
		Me.Label4 = New System.Windows.Forms.Label()
		Me.Label8 = New System.Windows.Forms.Label()
		Me.cmdAbort = New System.Windows.Forms.Button()
		Me.lblIDCode = New System.Windows.Forms.Label()
		Me.TabControl1 = New System.Windows.Forms.TabControl()
		Me.TabPage1 = New System.Windows.Forms.TabPage()
		Me.lblStatus = New System.Windows.Forms.Label()
		Me.Label10 = New System.Windows.Forms.Label()
		Me.tabAdmin = New System.Windows.Forms.TabPage()
		Me.TabControl1.SuspendLayout()
		Me.TabPage1.SuspendLayout()
		Me.tabAdmin.SuspendLayout()
		Me.SuspendLayout()
		'
		'cmdSave
		'
		Me.cmdSave.BackColor = System.Drawing.SystemColors.Control
		Me.cmdSave.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdSave.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdSave.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdSave.Location = New System.Drawing.Point(554, 352)
		Me.cmdSave.Name = "cmdSave"
		Me.cmdSave.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdSave.Size = New System.Drawing.Size(73, 35)
		Me.cmdSave.TabIndex = 0
		Me.cmdSave.Text = "Save"
		Me.ToolTip1.SetToolTip(Me.cmdSave, "You will be asked to scan the barcode from this copy when saving.")
		Me.cmdSave.UseVisualStyleBackColor = True
		'
		'cmbLocation
		'
		Me.cmbLocation.BackColor = System.Drawing.SystemColors.Window
		Me.cmbLocation.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmbLocation.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cmbLocation.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmbLocation.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cmbLocation.Location = New System.Drawing.Point(153, 161)
		Me.cmbLocation.Name = "cmbLocation"
		Me.cmbLocation.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmbLocation.Size = New System.Drawing.Size(209, 24)
		Me.cmbLocation.TabIndex = 20
		Me.ToolTip1.SetToolTip(Me.cmbLocation, "Where the book is kept - classroom, shelf, etc")
		'
		'cmdEditLocations
		'
		Me.cmdEditLocations.Location = New System.Drawing.Point(400, 161)
		Me.cmdEditLocations.Name = "cmdEditLocations"
		Me.cmdEditLocations.Size = New System.Drawing.Size(59, 23)
		Me.cmdEditLocations.TabIndex = 24
		Me.cmdEditLocations.Text = "Edit"
		Me.ToolTip1.SetToolTip(Me.cmdEditLocations, "Edit Locations")
		Me.cmdEditLocations.UseVisualStyleBackColor = True
		'
		'lstPreviousBorrowers
		'
		Me.lstPreviousBorrowers.BackColor = System.Drawing.SystemColors.Window
		Me.lstPreviousBorrowers.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.lstPreviousBorrowers.Cursor = System.Windows.Forms.Cursors.Default
		Me.lstPreviousBorrowers.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lstPreviousBorrowers.ForeColor = System.Drawing.SystemColors.WindowText
		Me.lstPreviousBorrowers.ItemHeight = 16
		Me.lstPreviousBorrowers.Location = New System.Drawing.Point(26, 65)
		Me.lstPreviousBorrowers.Name = "lstPreviousBorrowers"
		Me.lstPreviousBorrowers.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lstPreviousBorrowers.Size = New System.Drawing.Size(544, 162)
		Me.lstPreviousBorrowers.TabIndex = 17
		Me.lstPreviousBorrowers.TabStop = False
		'
		'Label5
		'
		Me.Label5.BackColor = System.Drawing.Color.Transparent
		Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label5.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label5.Location = New System.Drawing.Point(20, 29)
		Me.Label5.Name = "Label5"
		Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label5.Size = New System.Drawing.Size(111, 19)
		Me.Label5.TabIndex = 16
		Me.Label5.Text = "Currently with:"
		Me.Label5.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'lblLoanedTo
		'
		Me.lblLoanedTo.BackColor = System.Drawing.SystemColors.Control
		Me.lblLoanedTo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.lblLoanedTo.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblLoanedTo.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblLoanedTo.ForeColor = System.Drawing.SystemColors.WindowText
		Me.lblLoanedTo.Location = New System.Drawing.Point(137, 28)
		Me.lblLoanedTo.Name = "lblLoanedTo"
		Me.lblLoanedTo.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblLoanedTo.Size = New System.Drawing.Size(241, 21)
		Me.lblLoanedTo.TabIndex = 15
		'
		'Label6
		'
		Me.Label6.BackColor = System.Drawing.Color.Transparent
		Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label6.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label6.Location = New System.Drawing.Point(384, 29)
		Me.Label6.Name = "Label6"
		Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label6.Size = New System.Drawing.Size(91, 20)
		Me.Label6.TabIndex = 14
		Me.Label6.Text = "Loan Date:"
		Me.Label6.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'lblLoanDate
		'
		Me.lblLoanDate.BackColor = System.Drawing.SystemColors.Control
		Me.lblLoanDate.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.lblLoanDate.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblLoanDate.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblLoanDate.ForeColor = System.Drawing.SystemColors.WindowText
		Me.lblLoanDate.Location = New System.Drawing.Point(481, 28)
		Me.lblLoanDate.Name = "lblLoanDate"
		Me.lblLoanDate.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblLoanDate.Size = New System.Drawing.Size(89, 21)
		Me.lblLoanDate.TabIndex = 13
		'
		'txtBarcode
		'
		Me.txtBarcode.AcceptsReturn = True
		Me.txtBarcode.BackColor = System.Drawing.SystemColors.Window
		Me.txtBarcode.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtBarcode.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtBarcode.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtBarcode.Location = New System.Drawing.Point(153, 89)
		Me.txtBarcode.MaxLength = 0
		Me.txtBarcode.Name = "txtBarcode"
		Me.txtBarcode.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtBarcode.Size = New System.Drawing.Size(177, 23)
		Me.txtBarcode.TabIndex = 23
		'
		'cmbLoanType
		'
		Me.cmbLoanType.BackColor = System.Drawing.SystemColors.Window
		Me.cmbLoanType.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmbLoanType.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmbLoanType.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cmbLoanType.Location = New System.Drawing.Point(153, 125)
		Me.cmbLoanType.Name = "cmbLoanType"
		Me.cmbLoanType.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmbLoanType.Size = New System.Drawing.Size(112, 24)
		Me.cmbLoanType.TabIndex = 18
		Me.cmbLoanType.Text = "Combo1"
		'
		'txtPrice
		'
		Me.txtPrice.AcceptsReturn = True
		Me.txtPrice.BackColor = System.Drawing.SystemColors.Window
		Me.txtPrice.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtPrice.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtPrice.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtPrice.Location = New System.Drawing.Point(340, 255)
		Me.txtPrice.MaxLength = 0
		Me.txtPrice.Name = "txtPrice"
		Me.txtPrice.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtPrice.Size = New System.Drawing.Size(49, 23)
		Me.txtPrice.TabIndex = 3
		Me.txtPrice.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'Label9
		'
		Me.Label9.BackColor = System.Drawing.Color.Transparent
		Me.Label9.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label9.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label9.Location = New System.Drawing.Point(50, 164)
		Me.Label9.Name = "Label9"
		Me.Label9.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label9.Size = New System.Drawing.Size(92, 21)
		Me.Label9.TabIndex = 21
		Me.Label9.Text = "Location:"
		Me.Label9.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'Label2
		'
		Me.Label2.BackColor = System.Drawing.Color.Transparent
		Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label2.Location = New System.Drawing.Point(50, 128)
		Me.Label2.Name = "Label2"
		Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label2.Size = New System.Drawing.Size(92, 22)
		Me.Label2.TabIndex = 19
		Me.Label2.Text = "Loan Period:"
		Me.Label2.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'Label1
		'
		Me.Label1.BackColor = System.Drawing.Color.Transparent
		Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label1.Location = New System.Drawing.Point(81, 29)
		Me.Label1.Name = "Label1"
		Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label1.Size = New System.Drawing.Size(61, 17)
		Me.Label1.TabIndex = 11
		Me.Label1.Text = "Title:"
		Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'lblCopyOf
		'
		Me.lblCopyOf.BackColor = System.Drawing.SystemColors.Control
		Me.lblCopyOf.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.lblCopyOf.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblCopyOf.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblCopyOf.ForeColor = System.Drawing.SystemColors.WindowText
		Me.lblCopyOf.Location = New System.Drawing.Point(153, 28)
		Me.lblCopyOf.Name = "lblCopyOf"
		Me.lblCopyOf.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblCopyOf.Size = New System.Drawing.Size(438, 21)
		Me.lblCopyOf.TabIndex = 10
		'
		'Label3
		'
		Me.Label3.BackColor = System.Drawing.Color.Transparent
		Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label3.Location = New System.Drawing.Point(26, 258)
		Me.Label3.Name = "Label3"
		Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label3.Size = New System.Drawing.Size(105, 17)
		Me.Label3.TabIndex = 9
		Me.Label3.Text = "Date Acquired:"
		Me.Label3.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'lblDateAcquired
		'
		Me.lblDateAcquired.BackColor = System.Drawing.SystemColors.Window
		Me.lblDateAcquired.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.lblDateAcquired.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblDateAcquired.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblDateAcquired.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblDateAcquired.Location = New System.Drawing.Point(137, 255)
		Me.lblDateAcquired.Name = "lblDateAcquired"
		Me.lblDateAcquired.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblDateAcquired.Size = New System.Drawing.Size(111, 21)
		Me.lblDateAcquired.TabIndex = 8
		Me.lblDateAcquired.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'lblCopyNumber
		'
		Me.lblCopyNumber.BackColor = System.Drawing.SystemColors.Control
		Me.lblCopyNumber.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.lblCopyNumber.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblCopyNumber.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblCopyNumber.ForeColor = System.Drawing.SystemColors.WindowText
		Me.lblCopyNumber.Location = New System.Drawing.Point(153, 59)
		Me.lblCopyNumber.Name = "lblCopyNumber"
		Me.lblCopyNumber.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblCopyNumber.Size = New System.Drawing.Size(45, 21)
		Me.lblCopyNumber.TabIndex = 7
		Me.lblCopyNumber.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'Label7
		'
		Me.Label7.BackColor = System.Drawing.Color.Transparent
		Me.Label7.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label7.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label7.Location = New System.Drawing.Point(65, 60)
		Me.Label7.Name = "Label7"
		Me.Label7.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label7.Size = New System.Drawing.Size(77, 20)
		Me.Label7.TabIndex = 6
		Me.Label7.Text = "Copy No:"
		Me.Label7.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'Label4
		'
		Me.Label4.BackColor = System.Drawing.Color.Transparent
		Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label4.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label4.Location = New System.Drawing.Point(277, 258)
		Me.Label4.Name = "Label4"
		Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label4.Size = New System.Drawing.Size(57, 17)
		Me.Label4.TabIndex = 5
		Me.Label4.Text = "Price:"
		Me.Label4.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'Label8
		'
		Me.Label8.BackColor = System.Drawing.Color.Transparent
		Me.Label8.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label8.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label8.Location = New System.Drawing.Point(76, 92)
		Me.Label8.Name = "Label8"
		Me.Label8.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label8.Size = New System.Drawing.Size(66, 17)
		Me.Label8.TabIndex = 4
		Me.Label8.Text = "Barcode:"
		Me.Label8.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'cmdAbort
		'
		Me.cmdAbort.BackColor = System.Drawing.SystemColors.Control
		Me.cmdAbort.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdAbort.DialogResult = System.Windows.Forms.DialogResult.Cancel
		Me.cmdAbort.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdAbort.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdAbort.Location = New System.Drawing.Point(12, 352)
		Me.cmdAbort.Name = "cmdAbort"
		Me.cmdAbort.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdAbort.Size = New System.Drawing.Size(77, 35)
		Me.cmdAbort.TabIndex = 1
		Me.cmdAbort.Text = "Cancel"
		Me.cmdAbort.UseVisualStyleBackColor = True
		'
		'lblIDCode
		'
		Me.lblIDCode.BackColor = System.Drawing.SystemColors.Control
		Me.lblIDCode.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblIDCode.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblIDCode.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblIDCode.Location = New System.Drawing.Point(117, 352)
		Me.lblIDCode.Name = "lblIDCode"
		Me.lblIDCode.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblIDCode.Size = New System.Drawing.Size(116, 17)
		Me.lblIDCode.TabIndex = 22
		'
		'TabControl1
		'
		Me.TabControl1.Controls.Add(Me.TabPage1)
		Me.TabControl1.Controls.Add(Me.tabAdmin)
		Me.TabControl1.Location = New System.Drawing.Point(12, 12)
		Me.TabControl1.Name = "TabControl1"
		Me.TabControl1.SelectedIndex = 0
		Me.TabControl1.Size = New System.Drawing.Size(615, 323)
		Me.TabControl1.TabIndex = 23
		'
		'TabPage1
		'
		Me.TabPage1.Controls.Add(Me.cmdEditLocations)
		Me.TabPage1.Controls.Add(Me.txtBarcode)
		Me.TabPage1.Controls.Add(Me.Label1)
		Me.TabPage1.Controls.Add(Me.cmbLocation)
		Me.TabPage1.Controls.Add(Me.Label8)
		Me.TabPage1.Controls.Add(Me.cmbLoanType)
		Me.TabPage1.Controls.Add(Me.Label7)
		Me.TabPage1.Controls.Add(Me.lblStatus)
		Me.TabPage1.Controls.Add(Me.Label10)
		Me.TabPage1.Controls.Add(Me.Label9)
		Me.TabPage1.Controls.Add(Me.lblCopyNumber)
		Me.TabPage1.Controls.Add(Me.Label2)
		Me.TabPage1.Controls.Add(Me.lblCopyOf)
		Me.TabPage1.Location = New System.Drawing.Point(4, 25)
		Me.TabPage1.Name = "TabPage1"
		Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
		Me.TabPage1.Size = New System.Drawing.Size(607, 294)
		Me.TabPage1.TabIndex = 0
		Me.TabPage1.Text = "Details"
		Me.TabPage1.UseVisualStyleBackColor = True
		'
		'lblStatus
		'
		Me.lblStatus.BackColor = System.Drawing.Color.Transparent
		Me.lblStatus.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblStatus.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblStatus.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblStatus.Location = New System.Drawing.Point(150, 222)
		Me.lblStatus.Name = "lblStatus"
		Me.lblStatus.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblStatus.Size = New System.Drawing.Size(263, 21)
		Me.lblStatus.TabIndex = 21
		Me.lblStatus.Text = "Avail"
		'
		'Label10
		'
		Me.Label10.BackColor = System.Drawing.Color.Transparent
		Me.Label10.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label10.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label10.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label10.Location = New System.Drawing.Point(50, 222)
		Me.Label10.Name = "Label10"
		Me.Label10.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label10.Size = New System.Drawing.Size(92, 21)
		Me.Label10.TabIndex = 21
		Me.Label10.Text = "Status:"
		Me.Label10.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'tabAdmin
		'
		Me.tabAdmin.Controls.Add(Me.lstPreviousBorrowers)
		Me.tabAdmin.Controls.Add(Me.lblDateAcquired)
		Me.tabAdmin.Controls.Add(Me.Label5)
		Me.tabAdmin.Controls.Add(Me.lblLoanedTo)
		Me.tabAdmin.Controls.Add(Me.Label6)
		Me.tabAdmin.Controls.Add(Me.Label4)
		Me.tabAdmin.Controls.Add(Me.lblLoanDate)
		Me.tabAdmin.Controls.Add(Me.Label3)
		Me.tabAdmin.Controls.Add(Me.txtPrice)
		Me.tabAdmin.Location = New System.Drawing.Point(4, 25)
		Me.tabAdmin.Name = "tabAdmin"
		Me.tabAdmin.Padding = New System.Windows.Forms.Padding(3)
		Me.tabAdmin.Size = New System.Drawing.Size(607, 294)
		Me.tabAdmin.TabIndex = 1
		Me.tabAdmin.Text = "Admin"
		Me.tabAdmin.UseVisualStyleBackColor = True
		'
		'frmCopy
		'
		Me.AcceptButton = Me.cmdSave
		Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.BackColor = System.Drawing.SystemColors.Control
		Me.CancelButton = Me.cmdAbort
		Me.ClientSize = New System.Drawing.Size(634, 398)
		Me.Controls.Add(Me.TabControl1)
		Me.Controls.Add(Me.cmdAbort)
		Me.Controls.Add(Me.cmdSave)
		Me.Controls.Add(Me.lblIDCode)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
		Me.Location = New System.Drawing.Point(3, 22)
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "frmCopy"
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
		Me.Text = "Copy details"
		Me.TabControl1.ResumeLayout(False)
		Me.TabPage1.ResumeLayout(False)
		Me.TabPage1.PerformLayout()
		Me.tabAdmin.ResumeLayout(False)
		Me.tabAdmin.PerformLayout()
		Me.ResumeLayout(False)

	End Sub
	Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
	Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
	Friend WithEvents tabAdmin As System.Windows.Forms.TabPage
	Friend WithEvents cmdEditLocations As System.Windows.Forms.Button
	Public WithEvents lblStatus As System.Windows.Forms.Label
	Public WithEvents Label10 As System.Windows.Forms.Label
End Class
