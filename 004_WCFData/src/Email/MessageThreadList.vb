' Holds the message threads of one mailbox in a shared ArrayList and hands out new threads with
' temporary negative IDs. NewMessage builds a Draft thread with its own MessageList, appends it
' under lockList and lets that list create the message, so each message made here starts a thread
' of its own. WriteTo writes an Int32 count followed by each thread. ReadFrom reads the same
' layout back, adding threads with unknown IDs and merging messages into threads whose ID already
' exists.
Imports System.IO
Imports BELRAVEL

Namespace Email
Public Class MessageThreadList
    Implements BELRAVELInterfaces.IMessageThreadList

#Region "  Business Methods  "
    ''' <summary>
    ''' Threads in memory, deleted ones included, since Delete only changes their status.
    ''' </summary>
    Protected all As New ArrayList
    Protected _parent As BELRAVELInterfaces.IMailbox
    ''' <summary>
    ''' Guard object for all; NewMessage, Item, IsDirty and GetList lock on it. SyncLock is
    ''' reentrant on the same thread, so GetNewID can call GetList while NewMessage already holds
    ''' the lock.
    ''' </summary>
    Protected lockList As New Object

    Public Function Count() As Long Implements BELRAVELInterfaces.IMessageThreadList.Count

        Return all.Count

    End Function

    Public Function Delete(ByVal Mes As BELRAVELInterfaces.IMessageThread) As Boolean Implements BELRAVELInterfaces.IMessageThreadList.Delete

        ' Marks the thread Deleted instead of removing it and always reports True; Count, Item and
        ' WriteTo still see the thread.
        Mes.Status = eStatus.Deleted
        Return True

    End Function

    Public Function GetList() As System.Collections.ArrayList Implements BELRAVELInterfaces.IMessageThreadList.GetList

        ' pelo o ponteiro, em uma multihread, é possível que 
        ' algum outro processo adicione um novo medio, e deletemos, cujo id é zero
        ' ao adicionar o segundo, teremos então varios itens com id zero na lista.
        ' para evitar isso, e para evitar que um processo leia a lista, enquanto outro processo
        ' esta escrevendo, iremos usar um Sync Block 

        SyncLock Me.lockList
            ' Returns the live list itself rather than a copy, so whatever a caller does to it
            ' changes this collection.
            Return Me.all
        End SyncLock

    End Function

    Public ReadOnly Property IsDirty() As Boolean Implements BELRAVELInterfaces.IMessageThreadList.IsDirty
        Get
            SyncLock Me.lockList
                ' True as soon as one thread is dirty; an empty list gives False.
                For Each x As MessageThread In Me.all
                    If x.IsDirty Then
                        Return True
                    End If
                Next
            End SyncLock
            Return False
        End Get
    End Property


    Public ReadOnly Property Item(ByVal id As Long) As BELRAVELInterfaces.IMessageThread Implements BELRAVELInterfaces.IMessageThreadList.Item
        Get
            SyncLock Me.lockList
                ' Linear search that returns the first thread with a matching ID, or Nothing.
                For Each x As MessageThread In Me.all
                    If x.ID = id Then
                        Return x
                    End If
                Next
            End SyncLock
            Return Nothing
        End Get
    End Property

    Public Property Parent() As BELRAVELInterfaces.IMailbox Implements BELRAVELInterfaces.IMessageThreadList.Parent
        Get
            Return _parent
        End Get
        Set(ByVal value As BELRAVELInterfaces.IMailbox)
            _parent = value
        End Set
    End Property

#End Region

    Function NewMessage() As BELRAVELInterfaces.IMessage Implements BELRAVELInterfaces.IMessageThreadList.NewMessage

        ' The shorter overloads pass no template and the Email type, so all message creation goes
        ' through the two-argument overload.
        Return NewMessage(Nothing, eMailMessageType.Email)

    End Function

    Public Function NewMessage(ByVal Type As eMailMessageType) As BELRAVELInterfaces.IMessage Implements BELRAVELInterfaces.IMessageThreadList.NewMessage

        Return NewMessage(Nothing, Type)

    End Function

    Public Function NewMessage(ByVal Template As BELRAVEL.BELRAVELInterfaces.IEmailTemplate) As BELRAVELInterfaces.IMessage Implements BELRAVELInterfaces.IMessageThreadList.NewMessage

        Return NewMessage(Template, eMailMessageType.Email)

    End Function

    Public Overridable Function NewMessage(ByVal Template As BELRAVEL.BELRAVELInterfaces.IEmailTemplate, ByVal Type As eMailMessageType) As BELRAVELInterfaces.IMessage Implements BELRAVELInterfaces.IMessageThreadList.NewMessage
 
        ' ID, message list, Draft status and the append all happen inside the lock, so a
        ' concurrent NewMessage cannot compute the same ID before this thread is in the list.
        Dim o As New MessageThread
        o.Parent = Me
        SyncLock Me.lockList
            o.ID = GetNewID()
            o.Messages = New MessageList
            o.Messages.Parent = o
            o.Status = eStatus.Draft
            all.Add(o)
        End SyncLock
        ' Returns the message created by the new thread's MessageList, not the thread itself.
        Return o.Messages.NewMessage(Type, Template)

    End Function

    ''' <summary>
    ''' Yields one below the smallest ID present, and positive IDs are ignored because ii starts at
    ''' 0: IDs 7, -1 and -3 give -4, and an empty list gives -1.
    ''' </summary>
    Protected Function GetNewID() As Integer

        Dim ii As Integer = 0

        For Each searchSource As MessageThread In Me.GetList
            If searchSource.ID < ii Then ii = searchSource.ID
        Next

        ii -= 1

        Return ii

    End Function

#Region "Custom Serialization"

    Public Sub WriteTo(ByVal bw As System.IO.BinaryWriter, ByVal DetailLevel As eDetailLevel) Implements BELRAVELInterfaces.IMessageThreadList.WriteTo


        Dim list As System.Collections.ArrayList
        ' At Dirty detail only threads reporting IsDirty are written; other levels write every
        ' thread, including Deleted ones.
        If DetailLevel = eDetailLevel.Dirty Then
            list = New ArrayList
            For Each searchSource As BELRAVELInterfaces.IMessageThread In Me.all
                If searchSource.IsDirty Then
                    list.Add(searchSource)
                End If
            Next
        Else
            list = Me.all
        End If

        ' The count is an Integer, so it is written as four bytes, which matches the ReadInt32 in
        ' ReadFrom.
        bw.Write(list.Count)
        For Each searchSource As BELRAVELInterfaces.IMessageThread In list
            searchSource.WriteTo(bw, DetailLevel)
        Next

    End Sub

    Public Sub ReadFrom(ByVal br As System.IO.BinaryReader, ByVal parent As BELRAVELInterfaces.IMailbox) Implements BELRAVELInterfaces.IMessageThreadList.ReadFrom
        _parent = parent
        Dim c1 As Integer = br.ReadInt32

        For c2 As Integer = 0 To c1 - 1

            ' NewMessageThread does not add the thread to all, so this incoming copy is kept only
            ' if no thread has its ID; the lookup uses whatever ID tSource holds after its own
            ' ReadFrom.
            Dim tSource As BELRAVELInterfaces.IMessageThread = NewMessageThread()
            tSource.ReadFrom(br, Me)
            Dim tTarget As BELRAVELInterfaces.IMessageThread = Item(tSource.ID)
            If tTarget Is Nothing Then
                
                all.Add(tSource)

            Else

                ' For a known thread, only messages whose ID is not yet in the existing thread are
                ' moved across and re-parented. Messages already present are left unchanged, and
                ' the rest of tSource is discarded.
                For Each m As BELRAVELInterfaces.IMessage In tSource.Messages.GetList
                    Dim mSource As BELRAVELInterfaces.IMessage = m
                    Dim mTarget As BELRAVELInterfaces.IMessage = tTarget.Messages.Item(CLng(mSource.ID))
                    If mTarget Is Nothing Then
                        m.Parent = tTarget.Messages
                        tTarget.Messages.GetList.Add(m)
                    End If
                Next
            End If
        Next

    End Sub

#End Region

    Public Overridable Function NewMessageThread() As BELRAVELInterfaces.IMessageThread Implements BELRAVELInterfaces.IMessageThreadList.NewMessageThread

        ' Builds a Draft thread with its own MessageList and a fresh negative ID but leaves it out
        ' of all, so two calls made before either result is added get the same ID.
        Dim n As BELRAVELInterfaces.IMessageThread = New MessageThread
        n.Messages = New MessageList
        n.Messages.Parent = n
        n.Parent = Me
        n.ID = GetNewID()
        n.Status = eStatus.Draft
        Return n

    End Function

End Class
End Namespace
