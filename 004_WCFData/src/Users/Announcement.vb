' Holds one announcement with its title, message, creator, and creation and view times, written to
' and read back from a binary record by WriteTo and ReadFrom. Each setter marks the object
' changed. CompareTo orders announcements newest first. ToString and HTMLText give a short form
' and an HTML form of the text.
Imports System.IO
Imports BELRAVEL

Namespace Users
<Serializable()> Public Class Announcement
    Inherits SingleBase
    Implements BELRAVELInterfaces.IAnnouncement

    Public Sub New()
    End Sub

    Property CreatedBy() As BELRAVELInterfaces.IUser Implements BELRAVELInterfaces.IAnnouncement.CreatedBy
        Get
            Return Me._createBy
        End Get
        Set(ByVal value As BELRAVELInterfaces.IUser)
            Me._createBy = value
            Me.Status = eStatus.changed
        End Set
    End Property

    Dim _createBy As BELRAVELInterfaces.IUser

    Property CreateDt() As Date Implements BELRAVELInterfaces.IAnnouncement.CreateDt
        Get
            Return Me._createDate
        End Get
        Set(ByVal value As Date)
            Me._createDate = value
            Me.Status = eStatus.changed
        End Set
    End Property
    Dim _createDate As Date

    Property Message() As String Implements BELRAVELInterfaces.IAnnouncement.Message
        Get
            Return Me._message
        End Get
        Set(ByVal value As String)
            Me._message = value
            Me.Status = eStatus.changed
        End Set
    End Property
    Dim _message As String

    Property Title() As String Implements BELRAVELInterfaces.IAnnouncement.Title
        Get
            Return Me._title
        End Get
        Set(ByVal value As String)
            Me._title = value
            Me.Status = eStatus.changed
        End Set
    End Property
    Dim _title As String

    Property ViewDt() As Date Implements BELRAVELInterfaces.IAnnouncement.ViewDt
        Get
            Return Me._viewDate
        End Get
        Set(ByVal value As Date)
            Me._viewDate = value
            Me.Status = eStatus.changed
        End Set
    End Property
    Dim _viewDate As Date

    ''' <summary>
    ''' The arguments are swapped, other before this, so later creation sorts first: if this was
    ''' created after other, Date.Compare returns a negative number and this comes earlier. A
    ''' non-announcement argument makes DirectCast throw.
    ''' </summary>
    Public Function CompareTo(ByVal obj As Object) As Integer Implements BELRAVELInterfaces.IAnnouncement.CompareTo
        Dim anct = DirectCast(obj, BELRAVELInterfaces.IAnnouncement)
        Return Date.Compare(anct.CreateDt, Me.CreateDt)
    End Function

    Public Overrides Property UniqueKey() As String
        Get
            Return ID.ToString
        End Get
        Set(ByVal value As String)
            ' The string is converted to Integer, so a non-numeric key throws
            ' InvalidCastException.
            ID = value
        End Set
    End Property

    Property ID() As Integer Implements BELRAVELInterfaces.IAnnouncement.ID

    Property Parent() As BELRAVELInterfaces.IAnnouncementList Implements BELRAVELInterfaces.IAnnouncement.Parent

    Public Overrides Function ToString() As String
        ' In VB a Nothing title equals "", so a missing title falls back to the first 40
        ' characters of the message.
        If Title <> "" Then Return Title
        Return Left(Message, 40)
    End Function

    ReadOnly Property HTMLText() As String Implements BELRAVELInterfaces.IAnnouncement.HTMLText
        Get
            Dim sMessage As String = ""
            If Title <> "" Then
                sMessage = "<h3>" & Title & "</h3>"
            End If
            ' Title "News" and message "Hi" give "<h3>News</h3>Hi"; with no title, only the
            ' message is returned.
            sMessage &= Message
            Return sMessage
        End Get
    End Property

    Sub ReadFrom(ByVal br As BinaryReader, ByVal parent As BELRAVELInterfaces.IAnnouncementList) Implements BELRAVELInterfaces.IAnnouncement.ReadFrom
        ' The first ID and the key string are consumed to keep the stream aligned, but neither is
        ' stored; the ID the object ends with is the second copy, read below.
        Dim storedID = br.ReadInt32
        Dim uky As String = br.ReadString
        If storedID = 0 Then
            Dim isEmpty = String.IsNullOrEmpty(uky)
        End If
        Me._createDate = DateTime.FromBinary(br.ReadInt64)
        Me._message = br.ReadString
        Me._title = br.ReadString
        Me._viewDate = DateTime.FromBinary(br.ReadInt64)
        Me._id = br.ReadInt32
        ' Status is one byte here, matching the CByte in WriteTo.
        Me.Status = br.ReadByte
    End Sub

    ''' <summary>
    ''' Writes what ReadFrom reads, in the same order; the ID fills both of its slots.
    ''' </summary>
    Sub WriteTo(ByVal bw As BinaryWriter, ByVal DetailLevel As eDetailLevel) Implements BELRAVELInterfaces.IAnnouncement.WriteTo
        bw.Write(ID)
        bw.Write(UniqueKey)
        bw.Write(_createDate.ToBinary)
        ' If() turns a Nothing message or title into "", since BinaryWriter.Write(String) throws
        ' on Nothing.
        bw.Write(If(_message, ""))
        bw.Write(If(_title, ""))
        bw.Write(_viewDate.ToBinary)
        bw.Write(ID)
        ' CByte throws OverflowException when Status is outside 0 to 255.
        bw.Write(CByte(Status))
    End Sub
End Class
End Namespace
