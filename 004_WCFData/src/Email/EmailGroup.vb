Option Explicit On

Imports BI = BELRAVEL.BELRAVELInterfaces
Imports Utils = BELRAVEL

Namespace Email

    ''' <summary>
    ''' Represents a group of email addresses
    ''' </summary>
    <Serializable()> _
    Public Class EmailGroup

        Inherits SingleBaseValidator

        Implements BI.IEmailGroup

#Region " Private Variables "

        Private _accounts As Integer
        Private _id As Integer
        Private _oldID As Integer
        Private _name As String
        Private _description As String
        Private _locked As Boolean
        Private _createDate As Date
        Private _parent As BI.IEmailGroupList

#End Region

#Region " Constructors "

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
                ' The key is the ID as decimal text, for example ID 42 gives "42". The setter
                ' parses it back into ID.
                Return Me.ID.ToString
            End Get
            Set(ByVal Value As String)
                ' CInt throws InvalidCastException for text that is not numeric.
                Me.ID = CInt(Value)
            End Set
        End Property

#End Region

#Region " Interface Functions "

        ''' <summary>
        ''' Validates the data of the object.
        ''' </summary>
        ''' <returns>True if the data is valid.</returns>
        Public Overrides Function Validate() As Boolean
            ' Clearing both lists first means each call reports only the current state of the
            ' data.
            Me.Errors.Clear()
            Me.Warnings.Clear()

            If Me.Name Is Nothing OrElse Me.Name.Trim = "" Then
                Me.Errors.Add(New ValidationError("Group name is required"))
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

#Region " Public Procedures "

        ''' <summary>
        ''' Gets the number of accounts attached to the group
        ''' </summary>
        Public ReadOnly Property AttachedAccounts() As Integer Implements BI.IEmailGroup.AttachedAccounts
            Get
                Return _accounts
            End Get
        End Property

        ''' <summary>
        ''' Creates  a deep copy of the EmailGroup
        ''' </summary>
        Public Function Clone() As BI.IEmailGroup Implements BI.IEmailGroup.Clone
            ' MemberwiseClone copies every field, so the copy shares the same Parent collection.
            Dim s As EmailGroup = CType(Me.MemberwiseClone, EmailGroup)

            s.Name = If(Me._name Is Nothing, Nothing, String.Copy(Me._name))
            s.Description = If(Me._description Is Nothing, Nothing, String.Copy(Me._description))
            ' Setting Name and Description above marks the copy dirty. Assigning Status last gives
            ' the copy the original's status instead.
            s.Status = Me.Status
            Return s
        End Function

        ''' <summary>
        ''' Gets / Sets the Description
        ''' </summary>
        Public Property Description() As String Implements BI.IEmailGroup.Description
            Get
                Return _description
            End Get
            Set(ByVal Value As String)
                _description = Value
                MyBase.Status = Utils.eStatus.dirty
            End Set
        End Property

        ''' <summary>
        ''' Gets / Sets the database Identifier
        ''' </summary>
        Public Property ID() As Integer Implements BI.IEmailGroup.ID
            Get
                Return _id
            End Get
            Set(ByVal Value As Integer)
                ' Changing the ID does not mark the group dirty.
                _id = Value
            End Set
        End Property

        ''' <summary>
        ''' Gets an indication of whether the Group is locked
        ''' </summary>
        Public ReadOnly Property IsLocked() As Boolean Implements BI.IEmailGroup.IsLocked
            Get
                Return _locked
            End Get
        End Property

        ''' <summary>
        ''' Gets / Sets the Group Name
        ''' </summary>
        Public Property Name() As String Implements BI.IEmailGroup.Name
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
        Public Property Parent() As BI.IEmailGroupList Implements BI.IEmailGroup.Parent
            Get
                Return _parent
            End Get
            Set(ByVal Value As BI.IEmailGroupList)
                _parent = Value
            End Set
        End Property

        ''' <summary>
        ''' Gets the Creation Date
        ''' </summary>
        Public ReadOnly Property CreateDate() As DateTime Implements BI.IEmailGroup.CreateDate
            Get
                Return Me._createDate
            End Get
        End Property

        ''' <summary>
        ''' Serializes the object data into a binary writer
        ''' </summary>
        Public Sub WriteTo(ByVal bw As System.IO.BinaryWriter, ByVal DetailLevel As Utils.eDetailLevel) Implements BI.IEmailGroup.WriteTo
            ' The field order must match ReadFrom exactly, because the stream carries no field
            ' names. Unlike the other email objects, a group writes no detail-level byte.
            bw.Write(Me._accounts)
            bw.Write(Me._id)
            bw.Write(Me._oldID)
            ' BinaryWriter rejects a null string, so null is written as "" and comes back as ""
            ' after a round trip.
            If String.IsNullOrEmpty(Me._name) Then
                bw.Write("")
            Else
                bw.Write(Me._name)
            End If
            If String.IsNullOrEmpty(Me._description) Then
                bw.Write("")
            Else
                bw.Write(Me._description)
            End If
            bw.Write(Me._locked)
            ' ToBinary keeps the DateTimeKind along with the ticks, and FromBinary restores both.
            bw.Write(Me._createDate.ToBinary)
            bw.Write(CInt(Me.Status))
        End Sub

        ''' <summary>
        ''' Deserializes the object data from a binary reader
        ''' </summary>
        Public Sub ReadFrom(ByVal br As System.IO.BinaryReader, ByVal parent As BI.IEmailGroupList) Implements BI.IEmailGroup.ReadFrom
            ' Fields are assigned directly rather than through the properties, so reading does not
            ' mark the group dirty. Status is restored from the stream last.
            Me._parent = parent
            Me._accounts = br.ReadInt32
            Me._id = br.ReadInt32
            Me._oldID = br.ReadInt32
            Me._name = br.ReadString
            Me._description = br.ReadString
            Me._locked = br.ReadBoolean
            Me._createDate = Date.FromBinary(br.ReadInt64)
            Me.Status = CType(br.ReadInt32, Utils.eStatus)
        End Sub

        ''' <summary>
        ''' Gets / Sets OldID used in synchronization data
        ''' </summary>
        Public Property OldID() As Integer Implements BI.IEmailGroup.OldID
            Get
                Return _oldID
            End Get
            Set(ByVal Value As Integer)
                _oldID = Value
            End Set
        End Property

#End Region

    End Class

End Namespace
