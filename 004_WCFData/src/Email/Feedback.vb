Option Explicit On

Imports BI = BELRAVEL.BELRAVELInterfaces
Imports Utils = BELRAVEL

Namespace Email

    <Serializable()> _
    Public Class Feedback
        Inherits SingleBase
        Implements BI.IFeedback

#Region " Private Variables "

        Private _dt As Date
        Private _parent As BI.IMessage
        Private _answer As String
        Private _question As BI.IFeedbackQuestion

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
        ''' Creates a unique key to the object
        ''' </summary>
        Public Overrides Property UniqueKey() As String
            Get
                ' Every Feedback returns the same key and assigning one is ignored, so this key
                ' cannot tell two Feedback objects apart.
                Return ""
            End Get
            Set(ByVal Value As String)
            End Set
        End Property

        ''' <summary>
        ''' Gets / Sets the Creation Date
        ''' </summary>
        Public Property CreateDate() As Date Implements BI.IFeedback.CreateDate
            Get
                Return _dt
            End Get
            Set(ByVal Value As Date)
                _dt = Value
                MyBase.Status = Utils.eStatus.dirty
            End Set
        End Property

        ''' <summary>
        ''' Gets / Sets the back up pointer to the Parent Collection
        ''' </summary>
        Public Property Parent() As BI.IMessage Implements BI.IFeedback.Parent
            Get
                Return _parent
            End Get
            Set(ByVal Value As BI.IMessage)
                _parent = Value
            End Set
        End Property

        ''' <summary>
        ''' Gets / Sets the Answer to the Question
        ''' </summary>
        Public Property Answer() As String Implements BI.IFeedback.Answer
            Get
                Return _answer
            End Get
            Set(ByVal Value As String)
                _answer = Value
                MyBase.Status = Utils.eStatus.dirty
            End Set
        End Property

        ''' <summary>
        ''' Gets / Sets the Question on file
        ''' </summary>
        Public Property Question() As BI.IFeedbackQuestion Implements BI.IFeedback.Question
            Get
                Return _question
            End Get
            Set(ByVal Value As BI.IFeedbackQuestion)
                _question = Value
            End Set
        End Property

#End Region

#Region " Public Procedures "

        ''' <summary>
        ''' Serializes the object data into a binary writer
        ''' </summary>
        Public Sub WriteTo(ByVal bw As System.IO.BinaryWriter, ByVal DetailLevel As Utils.eDetailLevel) Implements BI.IFeedback.WriteTo
            ' Layout: detail byte, date, the question's own nested record (with its own detail
            ' byte), answer, then status.
            bw.Write(CByte(DetailLevel))
            bw.Write(Me._dt.ToBinary)
            ' Question must be set before calling WriteTo, since its WriteTo is called directly.
            Me._question.WriteTo(bw, DetailLevel)
            If String.IsNullOrEmpty(Me._answer) Then
                bw.Write("")
            Else
                bw.Write(Me._answer)
            End If
            bw.Write(CInt(Me.Status))
        End Sub

        ''' <summary>
        ''' Deserializes the object data from a binary reader
        ''' </summary>
        Public Sub ReadFrom(ByVal br As System.IO.BinaryReader, ByVal parent As BI.IMessage) Implements BI.IFeedback.ReadFrom
            ' Consumes the detail-level byte that WriteTo writes first, keeping the stream
            ' aligned.
            Me._parent = parent
            Dim DetailLevel As Utils.eDetailLevel = CType(br.ReadByte, Utils.eDetailLevel)
            Me._dt = Date.FromBinary(br.ReadInt64)
            ' An existing Question object is reused and overwritten; otherwise a new
            ' FeedbackQuestion is created. Passing Nothing leaves the question with no parent
            ' list.
            If Me._question Is Nothing Then Me._question = New FeedbackQuestion
            Me._question.ReadFrom(br, Nothing)
            Me._answer = br.ReadString
            ' Status is read last, replacing the dirty state set by nothing above, since fields
            ' are assigned directly.
            MyBase.Status = CType(br.ReadInt32, Utils.eStatus)
        End Sub

#End Region

    End Class

End Namespace
