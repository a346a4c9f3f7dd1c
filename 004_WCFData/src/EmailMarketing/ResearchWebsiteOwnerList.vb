' Holds one campaign's research website owners in an untyped ArrayList and moves them through a
' binary stream. NewOwner hands out temporary negative IDs but does not add the owner to the list.
' WriteTo writes a count followed by each owner, and for HostToClient it writes only the dirty
' ones. ReadFrom reads records of the same shape and merges each one onto the existing entry whose
' ID equals the record's OldID: deleted entries are dropped, other matches take the returned ID,
' and unmatched records are appended. Lookups by ID or email are linear scans.
Imports BELRAVEL

Namespace EmailMarketing
    <Serializable()> _
    Public Class ResearchWebsiteOwnerList
        Implements BELRAVELInterfaces.IResearchWebsiteOwnerList

        ''' <summary>
        ''' Every element must be a ResearchWebsiteOwner, because the IsDirty and Item loops cast to
        ''' that type.
        ''' </summary>
        Protected all As New ArrayList
        ''' <summary>
        ''' The parent is excluded from both binary and XML serialization, so it is empty after
        ''' deserializing until someone sets it again.
        ''' </summary>
        <NonSerialized()> <Xml.Serialization.XmlIgnore()> Protected _Parent As BELRAVELInterfaces.IResearchCampaign

        Public Function Count() As Long Implements BELRAVELInterfaces.IResearchWebsiteOwnerList.Count
            Return all.Count
        End Function

        Public Function Delete(ByVal Owner As BELRAVELInterfaces.IResearchWebsiteOwner) As Boolean Implements BELRAVELInterfaces.IResearchWebsiteOwnerList.Delete
            ' Deleting only flags the owner. It stays in the list and in Count until ReadFrom sees
            ' it come back, and the method returns True without checking anything.
            DirectCast(Owner, ISingleBase).Status = eStatus.Deleted
            Return True
        End Function

        Public Function GetList() As System.Collections.ArrayList Implements BELRAVELInterfaces.IResearchWebsiteOwnerList.GetList
            Return all
        End Function

        Public ReadOnly Property IsDirty() As Boolean Implements BELRAVELInterfaces.IResearchWebsiteOwnerList.IsDirty
            Get
                ' An empty list reports clean.
                For Each rwo As ResearchWebsiteOwner In all
                    If rwo.IsDirty Then Return True
                Next
                Return False
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal id As Long) As BELRAVELInterfaces.IResearchWebsiteOwner Implements BELRAVELInterfaces.IResearchWebsiteOwnerList.Item
            Get
                For Each rwo As ResearchWebsiteOwner In all
                    If rwo.ID = id Then Return rwo
                Next
                Return Nothing
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal email As String) As BELRAVELInterfaces.IResearchWebsiteOwner Implements BELRAVELInterfaces.IResearchWebsiteOwnerList.Item
            Get
                ' A null argument throws here. The stored email is only lowercased, not trimmed,
                ' so the match ignores case but not padding on the stored value.
                email = email.Trim.ToLower()

                For Each rwo As ResearchWebsiteOwner In all
                    If rwo.Email IsNot Nothing AndAlso rwo.Email.ToLower() = email Then Return rwo
                Next
                Return Nothing
            End Get
        End Property

        ''' <summary>
        ''' The result is one below the smallest ID, and never above -1. For example, IDs 5, -1 and
        ''' -3 give -4, and an empty list gives -1.
        ''' </summary>
        Friend Function GetNewID() As Integer
            Dim ResearchWebsiteOwner As ResearchWebsiteOwner
            Dim ID As Integer = 0
            For Each ResearchWebsiteOwner In GetList()
                If ResearchWebsiteOwner.ID < ID Then ID = ResearchWebsiteOwner.ID
            Next
            ID -= 1
            Return ID
        End Function

        Public Overridable Function NewOwner() As BELRAVELInterfaces.IResearchWebsiteOwner Implements BELRAVELInterfaces.IResearchWebsiteOwnerList.NewOwner
            Dim rwo As New ResearchWebsiteOwner
            rwo.ID = GetNewID()
            rwo.Status = eStatus.Unsaved
            rwo.Parent = Me
            Return rwo
        End Function

        <Xml.Serialization.XmlIgnore()> Public Property Parent() As BELRAVELInterfaces.IResearchCampaign Implements BELRAVELInterfaces.IResearchWebsiteOwnerList.Parent
            Get
                Return _Parent
            End Get
            Set(ByVal value As BELRAVELInterfaces.IResearchCampaign)
                _Parent = value
            End Set
        End Property

        Public Sub ReadFrom(ByVal br As System.IO.BinaryReader, ByVal parent As BELRAVELInterfaces.IResearchCampaign) Implements BELRAVELInterfaces.IResearchWebsiteOwnerList.ReadFrom
            Dim count, x As Integer
            Dim t, o As BELRAVELInterfaces.IResearchWebsiteOwner

            count = br.ReadInt32
            For x = 0 To count - 1
                ' The new owner is not yet in the list, so every record read here receives the
                ' same temporary ID from GetNewID until ReadFrom overwrites it.
                o = NewOwner()
                o.ReadFrom(br, Me)
                ' OldID carries the temporary ID the owner had when it was sent, which is how the
                ' record finds its local counterpart.
                t = Me(CLng(o.OldID))
                If t IsNot Nothing Then
                    If DirectCast(t, ISingleBase).Status = eStatus.Deleted Then
                        ' A deleted owner is removed from the list only after it comes back in a
                        ' read.
                        all.Remove(t)
                    Else
                        ' The existing instance keeps its place in the list and takes the new ID,
                        ' and o is discarded.
                        t.OldID = o.OldID
                        t.ID = o.ID
                    End If
                Else
                    all.Add(o)
                End If
            Next
        End Sub

        Public Sub WriteTo(ByVal bw As System.IO.BinaryWriter, ByVal DetailLevel As eDetailLevel) Implements BELRAVELInterfaces.IResearchWebsiteOwnerList.WriteTo
            Dim data As ArrayList
            Dim t As BELRAVELInterfaces.IResearchWebsiteOwner

            ' HostToClient sends only dirty owners. Any other level sends the whole list.
            If DetailLevel = eDetailLevel.HostToClient Then
                data = New ArrayList
                For Each t In all
                    If DirectCast(t, ISingleBase).IsDirty Then data.Add(t)
                Next
            Else
                data = all
            End If
            ' The count is written as a 4-byte Integer, matching the ReadInt32 at the start of
            ' ReadFrom.
            bw.Write(data.Count)
            For Each t In data
                t.WriteTo(bw, DetailLevel)
            Next
        End Sub

    End Class
End Namespace
