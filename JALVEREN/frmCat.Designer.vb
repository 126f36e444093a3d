<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCat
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
	Public WithEvents cmdAbort As System.Windows.Forms.Button
	Public WithEvents cmdSave As System.Windows.Forms.Button
	Public WithEvents cmbBooks As System.Windows.Forms.ComboBox
	Public WithEvents txtCatTitle As System.Windows.Forms.TextBox
	Public WithEvents lblBy As System.Windows.Forms.Label
	Public WithEvents label1 As System.Windows.Forms.Label
	Public WithEvents Frame1 As System.Windows.Forms.GroupBox
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
		Me.cmdAbort = New System.Windows.Forms.Button
		Me.cmdSave = New System.Windows.Forms.Button
		Me.Frame1 = New System.Windows.Forms.GroupBox
		Me.cmbBooks = New System.Windows.Forms.ComboBox
		Me.txtCatTitle = New System.Windows.Forms.TextBox
		Me.lblBy = New System.Windows.Forms.Label
		Me.label1 = New System.Windows.Forms.Label
		Me.Frame1.SuspendLayout()
		Me.SuspendLayout()
		'
		'cmdAbort
		'
		Me.cmdAbort.BackColor = System.Drawing.SystemColors.Control
		Me.cmdAbort.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdAbort.DialogResult = System.Windows.Forms.DialogResult.Cancel
		Me.cmdAbort.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdAbort.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdAbort.Location = New System.Drawing.Point(24, 148)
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
		Me.cmdSave.Location = New System.Drawing.Point(212, 148)
		Me.cmdSave.Name = "cmdSave"
		Me.cmdSave.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdSave.Size = New System.Drawing.Size(81, 33)
		Me.cmdSave.TabIndex = 2
		Me.cmdSave.TabStop = False
		Me.cmdSave.Text = "Save"
		Me.cmdSave.UseVisualStyleBackColor = True
		'
		'Frame1
		'
		Me.Frame1.BackColor = System.Drawing.SystemColors.Control
		Me.Frame1.Controls.Add(Me.cmbBooks)
		Me.Frame1.Controls.Add(Me.txtCatTitle)
		Me.Frame1.Controls.Add(Me.lblBy)
		Me.Frame1.Controls.Add(Me.label1)
		Me.Frame1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame1.Location = New System.Drawing.Point(7, 8)
		Me.Frame1.Name = "Frame1"
		Me.Frame1.Padding = New System.Windows.Forms.Padding(0)
		Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Frame1.Size = New System.Drawing.Size(297, 134)
		Me.Frame1.TabIndex = 3
		Me.Frame1.TabStop = False
		'
		'cmbBooks
		'
		Me.cmbBooks.BackColor = System.Drawing.SystemColors.Window
		Me.cmbBooks.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmbBooks.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cmbBooks.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmbBooks.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cmbBooks.Location = New System.Drawing.Point(7, 76)
		Me.cmbBooks.Name = "cmbBooks"
		Me.cmbBooks.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmbBooks.Size = New System.Drawing.Size(281, 24)
		Me.cmbBooks.Sorted = True
		Me.cmbBooks.TabIndex = 5
		Me.cmbBooks.TabStop = False
		'
		'txtCatTitle
		'
		Me.txtCatTitle.AcceptsReturn = True
		Me.txtCatTitle.BackColor = System.Drawing.SystemColors.Window
		Me.txtCatTitle.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtCatTitle.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtCatTitle.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtCatTitle.Location = New System.Drawing.Point(7, 19)
		Me.txtCatTitle.MaxLength = 0
		Me.txtCatTitle.Name = "txtCatTitle"
		Me.txtCatTitle.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtCatTitle.Size = New System.Drawing.Size(279, 23)
		Me.txtCatTitle.TabIndex = 0
		'
		'lblBy
		'
		Me.lblBy.BackColor = System.Drawing.SystemColors.Control
		Me.lblBy.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblBy.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblBy.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblBy.Location = New System.Drawing.Point(14, 103)
		Me.lblBy.Name = "lblBy"
		Me.lblBy.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblBy.Size = New System.Drawing.Size(182, 19)
		Me.lblBy.TabIndex = 6
		Me.lblBy.Text = "Books in this category:"
		'
		'label1
		'
		Me.label1.BackColor = System.Drawing.SystemColors.Control
		Me.label1.Cursor = System.Windows.Forms.Cursors.Default
		Me.label1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.label1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.label1.Location = New System.Drawing.Point(14, 45)
		Me.label1.Name = "label1"
		Me.label1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.label1.Size = New System.Drawing.Size(105, 19)
		Me.label1.TabIndex = 4
		Me.label1.Text = "Category Title"
		'
		'frmCat
		'
		Me.AcceptButton = Me.cmdSave
		Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.BackColor = System.Drawing.SystemColors.Control
		Me.CancelButton = Me.cmdAbort
		Me.ClientSize = New System.Drawing.Size(312, 192)
		Me.Controls.Add(Me.cmdAbort)
		Me.Controls.Add(Me.cmdSave)
		Me.Controls.Add(Me.Frame1)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
		Me.Location = New System.Drawing.Point(3, 22)
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "frmCat"
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
		Me.Text = "Category Record"
		Me.Frame1.ResumeLayout(False)
		Me.Frame1.PerformLayout()
		Me.ResumeLayout(False)

	End Sub
#End Region 
End Class
