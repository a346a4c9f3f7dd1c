' Converts article text between RTF, HTML and plain text, carrying hyperlinks and images through
' RTF as bracket markers. GetRTFTextFromHTML rewrites anchors as [link: url ]name[/link] and
' images as [img:src] before converting, so they survive as ordinary text. The RTF readers pass
' the converter output through ProcessCustomTags, which turns the markers back into tags. Each
' method builds and configures its own converter, so no state is kept between calls.
Namespace Articles
Public Class TextConverter
    Const RTFLicenseKey As String = "YOUR_RTF_LICENSE_KEY"
    Const HTMLLicenseKey As String = "YOUR_HTML_LICENSE_KEY"

    ''' <summary>
    ''' With RemoveAllLinks True, [link:] markers end up as their link text padded by spaces, while
    ''' [img:] markers still become &lt;img&gt; tags in the text result.
    ''' </summary>
    Public Shared Function GetPlainTextFromRTF(ByVal RTFText As String) As String
        Dim Result As String
        Dim Converter As New SautinSoft.RtfToHtml
        Converter.HtmlParts = 1
        Converter.OutputFormat = SautinSoft.eOutputFormat.Text
        Converter.Serial = TextConverter.RTFLicenseKey

        Result = Converter.ConvertString(RTFText)
        Result = ProcessCustomTags(Result, True)
        Return Result
    End Function

    Public Shared Function GetPlainTextFromHTML(ByVal HTMLText As String) As String
        Dim Result As String
        Dim Converter As New SautinSoft.HtmlToRtf
        Converter.OutputFormat = SautinSoft.HtmlToRtf.eOutputFormat.Text
        Converter.PreserveHR = True
        Converter.RtfParts = SautinSoft.HtmlToRtf.eRtfParts.WholeRTF
        Converter.Serial = TextConverter.HTMLLicenseKey

        Result = Converter.ConvertString(HTMLText)
        Return Result.Trim
    End Function

    ''' <summary>
    ''' IncludeFonts picks Preserve to keep the RTF's own font faces, otherwise CurrentDocument.
    ''' Links are kept when the markers are restored.
    ''' </summary>
    Public Shared Function GetHTMLTextFromRTF(ByVal RTFText As String, ByVal IncludeFonts As Boolean) As String
        Dim Result As String
        Dim Converter As New SautinSoft.RtfToHtml
        Converter.HtmlParts = 1
        'Font face and alignment
        If IncludeFonts Then
            Converter.TextStyle.Font = SautinSoft.eFont.Preserve
        Else
            Converter.TextStyle.Font = SautinSoft.eFont.CurrentDocument
        End If
        Converter.TextStyle.TextAligment.Auto()
        Converter.TagStyle.Tags = SautinSoft.eTags.HTML32
        'Obligatory set to support code pages > 1252. Default value is "Windows1252"
        Converter.Encoding = SautinSoft.eEncoding.UTF8
        Converter.OutputFormat = SautinSoft.eOutputFormat.HTML
        Converter.TextStyle.HyperlinkDetect = False
        Converter.Serial = TextConverter.RTFLicenseKey
        'Do convert RTF->HTML
        Result = Converter.ConvertString(RTFText)

        Result = ProcessCustomTags(Result, False)

        ' This code just remove mentions of style="list-style-type: none", style="text-indent:9pt;"
        Result = Result.Replace("<ul style=""list-style-type: none"">", "<ul>")
        Result = Result.Replace("&bull;&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;", "")
        Result = Result.Replace("text-indent:9pt;", "")

        Return Result

    End Function

    ''' <summary>
    ''' The marker offsets below assume exactly &lt;a href='url'&gt;name&lt;/a&gt; and &lt;img
    ''' src='src'&gt;: one quote character on each side of the value, and nothing between the
    ''' closing quote and &gt;.
    ''' </summary>
    Public Shared Function GetRTFTextFromHTML(ByVal HTMLText As String) As String
        Dim Result As String
        Dim Converter As New SautinSoft.HtmlToRtf
        Converter.OutputFormat = SautinSoft.HtmlToRtf.eOutputFormat.RTF
        Converter.PreserveHR = True
        Converter.FontFace = SautinSoft.HtmlToRtf.eFontFace.tahoma
        Converter.FontSize = 11
        Converter.LineSpacing.Px(0)
        Converter.PreserveFontFace = True
        Converter.PreserveFontSize = True
        Converter.RtfParts = SautinSoft.HtmlToRtf.eRtfParts.WholeRTF
        Converter.Serial = TextConverter.HTMLLicenseKey

        Try

            ' Example: <a href='u'>n</a> gives s1 1, s2 4, s3 12 and s4 14, so Substring(9, 1) is
            ' u, Substring(12, 1) is n, and Remove(0, 17) drops the whole anchor. A malformed tag
            ' makes InStr or Substring throw, and the empty Catch then leaves the remaining tags
            ' unconverted.
            Do While InStr(1, HTMLText, "</a>") <> 0

                Dim s1 As Integer = InStr(1, HTMLText, "<a")
                Dim s2 As Integer = InStr(s1, HTMLText, "href=")
                Dim s3 As Integer = InStr(s2, HTMLText, ">")
                Dim s4 As Integer = InStr(s3, HTMLText, "</a>")

                Dim targetUrl As String = HTMLText.Substring(s2 + 5, s3 - s2 - 7)
                Dim targetName As String = HTMLText.Substring(s3, s4 - s3 - 1)

                HTMLText = HTMLText.Remove(s1 - 1, s4 + 4 - s1)
                HTMLText = HTMLText.Insert(s1 - 1, "[link: " & targetUrl & " ]" & targetName & "[/link]")

            Loop

            Do While (InStr(1, HTMLText, "<img src") <> 0)

                ' Example: <img src='x'> gives impos 1 and impos2 12 (the quote before >), so
                ' Substring(10, 1) is x and Remove(0, 13) replaces the whole tag with [img:x].
                Dim impos As Integer = InStr(1, HTMLText, "<img src")
                Dim impos2 As Integer = InStr(impos, HTMLText, "'>")
                Dim imgsrc As String = HTMLText.Substring(impos + 9, impos2 - impos - 10)

                HTMLText = HTMLText.Remove(impos - 1, impos2 - impos + 2)

                HTMLText = HTMLText.Insert(impos - 1, "[img:" & imgsrc & "]")
            Loop
        Catch e As Exception

        End Try

        Result = Converter.ConvertString(HTMLText)

        Return Result

    End Function

    ''' <summary>
    ''' Each of the four passes has its own Try, so a throw in one pass keeps the earlier results
    ''' and still runs the later passes. RemoveAllLinks only gates the third pass.
    ''' </summary>
    Private Shared Function ProcessCustomTags(ByVal Text As String, ByVal RemoveAllLinks As Boolean) As String
        'add img tags
        Try
            Do While (InStr(1, Text, "[img:") > 0)

                Dim impos As Integer = InStr(1, Text, "[img:")
                Dim impos2 As Integer = InStr(impos, Text, "]")
                Dim imgsrc As String = Text.Substring(impos + 4, impos2 - impos - 5)

                Text = Text.Remove(impos - 1, impos2 - impos + 1)

                Text = Text.Insert(impos - 1, "<img src='" & imgsrc & "'>")
            Loop
        Catch ex As Exception

        End Try

        'add links
        Try
            Do While (InStr(1, Text, "[link:") > 0)

                ' Example: [link: u ]n[/link] gives s1 1, s2 10 and s3 12. The URL offsets skip
                ' the spaces around the URL, giving u, and Remove(0, 18) drops the whole marker, 7
                ' being the length of [/link].
                Dim s1 As Integer = InStr(1, Text, "[link:")
                Dim s2 As Integer = InStr(s1, Text, "]")
                Dim s3 As Integer = InStr(s1, Text, "[/link]")
                Dim targetName As String = Text.Substring(s2, s3 - s2 - 1).Trim
                Dim targetUrl As String = Text.Substring(s1 + 6, s2 - s1 - 8)

                Text = Text.Remove(s1 - 1, s3 - s1 + 7)

                Text = Text.Insert(s1 - 1, "<a href='" & targetUrl & "'>" & targetName & "</a>")
            Loop
        Catch ex As Exception

        End Try

        'remove all links
        Try
            If RemoveAllLinks Then

                Do While (InStr(1, Text, "</a>") > 0)

                    Dim s4 As Integer = InStr(1, Text, "<a ")
                    Dim s5 As Integer = InStr(s4, Text, ">")
                    Dim s6 As Integer = InStr(s5, Text, "</a>")
                    Dim targetName As String = Text.Substring(s5, s6 - s5 - 1)

                    Text = Text.Remove(s4 - 1, s6 - s4 + 4)
                    Text = Text.Insert(s4 - 1, " " & targetName & " ")

                Loop
            End If
        Catch ex As Exception

        End Try

        'fix internal coersion
        Try
            ' Replaces an anchor nested inside a single-quoted href with its double-quoted URL, so
            ' <a href='<a href="u">u</a>'>n</a> becomes <a href='u'>n</a>. Here spos lands on the
            ' inner <a, and spos + 9 lands on u.
            Do While InStr(1, Text, "<a href='<a") > 0


                Dim spos As Integer = InStr(1, Text, "<a href='<a") + 9
                Dim epos As Integer = InStr(1, Text, "</a>'>") + 4

                Dim newlink As String = Mid(Text, spos + 9, InStr(spos + 9, Text, """") - spos - 9)

                Text = Text.Remove(spos - 1, epos - spos)

                Text = Text.Insert(spos - 1, newlink)

            Loop
        Catch ex As Exception

        End Try

        Text = Text.Replace("<b>", "<strong>")
        Text = Text.Replace("</b>", "</strong>")

        Return Text

    End Function
End Class
End Namespace
