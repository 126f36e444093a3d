' Stand-in for the outside library LibLorbetoWin (not available): logging, window settings, menus,
' dialogs and the system's default handler for web pages and files.
Imports System.IO
Imports System.Reflection

Namespace LibLorbetoWin
    Public Module cSubs
        Public Sub BusyMouse()
            Cursor.Current = Cursors.WaitCursor
        End Sub

        Public Sub NormalMouse()
            Cursor.Current = Cursors.Default
        End Sub

        ''' <summary>True when running under a debugger.</summary>
        Public Function InIDE() As Boolean
            Return Debugger.IsAttached
        End Function
    End Module

    Public Class cDelay
        Public Shared Sub Sleep(ms As Integer)
            Threading.Thread.Sleep(ms)
            Application.DoEvents()
        End Sub

        Public Shared Sub DoEvents()
            Application.DoEvents()
        End Sub
    End Class

    Public Class clsAmazon
        Public Sub SeekOnAmazon(searchText As String, flag As Boolean, associateTag As String)
            Dim url As String = "https://www.amazon.com/s?k=" & Uri.EscapeDataString(If(searchText, "")) & "&tag=" & Uri.EscapeDataString(If(associateTag, ""))
            Globals.modGlobals.cWWW.WebSiteVisit(url)
        End Sub
    End Class

    ''' <summary>Keeps the actions in memory and writes them to the log file on request.</summary>
    Public Class clsLog
        Private ReadOnly actions As New List(Of String)
        Private mFile As String = Path.Combine(Path.GetTempPath, "LibLorbeto.log")

        Public ReadOnly Property CurrentLogFilename As String
            Get
                Return mFile
            End Get
        End Property

        Private Shared Function Where(method As MethodBase) As String
            If method Is Nothing Then Return ""
            Return " [" & If(method.DeclaringType IsNot Nothing, method.DeclaringType.Name & ".", "") & method.Name & "]"
        End Function

        Public Sub AddAction(msg As String, Optional method As MethodBase = Nothing)
            actions.Add(Now.ToString("s") & " " & msg & Where(method))
        End Sub

        Public Sub AddAction(ex As Exception, method As MethodBase)
            AddAction(If(ex Is Nothing, "", ex.Message), method)
        End Sub

        Public Sub AddError(msg As String, method As MethodBase)
            AddAction("ERROR: " & msg, method)
        End Sub

        ''' <summary>Writes a timestamped line to the log file; a True flag starts the file anew.</summary>
        Public Sub LogEvent(msg As String, Optional flag As Boolean = False)
            Try
                Dim line As String = Now.ToString("s") & " " & msg & Environment.NewLine
                If flag Then File.WriteAllText(mFile, line) Else File.AppendAllText(mFile, line)
            Catch ex As Exception
                actions.Add(msg)
            End Try
        End Sub

        Public Sub WriteActionsToLog()
            Try
                If actions.Count > 0 Then File.AppendAllLines(mFile, actions)
                actions.Clear()
            Catch ex As Exception
            End Try
        End Sub

        Public Sub OverrideLogFilename(path As String)
            mFile = path
        End Sub

        Public Sub ShowMinorError(ex As Exception, method As MethodBase, flag As Boolean)
            AddAction(ex, method)
            MsgBox(If(ex Is Nothing, "", ex.Message), MsgBoxStyle.Exclamation)
        End Sub
    End Class

    ''' <summary>Window positions and column widths, kept in the same settings as everything else.</summary>
    Public Class clsSettingsW
        Private ReadOnly Property S As Global.LibLorbeto.clsSettings
            Get
                Return Globals.modGlobals.cSettings
            End Get
        End Property

        Public Sub ReadWindowSettings(name As String, f As Form, Optional flag As Boolean = False)
            Dim w As Integer = S.sGet(name & "_Width", 0)
            Dim h As Integer = S.sGet(name & "_Height", 0)
            If w <= 0 OrElse h <= 0 Then Exit Sub
            f.StartPosition = FormStartPosition.Manual
            f.Location = New Point(S.sGet(name & "_Left", f.Left), S.sGet(name & "_Top", f.Top))
            If flag Then f.Size = New Size(w, h)
        End Sub

        Public Sub StoreWindowSettings(name As String, f As Form)
            If f.WindowState <> FormWindowState.Normal Then Exit Sub
            S.sSet(name & "_Left", f.Left)
            S.sSet(name & "_Top", f.Top)
            S.sSet(name & "_Width", f.Width)
            S.sSet(name & "_Height", f.Height)
        End Sub

        Public Sub ReadColumnSettings(name As String, lv As ListView)
            For i As Integer = 0 To lv.Columns.Count - 1
                Dim w As Integer = S.sGet(name & "_Col" & i, -1)
                If w > 0 Then lv.Columns(i).Width = w
            Next
        End Sub

        Public Sub StoreColumnSettings(name As String, lv As ListView)
            For i As Integer = 0 To lv.Columns.Count - 1
                S.sSet(name & "_Col" & i, lv.Columns(i).Width)
            Next
        End Sub

        ''' <summary>The per-user settings file of the running program; its folder is made if missing.</summary>
        Public Function AutoSettingsFile(fileName As String) As String
            Dim folder As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), Path.GetFileNameWithoutExtension(fileName))
            Directory.CreateDirectory(folder)
            Return Path.Combine(folder, fileName)
        End Function
    End Class

    Public Class clsWWW
        Public Sub WebSiteVisit(url As String)
            Globals.modGlobals.cFile.RunFile(url)
        End Sub
    End Class

    Public Class clsHelp
        ''' <summary>The callers build the path with "\"; it is turned into this system's separator.</summary>
        Public Sub ShowHelpFile(path As String)
            Globals.modGlobals.cFile.RunFile(path.Replace("\"c, IO.Path.DirectorySeparatorChar))
        End Sub
    End Class

    ''' <summary>Acts on the menu's own drop-down items, not on their sub-menus.</summary>
    Public Class clsMenuSubs
        Public Sub DisableDropdownItems(m As ToolStripMenuItem)
            For Each it As ToolStripItem In m.DropDownItems
                it.Enabled = False
            Next
        End Sub

        Public Sub EnableDropdownItems(m As ToolStripMenuItem)
            For Each it As ToolStripItem In m.DropDownItems
                it.Enabled = True
            Next
        End Sub
    End Class

    Public Class clsSpecialFolders
        Public ReadOnly Property MyDocsFolder As String
            Get
                Return Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments)
            End Get
        End Property
    End Class

    ''' <summary>No registration key exists here: every check refuses.</summary>
    Public Class clsReg
        Public Function PassedReg(productCode As String, name As String, serial As String) As Boolean
            Return False
        End Function
    End Class

    Public Class clsUIFont
        Public ReadOnly Property UIFont As Font
            Get
                Dim s As Global.LibLorbeto.clsSettings = Globals.modGlobals.cSettings
                Dim size As Integer = s.sGet("FontSize", CInt(Math.Round(SystemFonts.MessageBoxFont.Size)))
                Return New Font(s.sGet("FormFont", SystemFonts.MessageBoxFont.FontFamily.Name), size)
            End Get
        End Property
    End Class

    Public Class clsFormFont
        Public Sub SetFormFont(f As Form, fnt As Font, Optional flag As Boolean = False)
            If f Is Nothing OrElse fnt Is Nothing Then Exit Sub
            ' The window keeps its size: only its contents follow the font.
            Dim sz As Size = f.Size
            f.Font = fnt
            f.Size = sz
        End Sub
    End Class

    ''' <summary>Copies named files from one folder to another.</summary>
    Public Class clsBackup
        Public Function CopyFiles(fromFolder As String, files As IEnumerable(Of String), toFolder As String) As Boolean
            Try
                Directory.CreateDirectory(toFolder)
                For Each f As String In files
                    Dim src As String = Path.Combine(fromFolder, f)
                    If File.Exists(src) Then File.Copy(src, Path.Combine(toFolder, Path.GetFileName(f)), True)
                Next
                Return True
            Catch ex As Exception
                Globals.modGlobals.cLog.AddAction(ex, MethodBase.GetCurrentMethod)
                Return False
            End Try
        End Function
    End Class
End Namespace

Namespace LibLorbetoWin.Globals
    Public Module modGlobals
        Public cLog As New clsLog
        Public cLang As New Global.LibLorbeto.clsLang
        Public cXML As New Global.LibLorbeto.clsXML
        Public cFile As New Global.LibLorbeto.SJFile.clsFile
        Public cText As New Global.LibLorbeto.clsText
        Public cHtml As New Global.LibLorbeto.clsHtml
        Public cSettings As New Global.LibLorbeto.clsSettings
        Public cSettingsW As New clsSettingsW
        Public cWWW As New clsWWW
        Public cMenuSubs As New clsMenuSubs
        Public cDateSubs As New Global.LibLorbeto.clsDateSubs
        Public cFileSel As New clsFileSel
        Public cMath As New Global.LibLorbeto.clsMath
        Public cUIFont As New clsUIFont
        Public cHelp As New clsHelp
        Public cGetDate As New clsGetDate
        Public cFormFont As New clsFormFont
        Public cDecrypt As New Global.LibLorbeto.clsDecrypt
        Public cSpecialFolders As New clsSpecialFolders
        Public cReg As New clsReg

        Private ReadOnly rnd As New Random

        ''' <summary>A random positive number of that many digits.</summary>
        Public Function RandomIDCode(digits As Integer) As Integer
            Dim lo As Integer = CInt(10 ^ (digits - 1))
            Return rnd.Next(lo, CInt(Math.Min(10.0 ^ digits, Integer.MaxValue)))
        End Function
    End Module
End Namespace
