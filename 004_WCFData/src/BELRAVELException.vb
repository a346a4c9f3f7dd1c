' Converts any caught exception into a typed BELRAVELException by searching its HTML-decoded text
' for the first <xml>…</xml> block, whose first four child elements give the type, subtype,
' message and description. If that block is missing or cannot be parsed, it falls back to fixed
' messages for two known connection and SOAP header failures, or to a Critical/None wrapper around
' the original text. The Description property falls back to ToString whenever no description was
' stored.
Imports System.Text.RegularExpressions
Imports System.Xml

Public Class BELRAVELException
    Inherits System.Exception

    Private _type As eExceptionType
    Private _subType As eExceptionSubType
    Private _description As String

    Public Shared Function CreateException(ByVal Ex As Exception) As BELRAVELException
        Dim Types As String
        Dim SubTypes As String
        Dim Msg As String
        Dim Desc As String

        ' The lazy quantifier stops at the first closing tag, so only the first block counts; the
        ' character class matches anything, including newlines.
        Dim Brc As New Regex("<xml>[\d\w\S\s]*?<\/xml>", RegexOptions.IgnoreCase)
        Dim Term As MatchCollection

        ' Decoding first lets an escaped block such as &lt;xml&gt; inside a fault message match as
        ' real markup.
        Term = Brc.Matches(System.Web.HttpUtility.HtmlDecode(Ex.ToString))
        If Term.Count > 0 Then
            Dim Doc As XmlDocument
            Doc = New XmlDocument
            ' With no resolver, external DTDs and entities are not fetched during parsing.
            Doc.XmlResolver = Nothing
            Try
                ' Bare ampersands left over from the decoding step would otherwise make the
                ' fragment invalid XML.
                Doc.InnerXml = Term.Item(0).ToString.Replace("&", "&amp;")

                ' The children are read by position, so their order is fixed. A missing child
                ' throws, and the catch below handles it.
                Types = Doc.FirstChild.ChildNodes.Item(0).InnerText
                SubTypes = Doc.FirstChild.ChildNodes.Item(1).InnerText
                Msg = Doc.FirstChild.ChildNodes.Item(2).InnerText
                Desc = Doc.FirstChild.ChildNodes.Item(3).InnerText

                ' Enum.Parse accepts member names or numeric strings. An unknown value throws and
                ' lands in the fallback.
                Dim eType As eExceptionType = DirectCast(System.Enum.Parse(GetType(eExceptionType), Types), eExceptionType)
                Dim eSubType As eExceptionSubType = DirectCast(System.Enum.Parse(GetType(eExceptionSubType), SubTypes), eExceptionSubType)
                ' The fourth parameter becomes Exception.Message, so the decoded Desc ends up as
                ' Message and Msg ends up as the description.
                Return New BELRAVELException(eType, eSubType, Msg, System.Web.HttpUtility.HtmlDecode(Desc))
            Catch ex2 As Exception

                Return New BELRAVELException(Ex.Message, Ex.ToString)
            End Try

        Else
            ' IndexOf > 0 requires the phrase to appear after the start of the text. ToString
            ' begins with the type name, so the phrase can never be at position 0.
            If TypeOf (Ex) Is System.Net.WebException AndAlso Ex.ToString.IndexOf("Unable to connect to the remote server") > 0 Then
                Return New BELRAVELException(eExceptionType.Critical, eExceptionSubType.None, "Connection to Master Server was lost.", Ex.ToString)
            ElseIf Ex.ToString.IndexOf("SOAP header AuthHeader was not understood") > 0 Then
                Return New BELRAVELException(eExceptionType.Critical, eExceptionSubType.Login, "Master Server Detected Unauthorized Access", Ex.ToString)
            Else
                Return New BELRAVELException(Ex.Message, Ex.ToString)
            End If
        End If
    End Function

    Public Shared Function CreateException(ByVal Type As eExceptionType, ByVal SubType As eExceptionSubType, ByVal Description As String, ByVal Message As String) As BELRAVELException
        Return New BELRAVELException(Type, SubType, Description, Message)
    End Function

    Public Shared Function CreateException(ByVal Type As eExceptionType, ByVal SubType As eExceptionSubType, ByVal Message As String) As BELRAVELException
        ' The same text serves as both description and Message.
        Return New BELRAVELException(Type, SubType, Message, Message)
    End Function

    Public Sub New(ByVal Type As eExceptionType, ByVal SubType As eExceptionSubType, ByVal Description As String, ByVal Message As String)
        MyBase.New(Message)
        _type = Type
        _subType = SubType
        _description = Description
    End Sub

    Public Sub New(ByVal Description As String, ByVal Message As String)
        MyBase.New(Message)
        _type = eExceptionType.Critical
        _subType = eExceptionSubType.None
        _description = Description
    End Sub

    Public ReadOnly Property Type() As eExceptionType
        Get
            Return _type
        End Get
    End Property

    Public ReadOnly Property SubType() As eExceptionSubType
        Get
            Return _subType
        End Get
    End Property

    Public ReadOnly Property Description() As String
        Get
            ' In VB, Nothing compares equal to "", so a null description also falls back to
            ' ToString, which includes the type name, message and stack trace.
            If _description <> "" Then
                Return _description
            Else
                Return ToString()
            End If
        End Get
    End Property

    Public Overrides Function ToString() As String
        Return MyBase.ToString
    End Function

End Class
