' Stand-in for the outside library LibLorbeto (not available): tag-based text "XML" helpers.
' Tags are matched ignoring letter case; text is escaped on the way out and unescaped on the way in.
Imports System.Globalization

Namespace LibLorbeto
    Public Class clsXML
        Private Const DateFormat As String = "yyyy-MM-ddTHH:mm:ss.fffffff"

        Public ReadOnly Property XMLHeaderUTF As String
            Get
                Return "<?xml version=""1.0"" encoding=""UTF-8""?>"
            End Get
        End Property

        Private Function Raw(xml As String, startTag As String, endTag As String) As String
            If String.IsNullOrEmpty(xml) Then Return ""
            Dim s As Integer = xml.IndexOf(startTag, StringComparison.OrdinalIgnoreCase)
            If s < 0 Then Return ""
            s += startTag.Length
            Dim e As Integer = xml.IndexOf(endTag, s, StringComparison.OrdinalIgnoreCase)
            If e < 0 Then Return ""
            Return xml.Substring(s, e - s)
        End Function

        Private Function Escape(value As String) As String
            Return (If(value, "")).Replace("&", "&amp;").Replace("<", "&lt;").Replace(">", "&gt;")
        End Function

        Private Function Unescape(value As String) As String
            Return value.Replace("&lt;", "<").Replace("&gt;", ">").Replace("&amp;", "&")
        End Function

        Public Function Extract(xml As String, startTag As String, endTag As String) As String
            Return Unescape(Raw(xml, startTag, endTag))
        End Function

        Public Function ExtractInt(xml As String, startTag As String, endTag As String) As Integer
            Dim v As Integer
            Integer.TryParse(Raw(xml, startTag, endTag).Trim, NumberStyles.Integer, CultureInfo.InvariantCulture, v)
            Return v
        End Function

        Public Function ExtractBool(xml As String, startTag As String, endTag As String) As Boolean
            Dim s As String = Raw(xml, startTag, endTag).Trim
            Return s.Equals("true", StringComparison.OrdinalIgnoreCase) OrElse s = "1" OrElse s = "-1"
        End Function

        Public Function ExtractDate(xml As String, startTag As String, endTag As String) As Date
            Dim v As Date
            Date.TryParseExact(Raw(xml, startTag, endTag).Trim, DateFormat, CultureInfo.InvariantCulture, DateTimeStyles.None, v)
            Return v
        End Function

        Public Function ExtractFloat(xml As String, startTag As String, endTag As String) As Double
            Dim v As Double
            Double.TryParse(Raw(xml, startTag, endTag).Trim, NumberStyles.Float, CultureInfo.InvariantCulture, v)
            Return v
        End Function

        Public Function ExtractCData(xml As String, startTag As String, endTag As String) As String
            Dim s As String = Raw(xml, startTag, endTag)
            If s.StartsWith("<![CDATA[") AndAlso s.EndsWith("]]>") Then Return s.Substring(9, s.Length - 12).Replace("]]><![CDATA[", "")
            Return Unescape(s)
        End Function

        Public Function Enclose(value As String, startTag As String, endTag As String) As String
            Return startTag & Escape(value) & endTag
        End Function

        Public Function EncloseInt(value As Integer, startTag As String, endTag As String) As String
            Return startTag & value.ToString(CultureInfo.InvariantCulture) & endTag
        End Function

        Public Function EncloseBool(value As Boolean, startTag As String, endTag As String) As String
            Return startTag & If(value, "True", "False") & endTag
        End Function

        Public Function EncloseDate(value As Date, startTag As String, endTag As String) As String
            Return startTag & value.ToString(DateFormat, CultureInfo.InvariantCulture) & endTag
        End Function

        Public Function EncloseFloat(value As Double, startTag As String, endTag As String) As String
            Return startTag & value.ToString("R", CultureInfo.InvariantCulture) & endTag
        End Function

        Public Function EncloseCData(value As String, startTag As String, endTag As String) As String
            ' A "]]>" in the value is split over two sections, which ExtractCData joins again.
            Return startTag & "<![CDATA[" & (If(value, "")).Replace("]]>", "]]]]><![CDATA[>") & "]]>" & endTag
        End Function

        ''' <summary>
        ''' The text between the outer tags, cut after each item end tag; each piece keeps its end tag.
        ''' </summary>
        Public Sub ExtractXMLArray(xml As String, startTag As String, endTag As String, itemEndTag As String, ByRef items() As String)
            Dim body As String = Raw(xml, startTag, endTag)
            Dim parts As New List(Of String)
            Dim p As Integer = 0
            Do
                Dim e As Integer = body.IndexOf(itemEndTag, p, StringComparison.OrdinalIgnoreCase)
                If e < 0 Then Exit Do
                parts.Add(body.Substring(p, e + itemEndTag.Length - p))
                p = e + itemEndTag.Length
            Loop
            If parts.Count = 0 Then parts.Add("")
            items = parts.ToArray
        End Sub
    End Class
End Namespace
