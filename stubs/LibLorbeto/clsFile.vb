' Stand-in for the outside library LibLorbeto (not available): file helpers.
Imports System.IO
Imports System.Text

Namespace LibLorbeto.SJFile
    Public Class clsFile
        Public Function FileExists(path As String) As Boolean
            Return File.Exists(path)
        End Function

        Public Function FolderExists(path As String) As Boolean
            Return Directory.Exists(path)
        End Function

        Public Function isReadOnly(path As String) As Boolean
            If Not File.Exists(path) Then Return False
            If (File.GetAttributes(path) And FileAttributes.ReadOnly) <> 0 Then Return True
            Try
                Using fs As New FileStream(path, FileMode.Open, FileAccess.ReadWrite)
                End Using
                Return False
            Catch ex As UnauthorizedAccessException
                Return True
            Catch ex As IOException
                Return False
            End Try
        End Function

        ''' <summary>Opens the file or URL with the system's default handler (on Unix through xdg-open, which Mono's shell execute fails to start).</summary>
        Public Sub RunFile(path As String)
            Try
                If Environment.OSVersion.Platform = PlatformID.Unix Then
                    Process.Start(New ProcessStartInfo("xdg-open", """" & path & """") With {.UseShellExecute = False})
                Else
                    Process.Start(New ProcessStartInfo(path) With {.UseShellExecute = True})
                End If
            Catch ex As Exception
                Global.LibLorbetoWin.Globals.modGlobals.cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
            End Try
        End Sub

        Public Function LoadTextFile(path As String, ByRef text As String, Optional flag As Boolean = False) As Boolean
            Try
                text = File.ReadAllText(path, Encoding.Default)
                Return True
            Catch ex As Exception
                text = ""
                Return False
            End Try
        End Function

        Public Function WriteTextFile(path As String, text As String, Optional flag As Boolean = False) As Boolean
            Try
                File.WriteAllText(path, text, Encoding.Default)
                Return True
            Catch ex As Exception
                Return False
            End Try
        End Function

        ''' <summary>Nothing when the file can't be created.</summary>
        Public Function OpenOutputUnicodeStream(path As String) As StreamWriter
            Return CreateOutputUnicodeFile(path)
        End Function

        ''' <summary>Nothing when the file can't be created.</summary>
        Public Function OpenOutputAsciiStream(path As String) As StreamWriter
            Try
                Return New StreamWriter(path, False, Encoding.ASCII) With {.NewLine = vbCrLf}
            Catch ex As Exception
                Return Nothing
            End Try
        End Function

        ''' <summary>Nothing when the file can't be created. Lines end in CRLF, as the program's imports split them.</summary>
        Public Function CreateOutputUnicodeFile(path As String) As StreamWriter
            Try
                Return New StreamWriter(path, False, Encoding.UTF8) With {.NewLine = vbCrLf}
            Catch ex As Exception
                Return Nothing
            End Try
        End Function

        Public Function FileWithoutExt(path As String) As String
            Return IO.Path.GetFileNameWithoutExtension(path)
        End Function

        Public Sub MkMissingDir(path As String)
            If Not Directory.Exists(path) Then Directory.CreateDirectory(path)
        End Sub

        Public Function FolderIsEmpty(path As String) As Boolean
            If Not Directory.Exists(path) Then Return True
            Return Not Directory.EnumerateFiles(path).Any
        End Function

        ''' <summary>Adds the names of the files in folder whose extension is ext ("*.htm" or ".htm").</summary>
        Public Sub FillFiles(folder As String, ext As String, files As Global.LibLorbeto.clsCollection(Of String))
            If Not Directory.Exists(folder) Then Exit Sub
            Dim pattern As String = If(ext.StartsWith("*"), ext, "*" & If(ext.StartsWith("."), "", ".") & ext)
            For Each f As String In Directory.GetFiles(folder, pattern)
                files.Add(IO.Path.GetFileName(f))
            Next
        End Sub

        ''' <summary>A missing file gives True and ""; a file that can't be read gives False.</summary>
        Public Function ReadUnicodeForced(path As String, ByRef text As String) As Boolean
            text = ""
            If Not File.Exists(path) Then Return True
            Try
                text = File.ReadAllText(path, Encoding.UTF8)
                Return True
            Catch ex As Exception
                Return False
            End Try
        End Function

        Public Function WriteUnicodeForced(path As String, text As String) As Boolean
            Try
                File.WriteAllText(path, text, Encoding.UTF8)
                Return True
            Catch ex As Exception
                Return False
            End Try
        End Function

        Public Function ReadTextFile(path As String, ByRef text As String) As Boolean
            Return LoadTextFile(path, text)
        End Function

        Public Function PathOnly(path As String) As String
            If String.IsNullOrEmpty(path) Then Return ""
            Return IO.Path.GetDirectoryName(path)
        End Function

        Public Function FileOnly(path As String) As String
            If String.IsNullOrEmpty(path) Then Return ""
            Return IO.Path.GetFileName(path.Replace("\", "/"))
        End Function
    End Class
End Namespace
