Imports System.Collections.ObjectModel

Imports BI = BELRAVEL.BELRAVELInterfaces
Imports CDC = BELRAVEL

Namespace Email
    ''' <summary>
    ''' A message template with its placeholder tags. In the tags table, each tag is keyed by its
    ''' Tag string.
    ''' </summary>
    <Serializable()> _
    Public Class EmailTemplate
        Inherits SingleBase
        Implements BI.IEmailTemplate

#Region " Private Variables "

        'the template Description
        Private _Desc As String
        'the database id
        Private _id As Integer
        'the template name
        Private _name As String
        'the template parent located in the parent collections base class
        Private _Parent As BI.IEmailTemplateList
        'tracks if the object is Active
        Private _active As Boolean
        'the template raw message
        Private _text As String
        'the template tag placeholders
        Private _tags As Hashtable
        'the message subject line
        Private _subject As String

#End Region

#Region " Constructor "

        ''' <summary>
        ''' Default constructor
        ''' </summary>
        Public Sub New()
            'initialize the tags collection
            Me._tags = New Hashtable()
        End Sub

#End Region

#Region " Public Properties "

        ''' <summary>
        ''' Gets / Sets the Description of the template
        ''' </summary>
        Public Property Description() As String Implements BI.IEmailTemplate.Description
            Get
                Return _Desc
            End Get
            Set(ByVal Value As String)
                ' Like the other setters, changing Description marks the template dirty.
                Me.Status = CDC.eStatus.dirty
                _Desc = Value
            End Set
        End Property

        ''' <summary>
        ''' Gets / Sets the database Identifier
        ''' </summary>
        Public Property ID() As Integer Implements BI.IEmailTemplate.ID
            Get
                Return _id
            End Get
            Set(ByVal Value As Integer)
                Me.Status = CDC.eStatus.dirty
                _id = Value
            End Set
        End Property

        ''' <summary>
        ''' Gets / Sets the template name
        ''' </summary>
        Public Property Name() As String Implements BI.IEmailTemplate.Name
            Get
                Return _name
            End Get
            Set(ByVal Value As String)
                Me.Status = CDC.eStatus.dirty
                _name = Value
            End Set
        End Property

        ''' <summary>
        ''' Gets / Sets the Contents of the template
        ''' </summary>
        Public Property RawMessage() As String Implements BI.IEmailTemplate.RawMessage
            Get
                Return _text
            End Get
            Set(ByVal Value As String)
                Me.Status = CDC.eStatus.dirty
                _text = Value
            End Set
        End Property

        ''' <summary>
        ''' Gets / Sets the Subject line of the email message
        ''' </summary>
        Public Property Subject() As String Implements BI.IEmailTemplate.Subject
            Get
                Return _subject
            End Get
            Set(ByVal Value As String)
                Me.Status = CDC.eStatus.dirty
                _subject = Value
            End Set
        End Property

        ''' <summary>
        ''' Gets / Sets the flag which dictates whether the template is Available to be used in a message
        ''' </summary>
        Public Property Active() As Boolean Implements BI.IEmailTemplate.Active
            Get
                Return Me._active
            End Get
            Set(ByVal Value As Boolean)
                Me._active = Value
                Me.Status = CDC.eStatus.dirty
            End Set
        End Property

        ''' <summary>
        ''' Gets the sort list of tags available for the template
        ''' </summary>
        Public ReadOnly Property AvailableTags() As System.Collections.ArrayList Implements BI.IEmailTemplate.AvailableTags
            Get
                'return sorted arraylist of tag placeholders
                Dim ret As ArrayList = New ArrayList(Me._tags.Values)
                ' Sorts a copy by tag Name through EmailTag.CompareTo; the table itself stays
                ' unordered and unchanged. Every value must be an EmailTag or the sort throws
                ' InvalidCastException.
                ret.Sort()
                Return ret
            End Get
        End Property

        ''' <summary>
        ''' Gets a tag from the tags hash table
        ''' </summary>
        Public ReadOnly Property GetTag(ByVal tag As String) As BI.IEmailTag Implements BI.IEmailTemplate.GetTag
            Get
                ' An unknown tag gives Nothing rather than an exception.
                If Me._tags.ContainsKey(tag) Then
                    Return CType(Me._tags.Item(tag), BI.IEmailTag)
                Else
                    Return Nothing
                End If
            End Get
        End Property

        ''' <summary>
        ''' Gets the name of the template
        ''' </summary>
        Public Overrides Function ToString() As String
            Return Me.Name
        End Function

        ''' <summary>
        ''' Creates a unique key to the object
        ''' </summary>
        Public Overrides Property UniqueKey() As String
            Get
                Return _id.ToString
            End Get
            Set(ByVal Value As String)
                ' Goes through ID, so assigning a key marks the template dirty. CInt throws for
                ' non-numeric text.
                ID = CInt(Value)
            End Set
        End Property

        ''' <summary>
        ''' Gets the tag placeholders of the template
        ''' </summary>
        Public ReadOnly Property Tags() As Hashtable
            Get
                ' This is the live table, not a copy. Changes made through it do not mark the
                ' template dirty.
                Return _tags
            End Get
        End Property

        ''' <summary>
        ''' Gets / Sets the back up pointer to the Parent Collection
        ''' </summary>
        Public Property Parent() As BI.IEmailTemplateList
            Get
                Return _Parent
            End Get
            Set(ByVal Value As BI.IEmailTemplateList)
                _Parent = Value
            End Set
        End Property

#End Region

#Region " Public Procedures "

        ''' <summary>
        ''' Serializes the object data into a binary writer
        ''' </summary>
        Public Sub WriteTo(ByVal bw As System.IO.BinaryWriter, ByVal DetailLevel As CDC.eDetailLevel) Implements BI.IEmailTemplate.WriteTo

            'write the detail level
            bw.Write(CByte(DetailLevel))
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
            If String.IsNullOrEmpty(Me._subject) Then
                bw.Write("")
            Else
                bw.Write(Me._subject)
            End If
            bw.Write(Me._active)
            If String.IsNullOrEmpty(Me._text) Then
                bw.Write("")
            Else
                bw.Write(Me._text)
            End If

            ' In minimal mode the whole tag block, count included, is left out. ReadFrom applies
            ' the same test to the detail byte it reads, so both must change together.
            If DetailLevel <> CDC.eDetailLevel.minimal Then
                'do special logic for dirty only saves
                Dim TempTags As Collections.Hashtable
                ' dirty_only sends only tags that report IsDirty. Add throws ArgumentException if
                ' two of them share a Tag value.
                If DetailLevel = CDC.eDetailLevel.dirty_only Then
                    TempTags = New Hashtable
                    For Each tag As BI.IEmailTag In Me._tags.Values
                        'only add the tag if dirty
                        If tag.IsDirty Then TempTags.Add(tag.Tag, tag)
                    Next
                Else
                    TempTags = Me._tags
                End If
                ' The count precedes the records so the reader knows how many follow. For example,
                ' 3 dirty tags out of 10 writes 3, then three tag records.
                bw.Write(TempTags.Count)
                For Each t As BI.IEmailTag In TempTags.Values
                    ' Each tag writes without a detail byte of its own, matching
                    ' EmailTag.ReadFrom.
                    t.WriteTo(bw, DetailLevel)
                Next
            End If
            ' Status is always the final field, in every detail level.
            bw.Write(CInt(Me.Status))
        End Sub

        ''' <summary>
        ''' Deserializes the object data from a binary reader
        ''' </summary>
        Public Sub ReadFrom(ByVal br As System.IO.BinaryReader, ByVal parent As BI.IEmailTemplateList) Implements BI.IEmailTemplate.ReadFrom
            'read the detail level
            Dim DetailLevel As CDC.eDetailLevel = CType(br.ReadByte, CDC.eDetailLevel)
            ' Fields are assigned directly, so reading does not mark the template dirty.
            Me._Desc = br.ReadString
            Me._id = br.ReadInt32
            Me._name = br.ReadString
            Me._subject = br.ReadString
            Me._active = br.ReadBoolean
            Me._text = br.ReadString

            'only read the tag data if in 'full' or 'dirty only' mode
            If DetailLevel <> CDC.eDetailLevel.minimal Then
                ' Tags are added to the existing table without clearing it. Add throws
                ' ArgumentException if a tag with the same Tag is already present, for example
                ' when reading into the same instance twice.
                Dim count As Integer = br.ReadInt32
                For i As Integer = 0 To count - 1
                    Dim t As New EmailTag
                    t.ReadFrom(br, Me)
                    Me._tags.Add(t.Tag, t)
                Next
            End If
            'attach to parent collection
            Me._Parent = parent
            ' Status from the stream is applied last and becomes the template's state.
            Me.Status = CType(br.ReadInt32, CDC.eStatus)
        End Sub

#End Region

    End Class

End Namespace
