<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class frmPrintCards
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
	Public WithEvents cmdSetup As System.Windows.Forms.Button
	Public WithEvents cmdAddAll As System.Windows.Forms.Button
	Public WithEvents cmdRemoveAll As System.Windows.Forms.Button
	Public WithEvents cmdRemove As System.Windows.Forms.Button
	Public WithEvents cmdAdd As System.Windows.Forms.Button
	Public WithEvents List1 As System.Windows.Forms.ListBox
	Public WithEvents cmbBorrower As System.Windows.Forms.ComboBox
	Public WithEvents cmdExit As System.Windows.Forms.Button
	Public WithEvents cmdPrint As System.Windows.Forms.Button
	Public WithEvents picCard As System.Windows.Forms.PictureBox
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmPrintCards))
        Me.components = New System.ComponentModel.Container
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
        Me.cmdSetup = New System.Windows.Forms.Button
        Me.cmdAddAll = New System.Windows.Forms.Button
        Me.cmdRemoveAll = New System.Windows.Forms.Button
        Me.cmdRemove = New System.Windows.Forms.Button
        Me.cmdAdd = New System.Windows.Forms.Button
        Me.List1 = New System.Windows.Forms.ListBox
        Me.cmbBorrower = New System.Windows.Forms.ComboBox
        Me.cmdExit = New System.Windows.Forms.Button
        Me.cmdPrint = New System.Windows.Forms.Button
        Me.picCard = New System.Windows.Forms.PictureBox
        Me.SuspendLayout()
        '
        'ToolTip1
        '
        Me.ToolTip1.Active = True
        '
        'cmdSetup
        '
        Me.cmdSetup.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.cmdSetup.Text = "Setup"
        Me.cmdSetup.Size = New System.Drawing.Size(69, 37)
        Me.cmdSetup.Location = New System.Drawing.Point(108, 328)
        Me.cmdSetup.TabIndex = 9
        Me.cmdSetup.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSetup.BackColor = System.Drawing.SystemColors.Control
        Me.cmdSetup.CausesValidation = True
        Me.cmdSetup.Enabled = True
        Me.cmdSetup.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdSetup.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdSetup.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdSetup.TabStop = True
        Me.cmdSetup.Name = "cmdSetup"
        '
        'cmdAddAll
        '
        Me.cmdAddAll.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.cmdAddAll.Text = "Add All"
        Me.cmdAddAll.Size = New System.Drawing.Size(57, 21)
        Me.cmdAddAll.Location = New System.Drawing.Point(68, 192)
        Me.cmdAddAll.TabIndex = 8
        Me.cmdAddAll.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdAddAll.BackColor = System.Drawing.SystemColors.Control
        Me.cmdAddAll.CausesValidation = True
        Me.cmdAddAll.Enabled = True
        Me.cmdAddAll.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdAddAll.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdAddAll.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdAddAll.TabStop = True
        Me.cmdAddAll.Name = "cmdAddAll"
        '
        'cmdRemoveAll
        '
        Me.cmdRemoveAll.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.cmdRemoveAll.Text = "Remove All"
        Me.cmdRemoveAll.Size = New System.Drawing.Size(69, 21)
        Me.cmdRemoveAll.Location = New System.Drawing.Point(200, 192)
        Me.cmdRemoveAll.TabIndex = 7
        Me.cmdRemoveAll.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdRemoveAll.BackColor = System.Drawing.SystemColors.Control
        Me.cmdRemoveAll.CausesValidation = True
        Me.cmdRemoveAll.Enabled = True
        Me.cmdRemoveAll.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdRemoveAll.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdRemoveAll.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdRemoveAll.TabStop = True
        Me.cmdRemoveAll.Name = "cmdRemoveAll"
        '
        'cmdRemove
        '
        Me.cmdRemove.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.cmdRemove.Text = "Remove"
        Me.cmdRemove.Size = New System.Drawing.Size(57, 21)
        Me.cmdRemove.Location = New System.Drawing.Point(136, 192)
        Me.cmdRemove.TabIndex = 6
        Me.cmdRemove.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdRemove.BackColor = System.Drawing.SystemColors.Control
        Me.cmdRemove.CausesValidation = True
        Me.cmdRemove.Enabled = True
        Me.cmdRemove.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdRemove.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdRemove.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdRemove.TabStop = True
        Me.cmdRemove.Name = "cmdRemove"
        '
        'cmdAdd
        '
        Me.cmdAdd.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.cmdAdd.Text = "Add"
        Me.cmdAdd.Size = New System.Drawing.Size(49, 21)
        Me.cmdAdd.Location = New System.Drawing.Point(12, 192)
        Me.cmdAdd.TabIndex = 5
        Me.cmdAdd.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdAdd.BackColor = System.Drawing.SystemColors.Control
        Me.cmdAdd.CausesValidation = True
        Me.cmdAdd.Enabled = True
        Me.cmdAdd.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdAdd.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdAdd.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdAdd.TabStop = True
        Me.cmdAdd.Name = "cmdAdd"
        '
        'List1
        '
        Me.List1.Size = New System.Drawing.Size(257, 83)
        Me.List1.Location = New System.Drawing.Point(12, 224)
        Me.List1.TabIndex = 4
        Me.List1.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.List1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.List1.BackColor = System.Drawing.SystemColors.Window
        Me.List1.CausesValidation = True
        Me.List1.Enabled = True
        Me.List1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.List1.IntegralHeight = True
        Me.List1.Cursor = System.Windows.Forms.Cursors.Default
        Me.List1.SelectionMode = System.Windows.Forms.SelectionMode.One
        Me.List1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.List1.Sorted = False
        Me.List1.TabStop = True
        Me.List1.Visible = True
        Me.List1.MultiColumn = False
        Me.List1.Name = "List1"
        '
        'cmbBorrower
        '
        Me.cmbBorrower.Size = New System.Drawing.Size(257, 21)
        Me.cmbBorrower.Location = New System.Drawing.Point(12, 160)
        Me.cmbBorrower.TabIndex = 3
        Me.cmbBorrower.Text = "Combo1"
        Me.cmbBorrower.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbBorrower.BackColor = System.Drawing.SystemColors.Window
        Me.cmbBorrower.CausesValidation = True
        Me.cmbBorrower.Enabled = True
        Me.cmbBorrower.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmbBorrower.IntegralHeight = True
        Me.cmbBorrower.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmbBorrower.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmbBorrower.Sorted = False
        Me.cmbBorrower.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDown
        Me.cmbBorrower.TabStop = True
        Me.cmbBorrower.Visible = True
        Me.cmbBorrower.Name = "cmbBorrower"
        '
        'cmdExit
        '
        Me.cmdExit.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.cmdExit.Text = "Exit"
        Me.cmdExit.Size = New System.Drawing.Size(69, 37)
        Me.cmdExit.Location = New System.Drawing.Point(16, 328)
        Me.cmdExit.TabIndex = 2
        Me.cmdExit.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdExit.BackColor = System.Drawing.SystemColors.Control
        Me.cmdExit.CausesValidation = True
        Me.cmdExit.Enabled = True
        Me.cmdExit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdExit.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdExit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdExit.TabStop = True
        Me.cmdExit.Name = "cmdExit"
        '
        'cmdPrint
        '
        Me.cmdPrint.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.cmdPrint.Text = "Print"
        Me.cmdPrint.Size = New System.Drawing.Size(69, 37)
        Me.cmdPrint.Location = New System.Drawing.Point(200, 328)
        Me.cmdPrint.TabIndex = 1
        Me.cmdPrint.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPrint.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPrint.CausesValidation = True
        Me.cmdPrint.Enabled = True
        Me.cmdPrint.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPrint.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdPrint.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdPrint.TabStop = True
        Me.cmdPrint.Name = "cmdPrint"
        '
        'picCard
        '
        Me.picCard.BackColor = System.Drawing.SystemColors.Window
        Me.picCard.Size = New System.Drawing.Size(257, 133)
        Me.picCard.Location = New System.Drawing.Point(12, 12)
        Me.picCard.TabIndex = 0
        Me.picCard.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.picCard.Dock = System.Windows.Forms.DockStyle.None
        Me.picCard.CausesValidation = True
        Me.picCard.Enabled = True
        Me.picCard.ForeColor = System.Drawing.SystemColors.ControlText
        Me.picCard.Cursor = System.Windows.Forms.Cursors.Default
        Me.picCard.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.picCard.TabStop = True
        Me.picCard.Visible = True
        Me.picCard.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Normal
        Me.picCard.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.picCard.Name = "picCard"
        '
        'frmPrintCards
        '
        Me.Text = "Borrower Card Printing"
        Me.ClientSize = New System.Drawing.Size(284, 372)
        Me.Location = New System.Drawing.Point(4, 24)
        Me.StartPosition = System.Windows.Forms.FormStartPosition.WindowsDefaultLocation
        Me.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Sizable
        Me.ControlBox = True
        Me.Enabled = True
        Me.KeyPreview = False
        Me.MaximizeBox = True
        Me.MinimizeBox = True
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowInTaskbar = True
        Me.HelpButton = False
        Me.WindowState = System.Windows.Forms.FormWindowState.Normal
        Me.Name = "frmPrintCards"
        Me.Controls.Add(cmdSetup)
        Me.Controls.Add(cmdAddAll)
        Me.Controls.Add(cmdRemoveAll)
        Me.Controls.Add(cmdRemove)
        Me.Controls.Add(cmdAdd)
        Me.Controls.Add(List1)
        Me.Controls.Add(cmbBorrower)
        Me.Controls.Add(cmdExit)
        Me.Controls.Add(cmdPrint)
        Me.Controls.Add(picCard)
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub
#End Region 
End Class
