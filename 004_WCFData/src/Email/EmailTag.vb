Option Explicit On

Imports BI = BELRAVEL.BELRAVELInterfaces
Imports Utils = BELRAVEL

Namespace Email

    ''' <summary>
    ''' A placeholder tag belonging to an EmailTemplate. None of its setters change Status, so
    ''' editing a tag's fields does not by itself make it dirty.
    ''' </summary>
    <Serializable()> _
    Public Class EmailTag
        Inherits SingleBase
        Implements BI.IEmailTag
        Implements IComparable

#Region " Private Variables "

        'the message Description
        Private _Desc As String
        'the message database id
        Private _id As Integer
        'the message name
        Private _name As String
        'the tag name for message template
        Private _tag As String
        'the parent of the tag
        Private _parent As BI.IEmailTemplate
        'the parse error if any
        Private _lastParseError As String

#End Region

#Region " Constructor "

        ''' <summary>
        ''' Default constructor
        ''' </summary>
        Public Sub New()
            'no implementation
        End Sub

#End Region

#Region " Public Properties "

        ''' <summary>
        ''' Gets / Sets free format Description of the EmailTag for the EmailTemplate
        ''' </summary>
        Public Property Description() As String Implements BI.IEmailTag.Description
            Get
                Return _Desc
            End Get
            Set(ByVal Value As String)
                _Desc = Value
            End Set
        End Property

        ''' <summary>
        ''' Gets / Sets the database identifier
        ''' </summary>
        Public Property ID() As Integer Implements BI.IEmailTag.ID
            Get
                Return _id
            End Get
            Set(ByVal Value As Integer)
                _id = Value
            End Set
        End Property

        ''' <summary>
        ''' Gets / Sets the name of the EmailTag for the EmailTemplate
        ''' </summary>
        Public Property Name() As String Implements BI.IEmailTag.Name
            Get
                Return _name
            End Get
            Set(ByVal Value As String)
                _name = Value
            End Set
        End Property

        ''' <summary>
        ''' Gets / Sets the backup pointer to the Parent object
        ''' </summary>
        Public Property Parent() As BI.IEmailTemplate Implements BI.IEmailTag.Parent
            Get
                Return _parent
            End Get
            Set(ByVal Value As BI.IEmailTemplate)
                _parent = Value
            End Set
        End Property

        ''' <summary>
        ''' Gets / Sets the actual tag value
        ''' </summary>
        Public Property Tag() As String Implements BI.IEmailTag.Tag
            Get
                Return _tag
            End Get
            Set(ByVal Value As String)
                _tag = Value
            End Set
        End Property

        ''' <summary>
        ''' Creates a unique key to the object
        ''' </summary>
        Public Overrides Property UniqueKey() As String
            Get
                Return Me._id.ToString
            End Get
            Set(ByVal Value As String)
                ' The key is the ID as text. CInt throws InvalidCastException for text that is not
                ' numeric.
                Me._id = CInt(Value)
            End Set
        End Property

        ''' <summary>
        ''' Gets the last parse error
        ''' </summary>
        Public ReadOnly Property LastParseError() As String Implements BI.IEmailTag.LastParseError
            Get
                Return _lastParseError
            End Get
        End Property

#End Region

#Region " Comparable Interface Implementation "

        ''' <summary>
        ''' Compares this EmailTag to another
        ''' </summary>
        ''' <remarks>Use the IComparable interface so it can be sorted 
        ''' by the base class's Sort method
        ''' </remarks>
        Public Function CompareTo(ByVal obj As Object) As Integer Implements IComparable.CompareTo
            ' Orders tags by Name using a culture-sensitive comparison, and a null Name sorts
            ' before any other. DirectCast throws InvalidCastException if obj is not an EmailTag,
            ' so a list being sorted must hold only EmailTags.
            Return String.Compare(Me.Name, DirectCast(obj, EmailTag).Name)
        End Function

#End Region

#Region " Public Functions "

        ''' <summary>
        ''' Serializes the object data into a binary writer
        ''' </summary>
        Public Sub WriteTo(ByVal bw As System.IO.BinaryWriter, ByVal DetailLevel As Utils.eDetailLevel) Implements BI.IEmailTag.WriteTo
            ' DetailLevel is ignored and no detail-level byte is written. ReadFrom expects exactly
            ' this order: description, ID, name, tag, parse error, status. BinaryWriter rejects a
            ' null string, so null is written as "" and comes back as "".
            If String.IsNullOrEmpty(Me._Desc) Then
                bw.Write("")
            Else
                bw.Write(Me._Desc)
            End If
            bw.Write(Me._id)
            If String.IsNullOrEmpty(Me._name) Then
                bw.Write("")
            Else
                bw.Write(Me._name)
            End If
            If String.IsNullOrEmpty(Me._tag) Then
                bw.Write("")
            Else
                bw.Write(Me._tag)
            End If
            If String.IsNullOrEmpty(Me._lastParseError) Then
                bw.Write("")
            Else
                bw.Write(Me._lastParseError)
            End If
            bw.Write(CInt(Me.Status))
        End Sub

        ''' <summary>
        ''' Deserializes the object data from a binary reader
        ''' </summary>
        Public Sub ReadFrom(ByVal br As System.IO.BinaryReader, ByVal parent As BI.IEmailTemplate) Implements BI.IEmailTag.ReadFrom
            ' Fields are assigned directly, so reading does not mark the tag dirty. Status is
            ' taken from the stream last.
            Me._parent = parent
            Me._Desc = br.ReadString
            Me._id = br.ReadInt32
            Me._name = br.ReadString
            Me._tag = br.ReadString
            Me._lastParseError = br.ReadString
            Me.Status = CType(br.ReadInt32, Utils.eStatus)
        End Sub

#End Region
    End Class

End Namespace
