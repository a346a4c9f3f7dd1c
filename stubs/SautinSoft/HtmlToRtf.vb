' Stand-in for SautinSoft's HtmlToRtf converter (not served by any registry): only the members that
' 004_WCFData/Articles/TextConverter calls. HTML is parsed with the HtmlAgilityPack package and
' written as RTF (paragraphs, line breaks, bold/italic/underline, rules) in the one font and size
' given, or as plain text through HtmlText. Serial takes the key it is given and checks nothing.
Imports HtmlAgilityPack

Public Class HtmlToRtf
    Public Enum eOutputFormat
        RTF
        Text
    End Enum

    Public Enum eRtfParts
        WholeRTF
    End Enum

    Public Enum eFontFace
        tahoma
    End Enum

    Public Property OutputFormat As eOutputFormat = eOutputFormat.RTF
    Public Property PreserveHR As Boolean
    Public Property RtfParts As eRtfParts = eRtfParts.WholeRTF
    Public Property FontFace As eFontFace = eFontFace.tahoma
    Public Property FontSize As Integer = 11
    Public ReadOnly Property LineSpacing As New LineSpacingOption
    Public Property PreserveFontFace As Boolean
    Public Property PreserveFontSize As Boolean
    Public Property Serial As String

    Public Class LineSpacingOption
        ''' <summary>Line spacing in pixels; 0 is single (automatic) spacing.</summary>
        Public Property Pixels As Integer
        Public Sub Px(ByVal value As Integer)
            Pixels = value
        End Sub
    End Class

    Public Function ConvertString(ByVal html As String) As String
        If OutputFormat = eOutputFormat.Text Then Return HtmlText.ToText(html, PreserveHR)
        Dim doc As New HtmlDocument
        doc.LoadHtml(html)
        Dim sb As New Text.StringBuilder
        sb.Append("{\rtf1\ansi\deff0{\fonttbl{\f0 ").Append(FontFace.ToString).Append(";}}")
        ' RTF sizes are half-points and spacing is in twips (15 to a pixel).
        sb.Append("\pard\sl").Append(LineSpacing.Pixels * 15).Append("\fs").Append(FontSize * 2).Append(" ")
        Write(doc.DocumentNode, sb)
        Return sb.Append("}").ToString
    End Function

    Private Sub Write(ByVal node As HtmlNode, ByVal sb As Text.StringBuilder)
        If node.NodeType = HtmlNodeType.Text Then
            For Each ch As Char In HtmlText.Clean(node.InnerText)
                Select Case ch
                    Case "\"c, "{"c, "}"c
                        sb.Append("\"c).Append(ch)
                    Case Else
                        If AscW(ch) > 127 Then sb.Append("\u").Append(CShort(AscW(ch) - If(AscW(ch) > 32767, 65536, 0))).Append("?") Else sb.Append(ch)
                End Select
            Next
            Return
        End If
        If node.NodeType <> HtmlNodeType.Element AndAlso node.NodeType <> HtmlNodeType.Document Then Return
        Dim name As String = node.Name.ToLowerInvariant
        Select Case name
            Case "script", "style", "head", "title"
                Return
            Case "br"
                sb.Append("\line ")
                Return
            Case "hr"
                If PreserveHR Then sb.Append("\par\brdrb\brdrs\brdrw10\brsp20 \par\pard ")
                Return
        End Select
        Dim mark As String = ""
        Select Case name
            Case "b", "strong", "h1", "h2", "h3", "h4", "h5", "h6" : mark = "\b "
            Case "i", "em" : mark = "\i "
            Case "u" : mark = "\ul "
        End Select
        If mark <> "" Then sb.Append("{").Append(mark)
        For Each child As HtmlNode In node.ChildNodes
            Write(child, sb)
        Next
        If mark <> "" Then sb.Append("}")
        If HtmlText.IsBlock(name) Then sb.Append("\par ")
    End Sub
End Class
