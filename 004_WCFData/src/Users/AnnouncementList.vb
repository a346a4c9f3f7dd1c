' Holds a user's announcements in an ArrayList, looks them up by ID or title with linear scans,
' and round-trips them through a binary stream. WriteTo writes a count followed by each
' announcement. ReadFrom reads the same layout back, first attaching the owning user and then
' passing itself to each new Announcement.
Imports System
Imports System.Collections
Imports System.Data.SqlClient

Imports BELRAVEL.BELRAVELInterfaces
Imports WCFData.Camps

Namespace Users
    <Serializable()> _
    Public Class AnnouncementList
        Implements IAnnouncementList

#Region " Member Variables "

        ''' <summary>
        ''' Backing store for every list operation; GetList hands out this same instance, so changes
        ''' made through it are seen by Count, IsDirty and the indexers.
        ''' </summary>
        Protected all As ArrayList

#Region " Class Control "

        Public Sub New()
            all = New ArrayList()
        End Sub

#End Region

#Region " Interface Control "

        Public Function Count() As Long Implements IAnnouncementList.Count
            Return all.Count

        End Function

        Public Function GetList() As ArrayList Implements IAnnouncementList.GetList
            Return all
        End Function

        Public ReadOnly Property IsDirty() As Boolean Implements IAnnouncementList.IsDirty
            Get
                Dim item As IAnnouncement
                ' The list is dirty if any one announcement is; an empty list reports False.
                For Each item In GetList()
                    If item.IsDirty Then Return True
                Next
                Return False
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal id As Long) As IAnnouncement Implements IAnnouncementList.Item
            Get
                Dim result As IAnnouncement
                ' Returns the first match in list order, or Nothing when no ID matches; the title
                ' lookup below works the same way.
                For Each result In all
                    If result.ID = id Then Return result
                Next
                Return Nothing
            End Get
        End Property
        Default Public ReadOnly Property Item(ByVal Title As String) As IAnnouncement Implements IAnnouncementList.Item
            Get
                Dim result As IAnnouncement
                For Each result In all
                    If result.Title = Title Then Return result
                Next
                Return Nothing
            End Get
        End Property

        ''' <summary>
        ''' Excluded from binary and XML serialization, so after deserializing it is Nothing until
        ''' ReadFrom sets it.
        ''' </summary>
        <Xml.Serialization.XmlIgnore()> _
        <NonSerialized()> _
        Protected _user As IUser
        Public ReadOnly Property ParentUser() As IUser Implements IAnnouncementList.ParentUser
            Get
                Return _user
            End Get
        End Property

        Public Overridable Function Save() As Boolean Implements IAnnouncementList.Save

        End Function


        Public Sub WriteTo(ByVal bw As System.IO.BinaryWriter, ByVal DetailLevel As BELRAVEL.eDetailLevel) Implements IAnnouncementList.WriteTo
            bw.Write(all.Count)
            For Each item As IAnnouncement In all
                item.WriteTo(bw, DetailLevel)
            Next

        End Sub

        Public Sub ReadFrom(ByVal br As System.IO.BinaryReader, ByVal parent As IUser) Implements IAnnouncementList.ReadFrom
            ' Set before the items are read, so the parent user is already in place when each
            ' Announcement's ReadFrom runs with Me.
            _user = parent
            ' Matches the Int32 count that WriteTo writes; items are appended to whatever all
            ' already holds rather than replacing it.
            Dim count As Integer = br.ReadInt32()

            For i As Integer = 0 To count - 1
                Dim new_A As New Announcement
                new_A.ReadFrom(br, Me)
                all.Add(new_A)
            Next

        End Sub

#End Region

#End Region

#Region " Property access methods "

#End Region

    End Class
End Namespace
