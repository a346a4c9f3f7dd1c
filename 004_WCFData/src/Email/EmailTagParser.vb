' Holds the input and output body and subject of a tag substitution, plus the tags that failed,
' and serializes them to a binary stream. WriteTo and ReadFrom share one layout: a detail-level
' byte, the four strings, then (unless the level is Minimal) an Int32 count and each failed tag.
' The two methods must keep that exact order. AllErrors joins the failed tags into one message.
Option Strict On

Imports System.IO

Imports BELRAVEL
Imports BELRAVEL.BELRAVELInterfaces


Namespace Email

    ''' <summary>
    ''' Class to make doing variable substitution easy
    ''' for things like emails
    ''' </summary>
    ''' <remarks>Supports almost any text substitution, or just emails</remarks>
    <Serializable()>
    Public Class EmailTagParser
        Implements IEmailTagParser

#Region "Variables & properties"
        'The input text to parse, this will need to be loaded by derived classes
        Protected _textIn As String
        'The output text after the parsing
        Protected _textOut As String
        Protected _subjectIn As String
        Protected _subjectOut As String
        'Array of tags that generated errors
        Protected _errors As New ArrayList

        Public Property Errors As ArrayList Implements IEmailTagParser.Errors
            Get
                Return _errors
            End Get
            Set(value As ArrayList)
                _errors = value
            End Set
        End Property

        Public Property TextIn As String Implements IEmailTagParser.TextIn
            Get
                Return _textIn
            End Get
            Set(ByVal value As String)
                _textIn = value
            End Set
        End Property

        Public Property TextOut As String Implements IEmailTagParser.TextOut
            Get
                Return _textOut
            End Get
            Set(ByVal value As String)
                _textOut = value
            End Set
        End Property

        Public Property SubjectIn As String Implements IEmailTagParser.SubjectIn
            Get
                Return _subjectIn
            End Get
            Set(ByVal value As String)
                _subjectIn = value
            End Set
        End Property

        Public Property SubjectOut As String Implements IEmailTagParser.SubjectOut
            Get
                Return _subjectOut
            End Get
            Set(ByVal value As String)
                _subjectOut = value
            End Set
        End Property

        ''' <summary>
        ''' Each entry becomes Tag: LastParseError, joined by Separator. For example, errors x and y
        ''' on tags A and B with ", " give "A: x, B: y", and no errors give an empty string.
        ''' </summary>
        Public ReadOnly Property AllErrors(Separator As String) As String Implements IEmailTagParser.AllErrors
            Get
                Dim str As String = ""
                For Each err As EmailTag In _errors
                    If str <> "" Then str &= Separator
                    str &= err.Tag & ": " & err.LastParseError
                Next
                Return str
            End Get
        End Property
#End Region

#Region "Public methods"

#End Region

#Region "Serialization"

        Public Sub WriteTo(bw As System.IO.BinaryWriter, DetailLevel As BELRAVEL.eDetailLevel) Implements IEmailTagParser.WriteTo
            ' The level is written first so that ReadFrom knows whether the error block follows.
            bw.Write(CByte(DetailLevel))
            ' Null strings are written as empty, since BinaryWriter.Write rejects Nothing, so they
            ' read back as empty strings rather than Nothing.
            If String.IsNullOrEmpty(_textIn) Then bw.Write("") Else bw.Write(_textIn)
            If String.IsNullOrEmpty(_textOut) Then bw.Write("") Else bw.Write(_textOut)
            If String.IsNullOrEmpty(_subjectIn) Then bw.Write("") Else bw.Write(_subjectIn)
            If String.IsNullOrEmpty(_subjectOut) Then bw.Write("") Else bw.Write(_subjectOut)
            ' At the Minimal level the error list is left out entirely.
            If DetailLevel <> eDetailLevel.Minimal Then
                bw.Write(_errors.Count)
                For Each tag As IEmailTag In _errors
                    tag.WriteTo(bw, DetailLevel)
                Next
            End If
        End Sub

        Public Sub ReadFrom(br As System.IO.BinaryReader) Implements IEmailTagParser.ReadFrom
            ' Reads the fields in the exact order WriteTo wrote them, and this byte decides
            ' whether the error block is present.
            Dim DetailLevel As eDetailLevel = CType(br.ReadByte, eDetailLevel)
            _textIn = br.ReadString
            _textOut = br.ReadString
            _subjectIn = br.ReadString
            _subjectOut = br.ReadString
            If DetailLevel <> eDetailLevel.Minimal Then
                Dim count As Integer = br.ReadInt32
                For x As Integer = 0 To count - 1
                    ' This local shadows the field, hence Me._errors below. Tags are appended to
                    ' any errors already held, and each is read with Nothing as its second
                    ' argument.
                    Dim _errors As New EmailTag
                    _errors.ReadFrom(br, Nothing)
                    Me._errors.Add(_errors)
                Next
            End If
        End Sub

#End Region

    End Class

End Namespace
