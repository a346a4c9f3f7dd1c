' Part of the SautinSoft stand-in (see RtfToHtml.vb, HtmlToRtf.vb): turns HTML into plain text for
' both converters' Text output, with HtmlAgilityPack doing the parsing.
Imports HtmlAgilityPack

Friend Module HtmlText
    Private ReadOnly Blocks As String() = {"p", "div", "li", "tr", "h1", "h2", "h3", "h4", "h5", "h6", "ul", "ol", "table", "blockquote", "pre"}

    Friend Function IsBlock(ByVal name As String) As Boolean
        Return Array.IndexOf(Blocks, name) >= 0
    End Function

    ''' <summary>Entities decoded and runs of white space made one space, as a browser shows text.</summary>
    Friend Function Clean(ByVal text As String) As String
        Return System.Text.RegularExpressions.Regex.Replace(HtmlEntity.DeEntitize(text), "\s+", " ")
    End Function

    ''' <summary>Blocks and br end a line; hr becomes a dashed line when keepHR is set.</summary>
    Friend Function ToText(ByVal html As String, ByVal keepHR As Boolean) As String
        Dim doc As New HtmlDocument
        doc.LoadHtml(If(html, ""))
        Dim sb As New Text.StringBuilder
        Walk(doc.DocumentNode, sb, keepHR)
        Return sb.ToString
    End Function

    Private Sub Walk(ByVal node As HtmlNode, ByVal sb As Text.StringBuilder, ByVal keepHR As Boolean)
        If node.NodeType = HtmlNodeType.Text Then
            sb.Append(Clean(node.InnerText))
            Return
        End If
        If node.NodeType <> HtmlNodeType.Element AndAlso node.NodeType <> HtmlNodeType.Document Then Return
        Dim name As String = node.Name.ToLowerInvariant
        Select Case name
            Case "script", "style", "head", "title"
                Return
            Case "br"
                sb.Append(vbCrLf)
                Return
            Case "hr"
                EndLine(sb)
                If keepHR Then sb.Append(New String("-"c, 40)).Append(vbCrLf)
                Return
        End Select
        If IsBlock(name) Then EndLine(sb)
        For Each child As HtmlNode In node.ChildNodes
            Walk(child, sb, keepHR)
        Next
        If IsBlock(name) Then EndLine(sb)
    End Sub

    Private Sub EndLine(ByVal sb As Text.StringBuilder)
        If sb.Length > 0 AndAlso sb(sb.Length - 1) <> vbLf Then sb.Append(vbCrLf)
    End Sub
End Module
