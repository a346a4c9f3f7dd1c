' Holds one campaign rule made of a condition code with its message number and an action code with
' its message and autoresponder numbers. It is filled from a database row or from the binary
' record that WriteTo writes and ReadFrom reads back. Both use the layout: detail flag, ID, oldID,
' the five rule fields when the flag is nonzero, then Status. Every property setter, ID and Parent
' included, marks the object changed.
Imports System.IO
Imports BELRAVEL
Namespace Responder
<Serializable()> Public Class ResponderEvent
    Inherits SingleBase
    Implements BELRAVELInterfaces.IResponderEvent

    ''' <summary>
    ''' Only sets the parent; every other field keeps its default until it is set through the
    ''' properties.
    ''' </summary>
    Public Sub New(ByVal parent As BELRAVELInterfaces.IResponderCampaign)
        _Parent = parent
    End Sub

    ''' <summary>
    ''' Assigns the backing fields directly, so loading from a row does not mark the event changed,
    ''' and Status is not set here.
    ''' </summary>
    Public Sub New(ByVal R As DataRow, ByVal parent As BELRAVELInterfaces.IResponderCampaign)

        Me._Parent = parent
        Me._ID = ConvertNumeric(R.Item("id"))

        Me._condition = ConvertNumeric(R.Item("condition"))
        Me._conditionMessage = ConvertNumeric(R.Item("conditionMessage"))
        Me._action = ConvertNumeric(R.Item("action"))
        Me._actionMessage = ConvertNumeric(R.Item("actionMessage"))
        Me._actionAutoresponder = ConvertNumeric(R.Item("actionResponder"))
    End Sub

    ''' <summary>
    ''' The key is the ID as text; the setter discards its value.
    ''' </summary>
    Overrides Property UniqueKey() As String
        Get
            Return ID.ToString
        End Get
        Set(ByVal value As String)
        End Set
    End Property

    Property Action() As eResponderEventAction Implements BELRAVELInterfaces.IResponderEvent.Action
        Get
            Return Me._action
        End Get
        Set(ByVal value As eResponderEventAction)
            Me._action = value
            Status = eStatus.changed
        End Set
    End Property
    Dim _action As eResponderEventAction
    Property ActionAutoresponder() As Integer Implements BELRAVELInterfaces.IResponderEvent.ActionAutoresponder
        Get
            Return Me._actionAutoresponder
        End Get
        Set(ByVal value As Integer)
            Me._actionAutoresponder = value
            Status = eStatus.changed
        End Set
    End Property
    Dim _actionAutoresponder As Integer
    Property ActionMessage() As Integer Implements BELRAVELInterfaces.IResponderEvent.ActionMessage
        Get
            Return Me._actionMessage
        End Get
        Set(ByVal value As Integer)
            Me._actionMessage = value
            Status = eStatus.changed
        End Set
    End Property
    Dim _actionMessage As Integer

    Property Condition() As eResponderEventCondition Implements BELRAVELInterfaces.IResponderEvent.Condition
        Get
            Return Me._condition
        End Get
        Set(ByVal value As eResponderEventCondition)
            Me._condition = value
            Status = eStatus.changed
        End Set
    End Property
    Dim _condition As eResponderEventCondition
    Property ConditionMessage() As Integer Implements BELRAVELInterfaces.IResponderEvent.ConditionMessage
        Get
            Return Me._conditionMessage
        End Get
        Set(ByVal value As Integer)
            Me._conditionMessage = value
            Status = eStatus.changed
        End Set
    End Property
    Dim _conditionMessage As Integer
    Dim _ID As Integer
    ''' <summary>
    ''' Unlike in ResponderEmailTemplate and ResponderEmailLog, ID, oldID and Parent here have
    ''' explicit setters that mark Status changed.
    ''' </summary>
    Property ID() As Integer Implements BELRAVELInterfaces.IResponderEvent.ID
        Get
            Return Me._ID
        End Get
        Set(ByVal value As Integer)
            Me._ID = value
            Status = eStatus.changed
        End Set
    End Property

    Dim _oldID As Integer
    Property oldID() As Integer Implements BELRAVELInterfaces.IResponderEvent.oldID
        Get
            Return Me._oldID
        End Get
        Set(ByVal value As Integer)
            Me._oldID = value
            Status = eStatus.changed
        End Set
    End Property
    Property Parent() As BELRAVELInterfaces.IResponderCampaign Implements BELRAVELInterfaces.IResponderEvent.Parent
        Get
            Return Me._Parent
        End Get
        Set(ByVal value As BELRAVELInterfaces.IResponderCampaign)
            Me._Parent = value
            Status = eStatus.changed
        End Set
    End Property
    Dim _Parent As BELRAVELInterfaces.IResponderCampaign

    Sub ReadFrom(ByVal br As BinaryReader, ByVal parent As BELRAVELInterfaces.IResponderCampaign) Implements BELRAVELInterfaces.IResponderEvent.ReadFrom

        Me._Parent = parent

        ' Nonzero means the condition, the action and their three numbers follow; zero leaves them
        ' unchanged and reads only the IDs and Status.
        Dim hasData = br.ReadByte
        Me._ID = br.ReadInt32
        Me._oldID = br.ReadInt32

        If hasData Then
            ' Fields are read in the order WriteTo writes them; changing one side alone misaligns
            ' every later field and Status.
            Me._condition = br.ReadByte
            Me._conditionMessage = br.ReadInt32
            Me._action = br.ReadByte
            Me._actionMessage = br.ReadInt32
            Me._actionAutoresponder = br.ReadInt32
        End If
        ' Status comes last and is assigned to the property, so it replaces whatever state the
        ' event had before reading.
        Status = br.ReadInt32
    End Sub

    Sub WriteTo(ByVal bw As BinaryWriter, ByVal DetailLevel As BELRAVEL.eDetailLevel) Implements BELRAVELInterfaces.IResponderEvent.WriteTo
        bw.Write(DetailLevel)
        bw.Write(Me.ID)
        bw.Write(Me.oldID)

        If DetailLevel Then
            bw.Write(Me._condition)
            bw.Write(Me._conditionMessage)
            bw.Write(Me._action)
            bw.Write(Me._actionMessage)
            bw.Write(Me._actionAutoresponder)
        End If

        bw.Write(Me.Status)
    End Sub

    ''' <summary>
    ''' The base answer is False for every account; a derived class can override it.
    ''' </summary>
    Overridable ReadOnly Property isActivated(ByVal acc As BELRAVELInterfaces.IResponderAccount) As Boolean Implements BELRAVELInterfaces.IResponderEvent.isActivated
        Get
            Return False
        End Get
    End Property
End Class
End Namespace
