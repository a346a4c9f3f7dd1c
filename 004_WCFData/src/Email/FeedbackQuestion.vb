Option Explicit On

Imports BI = BELRAVEL.BELRAVELInterfaces
Imports Utils = BELRAVEL

Namespace Email

    <Serializable()> _
    Public Class FeedbackQuestion
        Inherits SingleBaseValidator
        Implements BI.IFeedbackQuestion

#Region " Private Variables "

        Private _id As Integer
        Private _name As String
        Private _parent As BI.IFeedbackQuestionList
        Private _type As Utils.eOptionDisplay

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
                ' The key always follows ID; assigning a key is ignored.
                Return Me._id.ToString
            End Get
            Set(ByVal Value As String)
            End Set
        End Property

#End Region

#Region " Interface Functions "

        ''' <summary>
        ''' Validates the data of the object.
        ''' </summary>
        ''' <returns>True if the data is valid.</returns>
        Public Overrides Function Validate() As Boolean
            Me.Errors.Clear()
            Me.Warnings.Clear()

            ' The question text is required. Errors and Warnings were cleared above, so only this
            ' call's findings count.
            If Me._name Is Nothing OrElse Me._name.Trim = "" Then
                Me.Errors.Add(New ValidationError("Question is required"))
            End If

            ' A warning fails validation just as an error does.
            If Me.Errors.Count > 0 OrElse Me.Warnings.Count > 0 Then
                Me._isValidated = False
                Return False
            End If
            Me._isValidated = True
            Return True
        End Function

#End Region

#Region " Public Properties "

        ''' <summary>
        ''' Gets / Sets the database Identifier
        ''' </summary>
        Public Property ID() As Integer Implements BI.IFeedbackQuestion.ID
            Get
                Return _id
            End Get
            Set(ByVal Value As Integer)
                _id = Value
            End Set
        End Property

        ''' <summary>
        ''' Gets / Sets the Question
        ''' </summary>
        Public Property Name() As String Implements BI.IFeedbackQuestion.Name
            Get
                Return _name
            End Get
            Set(ByVal Value As String)
                _name = Value
                MyBase.Status = Utils.eStatus.dirty
            End Set
        End Property

        ''' <summary>
        ''' Gets / Sets the back up pointer to the Parent Collection
        ''' </summary>
        Public Property Parent() As BI.IFeedbackQuestionList Implements BI.IFeedbackQuestion.Parent
            Get
                Return _parent
            End Get
            Set(ByVal Value As BI.IFeedbackQuestionList)
                _parent = Value
            End Set
        End Property

        ''' <summary>
        ''' Gets / Sets how to display the Question (List, Multiline)
        ''' </summary>
        Public Property Type() As Utils.eOptionDisplay Implements BI.IFeedbackQuestion.Type
            Get
                Return _type
            End Get
            Set(ByVal Value As Utils.eOptionDisplay)
                _type = Value
                MyBase.Status = Utils.eStatus.dirty
            End Set
        End Property

#End Region

#Region " Public Procedures "

        ''' <summary>
        ''' Creates a copy of the Question
        ''' </summary>
        Public Function Clone() As BI.IFeedbackQuestion Implements BI.IFeedbackQuestion.Clone
            ' Shallow copy: the copy keeps the same Parent list reference.
            Return CType(Me.MemberwiseClone, BI.IFeedbackQuestion)
        End Function

        ''' <summary>
        ''' Serializes the object data into a binary writer
        ''' </summary>
        Public Sub WriteTo(ByVal bw As System.IO.BinaryWriter, ByVal DetailLevel As Utils.eDetailLevel) Implements BI.IFeedbackQuestion.WriteTo
            ' Layout: detail byte, ID, text, display type as one byte, then status. ReadFrom must
            ' consume fields in this order, including when the record is nested inside a Feedback
            ' record.
            bw.Write(CByte(DetailLevel))
            bw.Write(Me._id)
            If String.IsNullOrEmpty(Me._name) Then
                bw.Write("")
            Else
                bw.Write(Me._name)
            End If
            ' CByte throws OverflowException above 255, so eOptionDisplay values must stay within
            ' 0 to 255.
            bw.Write(CByte(Me._type))
            bw.Write(CInt(Me.Status))
        End Sub

        ''' <summary>
        ''' Deserializes the object data from a binary reader
        ''' </summary>
        Public Sub ReadFrom(ByVal br As System.IO.BinaryReader, ByVal parent As BI.IFeedbackQuestionList) Implements BI.IFeedbackQuestion.ReadFrom
            ' The parent is attached before reading. Feedback passes Nothing here.
            Me._parent = parent
            ' Read only to keep the stream aligned with the detail byte written first.
            Dim DetailLevel As Utils.eDetailLevel = CType(br.ReadByte, Utils.eDetailLevel)
            Me._id = br.ReadInt32
            Me._name = br.ReadString
            Me._type = CType(br.ReadByte, Utils.eOptionDisplay)
            ' Status comes last, after every data field.
            Status = CType(br.ReadInt32, Utils.eStatus)
        End Sub

#End Region

    End Class

End Namespace
