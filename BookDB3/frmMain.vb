' Declares the main window's designer-side members: menu, context-menu, tab, tooltip and
' status-strip controls exposed with event binding, plus private state for the open database, list
' collections, filters, child forms and a server object. The constructor only builds the controls
' through InitializeComponent. Dispose releases the designer's component container before handing
' off to the base form. Field initializers, including the server object's, run before the
' constructor body, so those fields already hold values when InitializeComponent executes.
' Constants fix a column limit, minimum size values, an update program filename and two remote
' text-file addresses.
Imports SYRIRA
Imports JALVEREN
Imports System.Drawing.Printing
Imports System.Data.OleDb
Imports LibLorbeto
Imports System.Threading
Imports LibLorbetoWin

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Friend Class frmMain
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Public ToolTip1 As System.Windows.Forms.ToolTip
    ''' <summary>
    ''' WithEvents lets handlers bind to these items through Handles clauses; assigning a different
    ''' object to one of these fields moves that binding to the new object.
    ''' </summary>
    Public WithEvents mnuImport As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuImportLT As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuImportMarc As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuImportCopies As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuImportBorr As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuImportBookDB As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuExport As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuExportCopies As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuHtmlExport As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnupbarexit As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ctxRightClick As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ctxAddBooksToCat As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ctxLookUpTitle As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ctxLookUpAuthor As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ctxTitleOnAmazon As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ctxTitleLOC As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ctxTitleNLA As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ctxTitleLT As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ctxAuthorOnAmazon As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ctxAuthorOnLOC As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ctxAuthorOnNLA As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ctxAuthorOnLT As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents tabBooks As System.Windows.Forms.TabPage
    Friend WithEvents tabAuthors As System.Windows.Forms.TabPage
    Friend WithEvents tabPub As System.Windows.Forms.TabPage
    Friend WithEvents tabCat As System.Windows.Forms.TabPage
    Friend WithEvents tabBorr As System.Windows.Forms.TabPage
    Friend WithEvents tabLoans As System.Windows.Forms.TabPage
    Friend WithEvents ctxAuthors As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents CombineAuthors As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ctxPub As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ctxCombinePub As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents CloseDatabaseToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OpenDatabaseToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NewDatabaseToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsmImport As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmExport As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents WebServerToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tssStatus As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents tssServer As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents RegisterToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem

    ''' <summary>
    ''' Its field initializer creates the server object before InitializeComponent runs, and
    ''' WithEvents attaches any handlers declared for its events as soon as the field is assigned.
    ''' </summary>
    Private WithEvents cServer As clsServer = New clsServer()
    Private CurrentTitle As String = ""
    ''' <summary>
    ''' Each Visual Basic Collection is indexed from 1 and starts empty for every new form instance.
    ''' </summary>
    Private colBooks As New Collection()
    Private colAuthors As New Collection()
    Private colPubs As New Collection()
    Private CurrentDatabaseFile As String = ""
    Private DatabaseLoaded As Boolean
    Public lvOrder As Boolean
    Private iWhichList As ShowWhat
    Private PubForm As frmPub
    Private BookForm As frmBook
    Private AuthorForm As frmAuthor
    Private CatForm As frmCat
    Private BorrowerForm As frmBorrower
    Private SuppressResize As Boolean
    ''' <summary>
    ''' This starts as an empty string rather than Nothing, so string comparison and concatenation
    ''' on it need no null check.
    ''' </summary>
    Private FilterString As String = ""
    ''' <summary>
    ''' Both IDs start at -1 rather than the Integer default of 0.
    ''' </summary>
    Private FilterCatID As Integer = -1
    Private FilterLocID As Integer = -1
    Private FilterReadingLevel As String = ""
    Private Splash As frmSplash
    Private Const MaxCols As Short = 10
    Private Const MinWidth As Short = 8200
    Private Const MinHeight As Short = 6624
    Private SuppressChange As Boolean
    Private AlphaCallNums As Boolean
    Private Const UpdateFilename As String = "BookDB3Upd.exe"
    Private Const UpdateURL As String = "http://www.lorbeto.com/versions/BookDB3_current.txt"
    Private Const DetailsURL As String = "http://www.lorbeto.com/versions/BookDB3_details.txt"
    ''' <summary>
    ''' This starts empty, like the other string fields, rather than Nothing.
    ''' </summary>
    Private RunOnExit As String = ""

    ''' <summary>
    ''' The attribute makes the debugger step over this designer-managed constructor.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
        ' This check avoids a NullReferenceException when components is Nothing. Freeing the
        ' container only when Disposing is True keeps that managed cleanup off the finalizer path,
        ' where Disposing is False.
        If Disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' This runs on every call, whichever branch was taken above, so the base form still
        ' releases its own resources.
        MyBase.Dispose(Disposing)
    End Sub
End Class
