' Base for persisted entities that track an edit status, along with its previous value, the time
' of the last change and a separate local status; StatusChanged is raised on every transition the
' setter accepts. The Status and LocalStatus setters call each other: marking an Unsaved item
' Updated touches only LocalStatus, and setting LocalStatus to Unsaved forces Status to Unsaved.
' Deleted is never undone through Status, only through ForceStatusChange. It also offers shared
' text helpers: a keyword screen for SQL and script fragments, phone formatting and validation,
' and HTML encoding that keeps comment markers reversible.
Imports BELRAVEL
Imports System.Web
Imports System.Text.RegularExpressions

<Serializable()> _
Public MustInherit Class SingleBase
    Inherits clsDBNullConvert
    Implements ISingleBase

    ''' <summary>
    ''' The two statuses differ only when an Unsaved item is marked Updated. Every other path sets
    ''' both to the same value.
    ''' </summary>
    Protected iStatus, iLocalStatus As eStatus
    Public Event StatusChanged As ISingleBase.StatusChangedEventHandler Implements ISingleBase.StatusChanged
    Protected iState As eState
    Protected iPrevStatus As eStatus
    Protected dLastChange As Date

    Public MustOverride Property UniqueKey() As String Implements ISingleBase.UniqueKey

    Protected Sub New()
    End Sub

    Public Property LoadState() As eState Implements ISingleBase.LoadState
        Get
            Return iState
        End Get
        Set(ByVal value As eState)
            iState = value
        End Set
    End Property

    Public Property Status() As eStatus Implements ISingleBase.Status
        Get
            Return iStatus
        End Get
        Set(ByVal value As eStatus)

            'only move Unsaved to Updated if you mean to edit it
            If value = eStatus.Updated And iStatus = eStatus.Unsaved Then
                ' Status stays Unsaved and no event is raised. LocalStatus does not call back
                ' here, because it redirects only Unsaved.
                LocalStatus = value
                Return
            End If

            'Deleted status will not be reverted
            If iStatus = eStatus.Deleted And (value = eStatus.Updated Or value = eStatus.Unsaved) Then
                ' For example, a Deleted item set to Unsaved stays Deleted and raises no event.
                Return
            End If

            If iStatus = eStatus.Deleted AndAlso (value = eStatus.Updated Or value = eStatus.Unsaved) Then
                If iPrevStatus = eStatus.Unchanged Then
                    value = eStatus.Unchanged
                End If
            End If

            iPrevStatus = iStatus
            iStatus = value
            dLastChange = Now
            ' The event fires even when the new value equals the old one.
            RaiseEvent StatusChanged(iPrevStatus, iStatus)

            LocalStatus = value
        End Set
    End Property

    Public Overridable ReadOnly Property IsDirty() As Boolean Implements ISingleBase.IsDirty
        Get
            ' Loading counts as clean, so items that are still being populated are not reported as
            ' dirty.
            If Status = eStatus.Unchanged OrElse Status = eStatus.Loading Then Return False
            Return True
        End Get
    End Property

    Public Property LocalStatus() As eStatus Implements ISingleBase.LocalStatus
        Get
            Return iLocalStatus
        End Get
        Set(ByVal value As eStatus)
            ' For example, with an Unchanged item, setting LocalStatus to Unsaved sets Status to
            ' Unsaved. That call sets LocalStatus to Unsaved again, which stops there because
            ' Status is already Unsaved, and then iLocalStatus is assigned.
            If value = eStatus.Unsaved And (Status <> eStatus.Unsaved) Then
                Status = eStatus.Unsaved
            End If
            iLocalStatus = value
        End Set
    End Property

    Public ReadOnly Property PreviousStatus() As eStatus Implements ISingleBase.PreviousStatus
        Get
            Return iPrevStatus
        End Get
    End Property

    Public ReadOnly Property LastStatusChange() As Date Implements ISingleBase.LastStatusChange
        Get
            Return dLastChange
        End Get
    End Property

    ''' <summary>
    ''' This path bypasses the guards in the Status setter, so it can move an item out of Deleted.
    ''' </summary>
    Public Sub ForceStatusChange(ByVal NewStatus As eStatus) Implements ISingleBase.ForceStatusChange
        iPrevStatus = iStatus
        iStatus = NewStatus
        dLastChange = Now
        RaiseEvent StatusChanged(iPrevStatus, iStatus)
        LocalStatus = NewStatus
    End Sub

    ''' <summary>
    ''' Each entry is a regular expression, and \b requires a word boundary before keywords such as
    ''' sp_ or cast(.
    ''' </summary>
    Private Shared HackCode() As String = {"\/script", "insert into", "delete from", "\bdrop table", "\bexec\(", "\bdeclare(\s)*@", "\bcast\(", "\bvarchar", "\bsp_", "\bxp_", "@@", "--"}
    Public Shared Function HackSafe(ByVal Text As String) As Boolean
        Dim InRegEx As Regex
        Dim Pattern As String

        ' Null or empty text passes the screen.
        If Text Is Nothing OrElse Text = "" Then Return True
        For Each Pattern In HackCode
            ' Matching ignores case and stops at the first hit, so "a--b" returns False.
            InRegEx = New Regex(Pattern, RegexOptions.IgnoreCase)
            If InRegEx.IsMatch(Text) Then Return False
        Next
        Return True
    End Function

    Public Function FormatPhoneNumber(ByVal Phone As String, ByVal Mask As String) As String Implements ISingleBase.FormatPhoneNumber
        Dim Ph As String
        Dim Et As String
        Dim We As String
        Dim Be As String

        If Mask.IndexOf("x") > 0 Then
            We = Phone.Replace("-", "").Replace(".", "").Trim
            ' Be keeps the mask characters before the x, minus brackets, spaces and dashes, so its
            ' length is the number of digits in the main number. For "(###) ###-#### x#####" that
            ' length is 10.
            Be = Left(Mask, Mask.IndexOf("x")).Replace("(", "").Replace(")", "").Replace(" ", "").Replace("-", "")
            Et = Left(We, Be.Length)
            ' The output always uses 3-3-4 grouping, whatever the mask says. For example,
            ' "555.123.4567.89" becomes "555-123-4567 x 89".
            Ph = String.Format("{0:###-###-####}", Val(Et))
            If Et.Length < We.Length Then
                Ph += " x " & Mid(We, Et.Length + 1)
            End If
            Return Ph
        Else
            ' A mask with no x after position 0 is used directly as a custom numeric format
            ' string.
            Ph = Val(Phone.Replace("-", "").Replace(".", "").Trim).ToString(Mask)
            ' This removes a " x 99999" placeholder extension unless the phone really ends in
            ' 99999.
            If Phone.Length < 5 Or Right(Phone, 5) <> "99999" Then Ph = Ph.Replace(" x 99999", "")
            Return Ph
        End If
    End Function

    Public Function ValidatePhoneNumber(ByVal Phone As String) As Boolean Implements ISingleBase.ValidatePhoneNumber
        Dim j As Integer
        ' There is one counter per UTF-16 code unit value, so any Char can serve as an index.
        Dim Nums(0 To 65535) As Int16
        Dim ln As Int16
        Dim Uniq As Int16

        If Phone.Length = 0 Then Return True

        ln = Len(Phone)

        For j = 1 To ln
            Nums(AscW(Mid$(Phone, j, 1))) = Nums(AscW(Mid$(Phone, j, 1))) + 1
            ' In VB, True converts to -1, so multiplying by -1 adds 1 the first time a character
            ' appears. Uniq therefore counts distinct characters: "111-1111" has 2 and fails, and
            ' an empty string passes earlier.
            Uniq = Uniq + (Nums(AscW(Mid$(Phone, j, 1))) = 1) * -1
        Next

        If Uniq < 3 Then Return False
        Return True
    End Function

    Public Function EncodeHTML(ByVal Text As String) As String Implements ISingleBase.EncodeHTML
        Dim StrEncoded As String

        StrEncoded = Text.Replace(Chr(0), "")
        StrEncoded = StrEncoded.Replace(Chr(1), "")
        StrEncoded = StrEncoded.Replace(Chr(3), "")
        StrEncoded = StrEncoded.Replace(Chr(4), "")
        StrEncoded = StrEncoded.Replace(Chr(5), "")
        StrEncoded = StrEncoded.Replace(Chr(7), "-")
        StrEncoded = StrEncoded.Replace(Chr(11), "")
        StrEncoded = StrEncoded.Replace(Chr(12), "")
        StrEncoded = StrEncoded.Replace(Chr(15), "")
        StrEncoded = StrEncoded.Replace(Chr(20), "")
        StrEncoded = StrEncoded.Replace(Chr(22), "")
        StrEncoded = StrEncoded.Replace(Chr(24), "")
        StrEncoded = StrEncoded.Replace(Chr(25), "")
        StrEncoded = StrEncoded.Replace(Chr(26), "")
        StrEncoded = StrEncoded.Replace(Chr(27), "")
        StrEncoded = StrEncoded.Replace(Chr(28), "")
        StrEncoded = StrEncoded.Replace(Chr(29), "")
        StrEncoded = StrEncoded.Replace(Chr(30), "")
        StrEncoded = StrEncoded.Replace(Chr(31), "")

        StrEncoded = StrEncoded.Replace(Chr(149), "-")
        StrEncoded = StrEncoded.Replace(Chr(150), "-")
        StrEncoded = StrEncoded.Replace(Chr(153), "")
        StrEncoded = StrEncoded.Replace(Chr(160), " ")
        StrEncoded = StrEncoded.Replace(Chr(169), "-")

        ' Comment markers are altered before encoding so that DecodeHTML can restore them. Any
        ' literal "<^--" or "^^>" already in the input also turns into a comment marker on decode.
        StrEncoded = StrEncoded.Replace("<!--", "<^--").Replace("-->", "^^>")

        Return System.Web.HttpUtility.HtmlEncode(StrEncoded)
    End Function

    Public Function DecodeHTML(ByVal Text As String) As String Implements ISingleBase.DecodeHTML
        Dim Dec As String

        Dec = HttpUtility.HtmlDecode(Text)
        Return Dec.Replace("<^--", "<!--").Replace("^^>", "-->")
    End Function

    ''' <summary>
    ''' Null text throws. The &amp;Acirc; entity text and the us-ascii charset declaration are
    ''' replaced as literal substrings.
    ''' </summary>
    Public Shared Function CleanTextFromHiddenCharacters(ByVal Text As String) As String
        Text = Text.Replace(Chr(1), "")
        Text = Text.Replace("&Acirc;", "") 'replace character code with empty string
        Text = Text.Replace("charset=us-ascii", "charset=UTF-8")
        Return Text
    End Function

End Class
