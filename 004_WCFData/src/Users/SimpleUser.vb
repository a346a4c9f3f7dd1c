' A user reduced to an integer ID and a username that can be written to and read back from a
' binary stream. The format is an Int32 followed by a length-prefixed string. DetailLevel does not
' change what is written.
Imports BELRAVEL

Namespace Users

    <Serializable()> _
    Public Class SimpleUser
        Implements BELRAVELInterfaces.ISimpleUser

        Protected _id As Integer
        Protected _username As String

        ''' <summary>
        ''' This is the only constructor, so an instance always needs an ID and a name up front.
        ''' </summary>
        Public Sub New(ByVal id As Integer, ByVal name As String)
            _id = id
            _username = name
        End Sub

        Public Shadows Property ID() As Integer Implements BELRAVELInterfaces.ISimpleUser.ID
            Get
                Return _id
            End Get
            Set(ByVal value As Integer)
                _id = value
            End Set
        End Property

        Public Shadows Property Username() As String Implements BELRAVELInterfaces.ISimpleUser.Username
            Get
                Return _username
            End Get
            Set(ByVal value As String)
                _username = value
            End Set
        End Property


        Public Overridable Sub WriteTo(ByVal bw As System.IO.BinaryWriter, ByVal DetailLevel As eDetailLevel) Implements BELRAVELInterfaces.ISimpleUser.WriteTo
            ' BinaryWriter.Write(String) throws ArgumentNullException if _username is Nothing.
            bw.Write(_id)
            bw.Write(_username)
        End Sub

        Public Overridable Sub ReadFrom(ByVal br As System.IO.BinaryReader) Implements BELRAVELInterfaces.ISimpleUser.ReadFrom
            ' Reads the fields in the same order WriteTo writes them.
            _id = br.ReadInt32
            _username = br.ReadString
        End Sub
    End Class
End Namespace
