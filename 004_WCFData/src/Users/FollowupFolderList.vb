' Holds a user's follow-up folders in an ArrayList with lookup by ID or name, deferred deletion by
' status, and creation of new folders that carry a temporary negative ID. NewFolder marks each
' folder ToInsert and points it back at this list, leaving the caller to add it. WriteTo and
' ReadFrom share one layout: an Int32 count followed by each folder's own serialized form.
Imports System
Imports System.Collections
Imports System.Data.SqlClient

Imports BELRAVEL
Imports BELRAVEL.BELRAVELInterfaces
Imports WCFData.Camps

Namespace Users
    <Serializable()> _
    Public Class FollowupFolderList
        Implements IFollowupFolderList

#Region " Member Variables "

        Protected all As ArrayList
        Protected _parent As IUser

#Region " Class Control "

        Public Sub New()
            all = New ArrayList()
        End Sub

#End Region

#Region " Interface Control "

        Public Function Count() As Long Implements IFollowupFolderList.Count
            Return all.Count

        End Function

        Public Function Delete(ByVal Folder As IFollowupFolder) As Boolean Implements BELRAVELInterfaces.IFollowupFolderList.Delete
            ' Marks the folder rather than removing it from all, so it still counts toward Count
            ' and can still be found by ID or name.
            Folder.Status = eStatus.ToDelete
            Return True
        End Function

        Public Function GetList() As ArrayList Implements IFollowupFolderList.GetList
            Return all
        End Function

        Public ReadOnly Property IsDirty() As Boolean Implements IFollowupFolderList.IsDirty
            Get
                Dim item As IFollowupFolder
                ' An empty list reports False; the first dirty folder ends the scan.
                For Each item In GetList()
                    If item.IsDirty Then Return True
                Next
                Return False
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal id As Long) As IFollowupFolder Implements IFollowupFolderList.Item
            Get
                Dim result As IFollowupFolder
                For Each result In all
                    If result.ID = id Then Return result
                Next
                Return Nothing
            End Get
        End Property
        Default Public ReadOnly Property Item(ByVal name As String) As IFollowupFolder Implements IFollowupFolderList.Item
            Get
                Dim result As IFollowupFolder
                For Each result In all
                    ' Name lookup returns the first folder in list order with that name, so a
                    ' duplicate name hides later entries; Nothing if none match.
                    If result.Name = name Then Return result
                Next
                Return Nothing
            End Get
        End Property

        Public Overridable Function LoadFollowupFolders() As Boolean Implements IFollowupFolderList.LoadFollowupFolders

        End Function

        Public Overridable Function LoadPersonalFolders() As Boolean Implements IFollowupFolderList.LoadPersonalFolders

        End Function

        ''' <summary>
        ''' The new folder is not added to all here, so two calls to NewFolder before either folder
        ''' is added yield the same ID.
        ''' </summary>
        Function NewFolder() As IFollowupFolder Implements IFollowupFolderList.NewFolder
            Dim new_Folder As New FollowupFolder()
            new_Folder.Status = eStatus.ToInsert
            new_Folder.ID = GetNewID()
            new_Folder.Parent = Me
            Return new_Folder
        End Function

        ''' <summary>
        ''' Uses the same scheme as the task list: with IDs 3 and -4, next_id becomes -4 and then
        ''' -5; an empty list gives -1.
        ''' </summary>
        Private Function GetNewID() As Integer
            Dim next_id As Integer = 0
            Dim sti As FollowupFolder
            For Each sti In GetList()
                If sti.ID < next_id Then next_id = sti.ID
            Next
            next_id -= 1
            Return next_id
        End Function

        Public Property Parent() As IUser Implements IFollowupFolderList.Parent
            Get
                Return _parent
            End Get
            Set(ByVal Value As IUser)
                _parent = Value
            End Set
        End Property

#End Region

#End Region

#Region " Property access methods "

#End Region

        Public Sub WriteTo(ByVal bw As System.IO.BinaryWriter, ByVal DetailLevel As BELRAVEL.eDetailLevel) Implements IFollowupFolderList.WriteTo
            bw.Write(all.Count)
            For Each item As IFollowupFolder In all
                item.WriteTo(bw, DetailLevel)
            Next

        End Sub

        Public Sub ReadFrom(ByVal br As System.IO.BinaryReader, ByVal parent As IUser) Implements IFollowupFolderList.ReadFrom
            ' Reads the Int32 count written by WriteTo; folders are appended to any already held,
            ' and each one receives Me as its parent list.
            Dim count As Integer = br.ReadInt32()

            For i As Integer = 0 To count - 1
                Dim n_folder As IFollowupFolder = New FollowupFolder
                n_folder.ReadFrom(br, Me, Nothing)
                all.Add(n_folder)
            Next

        End Sub
    End Class
End Namespace
