' Stand-in for SautinSoft's RtfToHtml converter (not served by any registry): only the members that
' 004_WCFData/Articles/TextConverter calls. RTF is turned into HTML by the RtfPipe package; Text
' output then goes through HtmlText. Serial takes the key it is given and checks nothing.

Public Enum eOutputFormat
    HTML
    Text
End Enum

Public Enum eFont
    Preserve
    CurrentDocument
End Enum

Public Enum eTags
    HTML32
End Enum

Public Enum eEncoding
    UTF8
End Enum

Public Class RtfToHtml
    Public Property HtmlParts As Integer
    Public Property OutputFormat As eOutputFormat = eOutputFormat.HTML
    Public Property Serial As String
    Public Property Encoding As eEncoding = eEncoding.UTF8
    Public ReadOnly Property TextStyle As New TextStyleOptions
    Public ReadOnly Property TagStyle As New TagStyleOptions

    Public Class TextStyleOptions
        ''' <summary>CurrentDocument drops the source's font faces; Preserve keeps them.</summary>
        Public Property Font As eFont = eFont.Preserve
        Public ReadOnly Property TextAligment As New AlignmentOption
        ''' <summary>Bare URLs are never turned into links here, which is what False asks for.</summary>
        Public Property HyperlinkDetect As Boolean
    End Class

    Public Class AlignmentOption
        ''' <summary>Alignment follows the RTF as it stands.</summary>
        Public Sub Auto()
        End Sub
    End Class

    Public Class TagStyleOptions
        Public Property Tags As eTags = eTags.HTML32
    End Class

    Public Function ConvertString(ByVal rtf As String) As String
        Dim html As String = RtfPipe.Rtf.ToHtml(rtf, New RtfPipe.RtfHtmlSettings)
        If TextStyle.Font = eFont.CurrentDocument Then
            html = Text.RegularExpressions.Regex.Replace(html, "font-family:[^;""]*;?", "")
        End If
        If OutputFormat = eOutputFormat.Text Then Return HtmlText.ToText(html, False)
        Return html
    End Function
End Class
