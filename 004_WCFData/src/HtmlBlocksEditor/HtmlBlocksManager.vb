' Strips the layout part from editor HTML by cutting everything from the separator marker onward.
' Unless told not to, it then turns third-party-code and timestamp placeholder textareas back into
' divs that hold their HTML-decoded content.
Imports System.Text.RegularExpressions
Imports System.Web

Namespace HtmlBlocksEditor
  Public Class HtmlBlocksManager
    Private Const Separator As String = "******HERE STARTS LAYOUT******"

#Region "Stripping"

    Private Shared Function DivMatchEvaluator(ByVal match As Match) As String
      ' Group 3 is the textarea's inner text.
      Return "<div>" & HttpUtility.HtmlDecode(match.Groups.Item(3).Value) & "</div>"
    End Function

    Public Shared Function StripHtml(ByVal html As String, Optional ByVal restoreExternalPlugin As Boolean = True) As String
      If String.IsNullOrEmpty(html) Then Return html
      Dim index As Integer = html.IndexOf(Separator)

      ' Without the marker, the input is returned unchanged and no textareas are restored.
      If index = -1 Then Return html
      Dim strRes As String = html.Substring(0, index)

      If Not restoreExternalPlugin Then
        Return strRes
      End If

      ' Singleline lets . span newlines, and the lazy .*? matches each textarea separately. The
      ' class attribute must match exactly one of the two listed values.
      strRes = Regex.Replace(strRes, "<(textarea) class=""(ThirdPartyCodeFrontInput|TimeStampCodePH)"">(.*?)</(textarea)>",
        AddressOf DivMatchEvaluator,
        RegexOptions.Singleline)

      Return strRes
    End Function

#End Region

  End Class
End Namespace
