' Keeps a mailbox's folders in an untyped ArrayList, finds them by ID, old ID or name, and moves
' them through a count-prefixed binary stream. NewFolder gives each folder a temporary ID from
' GetNewID and links it back to this list, but adding it to the list is left to the caller, as
' ReadFrom does for each folder it reads. WriteTo and ReadFrom must stay in step: both use a
' 4-byte Int32 count followed by that many folder records.
Imports BELRAVEL

Namespace Email
    <Serializable()> _
      Public Class MailFolderList
        Implements BELRAVELInterfaces.IMailFolderList
        ''' <summary>
        ''' Holds the folders as MailFolder instances. The lookups and IsDirty cast each element to
        ''' MailFolder, so any other object put in through GetList fails at that cast.
        ''' </summary>
        Protected all As New ArrayList
        ''' <summary>
        ''' Excluded from binary and XML serialization, so after deserializing it is Nothing until
        ''' Parent is set or ReadFrom runs.
        ''' </summary>
        <NonSerialized(), Xml.Serialization.XmlIgnore()> Protected _parent As BELRAVELInterfaces.IMailbox

        Public Function Count() As Long Implements BELRAVELInterfaces.IMailFolderList.Count
            Return all.Count
        End Function

        Public Function Delete(ByVal Folder As BELRAVELInterfaces.IMailFolder) As Boolean Implements BELRAVELInterfaces.IMailFolderList.Delete
            ' Only marks the folder Deleted; it stays in the list and in Count. The cast throws if
            ' the folder does not derive from SingleBase.
            CType(Folder, SingleBase).Status = eStatus.Deleted
            Return True
        End Function

        Public Function GetList() As System.Collections.ArrayList Implements BELRAVELInterfaces.IMailFolderList.GetList
            ' Returns the live list, not a copy, so callers that add to it change this object
            ' directly.
            Return all
        End Function

        Public ReadOnly Property IsDirty() As Boolean Implements BELRAVELInterfaces.IMailFolderList.IsDirty
            Get
                Dim Folder As MailFolder
                For Each Folder In all
                    If Folder.IsDirty Then Return True
                Next
            End Get
        End Property

        Public ReadOnly Property Item(ByVal id As Long) As BELRAVELInterfaces.IMailFolder Implements BELRAVELInterfaces.IMailFolderList.Item
            Get
                ' The first match in list order is returned.
                For Each Folder As MailFolder In all
                    If Folder.ID = id Then Return Folder
                Next
            End Get
        End Property

        Public ReadOnly Property ItemByOldId(ByVal id As Long) As BELRAVELInterfaces.IMailFolder Implements BELRAVELInterfaces.IMailFolderList.ItemByOldId
            Get
                For Each Folder As MailFolder In all
                    If Folder.OldID = id Then Return Folder
                Next
            End Get
        End Property

        Public ReadOnly Property Item(ByVal name As String) As BELRAVELInterfaces.IMailFolder Implements BELRAVELInterfaces.IMailFolderList.Item
            Get
                For Each Folder As MailFolder In all
                    If Folder.Name = name Then Return Folder
                Next
            End Get
        End Property

        Public Overridable Function NewFolder() As BELRAVELInterfaces.IMailFolder Implements BELRAVELInterfaces.IMailFolderList.NewFolder
            NewFolder = New MailFolder
            ' The folder is not in the list yet, so calling NewFolder twice without adding the
            ' first result gives two folders the same ID.
            NewFolder.ID = GetNewID()
            NewFolder.Parent = Me
        End Function

        Protected Function GetNewID() As Integer
            ' Starting at 0 keeps the result negative and below every ID in the list: IDs {4, -2,
            ' -5} give -6, and an empty list gives -1.
            Dim Min As Integer = 0
            For Each Folder As MailFolder In GetList()
                If Folder.ID < Min Then Min = Folder.ID
            Next
            Min -= 1
            Return Min
        End Function

        Public Property Parent() As BELRAVELInterfaces.IMailbox Implements BELRAVELInterfaces.IMailFolderList.Parent
            Get
                Parent = _parent
            End Get
            Set(ByVal value As BELRAVELInterfaces.IMailbox)
                _parent = value
            End Set
        End Property

        Public Sub WriteTo(ByVal bw As System.IO.BinaryWriter, ByVal DetailLevel As eDetailLevel) Implements BELRAVELInterfaces.IMailFolderList.WriteTo
            Dim al As ArrayList
            Dim fo As BELRAVELInterfaces.IMailFolder

            ' With Modified only dirty folders are written; for example, three folders with one
            ' dirty write a count of 1 and then that one record.
            If DetailLevel = eDetailLevel.Modified Then
                al = New ArrayList
                For Each fo In all
                    If CType(fo, ISingleBase).IsDirty Then al.Add(fo)
                Next
            Else
                al = Me.all
            End If

            ' al.Count is an Integer, so this writes the 4-byte count that ReadFrom reads back
            ' with ReadInt32.
            bw.Write(al.Count)

            For Each fo In al
                fo.WriteTo(bw, DetailLevel)
            Next
        End Sub

        Public Sub ReadFrom(ByVal br As System.IO.BinaryReader, ByVal parent As BELRAVELInterfaces.IMailbox) Implements BELRAVELInterfaces.IMailFolderList.ReadFrom
            Dim f As BELRAVELInterfaces.IMailFolder
            Dim count As Integer
            ' The parent is not serialized, so it is restored here from the argument.
            Me._parent = parent
            ' Clearing first makes reading a full replace of the list rather than a merge.
            all.Clear()
            count = br.ReadInt32
            For i As Integer = 0 To count - 1
                ' Each NewFolder call sees the folders already added in this loop, so the
                ' temporary IDs keep decreasing and differ from one another.
                f = NewFolder()
                f.ReadFrom(br, Me)
                all.Add(f)
            Next
        End Sub
    End Class
End Namespace
