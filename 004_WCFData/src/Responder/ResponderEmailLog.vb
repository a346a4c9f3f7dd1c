' Holds one logged responder action for an account, loaded either from a database row or from the
' binary record that WriteTo writes. ReadFrom and WriteTo share one layout: a detail flag, ID and
' oldID, then the template ID, action and value only when the flag is nonzero, then Status. The
' template object is looked up lazily through the account's parent, using the stored template ID.
Imports System.IO
Imports BELRAVEL

Namespace Responder
<Serializable()> Public Class ResponderEmailLog
    Inherits SingleBaseValidator
    Implements BELRAVELInterfaces.IResponderEmailLog

    Public Sub New()
    End Sub

    Public Sub New(ByVal R As System.Data.DataRow, ByVal Parent As BELRAVELInterfaces.IResponderAccount)
        Me.Parent = Parent
        Me.ID = ConvertNumeric(R.Item("id"))
        Me.action = ConvertNumeric(R.Item("action"))
        Me.actionDate = ConvertDate(R.Item("dt"))
        Me.Value = ConvertString(R.Item("actionValue"))

        Me._templateID = ConvertNumeric(R.Item("templateID"))

        ' The action and Value setters above mark the object changed, so Status must be set to
        ' loaded after them or a freshly loaded row would look edited.
        Me.Status = eStatus.loaded
        LoadState = 1
    End Sub

    Property action() As eResponderAction Implements BELRAVELInterfaces.IResponderEmailLog.action
        Get
            Return Me._action
        End Get
        Set(ByVal value As eResponderAction)
            Me._action = value
            Status = 2
        End Set
    End Property

    Dim _action As eResponderAction

    Property ID() As Integer Implements BELRAVELInterfaces.IResponderEmailLog.ID

    Property oldID() As Integer Implements BELRAVELInterfaces.IResponderEmailLog.oldID

    Property Parent() As BELRAVELInterfaces.IResponderAccount Implements BELRAVELInterfaces.IResponderEmailLog.Parent

    Public Sub ReadFrom(ByVal br As System.IO.BinaryReader, ByVal parent As BELRAVELInterfaces.IResponderAccount) Implements BELRAVELInterfaces.IResponderEmailLog.ReadFrom
        Me._parent = parent

        ' Nonzero means the detail fields follow; zero means the stream holds only the IDs and
        ' Status, and the fields below keep their current values.
        Dim hasData = br.ReadByte
        Me._ID = br.ReadInt32
        Me._oldID = br.ReadInt32

        If hasData Then
            Me._templateID = br.ReadInt32
            Me._action = br.ReadByte()
            Me._Value = br.ReadString
        End If
        Status = br.ReadInt32
    End Sub

    Public Sub WriteTo(ByVal bw As System.IO.BinaryWriter, ByVal DetailLevel As BELRAVEL.eDetailLevel) Implements BELRAVELInterfaces.IResponderEmailLog.WriteTo
        bw.Write(DetailLevel)
        bw.Write(Me.ID)
        bw.Write(Me.oldID)

        If DetailLevel Then
            bw.Write(Me._templateID)
            bw.Write(Me.action)
            ' Appending an empty string turns a Nothing value into "", since
            ' BinaryWriter.Write(String) throws on Nothing.
            bw.Write(Me.Value & "")
        End If

        bw.Write(Status)
    End Sub

    ReadOnly Property Template() As BELRAVELInterfaces.IResponderEmailTemplate Implements BELRAVELInterfaces.IResponderEmailLog.Template
        Get
            ' Caches the first lookup; if the search yields Nothing the cache stays empty, and the
            ' next read searches again.
            If _template Is Nothing Then
                _template = Parent.Parent.Templates.Find(Function(x) x.ID = _templateID)
            End If
            Return _template
        End Get
    End Property
    Private _template As BELRAVELInterfaces.IResponderEmailTemplate
    Property Value() As String Implements BELRAVELInterfaces.IResponderEmailLog.Value
        Get
            Return _Value
        End Get
        Set(ByVal s As String)
            _Value = s
            Status = eStatus.changed
        End Set
    End Property
    Dim _Value As String

    Overrides Property UniqueKey() As String
        Get
            Return ID.ToString
        End Get
        Set(ByVal value As String)
        End Set
    End Property

    Overrides Function Validate() As Boolean
        Return False
    End Function

    ''' <summary>
    ''' Unlike action and Value, setting this leaves Status alone. WriteTo and ReadFrom do not carry
    ''' it, so it comes only from the data row.
    ''' </summary>
    Property actionDate() As Date Implements BELRAVELInterfaces.IResponderEmailLog.actionDate
        Get
            Return Me._dtAction
        End Get
        Set(ByVal value As Date)
            Me._dtAction = value
        End Set
    End Property
    Dim _dtAction As Date

    ReadOnly Property TemplateID() As Integer Implements BELRAVELInterfaces.IResponderEmailLog.TemplateID
        Get
            Return _templateID
        End Get
    End Property
    Dim _templateID As Integer
End Class

End Namespace
