Imports System.IO
Imports System.Windows.Forms

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Shared test helpers: temporary folders, a fresh settings folder, the main window as the program
''' starts it, and answering the dialogs that the code under test opens.
''' </summary>
Friend Module TestHelpers
    Public Function NewTempDir() As String
        Dim d As String = Path.Combine(Path.GetTempPath, "bdb3test_" & Guid.NewGuid.ToString("N"))
        Directory.CreateDirectory(d)
        Return d
    End Function

    ''' <summary>Points the per-user settings at a new folder (with these ini lines) and returns that folder.</summary>
    Public Function FreshSettings(ParamArray iniLines As String()) As String
        Dim cfg As String = NewTempDir()
        Environment.SetEnvironmentVariable("XDG_CONFIG_HOME", cfg)
        Dim folder As String = Path.Combine(cfg, "BookDB3")
        Directory.CreateDirectory(folder)
        File.WriteAllLines(Path.Combine(folder, "BookDB3.ini"), {"NoAutoCheck=True"}.Concat(iniLines))
        Return folder
    End Function

    ''' <summary>Fresh settings that open the database in dbFolder (a folder with no XML files gives an empty database).</summary>
    Public Function SettingsOpening(dbFolder As String, ParamArray iniLines As String()) As String
        Dim marker As String = Path.Combine(dbFolder, "Test.BookDB3")
        If Not File.Exists(marker) Then File.WriteAllText(marker, "")
        Return FreshSettings({"PreviousFile=" & marker}.Concat(iniLines).ToArray)
    End Function

    ''' <summary>The main window started on a new, empty database (a folder holding only its marker file).</summary>
    Public Function StartOnEmptyDatabase(ParamArray iniLines As String()) As BookDB3.frmMain
        SettingsOpening(NewTempDir(), iniLines)
        Return StartMain()
    End Function

    ''' <summary>The main window, shown as the program shows it at start.</summary>
    Public Function StartMain() As BookDB3.frmMain
        If Not File.Exists(Path.Combine(Environment.GetEnvironmentVariable("XDG_CONFIG_HOME") & "", "BookDB3", "BookDB3.ini")) Then FreshSettings()
        Dim f As New BookDB3.frmMain
        f.Show()
        Pump(100)
        Return f
    End Function

    ''' <summary>Removes a window without its closing events (the main window's close ends the process).</summary>
    Public Sub DisposeForm(f As Form)
        If f Is Nothing Then Exit Sub
        f.Hide()
        f.Dispose()
        Pump(50)
    End Sub

    Public Sub Pump(ms As Integer)
        Dim until As Date = Now.AddMilliseconds(ms)
        Do
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        Loop While Now < until
    End Sub

    ''' <summary>
    ''' Runs action on the next shown form that matches, once (a modal dialog that the code opens
    ''' is answered this way). Polled by a timer on the calling thread.
    ''' </summary>
    Public Sub WhenShown(match As Func(Of Form, Boolean), action As Action(Of Form))
        Dim before As New HashSet(Of Form)(Application.OpenForms.Cast(Of Form).Where(Function(x) x.Visible))
        Dim t As New Timer With {.Interval = 100}
        AddHandler t.Tick, Sub()
                               For Each f As Form In Application.OpenForms.Cast(Of Form).ToList
                                   If f.Visible AndAlso Not before.Contains(f) AndAlso match(f) Then
                                       t.Stop()
                                       t.Dispose()
                                       action(f)
                                       Exit Sub
                                   End If
                               Next
                               before.RemoveWhere(Function(x) Not x.Visible)
                           End Sub
        t.Start()
    End Sub

    Public Sub WhenShown(Of T As Form)(action As Action(Of T))
        WhenShown(Function(f) TypeOf f Is T, Sub(f) action(DirectCast(f, T)))
    End Sub

    Public Function IsMessageBox(f As Form) As Boolean
        Return f.GetType.Name = "MessageBoxForm"
    End Function

    Public Function MessageText(f As Form) As String
        Return CStr(f.GetType.GetField("msgbox_text", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).GetValue(f))
    End Function

    ''' <summary>Answers the next message box with the button of that caption; its text is added to seen.</summary>
    Public Sub AnswerMessageBox(button As String, Optional seen As List(Of String) = Nothing)
        WhenShown(AddressOf IsMessageBox, Sub(f)
                                              If seen IsNot Nothing Then seen.Add(MessageText(f))
                                              ClickButton(f, button)
                                          End Sub)
    End Sub

    ''' <summary>Answers every message box with the button of that caption until the returned list is read.</summary>
    Public Function AnswerAllMessageBoxes(button As String) As List(Of String)
        Dim seen As New List(Of String)
        Dim t As New Timer With {.Interval = 100}
        AddHandler t.Tick, Sub()
                               For Each f As Form In Application.OpenForms.Cast(Of Form).ToList
                                   If f.Visible AndAlso IsMessageBox(f) Then
                                       seen.Add(MessageText(f))
                                       ClickButton(f, button)
                                   End If
                               Next
                           End Sub
        t.Start()
        Return seen
    End Function

    ''' <summary>Types a full path into the next open or save file dialog and accepts it.</summary>
    Public Sub AnswerFileDialog(fullPath As String)
        WhenShown(Function(f) f.GetType.Name = "DialogForm" AndAlso AllControls(f).OfType(Of Button).Any(Function(b) b.Text = "Open" OrElse b.Text = "Save"),
                  Sub(f)
                      Dim name As ComboBox = AllControls(f).OfType(Of ComboBox).First(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown AndAlso c.GetType Is GetType(ComboBox))
                      name.Text = fullPath
                      AllControls(f).OfType(Of Button).First(Function(b) b.Text = "Open" OrElse b.Text = "Save").PerformClick()
                  End Sub)
    End Sub

    Public Function AllControls(parent As Control) As IEnumerable(Of Control)
        Dim result As New List(Of Control)
        For Each c As Control In parent.Controls
            result.Add(c)
            result.AddRange(AllControls(c))
        Next
        Return result
    End Function

    ''' <summary>Raises an event on a control as a user's action does, through its On... method.</summary>
    Public Sub Raise(c As Control, method As String, e As EventArgs)
        GetType(Control).GetMethod(method, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(c, {e})
    End Sub

    Public Sub ClickButton(parent As Control, caption As String)
        Dim b As Button = AllControls(parent).OfType(Of Button).First(Function(x) x.Text.Replace("&", "") = caption)
        b.PerformClick()
    End Sub
End Module
