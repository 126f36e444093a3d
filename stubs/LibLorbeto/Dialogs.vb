' Stand-in for the outside library LibLorbetoWin (not available): the standard Windows Forms dialogs
' and the library's small forms (splash, about, registration, font size, update check).
Imports System.IO
Imports System.Net

Namespace LibLorbetoWin
    ''' <summary>File and folder dialogs; "" on cancel.</summary>
    Public Class clsFileSel
        Private Shared Function PatternFilter(filter As String) As String
            If String.IsNullOrEmpty(filter) Then Return "All files|*.*"
            Return filter & "|" & filter & "|All files|*.*"
        End Function

        Public Function GetFile(folder As String, Optional filter As String = "") As String
            Using d As New OpenFileDialog With {.InitialDirectory = folder, .Filter = PatternFilter(filter)}
                If d.ShowDialog = DialogResult.OK Then Return d.FileName
            End Using
            Return ""
        End Function

        Public Function GetPath(folder As String, flag As Boolean) As String
            Using d As New FolderBrowserDialog With {.SelectedPath = folder, .ShowNewFolderButton = flag}
                If d.ShowDialog = DialogResult.OK Then Return d.SelectedPath
            End Using
            Return ""
        End Function

        Public Function AskForFilename(title As String, defaultName As String, folder As String, ext As String, filter As String) As String
            Using d As New OpenFileDialog With {.Title = title, .FileName = defaultName, .InitialDirectory = folder, .DefaultExt = ext.TrimStart("*"c, "."c), .Filter = filter}
                If d.ShowDialog = DialogResult.OK Then Return d.FileName
            End Using
            Return ""
        End Function

        Public Function GetOutputFilename(title As String, folder As String, defaultName As String, ext As String) As String
            Using d As New SaveFileDialog With {.Title = title, .FileName = defaultName, .DefaultExt = ext.TrimStart("*"c, "."c), .Filter = PatternFilter(ext), .OverwritePrompt = False}
                If Directory.Exists(folder) Then d.InitialDirectory = folder
                If d.ShowDialog = DialogResult.OK Then Return d.FileName
            End Using
            Return ""
        End Function
    End Class

    ''' <summary>A date picker; 1899-12-30 on cancel.</summary>
    Public Class clsGetDate
        Public Function GetDate(prompt As String, initial As Date) As Date
            Using f As New Form With {.Text = prompt, .FormBorderStyle = FormBorderStyle.FixedDialog, .StartPosition = FormStartPosition.CenterParent, .ClientSize = New Size(260, 90), .MinimizeBox = False, .MaximizeBox = False}
                Dim p As New DateTimePicker With {.Format = DateTimePickerFormat.Short, .Location = New Point(10, 10), .Width = 240}
                If initial > DateTimePicker.MinimumDateTime Then p.Value = initial
                Dim ok As New Button With {.Text = "OK", .DialogResult = DialogResult.OK, .Location = New Point(90, 50)}
                Dim cancel As New Button With {.Text = "Cancel", .DialogResult = DialogResult.Cancel, .Location = New Point(175, 50)}
                f.Controls.AddRange({p, ok, cancel})
                f.AcceptButton = ok
                f.CancelButton = cancel
                If f.ShowDialog = DialogResult.OK Then Return p.Value.Date
            End Using
            Return Date.FromOADate(0)
        End Function
    End Class

    Public Class frmSplash
        Inherits Form
        Public lblStatus As New Label With {.Dock = DockStyle.Bottom, .Height = 20}

        Public Sub New(img As Image)
            FormBorderStyle = FormBorderStyle.None
            StartPosition = FormStartPosition.CenterScreen
            ShowInTaskbar = False
            ClientSize = If(img Is Nothing, New Size(300, 150), New Size(img.Width, img.Height + 20))
            Controls.Add(New PictureBox With {.Image = img, .Dock = DockStyle.Fill})
            Controls.Add(lblStatus)
        End Sub
    End Class

    Public Class frmAbout
        Inherits Form
        Private ReadOnly cmdDonate As New Button With {.Text = "Donate", .Location = New Point(10, 60)}

        Public Sub New()
            Dim a As Reflection.Assembly = Reflection.Assembly.GetEntryAssembly
            Dim n As Reflection.AssemblyName = If(a Is Nothing, Reflection.Assembly.GetExecutingAssembly, a).GetName
            Text = "About " & n.Name
            ClientSize = New Size(280, 100)
            StartPosition = FormStartPosition.CenterParent
            Controls.Add(New Label With {.Text = n.Name & " " & n.Version.ToString, .Location = New Point(10, 20), .AutoSize = True})
            Controls.Add(cmdDonate)
            Dim ok As New Button With {.Text = "OK", .Location = New Point(190, 60)}
            AddHandler ok.Click, Sub() Close()
            Controls.Add(ok)
        End Sub

        Public Sub HideDonate()
            cmdDonate.Visible = False
        End Sub
    End Class

    ''' <summary>Stores the name and serial the user types under RegName and RegSer.</summary>
    Public Class frmReg
        Inherits Form
        Private ReadOnly txtName As New TextBox With {.Location = New Point(80, 10), .Width = 200}
        Private ReadOnly txtSerial As New TextBox With {.Location = New Point(80, 40), .Width = 200}
        Private ReadOnly cmdOK As New Button With {.Text = "OK", .Location = New Point(120, 75)}

        Public Sub New(productCode As String, productName As String)
            Text = "Register " & productName
            ClientSize = New Size(300, 110)
            StartPosition = FormStartPosition.CenterParent
            Controls.Add(New Label With {.Text = "Name", .Location = New Point(10, 13), .AutoSize = True})
            Controls.Add(New Label With {.Text = "Serial", .Location = New Point(10, 43), .AutoSize = True})
            Dim cancel As New Button With {.Text = "Cancel", .Location = New Point(205, 75), .DialogResult = DialogResult.Cancel}
            Controls.AddRange({txtName, txtSerial, cmdOK, cancel})
            AcceptButton = cmdOK
            CancelButton = cancel
            AddHandler cmdOK.Click, Sub()
                                        Globals.modGlobals.cSettings.sSet("RegName", txtName.Text.Trim)
                                        Globals.modGlobals.cSettings.sSet("RegSer", txtSerial.Text.Trim)
                                        DialogResult = DialogResult.OK
                                    End Sub
        End Sub
    End Class

    ''' <summary>Picks the UI font; after OK cUIFont.UIFont gives it.</summary>
    Public Class frmSetFontSize
        Inherits Form
        Private ReadOnly cmbFont As New ComboBox With {.Location = New Point(10, 10), .Width = 180, .DropDownStyle = ComboBoxStyle.DropDownList}
        Private ReadOnly numSize As New NumericUpDown With {.Location = New Point(200, 10), .Width = 60, .Minimum = 6, .Maximum = 24}
        Private ReadOnly cmdOK As New Button With {.Text = "OK", .Location = New Point(100, 50)}

        Public Sub New()
            Text = "Font"
            ClientSize = New Size(280, 85)
            StartPosition = FormStartPosition.CenterParent
            For Each ff As FontFamily In FontFamily.Families
                cmbFont.Items.Add(ff.Name)
            Next
            Dim current As Font = Globals.modGlobals.cUIFont.UIFont
            cmbFont.SelectedItem = current.FontFamily.Name
            numSize.Value = CDec(Math.Max(6, Math.Min(24, Math.Round(current.Size))))
            Dim cancel As New Button With {.Text = "Cancel", .Location = New Point(185, 50), .DialogResult = DialogResult.Cancel}
            Controls.AddRange({cmbFont, numSize, cmdOK, cancel})
            AcceptButton = cmdOK
            CancelButton = cancel
            AddHandler cmdOK.Click, Sub()
                                        If cmbFont.SelectedItem IsNot Nothing Then Globals.modGlobals.cSettings.sSet("FormFont", cmbFont.SelectedItem)
                                        Globals.modGlobals.cSettings.sSet("FontSize", CInt(numSize.Value))
                                        DialogResult = DialogResult.OK
                                    End Sub
        End Sub
    End Class

    ''' <summary>
    ''' Fetches the version text at the URL it is given and compares it with the running version.
    ''' It installs nothing.
    ''' </summary>
    Public Class frmUpdater
        Inherits Form
        ''' <summary>The user's choice not to check at start (setting NoAutoCheck).</summary>
        Public Property NoAutoCheck As Boolean
            Get
                Return Globals.modGlobals.cSettings.sGet("NoAutoCheck", False)
            End Get
            Set(value As Boolean)
                Globals.modGlobals.cSettings.sSet("NoAutoCheck", value)
            End Set
        End Property
        Public Event Finished()
        Public Event Status(Message As String)
        Public Event InstallFile(UpdatePath As String, UpdateFilename As String)
        Private ReadOnly lblMessage As New Label With {.Dock = DockStyle.Fill, .TextAlign = ContentAlignment.MiddleCenter}

        Public Sub New(flag As Boolean)
            Text = "Check for update"
            ClientSize = New Size(360, 90)
            StartPosition = FormStartPosition.CenterScreen
            Controls.Add(lblMessage)
        End Sub

        ''' <summary>Closing it by hand only hides it, so the next check can show it again.</summary>
        Protected Overrides Sub OnFormClosing(e As FormClosingEventArgs)
            If e.CloseReason = CloseReason.UserClosing Then e.Cancel = True : Hide()
            MyBase.OnFormClosing(e)
        End Sub

        ''' <summary>True when a week has passed since the last check.</summary>
        Public Function DoCheckNow() As Boolean
            Dim last As String = Globals.modGlobals.cSettings.sGet("LastUpdateCheck", "")
            Dim d As Date
            Return Not Date.TryParse(last, Globalization.CultureInfo.InvariantCulture, Globalization.DateTimeStyles.None, d) OrElse (Now - d).TotalDays >= 7
        End Function

        ''' <summary>A quiet check (suppressForm) shows itself only when a newer version is on offer.</summary>
        Public Sub CheckForUpdate(suppressForm As Boolean, updateURL As String, detailsURL As String, updateFilename As String, settingsFolder As String, currentVersion As String, productName As String)
            Dim msg As String, newer As Boolean = False
            Try
                RaiseEvent Status("Checking for update")
                Dim latest As String
                Using wc As New WebClient
                    latest = wc.DownloadString(updateURL).Trim
                End Using
                Globals.modGlobals.cSettings.sSet("LastUpdateCheck", Now.ToString("s"))
                Dim vLatest As Version = Nothing, vCurrent As Version = Nothing
                If Version.TryParse(latest, vLatest) AndAlso Version.TryParse(currentVersion, vCurrent) AndAlso vLatest > vCurrent Then
                    msg = "A new version of " & productName & " is available: " & latest
                    newer = True
                Else
                    msg = productName & " is up to date."
                End If
            Catch ex As Exception
                msg = "Could not check for an update: " & ex.Message
            End Try
            RaiseEvent Status(msg)
            If Not suppressForm OrElse newer Then
                lblMessage.Text = msg
                Show()
            End If
            RaiseEvent Finished()
        End Sub
    End Class
End Namespace
