' Stand-in part of the feeder web service for the launcher's sign-up wizard: the countries (with their states) and card
' types from feeder-data.xml, and the wizard's requests, kept one a line in the file <launcherRequests file> names.
Imports System.Web.Services
Imports System.Xml

Partial Public Class BELRAVELFeeder

    <WebMethod()> _
    Public Function GetCountries() As Country()
        Return Data().SelectNodes("/feeder/countries/country").Cast(Of XmlElement).Select(Function(c) New Country With {
            .Code = c.GetAttribute("code"), .Name = c.GetAttribute("name"),
            .States = c.SelectNodes("state").Cast(Of XmlElement).Select(Function(s) New State With {.Abbr = s.GetAttribute("abbr"), .Name = s.GetAttribute("name")}).ToArray}).ToArray
    End Function

    <WebMethod()> _
    Public Function GetAccountCCNames() As AccountCCName()
        Return Data().SelectNodes("/feeder/ccnames/ccname").Cast(Of XmlElement).Select(Function(c) New AccountCCName With {
            .ID = CInt(c.GetAttribute("id")), .Name = c.GetAttribute("name"), .Mask = c.GetAttribute("mask")}).ToArray
    End Function

    ''' <summary>
    ''' One wizard request of "key~value" lines, kept as one line of the requests file (its time, then the lines joined by
    ''' tabs, with the IDs it was given). Action 1 gives the account, contact and note new IDs where -1 is sent and returns
    ''' the three; action 2 queues the account's store build and returns the seconds it takes; action 4 returns the seconds
    ''' left of the account's last queued build, "0" once done. Other actions and accounts never given are refused.
    ''' </summary>
    <WebMethod()> _
    Public Function UploadLauncherData(ByVal Lines As String()) As String()
        Dim conf As XmlElement = CType(Data().SelectSingleNode("/feeder/launcherRequests"), XmlElement)
        Dim file As String = Path.Combine(HttpRuntime.AppDomainAppPath, conf.GetAttribute("file"))
        Dim stored As List(Of Dictionary(Of String, String)) = If(IO.File.Exists(file), IO.File.ReadAllLines(file), New String() {}).Select(Function(l) Fields(l.Split(CChar(vbTab)))).ToList
        Dim r As Dictionary(Of String, String) = Fields(Lines), action As String = Field(r, "action"), answer As String()
        If (action <> "1" OrElse Val(Field(r, "aid")) > 0) AndAlso Not stored.Any(Function(s) Field(s, "aid") = Field(r, "aid")) Then
            Throw New ArgumentException("No account " & Field(r, "aid") & " was requested.")
        End If
        Select Case action
            Case "1"
                For Each k As String In {"aid", "cid", "nid"}
                    If Val(Field(r, k)) <= 0 Then r(k) = (stored.Select(Function(s) CInt(Val(Field(s, k)))).DefaultIfEmpty(0).Max + 1).ToString
                Next
                answer = {r("aid"), r("cid"), r("nid")}
            Case "2"
                r("build") = conf.GetAttribute("buildSeconds")
                answer = {r("build")}
            Case "4"
                Dim q As Dictionary(Of String, String) = stored.LastOrDefault(Function(s) Field(s, "aid") = r("aid") AndAlso Field(s, "action") = "2")
                If q Is Nothing Then Throw New ArgumentException("No store build is queued for account " & r("aid") & ".")
                Dim ends As Date = Date.Parse(q("time"), Nothing, Globalization.DateTimeStyles.RoundtripKind).AddSeconds(Val(q("build")))
                answer = {CInt(Math.Max(0, Math.Ceiling((ends - Date.UtcNow).TotalSeconds))).ToString}
            Case Else
                Throw New ArgumentException("Unknown action " & action & ".")
        End Select
        IO.File.AppendAllText(file, "time~" & Date.UtcNow.ToString("o") & vbTab & String.Join(vbTab, r.Select(Function(kv) kv.Key & "~" & kv.Value)) & vbLf)
        Return answer
    End Function

    ''' <summary>"key~value" lines by key; the last of a key stands.</summary>
    Private Shared Function Fields(ByVal Lines As IEnumerable(Of String)) As Dictionary(Of String, String)
        Dim d As New Dictionary(Of String, String)
        For Each l As String In Lines
            Dim i As Integer = l.IndexOf("~")
            If i > 0 Then d(l.Substring(0, i)) = l.Substring(i + 1)
        Next
        Return d
    End Function

    Private Shared Function Field(ByVal d As Dictionary(Of String, String), ByVal Key As String) As String
        Return If(d.ContainsKey(Key), d(Key), "")
    End Function
End Class

''' <summary>The service's records, as the client proxy reads them.</summary>
Public Class Country
    Public Code As String
    Public Name As String
    Public States As State()
End Class

Public Class State
    Public Abbr As String
    Public Name As String
End Class

Public Class AccountCCName
    Public ID As Integer
    Public Name As String
    Public Mask As String
End Class
