' Defines a plain mailbox record and a list of email groups that tracks changes and streams itself
' in a binary form. New groups get an ID below every ID in the list and a New status, while
' deleting only changes a group's status. WriteTo writes either every group or, at the Updates
' level, only the dirty ones, behind a count that ReadFrom reads back. Load and Save return False
' here and are Overridable.
Imports BELRAVEL.BELRAVELInterfaces
Imports BELRAVEL


Namespace Email

    ''' <summary>
    ''' Holds one mailbox's settings; each property only wraps its field.
    ''' </summary>
    Public Class DomainMailbox

        Protected _name As String
        Protected _address As String
        Protected _discardMail As Boolean
        Protected _quota As Double

        Public Property Name As String
            Get
                Return _name
            End Get
            Set(value As String)
                _name = value
            End Set
        End Property

        Public Property Address As String
            Get
                Return _address
            End Get
            Set(value As String)
                _address = value
            End Set
        End Property

        Public Property DiscardMail As Boolean
            Get
                Return _discardMail
            End Get
            Set(value As Boolean)
                _discardMail = value
            End Set
        End Property

        Public Property Quota As Double
            Get
                Return _quota
            End Get
            Set(value As Double)
                _quota = value
            End Set
        End Property
    End Class

    <Serializable()>
    Public Class EmailGroupList
        Implements IEmailGroupList


        ''' <summary>
        ''' GetList hands out this same instance, so callers share it. IsDirty, Item and GetNewID
        ''' read its entries as EmailGroup.
        ''' </summary>
        Protected all As ArrayList = New ArrayList

#Region "Properties"

        Public Function Count() As Long Implements IEmailGroupList.Count
            Return all.Count
        End Function

        Public Function GetList() As System.Collections.ArrayList Implements BELRAVEL.BELRAVELInterfaces.IEmailGroupList.GetList
            Return all
        End Function

        ''' <summary>
        ''' Returns True as soon as any group is dirty; an empty list is not dirty.
        ''' </summary>
        Public ReadOnly Property IsDirty As Boolean Implements BELRAVEL.BELRAVELInterfaces.IEmailGroupList.IsDirty
            Get
                For Each e As EmailGroup In GetList()
                    If e.IsDirty Then Return True
                Next
                Return False
            End Get
        End Property

        ''' <summary>
        ''' Searches the list linearly and returns the first group with the given ID, or Nothing
        ''' when none matches.
        ''' </summary>
        Public ReadOnly Property Item(id As Long) As BELRAVEL.BELRAVELInterfaces.IEmailGroup Implements BELRAVEL.BELRAVELInterfaces.IEmailGroupList.Item
            Get
                For Each i As EmailGroup In all
                    If i.ID = id Then
                        Return i
                    End If
                Next
                Return Nothing
            End Get
        End Property

#End Region

#Region "Public methods"

        Public Overridable Function Load() As Boolean Implements IEmailGroupList.Load
            Return False
        End Function

        Public Overridable Function Save() As Boolean Implements IEmailGroupList.Save
            Return False
        End Function

        ''' <summary>
        ''' Get the next nagative ID value for new members
        ''' </summary>
        ''' <returns>Next negative integer</returns>
        ''' <remarks></remarks>
        Protected Function GetNewID() As Integer
            ' Example: IDs 5, -2 and -1 give X = -2, so the result is -3. An empty list, or one
            ' with only positive IDs, gives -1.
            Dim X As Integer = 0
            For Each e As EmailGroup In GetList()
                If e.ID < X Then X = e.ID
            Next
            X -= 1
            Return X
        End Function

        ''' <summary>
        ''' The group gets a new ID and this list as its parent but is not added to the list here.
        ''' GetNewID only counts groups that are already listed.
        ''' </summary>
        Public Overridable Function NewGroup() As IEmailGroup Implements BELRAVEL.BELRAVELInterfaces.IEmailGroupList.NewGroup
            Dim x As New EmailGroup
            x.Status = BELRAVEL.eStatus.[New]
            x.ID = GetNewID()
            x.Parent = Me
            Return x
        End Function

        ''' <summary>
        ''' Marks the group Deleted without removing it, so Count, Item and WriteTo still include
        ''' it. Always returns True.
        ''' </summary>
        Public Function Delete(Group As BELRAVEL.BELRAVELInterfaces.IEmailGroup) As Boolean Implements BELRAVEL.BELRAVELInterfaces.IEmailGroupList.Delete
            Group.Status = eStatus.Deleted
            Return True
        End Function

#End Region

        Public Sub WriteTo(bw As System.IO.BinaryWriter, DetailLevel As BELRAVEL.eDetailLevel) Implements IEmailGroupList.WriteTo
            Dim sublist As ArrayList
            ' Updates writes only the dirty groups; every other level writes all of them.
            If DetailLevel = eDetailLevel.Updates Then
                sublist = New ArrayList
                For Each groupMember As IEmailGroup In all
                    If groupMember.IsDirty Then sublist.Add(groupMember)
                Next
            Else
                sublist = all
            End If
            ' The Int32 count tells ReadFrom how many groups follow.
            bw.Write(sublist.Count)
            For Each groupMember As IEmailGroup In sublist
                groupMember.WriteTo(bw, DetailLevel)
            Next
        End Sub

        ''' <summary>
        ''' Appends to any existing entries instead of replacing them, and passes Me to each group's
        ''' ReadFrom.
        ''' </summary>
        Public Sub ReadFrom(br As System.IO.BinaryReader) Implements IEmailGroupList.ReadFrom
            Dim count As Integer = br.ReadInt32()
            For i As Integer = 0 To count - 1
                Dim groupMember = New EmailGroup()
                groupMember.ReadFrom(br, Me)
                all.Add(groupMember)
            Next
        End Sub

    End Class
End Namespace
