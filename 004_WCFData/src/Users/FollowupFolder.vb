''' <summary>
''' A folder that followups and personal tasks are filed in, held by a FollowupFolderList.
''' </summary>
<Serializable()> _
Public Class FollowupFolder
    Inherits SingleBase
    Implements BELRAVEL.BELRAVELInterfaces.IFollowupFolder

    Public Property ID As Integer Implements BELRAVEL.BELRAVELInterfaces.IFollowupFolder.ID
    Public Property Name As String Implements BELRAVEL.BELRAVELInterfaces.IFollowupFolder.Name
    Public Property Parent As BELRAVEL.BELRAVELInterfaces.IFollowupFolderList Implements BELRAVEL.BELRAVELInterfaces.IFollowupFolder.Parent
    Public Property ParentFollowup As BELRAVEL.BELRAVELInterfaces.IFollowup Implements BELRAVEL.BELRAVELInterfaces.IFollowupFolder.ParentFollowup
    ''' <summary>
    ''' The count is stored and streamed as given; nothing here computes it from a list.
    ''' </summary>
    Public Property FollowupCount As Integer Implements BELRAVEL.BELRAVELInterfaces.IFollowupFolder.FollowupCount

    ''' <summary>
    ''' The key is the ID as text. CInt in the setter throws InvalidCastException for a non-numeric
    ''' key.
    ''' </summary>
    Public Overrides Property UniqueKey() As String
        Get
            Return ID.ToString
        End Get
        Set(ByVal value As String)
            ID = CInt(value)
        End Set
    End Property

    ''' <summary>
    ''' Layout: ID, name, followup count, status byte. PersonalTask writes a folder with ID 0 for "no folder".
    ''' </summary>
    Public Sub WriteTo(ByVal bw As System.IO.BinaryWriter, ByVal DetailLevel As BELRAVEL.eDetailLevel) Implements BELRAVEL.BELRAVELInterfaces.IFollowupFolder.WriteTo
        ' With an empty name, a folder takes 10 bytes: 4 for ID, 1 for the empty string, 4 for the
        ' count and 1 for status.
        bw.Write(ID)
        ' Nothing is written as "" because BinaryWriter cannot write a null string.
        bw.Write(If(Name, ""))
        bw.Write(FollowupCount)
        bw.Write(CByte(Status))
    End Sub

    ''' <summary>
    ''' Parent and ParentFollowup come from the caller rather than the stream, so the folder is tied
    ''' to whichever list and followup read it. The fields follow WriteTo's order.
    ''' </summary>
    Public Sub ReadFrom(ByVal br As System.IO.BinaryReader, ByVal parent As BELRAVEL.BELRAVELInterfaces.IFollowupFolderList, ByVal parentFollowup As BELRAVEL.BELRAVELInterfaces.IFollowup) Implements BELRAVEL.BELRAVELInterfaces.IFollowupFolder.ReadFrom
        Me.Parent = parent
        Me.ParentFollowup = parentFollowup
        ID = br.ReadInt32
        Name = br.ReadString
        FollowupCount = br.ReadInt32
        Status = br.ReadByte
    End Sub
End Class
