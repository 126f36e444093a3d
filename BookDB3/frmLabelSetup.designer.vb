<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmLabelSetup
  Inherits System.Windows.Forms.Form

  'Form overrides dispose to clean up the component list.
  <System.Diagnostics.DebuggerNonUserCode()> _
  Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
    If Disposing Then
      If Not (components Is Nothing) Then
        components.Dispose()
      End If
    End If
    MyBase.Dispose(Disposing)
  End Sub

  'Required by the Windows Form Designer
  Private components As System.ComponentModel.IContainer

  'NOTE: The following procedure is required by the Windows Form Designer
  'It can be modified using the Windows Form Designer.  
  'Do not modify it using the code editor.
  Public ToolTip1 As System.Windows.Forms.ToolTip
 Public WithEvents cmbPaperSize As System.Windows.Forms.ComboBox
 Public WithEvents cmbOrientation As System.Windows.Forms.ComboBox
 Public WithEvents txtLabelHeight As System.Windows.Forms.TextBox
 Public WithEvents txtLabelWidth As System.Windows.Forms.TextBox
 Public WithEvents TxtNumberDown As System.Windows.Forms.TextBox
 Public WithEvents txtNumberAcross As System.Windows.Forms.TextBox
 Public WithEvents txtVertPitch As System.Windows.Forms.TextBox
 Public WithEvents txtHorPitch As System.Windows.Forms.TextBox
 Public WithEvents txtSideMargin As System.Windows.Forms.TextBox
 Public WithEvents txtTopMargin As System.Windows.Forms.TextBox
 Public WithEvents cmdCancel As System.Windows.Forms.Button
 Public WithEvents cmdOK As System.Windows.Forms.Button
 Public WithEvents Picture1 As System.Windows.Forms.PictureBox
 Public WithEvents Label3 As System.Windows.Forms.Label
 Public WithEvents Label2 As System.Windows.Forms.Label
 Public WithEvents _lblHeight_1 As System.Windows.Forms.Label
 Public WithEvents _lblWidth_1 As System.Windows.Forms.Label
 Public WithEvents _lblHeight_0 As System.Windows.Forms.Label
 Public WithEvents _lblWidth_0 As System.Windows.Forms.Label
 Public WithEvents _Label1_7 As System.Windows.Forms.Label
 Public WithEvents _Label1_6 As System.Windows.Forms.Label
 Public WithEvents _Label1_5 As System.Windows.Forms.Label
 Public WithEvents _Label1_4 As System.Windows.Forms.Label
 Public WithEvents _Label1_3 As System.Windows.Forms.Label
 Public WithEvents _Label1_2 As System.Windows.Forms.Label
 Public WithEvents _Label1_1 As System.Windows.Forms.Label
 Public WithEvents _Label1_0 As System.Windows.Forms.Label
 <System.Diagnostics.DebuggerStepThrough()> _
 Private Sub InitializeComponent()
    Me.components = New System.ComponentModel.Container()
    Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmLabelSetup))
    Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
    Me.cmbPaperSize = New System.Windows.Forms.ComboBox
    Me.cmbOrientation = New System.Windows.Forms.ComboBox
    Me.txtLabelHeight = New System.Windows.Forms.TextBox
    Me.txtLabelWidth = New System.Windows.Forms.TextBox
    Me.TxtNumberDown = New System.Windows.Forms.TextBox
    Me.txtNumberAcross = New System.Windows.Forms.TextBox
    Me.txtVertPitch = New System.Windows.Forms.TextBox
    Me.txtHorPitch = New System.Windows.Forms.TextBox
    Me.txtSideMargin = New System.Windows.Forms.TextBox
    Me.txtTopMargin = New System.Windows.Forms.TextBox
    Me.cmdCancel = New System.Windows.Forms.Button
    Me.cmdOK = New System.Windows.Forms.Button
    Me.Picture1 = New System.Windows.Forms.PictureBox
    Me.Label3 = New System.Windows.Forms.Label
    Me.Label2 = New System.Windows.Forms.Label
    Me._lblHeight_1 = New System.Windows.Forms.Label
    Me._lblWidth_1 = New System.Windows.Forms.Label
    Me._lblHeight_0 = New System.Windows.Forms.Label
    Me._lblWidth_0 = New System.Windows.Forms.Label
    Me._Label1_7 = New System.Windows.Forms.Label
    Me._Label1_6 = New System.Windows.Forms.Label
    Me._Label1_5 = New System.Windows.Forms.Label
    Me._Label1_4 = New System.Windows.Forms.Label
    Me._Label1_3 = New System.Windows.Forms.Label
    Me._Label1_2 = New System.Windows.Forms.Label
    Me._Label1_1 = New System.Windows.Forms.Label
    Me._Label1_0 = New System.Windows.Forms.Label
    CType(Me.Picture1, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.SuspendLayout()
    '
    'cmbPaperSize
    '
    Me.cmbPaperSize.BackColor = System.Drawing.SystemColors.Window
    Me.cmbPaperSize.Cursor = System.Windows.Forms.Cursors.Default
    Me.cmbPaperSize.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.cmbPaperSize.ForeColor = System.Drawing.SystemColors.WindowText
    Me.cmbPaperSize.Location = New System.Drawing.Point(240, 240)
    Me.cmbPaperSize.Name = "cmbPaperSize"
    Me.cmbPaperSize.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.cmbPaperSize.Size = New System.Drawing.Size(105, 24)
    Me.cmbPaperSize.TabIndex = 12
    Me.cmbPaperSize.Text = "Combo2"
    '
    'cmbOrientation
    '
    Me.cmbOrientation.BackColor = System.Drawing.SystemColors.Window
    Me.cmbOrientation.Cursor = System.Windows.Forms.Cursors.Default
    Me.cmbOrientation.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.cmbOrientation.ForeColor = System.Drawing.SystemColors.WindowText
    Me.cmbOrientation.Location = New System.Drawing.Point(124, 240)
    Me.cmbOrientation.Name = "cmbOrientation"
    Me.cmbOrientation.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.cmbOrientation.Size = New System.Drawing.Size(105, 24)
    Me.cmbOrientation.TabIndex = 11
    Me.cmbOrientation.Text = "Combo1"
    '
    'txtLabelHeight
    '
    Me.txtLabelHeight.AcceptsReturn = True
    Me.txtLabelHeight.BackColor = System.Drawing.SystemColors.Window
    Me.txtLabelHeight.Cursor = System.Windows.Forms.Cursors.IBeam
    Me.txtLabelHeight.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.txtLabelHeight.ForeColor = System.Drawing.SystemColors.WindowText
    Me.txtLabelHeight.Location = New System.Drawing.Point(104, 160)
    Me.txtLabelHeight.MaxLength = 0
    Me.txtLabelHeight.Name = "txtLabelHeight"
    Me.txtLabelHeight.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.txtLabelHeight.Size = New System.Drawing.Size(37, 19)
    Me.txtLabelHeight.TabIndex = 10
    Me.txtLabelHeight.Text = "6.5"
    Me.txtLabelHeight.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
    '
    'txtLabelWidth
    '
    Me.txtLabelWidth.AcceptsReturn = True
    Me.txtLabelWidth.BackColor = System.Drawing.SystemColors.Window
    Me.txtLabelWidth.Cursor = System.Windows.Forms.Cursors.IBeam
    Me.txtLabelWidth.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.txtLabelWidth.ForeColor = System.Drawing.SystemColors.WindowText
    Me.txtLabelWidth.Location = New System.Drawing.Point(284, 56)
    Me.txtLabelWidth.MaxLength = 0
    Me.txtLabelWidth.Name = "txtLabelWidth"
    Me.txtLabelWidth.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.txtLabelWidth.Size = New System.Drawing.Size(53, 19)
    Me.txtLabelWidth.TabIndex = 9
    Me.txtLabelWidth.Text = "10.2"
    Me.txtLabelWidth.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
    '
    'TxtNumberDown
    '
    Me.TxtNumberDown.AcceptsReturn = True
    Me.TxtNumberDown.BackColor = System.Drawing.SystemColors.Window
    Me.TxtNumberDown.Cursor = System.Windows.Forms.Cursors.IBeam
    Me.TxtNumberDown.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.TxtNumberDown.ForeColor = System.Drawing.SystemColors.WindowText
    Me.TxtNumberDown.Location = New System.Drawing.Point(104, 132)
    Me.TxtNumberDown.MaxLength = 0
    Me.TxtNumberDown.Name = "TxtNumberDown"
    Me.TxtNumberDown.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.TxtNumberDown.Size = New System.Drawing.Size(37, 19)
    Me.TxtNumberDown.TabIndex = 8
    Me.TxtNumberDown.Text = "12"
    Me.TxtNumberDown.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
    '
    'txtNumberAcross
    '
    Me.txtNumberAcross.AcceptsReturn = True
    Me.txtNumberAcross.BackColor = System.Drawing.SystemColors.Window
    Me.txtNumberAcross.Cursor = System.Windows.Forms.Cursors.IBeam
    Me.txtNumberAcross.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.txtNumberAcross.ForeColor = System.Drawing.SystemColors.WindowText
    Me.txtNumberAcross.Location = New System.Drawing.Point(224, 56)
    Me.txtNumberAcross.MaxLength = 0
    Me.txtNumberAcross.Name = "txtNumberAcross"
    Me.txtNumberAcross.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.txtNumberAcross.Size = New System.Drawing.Size(41, 19)
    Me.txtNumberAcross.TabIndex = 7
    Me.txtNumberAcross.Text = "3"
    Me.txtNumberAcross.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
    '
    'txtVertPitch
    '
    Me.txtVertPitch.AcceptsReturn = True
    Me.txtVertPitch.BackColor = System.Drawing.SystemColors.Window
    Me.txtVertPitch.Cursor = System.Windows.Forms.Cursors.IBeam
    Me.txtVertPitch.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.txtVertPitch.ForeColor = System.Drawing.SystemColors.WindowText
    Me.txtVertPitch.Location = New System.Drawing.Point(104, 188)
    Me.txtVertPitch.MaxLength = 0
    Me.txtVertPitch.Name = "txtVertPitch"
    Me.txtVertPitch.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.txtVertPitch.Size = New System.Drawing.Size(37, 19)
    Me.txtVertPitch.TabIndex = 6
    Me.txtVertPitch.Text = "6.7"
    Me.txtVertPitch.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
    '
    'txtHorPitch
    '
    Me.txtHorPitch.AcceptsReturn = True
    Me.txtHorPitch.BackColor = System.Drawing.SystemColors.Window
    Me.txtHorPitch.Cursor = System.Windows.Forms.Cursors.IBeam
    Me.txtHorPitch.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.txtHorPitch.ForeColor = System.Drawing.SystemColors.WindowText
    Me.txtHorPitch.Location = New System.Drawing.Point(360, 56)
    Me.txtHorPitch.MaxLength = 0
    Me.txtHorPitch.Name = "txtHorPitch"
    Me.txtHorPitch.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.txtHorPitch.Size = New System.Drawing.Size(49, 19)
    Me.txtHorPitch.TabIndex = 5
    Me.txtHorPitch.Text = "12"
    Me.txtHorPitch.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
    '
    'txtSideMargin
    '
    Me.txtSideMargin.AcceptsReturn = True
    Me.txtSideMargin.BackColor = System.Drawing.SystemColors.Window
    Me.txtSideMargin.Cursor = System.Windows.Forms.Cursors.IBeam
    Me.txtSideMargin.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.txtSideMargin.ForeColor = System.Drawing.SystemColors.WindowText
    Me.txtSideMargin.Location = New System.Drawing.Point(164, 56)
    Me.txtSideMargin.MaxLength = 0
    Me.txtSideMargin.Name = "txtSideMargin"
    Me.txtSideMargin.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.txtSideMargin.Size = New System.Drawing.Size(41, 19)
    Me.txtSideMargin.TabIndex = 4
    Me.txtSideMargin.Text = "1.2"
    Me.txtSideMargin.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
    '
    'txtTopMargin
    '
    Me.txtTopMargin.AcceptsReturn = True
    Me.txtTopMargin.BackColor = System.Drawing.SystemColors.Window
    Me.txtTopMargin.Cursor = System.Windows.Forms.Cursors.IBeam
    Me.txtTopMargin.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.txtTopMargin.ForeColor = System.Drawing.SystemColors.WindowText
    Me.txtTopMargin.Location = New System.Drawing.Point(104, 104)
    Me.txtTopMargin.MaxLength = 0
    Me.txtTopMargin.Name = "txtTopMargin"
    Me.txtTopMargin.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.txtTopMargin.Size = New System.Drawing.Size(37, 19)
    Me.txtTopMargin.TabIndex = 3
    Me.txtTopMargin.Text = "1.2"
    Me.txtTopMargin.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
    '
    'cmdCancel
    '
    Me.cmdCancel.BackColor = System.Drawing.SystemColors.Control
    Me.cmdCancel.Cursor = System.Windows.Forms.Cursors.Default
    Me.cmdCancel.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.cmdCancel.ForeColor = System.Drawing.SystemColors.ControlText
    Me.cmdCancel.Location = New System.Drawing.Point(24, 240)
    Me.cmdCancel.Name = "cmdCancel"
    Me.cmdCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.cmdCancel.Size = New System.Drawing.Size(77, 33)
    Me.cmdCancel.TabIndex = 2
    Me.cmdCancel.Text = "Cancel"
    Me.cmdCancel.UseVisualStyleBackColor = False
    '
    'cmdOK
    '
    Me.cmdOK.BackColor = System.Drawing.SystemColors.Control
    Me.cmdOK.Cursor = System.Windows.Forms.Cursors.Default
    Me.cmdOK.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.cmdOK.ForeColor = System.Drawing.SystemColors.ControlText
    Me.cmdOK.Location = New System.Drawing.Point(364, 240)
    Me.cmdOK.Name = "cmdOK"
    Me.cmdOK.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.cmdOK.Size = New System.Drawing.Size(73, 33)
    Me.cmdOK.TabIndex = 1
    Me.cmdOK.Text = "OK"
    Me.cmdOK.UseVisualStyleBackColor = False
    '
    'Picture1
    '
    Me.Picture1.BackColor = System.Drawing.SystemColors.Window
    Me.Picture1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
    Me.Picture1.Cursor = System.Windows.Forms.Cursors.Default
    Me.Picture1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Picture1.ForeColor = System.Drawing.SystemColors.ControlText
    Me.Picture1.Image = CType(resources.GetObject("Picture1.Image"), System.Drawing.Image)
    Me.Picture1.Location = New System.Drawing.Point(148, 80)
    Me.Picture1.Name = "Picture1"
    Me.Picture1.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.Picture1.Size = New System.Drawing.Size(301, 145)
    Me.Picture1.TabIndex = 0
    '
    'Label3
    '
    Me.Label3.BackColor = System.Drawing.SystemColors.Control
    Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
    Me.Label3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
    Me.Label3.Location = New System.Drawing.Point(84, 13)
    Me.Label3.Name = "Label3"
    Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.Label3.Size = New System.Drawing.Size(40, 14)
    Me.Label3.TabIndex = 26
    Me.Label3.Text = "Current"
    Me.Label3.TextAlign = System.Drawing.ContentAlignment.TopCenter
    '
    'Label2
    '
    Me.Label2.BackColor = System.Drawing.SystemColors.Control
    Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
    Me.Label2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
    Me.Label2.Location = New System.Drawing.Point(26, 13)
    Me.Label2.Name = "Label2"
    Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.Label2.Size = New System.Drawing.Size(43, 14)
    Me.Label2.TabIndex = 25
    Me.Label2.Text = "Max"
    Me.Label2.TextAlign = System.Drawing.ContentAlignment.TopCenter
    '
    '_lblHeight_1
    '
    Me._lblHeight_1.BackColor = System.Drawing.SystemColors.Control
    Me._lblHeight_1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
    Me._lblHeight_1.Cursor = System.Windows.Forms.Cursors.Default
    Me._lblHeight_1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me._lblHeight_1.ForeColor = System.Drawing.SystemColors.ControlText
    Me._lblHeight_1.Location = New System.Drawing.Point(84, 52)
    Me._lblHeight_1.Name = "_lblHeight_1"
    Me._lblHeight_1.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me._lblHeight_1.Size = New System.Drawing.Size(40, 17)
    Me._lblHeight_1.TabIndex = 24
    Me._lblHeight_1.TextAlign = System.Drawing.ContentAlignment.TopCenter
    '
    '_lblWidth_1
    '
    Me._lblWidth_1.BackColor = System.Drawing.SystemColors.Control
    Me._lblWidth_1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
    Me._lblWidth_1.Cursor = System.Windows.Forms.Cursors.Default
    Me._lblWidth_1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me._lblWidth_1.ForeColor = System.Drawing.SystemColors.ControlText
    Me._lblWidth_1.Location = New System.Drawing.Point(84, 29)
    Me._lblWidth_1.Name = "_lblWidth_1"
    Me._lblWidth_1.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me._lblWidth_1.Size = New System.Drawing.Size(40, 17)
    Me._lblWidth_1.TabIndex = 23
    Me._lblWidth_1.TextAlign = System.Drawing.ContentAlignment.TopCenter
    '
    '_lblHeight_0
    '
    Me._lblHeight_0.BackColor = System.Drawing.SystemColors.Control
    Me._lblHeight_0.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
    Me._lblHeight_0.Cursor = System.Windows.Forms.Cursors.Default
    Me._lblHeight_0.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me._lblHeight_0.ForeColor = System.Drawing.SystemColors.ControlText
    Me._lblHeight_0.Location = New System.Drawing.Point(26, 52)
    Me._lblHeight_0.Name = "_lblHeight_0"
    Me._lblHeight_0.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me._lblHeight_0.Size = New System.Drawing.Size(40, 17)
    Me._lblHeight_0.TabIndex = 22
    Me._lblHeight_0.TextAlign = System.Drawing.ContentAlignment.TopCenter
    '
    '_lblWidth_0
    '
    Me._lblWidth_0.BackColor = System.Drawing.SystemColors.Control
    Me._lblWidth_0.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
    Me._lblWidth_0.Cursor = System.Windows.Forms.Cursors.Default
    Me._lblWidth_0.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me._lblWidth_0.ForeColor = System.Drawing.SystemColors.ControlText
    Me._lblWidth_0.Location = New System.Drawing.Point(26, 29)
    Me._lblWidth_0.Name = "_lblWidth_0"
    Me._lblWidth_0.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me._lblWidth_0.Size = New System.Drawing.Size(40, 17)
    Me._lblWidth_0.TabIndex = 21
    Me._lblWidth_0.TextAlign = System.Drawing.ContentAlignment.TopCenter
    '
    '_Label1_7
    '
    Me._Label1_7.BackColor = System.Drawing.SystemColors.Control
    Me._Label1_7.Cursor = System.Windows.Forms.Cursors.Default
    Me._Label1_7.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me._Label1_7.ForeColor = System.Drawing.SystemColors.ControlText
    Me._Label1_7.Location = New System.Drawing.Point(28, 164)
    Me._Label1_7.Name = "_Label1_7"
    Me._Label1_7.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me._Label1_7.Size = New System.Drawing.Size(73, 17)
    Me._Label1_7.TabIndex = 20
    Me._Label1_7.Text = "Height (cm):"
    Me._Label1_7.TextAlign = System.Drawing.ContentAlignment.TopRight
    '
    '_Label1_6
    '
    Me._Label1_6.BackColor = System.Drawing.SystemColors.Control
    Me._Label1_6.Cursor = System.Windows.Forms.Cursors.Default
    Me._Label1_6.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me._Label1_6.ForeColor = System.Drawing.SystemColors.ControlText
    Me._Label1_6.Location = New System.Drawing.Point(8, 192)
    Me._Label1_6.Name = "_Label1_6"
    Me._Label1_6.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me._Label1_6.Size = New System.Drawing.Size(93, 17)
    Me._Label1_6.TabIndex = 19
    Me._Label1_6.Text = "Vertical Pitch (cm):"
    Me._Label1_6.TextAlign = System.Drawing.ContentAlignment.TopRight
    '
    '_Label1_5
    '
    Me._Label1_5.BackColor = System.Drawing.SystemColors.Control
    Me._Label1_5.Cursor = System.Windows.Forms.Cursors.Default
    Me._Label1_5.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me._Label1_5.ForeColor = System.Drawing.SystemColors.ControlText
    Me._Label1_5.Location = New System.Drawing.Point(28, 136)
    Me._Label1_5.Name = "_Label1_5"
    Me._Label1_5.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me._Label1_5.Size = New System.Drawing.Size(73, 17)
    Me._Label1_5.TabIndex = 18
    Me._Label1_5.Text = "No. Down:"
    Me._Label1_5.TextAlign = System.Drawing.ContentAlignment.TopRight
    '
    '_Label1_4
    '
    Me._Label1_4.BackColor = System.Drawing.SystemColors.Control
    Me._Label1_4.Cursor = System.Windows.Forms.Cursors.Default
    Me._Label1_4.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me._Label1_4.ForeColor = System.Drawing.SystemColors.ControlText
    Me._Label1_4.Location = New System.Drawing.Point(16, 108)
    Me._Label1_4.Name = "_Label1_4"
    Me._Label1_4.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me._Label1_4.Size = New System.Drawing.Size(85, 17)
    Me._Label1_4.TabIndex = 17
    Me._Label1_4.Text = "Top Margin (cm):"
    Me._Label1_4.TextAlign = System.Drawing.ContentAlignment.TopRight
    '
    '_Label1_3
    '
    Me._Label1_3.BackColor = System.Drawing.SystemColors.Control
    Me._Label1_3.Cursor = System.Windows.Forms.Cursors.Default
    Me._Label1_3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me._Label1_3.ForeColor = System.Drawing.SystemColors.ControlText
    Me._Label1_3.Location = New System.Drawing.Point(364, 8)
    Me._Label1_3.Name = "_Label1_3"
    Me._Label1_3.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me._Label1_3.Size = New System.Drawing.Size(41, 41)
    Me._Label1_3.TabIndex = 16
    Me._Label1_3.Text = "Horiz. Pitch (cm)"
    Me._Label1_3.TextAlign = System.Drawing.ContentAlignment.TopCenter
    '
    '_Label1_2
    '
    Me._Label1_2.BackColor = System.Drawing.SystemColors.Control
    Me._Label1_2.Cursor = System.Windows.Forms.Cursors.Default
    Me._Label1_2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me._Label1_2.ForeColor = System.Drawing.SystemColors.ControlText
    Me._Label1_2.Location = New System.Drawing.Point(288, 16)
    Me._Label1_2.Name = "_Label1_2"
    Me._Label1_2.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me._Label1_2.Size = New System.Drawing.Size(45, 29)
    Me._Label1_2.TabIndex = 15
    Me._Label1_2.Text = "Width (cm)"
    Me._Label1_2.TextAlign = System.Drawing.ContentAlignment.TopCenter
    '
    '_Label1_1
    '
    Me._Label1_1.BackColor = System.Drawing.SystemColors.Control
    Me._Label1_1.Cursor = System.Windows.Forms.Cursors.Default
    Me._Label1_1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me._Label1_1.ForeColor = System.Drawing.SystemColors.ControlText
    Me._Label1_1.Location = New System.Drawing.Point(220, 16)
    Me._Label1_1.Name = "_Label1_1"
    Me._Label1_1.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me._Label1_1.Size = New System.Drawing.Size(49, 29)
    Me._Label1_1.TabIndex = 14
    Me._Label1_1.Text = "No. Across"
    Me._Label1_1.TextAlign = System.Drawing.ContentAlignment.TopCenter
    '
    '_Label1_0
    '
    Me._Label1_0.BackColor = System.Drawing.SystemColors.Control
    Me._Label1_0.Cursor = System.Windows.Forms.Cursors.Default
    Me._Label1_0.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me._Label1_0.ForeColor = System.Drawing.SystemColors.ControlText
    Me._Label1_0.Location = New System.Drawing.Point(156, 8)
    Me._Label1_0.Name = "_Label1_0"
    Me._Label1_0.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me._Label1_0.Size = New System.Drawing.Size(53, 41)
    Me._Label1_0.TabIndex = 13
    Me._Label1_0.Text = "Side Margin (cm)"
    Me._Label1_0.TextAlign = System.Drawing.ContentAlignment.TopCenter
    '
    'frmLabelSetup
    '
    Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
    Me.BackColor = System.Drawing.SystemColors.Control
    Me.ClientSize = New System.Drawing.Size(457, 283)
    Me.Controls.Add(Me.cmbPaperSize)
    Me.Controls.Add(Me.cmbOrientation)
    Me.Controls.Add(Me.txtLabelHeight)
    Me.Controls.Add(Me.txtLabelWidth)
    Me.Controls.Add(Me.TxtNumberDown)
    Me.Controls.Add(Me.txtNumberAcross)
    Me.Controls.Add(Me.txtVertPitch)
    Me.Controls.Add(Me.txtHorPitch)
    Me.Controls.Add(Me.txtSideMargin)
    Me.Controls.Add(Me.txtTopMargin)
    Me.Controls.Add(Me.cmdCancel)
    Me.Controls.Add(Me.cmdOK)
    Me.Controls.Add(Me.Picture1)
    Me.Controls.Add(Me.Label3)
    Me.Controls.Add(Me.Label2)
    Me.Controls.Add(Me._lblHeight_1)
    Me.Controls.Add(Me._lblWidth_1)
    Me.Controls.Add(Me._lblHeight_0)
    Me.Controls.Add(Me._lblWidth_0)
    Me.Controls.Add(Me._Label1_7)
    Me.Controls.Add(Me._Label1_6)
    Me.Controls.Add(Me._Label1_5)
    Me.Controls.Add(Me._Label1_4)
    Me.Controls.Add(Me._Label1_3)
    Me.Controls.Add(Me._Label1_2)
    Me.Controls.Add(Me._Label1_1)
    Me.Controls.Add(Me._Label1_0)
    Me.Cursor = System.Windows.Forms.Cursors.Default
    Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Location = New System.Drawing.Point(4, 23)
    Me.Name = "frmLabelSetup"
    Me.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.Text = "Page Setup"
    CType(Me.Picture1, System.ComponentModel.ISupportInitialize).EndInit()
    Me.ResumeLayout(False)

  End Sub
End Class
