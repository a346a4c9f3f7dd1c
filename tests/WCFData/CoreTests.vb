Imports System.IO

''' <summary>Jobs of the WCFData root classes: status tracking, text helpers, DBNull, server faults, HTML blocks, text conversion.</summary>
Public Class CoreTests
    <Fact>
    Public Sub NewStaysNewWhenEditedAndDeletedIsSticky()
        Dim r As New WCFData.Lookup.ShippingRule
        Assert.False(r.IsDirty)
        ' An unsaved object keeps Unsaved as its Status after an edit, while LocalStatus records
        ' Updated.
        r.Status = eStatus.Unsaved
        r.AllowGround = True
        Assert.Equal(eStatus.Unsaved, r.Status)
        Assert.Equal(eStatus.Updated, r.LocalStatus)
        r.Status = eStatus.Deleted
        ' Deleted is not overwritten by a later Updated.
        r.Status = eStatus.Updated
        Assert.Equal(eStatus.Deleted, r.Status)
        Assert.True(r.IsDirty)
        ' ForceStatusChange sets the status directly, and Unchanged clears IsDirty.
        r.ForceStatusChange(eStatus.Unchanged)
        Assert.False(r.IsDirty)
    End Sub

    <Fact>
    Public Sub PhoneIsFormattedFromItsDigitsAndValidated()
        Dim r As New WCFData.Lookup.ShippingRule
        Const Mask As String = "(###) ###-#### x#####"
        ' Only the digits count: "5551234567123" and "555-123-4567-12" both fill the number first
        ' and put the rest after " x ".
        Assert.Equal("555-123-4567 x 123", r.FormatPhoneNumber("5551234567123", Mask))
        Assert.Equal("555-123-4567 x 12", r.FormatPhoneNumber("555-123-4567-12", Mask))
        ' A number of repeated ones is refused, and a non-breaking space (ChrW(160)) is accepted
        ' as a separator.
        Assert.False(r.ValidatePhoneNumber("1111111111"))
        Assert.True(r.ValidatePhoneNumber("5551234567"))
        Assert.True(r.ValidatePhoneNumber("555" & ChrW(160) & "123 4567"))
    End Sub

    <Fact>
    Public Sub HtmlEncodeKeepsCommentMarkersForDecode()
        Dim r As New WCFData.Lookup.ShippingRule
        ' The comment markers become "^" forms that DecodeHTML turns back into "<!--" and "-->",
        ' while the control character Chr(7) comes out as "-" both ways.
        Dim enc As String = r.EncodeHTML("<!-- a & b -->" & Chr(7))
        Assert.Equal("&lt;^-- a &amp; b ^^&gt;-", enc)
        Assert.Equal("<!-- a & b -->-", r.DecodeHTML(enc))
    End Sub

    <Fact>
    Public Sub HackSafeRejectsInjection()
        ' The words "Drop" and "table" are allowed alone, but a quote followed by DROP TABLE, or a
        ' "--", is refused.
        Assert.True(WCFData.SingleBase.HackSafe("Drop by the table later"))
        Assert.False(WCFData.SingleBase.HackSafe("x'; DROP TABLE users"))
        Assert.False(WCFData.SingleBase.HackSafe("a -- b"))
    End Sub

    <Fact>
    Public Sub DBNullBecomesDefaults()
        Dim c As New WCFData.clsDBNullConvert
        Assert.Equal("", c.ConvertString(DBNull.Value))
        ' DBNull and empty input map to each type's default: "", 0, False, Date.MinValue, or
        ' Nothing.
        Assert.Equal(0.0, c.ConvertNumeric(""))
        Assert.False(c.ConvertBoolean("False"))
        Assert.Equal(Date.MinValue, c.ConvertDate(DBNull.Value))
        Assert.Null(c.Convert(DBNull.Value))
    End Sub

    <Fact>
    Public Sub ServerFaultBecomesTypedException()
        ' The <xml> block inside the fault message supplies the type, subtype, message and detail;
        ' "&amp;" marks entity text in the detail.
        Dim ex = WCFData.BELRAVELException.CreateException(New Exception("fault <xml><t>Warning</t><s>Login</s><m>Bad</m><d>Try &amp; again</d></xml>"))
        Assert.Equal(WCFData.eExceptionType.Warning, ex.Type)
        Assert.Equal(WCFData.eExceptionSubType.Login, ex.SubType)
        ' A message without that block becomes a Critical exception whose description is the whole
        ' message.
        Dim other = WCFData.BELRAVELException.CreateException(New Exception("plain"))
        Assert.Equal(WCFData.eExceptionType.Critical, other.Type)
        Assert.Equal("plain", other.Description)
    End Sub

    <Fact>
    Public Sub StripHtmlKeepsContentAndRestoresPlugins()
        ' By default the TimeStampCodePH textarea becomes a div holding its decoded content, and
        ' everything from the layout marker on is dropped; passing False keeps the textarea as it
        ' is.
        Dim html As String = "A<textarea class=""TimeStampCodePH"">&lt;b&gt;x&lt;/b&gt;</textarea>******HERE STARTS LAYOUT******B"
        Assert.Equal("A<div><b>x</b></div>", WCFData.HtmlBlocksEditor.HtmlBlocksManager.StripHtml(html))
        Assert.Equal("A<textarea class=""TimeStampCodePH"">&lt;b&gt;x&lt;/b&gt;</textarea>", WCFData.HtmlBlocksEditor.HtmlBlocksManager.StripHtml(html, False))
    End Sub

    <Fact>
    Public Sub TextConverterCarriesLinksThroughRtf()
        Dim rtf As String = WCFData.Articles.TextConverter.GetRTFTextFromHTML("<p>Hi <b>you</b> <a href='http://x.org'>X</a></p>")
        Assert.StartsWith("{\rtf1", rtf)
        ' A link crosses RTF as a "[link: url ]text[/link]" marker and comes back as an anchor.
        Assert.Contains("[link: http://x.org ]X[/link]", rtf)
        Dim html As String = WCFData.Articles.TextConverter.GetHTMLTextFromRTF(rtf, False)
        Assert.Contains("<strong>you</strong>", html)
        Assert.Contains("<a href='http://x.org'>X</a>", html)
        ' The plain-text result may hold doubled spaces, which the test collapses.
        Assert.Equal("Hi you X", WCFData.Articles.TextConverter.GetPlainTextFromRTF(rtf).Trim.Replace("  ", " "))
        ' Each paragraph becomes its own CRLF-separated line, and &nbsp; becomes a space.
        Assert.Equal("Hi you" & vbCrLf & "Next", WCFData.Articles.TextConverter.GetPlainTextFromHTML("<p>Hi&nbsp;<b>you</b></p><p>Next</p>"))
    End Sub
End Class
