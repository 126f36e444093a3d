<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class frmPub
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
	Public WithEvents cmbBooks As System.Windows.Forms.ComboBox
	Public WithEvents txtPubTitle As System.Windows.Forms.TextBox
	Public WithEvents lblBy As System.Windows.Forms.Label
	Public WithEvents label1 As System.Windows.Forms.Label
	Public WithEvents Frame1 As System.Windows.Forms.GroupBox
	Public WithEvents cmdAbort As System.Windows.Forms.Button
	Public WithEvents cmdSave As System.Windows.Forms.Button
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
        Me.Frame1 = New System.Windows.Forms.GroupBox
        Me.cmbBooks = New System.Windows.Forms.ComboBox
        Me.txtPubTitle = New System.Windows.Forms.TextBox
        Me.lblBy = New System.Windows.Forms.Label
        Me.label1 = New System.Windows.Forms.Label
        Me.cmdAbort = New System.Windows.Forms.Button
        Me.cmdSave = New System.Windows.Forms.Button
        Me.Frame1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Frame1
        '
        Me.Frame1.BackColor = System.Drawing.SystemColors.Control
        Me.Frame1.Controls.Add(Me.cmbBooks)
        Me.Frame1.Controls.Add(Me.txtPubTitle)
        Me.Frame1.Controls.Add(Me.lblBy)
        Me.Frame1.Controls.Add(Me.label1)
        Me.Frame1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.Location = New System.Drawing.Point(8, 8)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame1.Size = New System.Drawing.Size(293, 125)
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
        Me.cmbBooks.Location = New System.Drawing.Point(10, 84)
        Me.cmbBooks.Name = "cmbBooks"
        Me.cmbBooks.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmbBooks.Size = New System.Drawing.Size(272, 24)
        Me.cmbBooks.Sorted = True
        Me.cmbBooks.TabIndex = 5
        Me.cmbBooks.TabStop = False
        '
        'txtPubTitle
        '
        Me.txtPubTitle.AcceptsReturn = True
        Me.txtPubTitle.BackColor = System.Drawing.SystemColors.Window
        Me.txtPubTitle.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtPubTitle.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPubTitle.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtPubTitle.Location = New System.Drawing.Point(12, 16)
        Me.txtPubTitle.MaxLength = 0
        Me.txtPubTitle.Name = "txtPubTitle"
        Me.txtPubTitle.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtPubTitle.Size = New System.Drawing.Size(269, 23)
        Me.txtPubTitle.TabIndex = 0
        '
        'lblBy
        '
        Me.lblBy.BackColor = System.Drawing.SystemColors.Control
        Me.lblBy.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblBy.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBy.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblBy.Location = New System.Drawing.Point(10, 68)
        Me.lblBy.Name = "lblBy"
        Me.lblBy.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblBy.Size = New System.Drawing.Size(175, 20)
        Me.lblBy.TabIndex = 6
        Me.lblBy.Text = "Books by this publisher:"
        '
        'label1
        '
        Me.label1.BackColor = System.Drawing.SystemColors.Control
        Me.label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.label1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.label1.Location = New System.Drawing.Point(24, 40)
        Me.label1.Name = "label1"
        Me.label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.label1.Size = New System.Drawing.Size(113, 17)
        Me.label1.TabIndex = 4
        Me.label1.Text = "Publisher Name"
        '
        'cmdAbort
        '
        Me.cmdAbort.BackColor = System.Drawing.SystemColors.Control
        Me.cmdAbort.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdAbort.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdAbort.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdAbort.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdAbort.Location = New System.Drawing.Point(24, 143)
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
        Me.cmdSave.Location = New System.Drawing.Point(212, 143)
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdSave.Size = New System.Drawing.Size(81, 33)
        Me.cmdSave.TabIndex = 2
        Me.cmdSave.TabStop = False
        Me.cmdSave.Text = "Save"
        Me.cmdSave.UseVisualStyleBackColor = True
        '
        'frmPub
        '
        Me.AcceptButton = Me.cmdSave
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.CancelButton = Me.cmdAbort
        Me.ClientSize = New System.Drawing.Size(312, 186)
        Me.Controls.Add(Me.Frame1)
        Me.Controls.Add(Me.cmdAbort)
        Me.Controls.Add(Me.cmdSave)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Location = New System.Drawing.Point(3, 22)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmPub"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Publisher Record"
        Me.Frame1.ResumeLayout(False)
        Me.Frame1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
#End Region 
End Class
