' Holds the mailboxes, finds them by ID, name or role flag, checks that an email address is not
' used twice, and streams them as a count followed by each mailbox's record. Loading, saving,
' thread lookup and unread counts are Overridable members whose bodies here return False, Nothing
' or 0, so real data access comes from a derived class. NewMailbox fills a new mailbox with a
' NewEntry status, a negative ID and default reply, feedback and provider settings. ReadFrom uses
' it for every record and then lets the mailbox read its own fields.
Imports BELRAVEL
Imports BELRAVEL.BELRAVELInterfaces

Namespace Email
    Public Class MailboxList
        Implements IMailboxList

#Region " IMailboxList Members "
        ''' <summary>
        ''' An untyped ArrayList whose elements every member casts to IMailbox and ISingleBase.
        ''' </summary>
        Protected all As New ArrayList

#End Region

#Region " IMailboxList Members "

        Public Function Count() As Long Implements IMailboxList.Count
            Return all.Count
        End Function

        Public Function Delete(ByVal Mailbox As IMailbox) As Boolean Implements IMailboxList.Delete
            ' Status becomes Deleted but the mailbox stays in the list; from then on UniqueMailbox
            ' ignores it.
            CType(Mailbox, ISingleBase).Status = eStatus.Deleted
            Return True
        End Function

        Public Function GetList() As System.Collections.ArrayList Implements IMailboxList.GetList
            Return all
        End Function

        Public ReadOnly Property IsDirty() As Boolean Implements IMailboxList.IsDirty
            Get
                ' Returns True on the first dirty mailbox; an empty list is not dirty.
                For Each Mailbox As IMailbox In GetList()
                    If CType(Mailbox, ISingleBase).IsDirty Then
                        Return True
                    End If
                Next
                Return False
            End Get
        End Property

#End Region

        Public ReadOnly Property Item(ByVal id As Long) As IMailbox Implements IMailboxList.Item
            Get
                For Each Mailbox As IMailbox In all
                    ' Returns Nothing when no mailbox has this ID.
                    If Mailbox.ID = id Then
                        Return Mailbox
                    End If
                Next
                Return Nothing
            End Get
        End Property

        Public ReadOnly Property Item(ByVal name As String) As IMailbox Implements IMailboxList.Item
            Get
                For Each Mailbox As IMailbox In all
                    ' The name is matched with the = operator, and the first match in list order
                    ' is returned.
                    If Mailbox.Name = name Then
                        Return Mailbox
                    End If
                Next
                Return Nothing
            End Get
        End Property


        ''' <summary>
        ''' Loads the list with all the mailboxes, Not implemented 
        ''' </summary>
        ''' <returns>always false</returns>
        ''' <remarks></remarks>
        Public Overridable Function Load() As Boolean Implements IMailboxList.Load
        End Function

        ''' <summary>
        ''' Loads mailboxes for the given User
        ''' </summary>
        ''' <param name="UserID">Mailboxes linked to this User</param>
        ''' <returns>true if successfully loaded else false</returns>
        ''' <remarks>Does not load the list of messages</remarks>
        Public Overridable Function Load(ByVal UserID As Integer, ByVal withArticles As Boolean) As Boolean Implements IMailboxList.Load
        End Function

        ''' <summary>
        ''' As with the other Load overloads, the empty body returns the Boolean default False
        ''' unless a derived class overrides it.
        ''' </summary>
        Public Overridable Function Load(ByVal withArticles As Boolean) As Boolean Implements IMailboxList.Load
        End Function

        ''' <summary>
        ''' Loads mailboxes for the given User
        ''' </summary>
        ''' <param name="UserID">Mailboxes linked to this User</param>
        ''' <returns>true if successfully loaded else false</returns>
        ''' <remarks>Does not load the list of messages</remarks>
        Public Overridable Function Load(ByVal UserID As Integer) As Boolean Implements IMailboxList.Load
        End Function

        Public Overridable Function NewMailbox() As IMailbox Implements IMailboxList.NewMailbox
            NewMailbox = New Mailbox
            ' The mailbox is not added to the list here, so GetNewID does not see it, and the
            ' caller must add it before the next NewMailbox or both share an ID.
            CType(NewMailbox, ISingleBase).Status = eStatus.NewEntry
            NewMailbox.ID = GetNewID()
            NewMailbox.ReplyLink = "dummyLink"
            NewMailbox.TrackerURL = "dummyLink"
            NewMailbox.BELRAVELProvider = True
            ' These defaults apply to every mailbox NewMailbox creates, including those ReadFrom
            ' is about to fill from the stream.
            NewMailbox.FeedbackText = "Thank you for contacting us, in order to improve our customer service we would like to get a quick feedback from you about our reply to your question. Please use the link below to answer the few question(s) and they will be submitted to our management team for review."
            NewMailbox.FeedbackSendDelay = 3

            NewMailbox.Parent = Me
        End Function

        ''' <summary>
        ''' Saves changes to database
        ''' </summary>
        ''' <returns>true if successfull else false</returns>
        ''' <remarks></remarks>
        Public Overridable Function Save() As Boolean Implements IMailboxList.Save
        End Function

        Protected Function GetNewID() As Integer
            ' A start of 0 keeps IDs negative: existing IDs {10, -3} give -4, and an empty list
            ' gives -1.
            Dim Min As Integer = 0
            For Each Box As IMailbox In GetList()
                If Box.ID < Min Then Min = Box.ID
            Next
            Min -= 1
            GetNewID = Min
        End Function

        Public Overridable ReadOnly Property PrimaryOutgoingBox() As IMailbox Implements IMailboxList.PrimaryOutgoingBox
            Get
                For Each Mailbox As IMailbox In all
                    ' If several mailboxes have the flag set, the earliest in the list wins; if
                    ' none does, the result is Nothing.
                    If Mailbox.PrimaryOutgoing Then Return Mailbox
                Next
                Return Nothing
            End Get
        End Property

        Public Overridable ReadOnly Property ProjectStatusOutgoing() As IMailbox Implements IMailboxList.ProjectStatusOutgoing
            Get
                For Each Mailbox As IMailbox In all
                    If Mailbox.ProjectStatusOutgoing Then Return Mailbox
                Next
                Return Nothing
            End Get
        End Property

        Public Overridable Function LoadMessageThread(ByVal MessageID As String, ByVal ThreadID As String) As IMessageThread Implements IMailboxList.LoadMessageThread
            Return Nothing
        End Function

        Public ReadOnly Property UniqueMailbox(ByVal Box As BELRAVELInterfaces.IMailbox) As Boolean Implements IMailboxList.UniqueMailbox
            Get
                For Each TestBox As IMailbox In all
                    ' Both addresses are lowered first, so addresses that differ only in letter
                    ' case count as the same.
                    If TestBox.EmailAddress.ToLower = Box.EmailAddress.ToLower Then
                        ' A match on the same ID is the box itself, and a Deleted match no longer
                        ' counts. For example, Box with ID 5 against a live entry with ID 7 and
                        ' the same address gives False.
                        If TestBox.ID <> Box.ID Then
                            If CType(TestBox, ISingleBase).Status <> eStatus.Deleted Then
                                Return False
                            End If
                        End If
                    End If
                Next
                Return True
            End Get
        End Property
        Public Sub WriteTo(ByVal bw As System.IO.BinaryWriter, ByVal DetailLevel As eDetailLevel) Implements IMailboxList.WriteTo

            Dim al As ArrayList
            Dim mc As IMailbox

            ' Modified keeps only dirty mailboxes; other levels write the list as it is, including
            ' Deleted ones.
            If DetailLevel = eDetailLevel.Modified Then
                al = New ArrayList
                For Each mc In all
                    If CType(mc, ISingleBase).IsDirty Then al.Add(mc)
                Next
            Else
                al = All
            End If

            ' The 4-byte Int32 count tells ReadFrom how many records follow.
            bw.Write(al.Count)

            For Each dc As IMailbox In al
                dc.WriteTo(bw, DetailLevel)
            Next
        End Sub

        Public Sub ReadFrom(ByVal br As System.IO.BinaryReader) Implements IMailboxList.ReadFrom
            Dim count As Integer = br.ReadInt32
            Dim mc As IMailbox
            ' The list is not cleared, so records are appended to any mailboxes already held, and
            ' each new mailbox gets an ID below those added before it.
            For i As Integer = 0 To count - 1
                mc = NewMailbox()
                mc.ReadFrom(br, Me)
                all.Add(mc)
            Next
        End Sub

        Public Overridable Function GetUnreadCount() As Integer Implements IMailboxList.GetUnreadCount
            ' Returns 0 here; a derived class supplies the real count.
            Return 0
        End Function
    End Class

End Namespace
