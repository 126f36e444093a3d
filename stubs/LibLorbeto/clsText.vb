' Stand-in for the outside library LibLorbeto (not available): text, number, date, language and settings helpers.
Imports System.Globalization
Imports System.IO

Namespace LibLorbeto
    Public Class clsText
        Public Function JoinStrings(a As String, b As String) As String
            Return a & b
        End Function

        ''' <summary>Equal ignoring letter case and surrounding spaces.</summary>
        Public Function StringsEqual(a As String, b As String) As Boolean
            Return String.Equals((If(a, "")).Trim, (If(b, "")).Trim, StringComparison.OrdinalIgnoreCase)
        End Function

        ''' <summary>Strips the surrounding double quotes of a CSV field and undoubles inner ones.</summary>
        Public Function RemoveQuotes(s As String) As String
            If s Is Nothing Then Return ""
            Dim t As String = s.Trim
            If t.Length >= 2 AndAlso t.StartsWith("""") AndAlso t.EndsWith("""") Then t = t.Substring(1, t.Length - 2).Replace("""""", """")
            Return t
        End Function

        ''' <summary>Trims spaces and control characters; a blank input gives "".</summary>
        Public Function TrimcTrim(s As String) As String
            If s Is Nothing Then Return ""
            Return s.Trim(" "c, vbTab(0), vbCr(0), vbLf(0), ChrW(0))
        End Function
    End Class

    Public Class clsHtml
        ''' <summary>
        ''' A fixed-width ANSI (Windows-1252) field from an old random-access record: stops at the
        ''' first NUL.
        ''' </summary>
        Public Function ByteArrayToString(b() As Byte) As String
            If b Is Nothing Then Return ""
            Dim n As Integer = Array.IndexOf(b, CByte(0))
            If n < 0 Then n = b.Length
            Return Text.Encoding.GetEncoding(1252).GetString(b, 0, n)
        End Function
    End Class

    ''' <summary>English is the only language here: texts are handed back as they are.</summary>
    Public Class clsLang
        Private mLanguage As String = "English"

        Public Sub TranslateForm(f As Form)
        End Sub

        Public ReadOnly Property CurrentLanguage As String
            Get
                Return mLanguage
            End Get
        End Property

        Public Sub SetLanguage(lang As String)
            mLanguage = "English"
        End Sub

        Public Function GetTranslation(s As String) As String
            Return s
        End Function
    End Class

    ''' <summary>Settings as key=value lines of an ini file.</summary>
    Public Class clsSettings
        Private ReadOnly values As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)

        Public Function sGet(key As String, def As String) As String
            Dim v As String = Nothing
            If values.TryGetValue(key, v) Then Return v
            Return def
        End Function

        Public Function sGet(key As String, def As Boolean) As Boolean
            Dim v As String = Nothing
            Dim b As Boolean
            If values.TryGetValue(key, v) AndAlso Boolean.TryParse(v, b) Then Return b
            Return def
        End Function

        Public Function sGet(key As String, def As Integer) As Integer
            Dim v As String = Nothing
            Dim i As Integer
            If values.TryGetValue(key, v) AndAlso Integer.TryParse(v, NumberStyles.Integer, CultureInfo.InvariantCulture, i) Then Return i
            Return def
        End Function

        Public Sub sSet(key As String, value As Object)
            values(key) = Convert.ToString(value, CultureInfo.InvariantCulture)
        End Sub

        Public Sub LoadSettings(path As String)
            values.Clear()
            If Not File.Exists(path) Then Exit Sub
            For Each line As String In File.ReadAllLines(path)
                Dim p As Integer = line.IndexOf("="c)
                If p > 0 Then values(line.Substring(0, p).Trim) = line.Substring(p + 1).Trim
            Next
        End Sub

        Public Sub SaveSettings(path As String)
            Try
                Dim folder As String = IO.Path.GetDirectoryName(path)
                If folder <> "" AndAlso Not Directory.Exists(folder) Then Directory.CreateDirectory(folder)
                File.WriteAllLines(path, values.Select(Function(kv) kv.Key & "=" & kv.Value))
            Catch ex As Exception
                Global.LibLorbetoWin.Globals.modGlobals.cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
            End Try
        End Sub
    End Class

    ''' <summary>Decodes nothing: what it is given comes back as it is.</summary>
    Public Class clsDecrypt
        Public Function DecryptWithUnwrapW(s As String) As String
            Return If(s, "")
        End Function
    End Class

    Public Class clsMath
        ''' <summary>Currency text to a number; 0 when it is not one.</summary>
        Public Function fCur(s As String) As Decimal
            Dim d As Decimal
            If Decimal.TryParse(If(s, ""), NumberStyles.Currency, CultureInfo.CurrentCulture, d) Then Return d
            Return 0
        End Function

        Public Function fFormat(d As Double) As String
            Return d.ToString("0.00")
        End Function
    End Class

    Public Class clsDateSubs
        Public Function ShortFormatDate(d As Date) As String
            Return d.ToString(DateFormatString())
        End Function

        Public Function DateFormatString() As String
            Return CultureInfo.CurrentCulture.DateTimeFormat.ShortDatePattern
        End Function
    End Class
End Namespace
