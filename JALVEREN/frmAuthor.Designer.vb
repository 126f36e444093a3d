Imports System.ComponentModel
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAuthor
	Inherits frmGenericRecord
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
	Public WithEvents cmdView As System.Windows.Forms.Button
	Public WithEvents txtSurname As System.Windows.Forms.TextBox
	Public WithEvents txtFirstnames As System.Windows.Forms.TextBox
	Public WithEvents cmbBooks As System.Windows.Forms.ComboBox
	Public WithEvents Label1 As System.Windows.Forms.Label
	Public WithEvents Label2 As System.Windows.Forms.Label
	Public WithEvents lblBy As System.Windows.Forms.Label
	Public WithEvents Frame1 As System.Windows.Forms.GroupBox
	Public WithEvents cmdAbort As System.Windows.Forms.Button
	Public WithEvents cmdSave As System.Windows.Forms.Button
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container()
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
		Me.Frame1 = New System.Windows.Forms.GroupBox
		Me.cmdView = New System.Windows.Forms.Button
		Me.txtSurname = New System.Windows.Forms.TextBox
		Me.txtFirstnames = New System.Windows.Forms.TextBox
		Me.cmbBooks = New System.Windows.Forms.ComboBox
		Me.Label1 = New System.Windows.Forms.Label
		Me.Label2 = New System.Windows.Forms.Label
		Me.lblBy = New System.Windows.Forms.Label
		Me.cmdAbort = New System.Windows.Forms.Button
		Me.cmdSave = New System.Windows.Forms.Button
		Me.Frame1.SuspendLayout()
		Me.SuspendLayout()
		'
		'Frame1
		'
		Me.Frame1.BackColor = System.Drawing.SystemColors.Control
		Me.Frame1.Controls.Add(cmdView)
		Me.Frame1.Controls.Add(txtSurname)
		Me.Frame1.Controls.Add(txtFirstnames)
		Me.Frame1.Controls.Add(cmbBooks)
		Me.Frame1.Controls.Add(Label1)
		Me.Frame1.Controls.Add(Label2)
		Me.Frame1.Controls.Add(lblBy)
		Me.Frame1.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame1.Location = New System.Drawing.Point(8, 4)
		Me.Frame1.Name = "Frame1"
		Me.Frame1.Padding = New System.Windows.Forms.Padding(0)
		Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Frame1.Size = New System.Drawing.Size(322, 136)
		Me.Frame1.TabIndex = 5
		Me.Frame1.TabStop = False
		'
		'cmdView
		'
		Me.cmdView.BackColor = System.Drawing.SystemColors.Control
		Me.cmdView.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdView.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdView.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdView.Location = New System.Drawing.Point(262, 80)
		Me.cmdView.Name = "cmdView"
		Me.cmdView.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdView.Size = New System.Drawing.Size(57, 25)
		Me.cmdView.TabIndex = 9
		Me.cmdView.Text = "View"
		Me.cmdView.UseVisualStyleBackColor = True
		'
		'txtSurname
		'
		Me.txtSurname.AcceptsReturn = True
		Me.txtSurname.BackColor = System.Drawing.SystemColors.Window
		Me.txtSurname.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtSurname.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtSurname.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtSurname.Location = New System.Drawing.Point(7, 16)
		Me.txtSurname.MaxLength = 0
		Me.txtSurname.Name = "txtSurname"
		Me.txtSurname.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtSurname.Size = New System.Drawing.Size(118, 23)
		Me.txtSurname.TabIndex = 0
		Me.txtSurname.Text = "Text1"
		'
		'txtFirstnames
		'
		Me.txtFirstnames.AcceptsReturn = True
		Me.txtFirstnames.BackColor = System.Drawing.SystemColors.Window
		Me.txtFirstnames.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtFirstnames.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtFirstnames.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtFirstnames.Location = New System.Drawing.Point(144, 16)
		Me.txtFirstnames.MaxLength = 0
		Me.txtFirstnames.Name = "txtFirstnames"
		Me.txtFirstnames.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtFirstnames.Size = New System.Drawing.Size(175, 23)
		Me.txtFirstnames.TabIndex = 1
		Me.txtFirstnames.Text = "Text1"
		'
		'cmbBooks
		'
		Me.cmbBooks.BackColor = System.Drawing.SystemColors.Window
		Me.cmbBooks.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmbBooks.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cmbBooks.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmbBooks.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cmbBooks.Location = New System.Drawing.Point(7, 80)
		Me.cmbBooks.Name = "cmbBooks"
		Me.cmbBooks.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmbBooks.Size = New System.Drawing.Size(249, 24)
		Me.cmbBooks.Sorted = True
		Me.cmbBooks.TabIndex = 2
		Me.cmbBooks.TabStop = False
		'
		'Label1
		'
		Me.Label1.BackColor = System.Drawing.SystemColors.Control
		Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label1.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label1.Location = New System.Drawing.Point(8, 42)
		Me.Label1.Name = "Label1"
		Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label1.Size = New System.Drawing.Size(117, 17)
		Me.Label1.TabIndex = 8
		Me.Label1.Text = "Surname"
		'
		'Label2
		'
		Me.Label2.BackColor = System.Drawing.SystemColors.Control
		Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label2.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label2.Location = New System.Drawing.Point(152, 42)
		Me.Label2.Name = "Label2"
		Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label2.Size = New System.Drawing.Size(158, 17)
		Me.Label2.TabIndex = 7
		Me.Label2.Text = "First Name(s)"
		'
		'lblBy
		'
		Me.lblBy.BackColor = System.Drawing.SystemColors.Control
		Me.lblBy.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblBy.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblBy.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblBy.Location = New System.Drawing.Point(8, 107)
		Me.lblBy.Name = "lblBy"
		Me.lblBy.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblBy.Size = New System.Drawing.Size(225, 21)
		Me.lblBy.TabIndex = 6
		Me.lblBy.Text = "Books by this author"
		'
		'cmdAbort
		'
		Me.cmdAbort.BackColor = System.Drawing.SystemColors.Control
		Me.cmdAbort.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdAbort.DialogResult = System.Windows.Forms.DialogResult.Cancel
		Me.cmdAbort.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdAbort.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdAbort.Location = New System.Drawing.Point(15, 158)
		Me.cmdAbort.Name = "cmdAbort"
		Me.cmdAbort.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdAbort.Size = New System.Drawing.Size(81, 33)
		Me.cmdAbort.TabIndex = 3
		Me.cmdAbort.TabStop = False
		Me.cmdAbort.Text = "Cancel"
		Me.cmdAbort.UseVisualStyleBackColor = True
		'
		'cmdSave
		'
		Me.cmdSave.BackColor = System.Drawing.SystemColors.Control
		Me.cmdSave.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdSave.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdSave.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdSave.Location = New System.Drawing.Point(252, 158)
		Me.cmdSave.Name = "cmdSave"
		Me.cmdSave.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdSave.Size = New System.Drawing.Size(81, 33)
		Me.cmdSave.TabIndex = 4
		Me.cmdSave.TabStop = False
		Me.cmdSave.Text = "Save"
		Me.cmdSave.UseVisualStyleBackColor = True
		'
		'frmAuthor
		'
		Me.AcceptButton = cmdSave
		Me.AutoScaleDimensions = New System.Drawing.SizeF(7!, 16!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.BackColor = System.Drawing.SystemColors.Control
		Me.CancelButton = cmdAbort
		Me.ClientSize = New System.Drawing.Size(342, 203)
		Me.Controls.Add(Frame1)
		Me.Controls.Add(cmdAbort)
		Me.Controls.Add(cmdSave)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
		Me.Location = New System.Drawing.Point(3, 22)
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "frmAuthor"
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
		Me.Text = "Author Record"
		Me.Frame1.ResumeLayout(False)
		Me.Frame1.PerformLayout()
		Me.ResumeLayout(False)

	End Sub
#End Region 
End Class
