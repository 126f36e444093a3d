Partial Friend Class frmMain
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.cmdApply = New System.Windows.Forms.Button()
        Me.cmdClear = New System.Windows.Forms.Button()
        Me.txtFilter = New System.Windows.Forms.TextBox()
        Me.txtReadingLevel = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.MainMenu1 = New System.Windows.Forms.MenuStrip()
        Me.mnuFile = New System.Windows.Forms.ToolStripMenuItem()
        Me.OpenDatabaseToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CloseDatabaseToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.NewDatabaseToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmImport = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuImport = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuImportLT = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuImportBookDB = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuImportMarc = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuImportCopies = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuImportBorr = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmExport = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuExport = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuExportCopies = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuHtmlExport = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnupbarexit = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuExit = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuPrint = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuPrintData = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuUtil = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuLookup = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuBackupData = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuGenRandom = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuStats = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuDeleteDupes = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuLibrary = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuLocations = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuBookLabels = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuBookCards = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnupbarloan = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuLoans = New System.Windows.Forms.ToolStripMenuItem()
        Me.pbar9 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuListLoans = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuOverdue = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.WebServerToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSettings = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuPickLang = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuPbar1 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuGenerateTemplate = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFontmnu = New System.Windows.Forms.ToolStripMenuItem()
        Me.pbarmenu = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuCheckUpdate = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuBookDBWeb = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuLibraryMode = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuMainHelp = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuAbout = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuManual = New System.Windows.Forms.ToolStripMenuItem()
        Me.RegisterToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.fraFilters = New System.Windows.Forms.GroupBox()
        Me.cmbLocation = New System.Windows.Forms.ComboBox()
        Me.cmbCategory = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TimerReadonlyRefresh = New System.Windows.Forms.Timer(Me.components)
        Me.cmdAddNew = New System.Windows.Forms.Button()
        Me.TimerUpdate = New System.Windows.Forms.Timer(Me.components)
        Me.ListBooks = New System.Windows.Forms.ListView()
        Me.ctxRightClick = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ctxAddBooksToCat = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ctxLookUpTitle = New System.Windows.Forms.ToolStripMenuItem()
        Me.ctxTitleOnAmazon = New System.Windows.Forms.ToolStripMenuItem()
        Me.ctxTitleLOC = New System.Windows.Forms.ToolStripMenuItem()
        Me.ctxTitleNLA = New System.Windows.Forms.ToolStripMenuItem()
        Me.ctxTitleLT = New System.Windows.Forms.ToolStripMenuItem()
        Me.ctxLookUpAuthor = New System.Windows.Forms.ToolStripMenuItem()
        Me.ctxAuthorOnAmazon = New System.Windows.Forms.ToolStripMenuItem()
        Me.ctxAuthorOnLOC = New System.Windows.Forms.ToolStripMenuItem()
        Me.ctxAuthorOnNLA = New System.Windows.Forms.ToolStripMenuItem()
        Me.ctxAuthorOnLT = New System.Windows.Forms.ToolStripMenuItem()
        Me.ImageListSortIconIndicator = New System.Windows.Forms.ImageList(Me.components)
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.tabBooks = New System.Windows.Forms.TabPage()
        Me.tabAuthors = New System.Windows.Forms.TabPage()
        Me.ListAuthors = New System.Windows.Forms.ListView()
        Me.ctxAuthors = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.CombineAuthors = New System.Windows.Forms.ToolStripMenuItem()
        Me.tabPub = New System.Windows.Forms.TabPage()
        Me.ListPub = New System.Windows.Forms.ListView()
        Me.ctxPub = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ctxCombinePub = New System.Windows.Forms.ToolStripMenuItem()
        Me.tabCat = New System.Windows.Forms.TabPage()
        Me.ListCat = New System.Windows.Forms.ListView()
        Me.tabBorr = New System.Windows.Forms.TabPage()
        Me.ListBorr = New System.Windows.Forms.ListView()
        Me.tabLoans = New System.Windows.Forms.TabPage()
        Me.ListLoans = New System.Windows.Forms.ListView()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.tssStatus = New System.Windows.Forms.ToolStripStatusLabel()
        Me.tssServer = New System.Windows.Forms.ToolStripStatusLabel()
        Me.MainMenu1.SuspendLayout()
        Me.fraFilters.SuspendLayout()
        Me.ctxRightClick.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.tabBooks.SuspendLayout()
        Me.tabAuthors.SuspendLayout()
        Me.ctxAuthors.SuspendLayout()
        Me.tabPub.SuspendLayout()
        Me.ctxPub.SuspendLayout()
        Me.tabCat.SuspendLayout()
        Me.tabBorr.SuspendLayout()
        Me.tabLoans.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmdApply
        '
        Me.cmdApply.BackColor = System.Drawing.SystemColors.Control
        Me.cmdApply.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdApply.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdApply.Location = New System.Drawing.Point(548, 19)
        Me.cmdApply.Name = "cmdApply"
        Me.cmdApply.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdApply.Size = New System.Drawing.Size(84, 28)
        Me.cmdApply.TabIndex = 20
        Me.cmdApply.Text = "Apply"
        Me.ToolTip1.SetToolTip(Me.cmdApply, "Apply Text/Level filters")
        Me.cmdApply.UseVisualStyleBackColor = True
        '
        'cmdClear
        '
        Me.cmdClear.BackColor = System.Drawing.SystemColors.Control
        Me.cmdClear.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdClear.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdClear.Location = New System.Drawing.Point(638, 19)
        Me.cmdClear.Name = "cmdClear"
        Me.cmdClear.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdClear.Size = New System.Drawing.Size(73, 28)
        Me.cmdClear.TabIndex = 19
        Me.cmdClear.Text = "Clear"
        Me.ToolTip1.SetToolTip(Me.cmdClear, "Clears all filters")
        Me.cmdClear.UseVisualStyleBackColor = True
        '
        'txtFilter
        '
        Me.txtFilter.AcceptsReturn = True
        Me.txtFilter.BackColor = System.Drawing.SystemColors.Window
        Me.txtFilter.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtFilter.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtFilter.Location = New System.Drawing.Point(114, 19)
        Me.txtFilter.MaxLength = 0
        Me.txtFilter.Name = "txtFilter"
        Me.txtFilter.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtFilter.Size = New System.Drawing.Size(254, 25)
        Me.txtFilter.TabIndex = 15
        Me.ToolTip1.SetToolTip(Me.txtFilter, "Click FILTER after entering text here. (For books, searches title, authors and call number)")
        '
        'txtReadingLevel
        '
        Me.txtReadingLevel.AcceptsReturn = True
        Me.txtReadingLevel.BackColor = System.Drawing.SystemColors.Window
        Me.txtReadingLevel.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtReadingLevel.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtReadingLevel.Location = New System.Drawing.Point(462, 19)
        Me.txtReadingLevel.MaxLength = 12
        Me.txtReadingLevel.Name = "txtReadingLevel"
        Me.txtReadingLevel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtReadingLevel.Size = New System.Drawing.Size(71, 25)
        Me.txtReadingLevel.TabIndex = 13
        Me.txtReadingLevel.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.txtReadingLevel, "Click FILTER after entering text here. (For books, searches title, authors and call number)")
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(362, 22)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(72, 21)
        Me.Label2.TabIndex = 14
        Me.Label2.Text = "Level:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.ToolTip1.SetToolTip(Me.Label2, "Reading Level")
        '
        'MainMenu1
        '
        Me.MainMenu1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFile, Me.mnuPrint, Me.mnuUtil, Me.mnuLibrary, Me.mnuSettings, Me.mnuMainHelp})
        Me.MainMenu1.Location = New System.Drawing.Point(0, 0)
        Me.MainMenu1.Name = "MainMenu1"
        Me.MainMenu1.Padding = New System.Windows.Forms.Padding(7, 2, 0, 2)
        Me.MainMenu1.Size = New System.Drawing.Size(879, 29)
        Me.MainMenu1.TabIndex = 11
        '
        'mnuFile
        '
        Me.mnuFile.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.OpenDatabaseToolStripMenuItem, Me.CloseDatabaseToolStripMenuItem, Me.NewDatabaseToolStripMenuItem, Me.ToolStripSeparator2, Me.tsmImport, Me.tsmExport, Me.mnupbarexit, Me.mnuExit})
        Me.mnuFile.Name = "mnuFile"
        Me.mnuFile.Size = New System.Drawing.Size(46, 25)
        Me.mnuFile.Text = "File"
        '
        'OpenDatabaseToolStripMenuItem
        '
        Me.OpenDatabaseToolStripMenuItem.Name = "OpenDatabaseToolStripMenuItem"
        Me.OpenDatabaseToolStripMenuItem.Size = New System.Drawing.Size(186, 26)
        Me.OpenDatabaseToolStripMenuItem.Text = "Open Database"
        '
        'CloseDatabaseToolStripMenuItem
        '
        Me.CloseDatabaseToolStripMenuItem.Name = "CloseDatabaseToolStripMenuItem"
        Me.CloseDatabaseToolStripMenuItem.Size = New System.Drawing.Size(186, 26)
        Me.CloseDatabaseToolStripMenuItem.Text = "Close Database"
        '
        'NewDatabaseToolStripMenuItem
        '
        Me.NewDatabaseToolStripMenuItem.Name = "NewDatabaseToolStripMenuItem"
        Me.NewDatabaseToolStripMenuItem.Size = New System.Drawing.Size(186, 26)
        Me.NewDatabaseToolStripMenuItem.Text = "New Database"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(183, 6)
        '
        'tsmImport
        '
        Me.tsmImport.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuImport, Me.mnuImportLT, Me.mnuImportBookDB, Me.mnuImportMarc, Me.mnuImportCopies, Me.mnuImportBorr})
        Me.tsmImport.Name = "tsmImport"
        Me.tsmImport.Size = New System.Drawing.Size(186, 26)
        Me.tsmImport.Text = "Import"
        '
        'mnuImport
        '
        Me.mnuImport.Name = "mnuImport"
        Me.mnuImport.Size = New System.Drawing.Size(249, 26)
        Me.mnuImport.Text = "Import CSV Data"
        '
        'mnuImportLT
        '
        Me.mnuImportLT.Name = "mnuImportLT"
        Me.mnuImportLT.Size = New System.Drawing.Size(249, 26)
        Me.mnuImportLT.Text = "Import LibraryThing XLS"
        '
        'mnuImportBookDB
        '
        Me.mnuImportBookDB.Name = "mnuImportBookDB"
        Me.mnuImportBookDB.Size = New System.Drawing.Size(249, 26)
        Me.mnuImportBookDB.Text = "Import BookDB2 data"
        '
        'mnuImportMarc
        '
        Me.mnuImportMarc.Name = "mnuImportMarc"
        Me.mnuImportMarc.Size = New System.Drawing.Size(249, 26)
        Me.mnuImportMarc.Text = "Import MARC"
        '
        'mnuImportCopies
        '
        Me.mnuImportCopies.Name = "mnuImportCopies"
        Me.mnuImportCopies.Size = New System.Drawing.Size(249, 26)
        Me.mnuImportCopies.Text = "Import Copies"
        '
        'mnuImportBorr
        '
        Me.mnuImportBorr.Name = "mnuImportBorr"
        Me.mnuImportBorr.Size = New System.Drawing.Size(249, 26)
        Me.mnuImportBorr.Text = "Import Borrowers"
        '
        'tsmExport
        '
        Me.tsmExport.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuExport, Me.mnuExportCopies, Me.mnuHtmlExport})
        Me.tsmExport.Name = "tsmExport"
        Me.tsmExport.Size = New System.Drawing.Size(186, 26)
        Me.tsmExport.Text = "Export"
        '
        'mnuExport
        '
        Me.mnuExport.Name = "mnuExport"
        Me.mnuExport.Size = New System.Drawing.Size(234, 26)
        Me.mnuExport.Text = "Export Data"
        '
        'mnuExportCopies
        '
        Me.mnuExportCopies.Name = "mnuExportCopies"
        Me.mnuExportCopies.Size = New System.Drawing.Size(234, 26)
        Me.mnuExportCopies.Text = "Export Copies"
        '
        'mnuHtmlExport
        '
        Me.mnuHtmlExport.Name = "mnuHtmlExport"
        Me.mnuHtmlExport.Size = New System.Drawing.Size(234, 26)
        Me.mnuHtmlExport.Text = "Export Books as HTML"
        '
        'mnupbarexit
        '
        Me.mnupbarexit.Name = "mnupbarexit"
        Me.mnupbarexit.Size = New System.Drawing.Size(183, 6)
        '
        'mnuExit
        '
        Me.mnuExit.Name = "mnuExit"
        Me.mnuExit.Size = New System.Drawing.Size(186, 26)
        Me.mnuExit.Text = "Exit"
        '
        'mnuPrint
        '
        Me.mnuPrint.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuPrintData})
        Me.mnuPrint.Name = "mnuPrint"
        Me.mnuPrint.Size = New System.Drawing.Size(55, 25)
        Me.mnuPrint.Text = "Print"
        '
        'mnuPrintData
        '
        Me.mnuPrintData.Name = "mnuPrintData"
        Me.mnuPrintData.Size = New System.Drawing.Size(157, 26)
        Me.mnuPrintData.Text = "Listed Data"
        '
        'mnuUtil
        '
        Me.mnuUtil.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuLookup, Me.mnuBackupData, Me.mnuGenRandom, Me.mnuStats, Me.mnuDeleteDupes})
        Me.mnuUtil.Name = "mnuUtil"
        Me.mnuUtil.Size = New System.Drawing.Size(74, 25)
        Me.mnuUtil.Text = "Utilities"
        '
        'mnuLookup
        '
        Me.mnuLookup.Enabled = False
        Me.mnuLookup.Name = "mnuLookup"
        Me.mnuLookup.Size = New System.Drawing.Size(257, 26)
        Me.mnuLookup.Text = "ISBN Lookup"
        Me.mnuLookup.Visible = False
        '
        'mnuBackupData
        '
        Me.mnuBackupData.Name = "mnuBackupData"
        Me.mnuBackupData.Size = New System.Drawing.Size(257, 26)
        Me.mnuBackupData.Text = "Backup Data"
        '
        'mnuGenRandom
        '
        Me.mnuGenRandom.Enabled = False
        Me.mnuGenRandom.Name = "mnuGenRandom"
        Me.mnuGenRandom.Size = New System.Drawing.Size(257, 26)
        Me.mnuGenRandom.Text = "Generate Random Entries"
        '
        'mnuStats
        '
        Me.mnuStats.Name = "mnuStats"
        Me.mnuStats.Size = New System.Drawing.Size(257, 26)
        Me.mnuStats.Text = "Database Stats"
        '
        'mnuDeleteDupes
        '
        Me.mnuDeleteDupes.Name = "mnuDeleteDupes"
        Me.mnuDeleteDupes.Size = New System.Drawing.Size(257, 26)
        Me.mnuDeleteDupes.Text = "Delete duplicate books"
        '
        'mnuLibrary
        '
        Me.mnuLibrary.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuLocations, Me.mnuBookLabels, Me.mnuBookCards, Me.mnupbarloan, Me.mnuLoans, Me.pbar9, Me.mnuListLoans, Me.mnuOverdue, Me.ToolStripSeparator3, Me.WebServerToolStripMenuItem})
        Me.mnuLibrary.Name = "mnuLibrary"
        Me.mnuLibrary.Size = New System.Drawing.Size(71, 25)
        Me.mnuLibrary.Text = "Library"
        '
        'mnuLocations
        '
        Me.mnuLocations.Name = "mnuLocations"
        Me.mnuLocations.Size = New System.Drawing.Size(233, 26)
        Me.mnuLocations.Text = "Location Names"
        '
        'mnuBookLabels
        '
        Me.mnuBookLabels.Enabled = False
        Me.mnuBookLabels.Name = "mnuBookLabels"
        Me.mnuBookLabels.Size = New System.Drawing.Size(233, 26)
        Me.mnuBookLabels.Text = "Book Labels"
        '
        'mnuBookCards
        '
        Me.mnuBookCards.Enabled = False
        Me.mnuBookCards.Name = "mnuBookCards"
        Me.mnuBookCards.Size = New System.Drawing.Size(233, 26)
        Me.mnuBookCards.Text = "Borrower cards"
        '
        'mnupbarloan
        '
        Me.mnupbarloan.Name = "mnupbarloan"
        Me.mnupbarloan.Size = New System.Drawing.Size(230, 6)
        '
        'mnuLoans
        '
        Me.mnuLoans.Name = "mnuLoans"
        Me.mnuLoans.Size = New System.Drawing.Size(233, 26)
        Me.mnuLoans.Text = "Loans and Returns"
        '
        'pbar9
        '
        Me.pbar9.Name = "pbar9"
        Me.pbar9.Size = New System.Drawing.Size(230, 6)
        '
        'mnuListLoans
        '
        Me.mnuListLoans.Name = "mnuListLoans"
        Me.mnuListLoans.Size = New System.Drawing.Size(233, 26)
        Me.mnuListLoans.Text = "Loaned items list"
        '
        'mnuOverdue
        '
        Me.mnuOverdue.Name = "mnuOverdue"
        Me.mnuOverdue.Size = New System.Drawing.Size(233, 26)
        Me.mnuOverdue.Text = "Overdue Items Report"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(230, 6)
        '
        'WebServerToolStripMenuItem
        '
        Me.WebServerToolStripMenuItem.Name = "WebServerToolStripMenuItem"
        Me.WebServerToolStripMenuItem.Size = New System.Drawing.Size(233, 26)
        Me.WebServerToolStripMenuItem.Text = "Web Server"
        '
        'mnuSettings
        '
        Me.mnuSettings.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuPickLang, Me.mnuFontmnu, Me.pbarmenu, Me.mnuCheckUpdate, Me.mnuBookDBWeb, Me.mnuLibraryMode})
        Me.mnuSettings.Name = "mnuSettings"
        Me.mnuSettings.Size = New System.Drawing.Size(78, 25)
        Me.mnuSettings.Text = "Settings"
        '
        'mnuPickLang
        '
        Me.mnuPickLang.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuPbar1, Me.mnuGenerateTemplate})
        Me.mnuPickLang.Name = "mnuPickLang"
        Me.mnuPickLang.Size = New System.Drawing.Size(206, 26)
        Me.mnuPickLang.Text = "Language"
        '
        'mnuPbar1
        '
        Me.mnuPbar1.Name = "mnuPbar1"
        Me.mnuPbar1.Size = New System.Drawing.Size(206, 6)
        Me.mnuPbar1.Visible = False
        '
        'mnuGenerateTemplate
        '
        Me.mnuGenerateTemplate.Name = "mnuGenerateTemplate"
        Me.mnuGenerateTemplate.Size = New System.Drawing.Size(209, 26)
        Me.mnuGenerateTemplate.Text = "Generate Template"
        Me.mnuGenerateTemplate.Visible = False
        '
        'mnuFontmnu
        '
        Me.mnuFontmnu.Name = "mnuFontmnu"
        Me.mnuFontmnu.Size = New System.Drawing.Size(206, 26)
        Me.mnuFontmnu.Text = "Font"
        '
        'pbarmenu
        '
        Me.pbarmenu.Name = "pbarmenu"
        Me.pbarmenu.Size = New System.Drawing.Size(203, 6)
        '
        'mnuCheckUpdate
        '
        Me.mnuCheckUpdate.Name = "mnuCheckUpdate"
        Me.mnuCheckUpdate.Size = New System.Drawing.Size(206, 26)
        Me.mnuCheckUpdate.Text = "Check For Update"
        '
        'mnuBookDBWeb
        '
        Me.mnuBookDBWeb.Name = "mnuBookDBWeb"
        Me.mnuBookDBWeb.Size = New System.Drawing.Size(206, 26)
        Me.mnuBookDBWeb.Text = "BookDB web page"
        '
        'mnuLibraryMode
        '
        Me.mnuLibraryMode.Name = "mnuLibraryMode"
        Me.mnuLibraryMode.Size = New System.Drawing.Size(206, 26)
        Me.mnuLibraryMode.Text = "Library Mode"
        Me.mnuLibraryMode.Visible = False
        '
        'mnuMainHelp
        '
        Me.mnuMainHelp.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuAbout, Me.mnuManual, Me.RegisterToolStripMenuItem})
        Me.mnuMainHelp.Name = "mnuMainHelp"
        Me.mnuMainHelp.Size = New System.Drawing.Size(54, 25)
        Me.mnuMainHelp.Text = "Help"
        '
        'mnuAbout
        '
        Me.mnuAbout.Name = "mnuAbout"
        Me.mnuAbout.Size = New System.Drawing.Size(205, 26)
        Me.mnuAbout.Text = "About"
        '
        'mnuManual
        '
        Me.mnuManual.Name = "mnuManual"
        Me.mnuManual.Size = New System.Drawing.Size(205, 26)
        Me.mnuManual.Text = "Manual"
        '
        'RegisterToolStripMenuItem
        '
        Me.RegisterToolStripMenuItem.Name = "RegisterToolStripMenuItem"
        Me.RegisterToolStripMenuItem.Size = New System.Drawing.Size(205, 26)
        Me.RegisterToolStripMenuItem.Text = "Register BookDB3"
        '
        'fraFilters
        '
        Me.fraFilters.BackColor = System.Drawing.SystemColors.Control
        Me.fraFilters.Controls.Add(Me.cmdApply)
        Me.fraFilters.Controls.Add(Me.cmdClear)
        Me.fraFilters.Controls.Add(Me.txtFilter)
        Me.fraFilters.Controls.Add(Me.txtReadingLevel)
        Me.fraFilters.Controls.Add(Me.cmbLocation)
        Me.fraFilters.Controls.Add(Me.cmbCategory)
        Me.fraFilters.Controls.Add(Me.Label4)
        Me.fraFilters.Controls.Add(Me.Label3)
        Me.fraFilters.Controls.Add(Me.Label1)
        Me.fraFilters.Controls.Add(Me.Label2)
        Me.fraFilters.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.fraFilters.Enabled = False
        Me.fraFilters.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraFilters.Location = New System.Drawing.Point(0, 552)
        Me.fraFilters.Name = "fraFilters"
        Me.fraFilters.Padding = New System.Windows.Forms.Padding(6)
        Me.fraFilters.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraFilters.Size = New System.Drawing.Size(879, 92)
        Me.fraFilters.TabIndex = 10
        Me.fraFilters.TabStop = False
        Me.fraFilters.Text = "Filters"
        '
        'cmbLocation
        '
        Me.cmbLocation.BackColor = System.Drawing.SystemColors.Window
        Me.cmbLocation.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmbLocation.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbLocation.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmbLocation.Location = New System.Drawing.Point(462, 51)
        Me.cmbLocation.Name = "cmbLocation"
        Me.cmbLocation.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmbLocation.Size = New System.Drawing.Size(249, 25)
        Me.cmbLocation.TabIndex = 12
        '
        'cmbCategory
        '
        Me.cmbCategory.BackColor = System.Drawing.SystemColors.Window
        Me.cmbCategory.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmbCategory.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCategory.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmbCategory.Location = New System.Drawing.Point(114, 51)
        Me.cmbCategory.Name = "cmbCategory"
        Me.cmbCategory.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmbCategory.Size = New System.Drawing.Size(214, 25)
        Me.cmbCategory.Sorted = True
        Me.cmbCategory.TabIndex = 11
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(8, 53)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(100, 21)
        Me.Label4.TabIndex = 18
        Me.Label4.Text = "Category:"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(348, 55)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(86, 21)
        Me.Label3.TabIndex = 17
        Me.Label3.Text = "Location:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(54, 22)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(54, 21)
        Me.Label1.TabIndex = 16
        Me.Label1.Text = "Text:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'TimerReadonlyRefresh
        '
        Me.TimerReadonlyRefresh.Interval = 1
        '
        'cmdAddNew
        '
        Me.cmdAddNew.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right
        Me.cmdAddNew.BackColor = System.Drawing.SystemColors.Control
        Me.cmdAddNew.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdAddNew.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cmdAddNew.Font = New System.Drawing.Font("Segoe UI", 12.0!)
        Me.cmdAddNew.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdAddNew.Location = New System.Drawing.Point(684, 25)
        Me.cmdAddNew.Name = "cmdAddNew"
        Me.cmdAddNew.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdAddNew.Size = New System.Drawing.Size(184, 24)
        Me.cmdAddNew.TabIndex = 7
        Me.cmdAddNew.Text = "Add ..."
        Me.cmdAddNew.UseVisualStyleBackColor = True
        '
        'TimerUpdate
        '
        Me.TimerUpdate.Interval = 5000
        '
        'ListBooks
        '
        Me.ListBooks.BackColor = System.Drawing.SystemColors.Window
        Me.ListBooks.ContextMenuStrip = Me.ctxRightClick
        Me.ListBooks.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ListBooks.ForeColor = System.Drawing.SystemColors.WindowText
        Me.ListBooks.FullRowSelect = True
        Me.ListBooks.GridLines = True
        Me.ListBooks.HideSelection = False
        Me.ListBooks.Location = New System.Drawing.Point(6, 6)
        Me.ListBooks.Name = "ListBooks"
        Me.ListBooks.Size = New System.Drawing.Size(859, 481)
        Me.ListBooks.TabIndex = 6
        Me.ListBooks.UseCompatibleStateImageBehavior = False
        Me.ListBooks.View = System.Windows.Forms.View.Details
        '
        'ctxRightClick
        '
        Me.ctxRightClick.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ctxAddBooksToCat, Me.ToolStripSeparator1, Me.ctxLookUpTitle, Me.ctxLookUpAuthor})
        Me.ctxRightClick.Name = "ctxRightClick"
        Me.ctxRightClick.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.ctxRightClick.ShowImageMargin = False
        Me.ctxRightClick.Size = New System.Drawing.Size(272, 88)
        '
        'ctxAddBooksToCat
        '
        Me.ctxAddBooksToCat.Name = "ctxAddBooksToCat"
        Me.ctxAddBooksToCat.Size = New System.Drawing.Size(271, 26)
        Me.ctxAddBooksToCat.Text = "Add selected books to category"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(268, 6)
        '
        'ctxLookUpTitle
        '
        Me.ctxLookUpTitle.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ctxTitleOnAmazon, Me.ctxTitleLOC, Me.ctxTitleNLA, Me.ctxTitleLT})
        Me.ctxLookUpTitle.Name = "ctxLookUpTitle"
        Me.ctxLookUpTitle.Size = New System.Drawing.Size(271, 26)
        Me.ctxLookUpTitle.Text = "Look up TITLE at ..."
        '
        'ctxTitleOnAmazon
        '
        Me.ctxTitleOnAmazon.Name = "ctxTitleOnAmazon"
        Me.ctxTitleOnAmazon.Size = New System.Drawing.Size(275, 26)
        Me.ctxTitleOnAmazon.Text = "Amazon.com"
        '
        'ctxTitleLOC
        '
        Me.ctxTitleLOC.Name = "ctxTitleLOC"
        Me.ctxTitleLOC.Size = New System.Drawing.Size(275, 26)
        Me.ctxTitleLOC.Text = "Library of Congress"
        Me.ctxTitleLOC.Visible = False
        '
        'ctxTitleNLA
        '
        Me.ctxTitleNLA.Name = "ctxTitleNLA"
        Me.ctxTitleNLA.Size = New System.Drawing.Size(275, 26)
        Me.ctxTitleNLA.Text = "National Library of Australia"
        Me.ctxTitleNLA.Visible = False
        '
        'ctxTitleLT
        '
        Me.ctxTitleLT.Name = "ctxTitleLT"
        Me.ctxTitleLT.Size = New System.Drawing.Size(275, 26)
        Me.ctxTitleLT.Text = "LibraryThing"
        '
        'ctxLookUpAuthor
        '
        Me.ctxLookUpAuthor.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ctxAuthorOnAmazon, Me.ctxAuthorOnLOC, Me.ctxAuthorOnNLA, Me.ctxAuthorOnLT})
        Me.ctxLookUpAuthor.Name = "ctxLookUpAuthor"
        Me.ctxLookUpAuthor.Size = New System.Drawing.Size(271, 26)
        Me.ctxLookUpAuthor.Text = "Look up AUTHOR at"
        '
        'ctxAuthorOnAmazon
        '
        Me.ctxAuthorOnAmazon.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ctxAuthorOnAmazon.Name = "ctxAuthorOnAmazon"
        Me.ctxAuthorOnAmazon.Size = New System.Drawing.Size(275, 26)
        Me.ctxAuthorOnAmazon.Text = "Amazon.com"
        '
        'ctxAuthorOnLOC
        '
        Me.ctxAuthorOnLOC.Name = "ctxAuthorOnLOC"
        Me.ctxAuthorOnLOC.Size = New System.Drawing.Size(275, 26)
        Me.ctxAuthorOnLOC.Text = "Library of Congress"
        Me.ctxAuthorOnLOC.Visible = False
        '
        'ctxAuthorOnNLA
        '
        Me.ctxAuthorOnNLA.Name = "ctxAuthorOnNLA"
        Me.ctxAuthorOnNLA.Size = New System.Drawing.Size(275, 26)
        Me.ctxAuthorOnNLA.Text = "National Library of Australia"
        Me.ctxAuthorOnNLA.Visible = False
        '
        'ctxAuthorOnLT
        '
        Me.ctxAuthorOnLT.Name = "ctxAuthorOnLT"
        Me.ctxAuthorOnLT.Size = New System.Drawing.Size(275, 26)
        Me.ctxAuthorOnLT.Text = "LibraryThing"
        '
        'ImageListSortIconIndicator
        '
        Me.ImageListSortIconIndicator.ImageStream = CType(resources.GetObject("ImageListSortIconIndicator.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageListSortIconIndicator.TransparentColor = System.Drawing.Color.FromArgb(192, 192, 192)
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.tabBooks)
        Me.TabControl1.Controls.Add(Me.tabAuthors)
        Me.TabControl1.Controls.Add(Me.tabPub)
        Me.TabControl1.Controls.Add(Me.tabCat)
        Me.TabControl1.Controls.Add(Me.tabBorr)
        Me.TabControl1.Controls.Add(Me.tabLoans)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl1.Location = New System.Drawing.Point(0, 29)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(879, 523)
        Me.TabControl1.TabIndex = 12
        '
        'tabBooks
        '
        Me.tabBooks.Controls.Add(Me.ListBooks)
        Me.tabBooks.Location = New System.Drawing.Point(4, 26)
        Me.tabBooks.Name = "tabBooks"
        Me.tabBooks.Padding = New System.Windows.Forms.Padding(6)
        Me.tabBooks.Size = New System.Drawing.Size(871, 493)
        Me.tabBooks.TabIndex = 0
        Me.tabBooks.Text = "Books"
        Me.tabBooks.UseVisualStyleBackColor = True
        '
        'tabAuthors
        '
        Me.tabAuthors.Controls.Add(Me.ListAuthors)
        Me.tabAuthors.Location = New System.Drawing.Point(4, 26)
        Me.tabAuthors.Name = "tabAuthors"
        Me.tabAuthors.Padding = New System.Windows.Forms.Padding(6)
        Me.tabAuthors.Size = New System.Drawing.Size(871, 493)
        Me.tabAuthors.TabIndex = 2
        Me.tabAuthors.Text = "Authors"
        Me.tabAuthors.UseVisualStyleBackColor = True
        '
        'ListAuthors
        '
        Me.ListAuthors.BackColor = System.Drawing.SystemColors.Window
        Me.ListAuthors.ContextMenuStrip = Me.ctxAuthors
        Me.ListAuthors.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ListAuthors.ForeColor = System.Drawing.SystemColors.WindowText
        Me.ListAuthors.FullRowSelect = True
        Me.ListAuthors.HideSelection = False
        Me.ListAuthors.Location = New System.Drawing.Point(6, 6)
        Me.ListAuthors.Name = "ListAuthors"
        Me.ListAuthors.Size = New System.Drawing.Size(859, 481)
        Me.ListAuthors.Sorting = System.Windows.Forms.SortOrder.Ascending
        Me.ListAuthors.TabIndex = 7
        Me.ListAuthors.UseCompatibleStateImageBehavior = False
        Me.ListAuthors.View = System.Windows.Forms.View.Details
        '
        'ctxAuthors
        '
        Me.ctxAuthors.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CombineAuthors})
        Me.ctxAuthors.Name = "ctxAuthors"
        Me.ctxAuthors.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.ctxAuthors.Size = New System.Drawing.Size(204, 30)
        '
        'CombineAuthors
        '
        Me.CombineAuthors.Name = "CombineAuthors"
        Me.CombineAuthors.Size = New System.Drawing.Size(203, 26)
        Me.CombineAuthors.Text = "Combine selected"
        '
        'tabPub
        '
        Me.tabPub.Controls.Add(Me.ListPub)
        Me.tabPub.Location = New System.Drawing.Point(4, 26)
        Me.tabPub.Name = "tabPub"
        Me.tabPub.Padding = New System.Windows.Forms.Padding(6)
        Me.tabPub.Size = New System.Drawing.Size(871, 493)
        Me.tabPub.TabIndex = 3
        Me.tabPub.Text = "Publishers"
        Me.tabPub.UseVisualStyleBackColor = True
        '
        'ListPub
        '
        Me.ListPub.BackColor = System.Drawing.SystemColors.Window
        Me.ListPub.ContextMenuStrip = Me.ctxPub
        Me.ListPub.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ListPub.ForeColor = System.Drawing.SystemColors.WindowText
        Me.ListPub.FullRowSelect = True
        Me.ListPub.HideSelection = False
        Me.ListPub.Location = New System.Drawing.Point(6, 6)
        Me.ListPub.Name = "ListPub"
        Me.ListPub.Size = New System.Drawing.Size(859, 481)
        Me.ListPub.Sorting = System.Windows.Forms.SortOrder.Ascending
        Me.ListPub.TabIndex = 7
        Me.ListPub.UseCompatibleStateImageBehavior = False
        Me.ListPub.View = System.Windows.Forms.View.Details
        '
        'ctxPub
        '
        Me.ctxPub.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ctxCombinePub})
        Me.ctxPub.Name = "ctxPub"
        Me.ctxPub.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.ctxPub.Size = New System.Drawing.Size(204, 30)
        '
        'ctxCombinePub
        '
        Me.ctxCombinePub.Name = "ctxCombinePub"
        Me.ctxCombinePub.Size = New System.Drawing.Size(203, 26)
        Me.ctxCombinePub.Text = "Combine selected"
        '
        'tabCat
        '
        Me.tabCat.Controls.Add(Me.ListCat)
        Me.tabCat.Location = New System.Drawing.Point(4, 26)
        Me.tabCat.Name = "tabCat"
        Me.tabCat.Padding = New System.Windows.Forms.Padding(6)
        Me.tabCat.Size = New System.Drawing.Size(871, 493)
        Me.tabCat.TabIndex = 4
        Me.tabCat.Text = "Categories"
        Me.tabCat.UseVisualStyleBackColor = True
        '
        'ListCat
        '
        Me.ListCat.BackColor = System.Drawing.SystemColors.Window
        Me.ListCat.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ListCat.ForeColor = System.Drawing.SystemColors.WindowText
        Me.ListCat.FullRowSelect = True
        Me.ListCat.HideSelection = False
        Me.ListCat.Location = New System.Drawing.Point(6, 6)
        Me.ListCat.Name = "ListCat"
        Me.ListCat.Size = New System.Drawing.Size(859, 481)
        Me.ListCat.Sorting = System.Windows.Forms.SortOrder.Ascending
        Me.ListCat.TabIndex = 7
        Me.ListCat.UseCompatibleStateImageBehavior = False
        Me.ListCat.View = System.Windows.Forms.View.List
        '
        'tabBorr
        '
        Me.tabBorr.Controls.Add(Me.ListBorr)
        Me.tabBorr.Location = New System.Drawing.Point(4, 26)
        Me.tabBorr.Name = "tabBorr"
        Me.tabBorr.Padding = New System.Windows.Forms.Padding(6)
        Me.tabBorr.Size = New System.Drawing.Size(871, 493)
        Me.tabBorr.TabIndex = 5
        Me.tabBorr.Text = "Borrowers"
        Me.tabBorr.UseVisualStyleBackColor = True
        '
        'ListBorr
        '
        Me.ListBorr.BackColor = System.Drawing.SystemColors.Window
        Me.ListBorr.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ListBorr.ForeColor = System.Drawing.SystemColors.WindowText
        Me.ListBorr.FullRowSelect = True
        Me.ListBorr.HideSelection = False
        Me.ListBorr.Location = New System.Drawing.Point(6, 6)
        Me.ListBorr.Name = "ListBorr"
        Me.ListBorr.Size = New System.Drawing.Size(859, 481)
        Me.ListBorr.Sorting = System.Windows.Forms.SortOrder.Ascending
        Me.ListBorr.TabIndex = 7
        Me.ListBorr.UseCompatibleStateImageBehavior = False
        Me.ListBorr.View = System.Windows.Forms.View.Details
        '
        'tabLoans
        '
        Me.tabLoans.Controls.Add(Me.ListLoans)
        Me.tabLoans.Location = New System.Drawing.Point(4, 26)
        Me.tabLoans.Name = "tabLoans"
        Me.tabLoans.Padding = New System.Windows.Forms.Padding(6)
        Me.tabLoans.Size = New System.Drawing.Size(871, 493)
        Me.tabLoans.TabIndex = 6
        Me.tabLoans.Text = "Loans"
        Me.tabLoans.UseVisualStyleBackColor = True
        '
        'ListLoans
        '
        Me.ListLoans.BackColor = System.Drawing.SystemColors.Window
        Me.ListLoans.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ListLoans.ForeColor = System.Drawing.SystemColors.WindowText
        Me.ListLoans.FullRowSelect = True
        Me.ListLoans.HideSelection = False
        Me.ListLoans.Location = New System.Drawing.Point(6, 6)
        Me.ListLoans.Name = "ListLoans"
        Me.ListLoans.Size = New System.Drawing.Size(859, 481)
        Me.ListLoans.TabIndex = 7
        Me.ListLoans.UseCompatibleStateImageBehavior = False
        Me.ListLoans.View = System.Windows.Forms.View.Details
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tssStatus, Me.tssServer})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 644)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Padding = New System.Windows.Forms.Padding(2, 0, 16, 0)
        Me.StatusStrip1.Size = New System.Drawing.Size(879, 26)
        Me.StatusStrip1.TabIndex = 13
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'tssStatus
        '
        Me.tssStatus.Name = "tssStatus"
        Me.tssStatus.Size = New System.Drawing.Size(22, 21)
        Me.tssStatus.Text = "   "
        '
        'tssServer
        '
        Me.tssServer.Name = "tssServer"
        Me.tssServer.Size = New System.Drawing.Size(22, 21)
        Me.tssServer.Text = "   "
        '
        'frmMain
        '
        Me.AcceptButton = Me.cmdApply
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 17.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(879, 670)
        Me.Controls.Add(Me.cmdAddNew)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.MainMenu1)
        Me.Controls.Add(Me.fraFilters)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(4, 42)
        Me.MinimumSize = New System.Drawing.Size(772, 536)
        Me.Name = "frmMain"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "BookDB Main Menu"
        Me.MainMenu1.ResumeLayout(False)
        Me.MainMenu1.PerformLayout()
        Me.fraFilters.ResumeLayout(False)
        Me.fraFilters.PerformLayout()
        Me.ctxRightClick.ResumeLayout(False)
        Me.TabControl1.ResumeLayout(False)
        Me.tabBooks.ResumeLayout(False)
        Me.tabAuthors.ResumeLayout(False)
        Me.ctxAuthors.ResumeLayout(False)
        Me.tabPub.ResumeLayout(False)
        Me.ctxPub.ResumeLayout(False)
        Me.tabCat.ResumeLayout(False)
        Me.tabBorr.ResumeLayout(False)
        Me.tabLoans.ResumeLayout(False)
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
