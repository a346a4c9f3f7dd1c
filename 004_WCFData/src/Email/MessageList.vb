' Holds the messages of one message thread and merges incoming message records into it. Delete
' marks a message deleted, records who deleted it and when, saves the owning thread, and drops the
' message from memory only after that save succeeds. ReadFrom matches each record's old ID against
' the messages already held, then removes, updates or appends accordingly. Message creation goes
' through the Overridable two-argument NewMessage, which returns Nothing here, so the other
' NewMessage overloads and ReadFrom depend on a derived class overriding it.
Imports BELRAVEL
Imports BELRAVEL.BELRAVELInterfaces

Namespace Email
    Public Class MessageList
        Implements BELRAVELInterfaces.IMessageList

        Protected all As New ArrayList
        ''' <summary>
        ''' The owning thread. EmailTags climbs from here, so this must be set before EmailTags is
        ''' read.
        ''' </summary>
        Protected _parent As IMessageThread
#Region " IMessageList Members "

        Public Function Count() As Long Implements BELRAVELInterfaces.IMessageList.Count
            Return all.Count
        End Function

        Public Function Delete(ByVal Mes As BELRAVELInterfaces.IMessage, ByVal deleteBy As BELRAVELInterfaces.IUser) As Boolean Implements BELRAVELInterfaces.IMessageList.Delete
            CType(Mes, SingleBase).Status = eStatus.Deleted
            Mes.DeleteBy = deleteBy
            Mes.DeleteDate = Now
            ' If the thread save fails, the message stays in the list marked Deleted; the method
            ' returns True in both cases.
            If Mes.Thread.Save() Then
                all.Remove(Mes)
            End If
            Return True
        End Function

        Public Function GetList() As System.Collections.ArrayList Implements BELRAVELInterfaces.IMessageList.GetList
            Return all
        End Function

        Public ReadOnly Property IsDirty() As Boolean Implements BELRAVELInterfaces.IMessageList.IsDirty
            Get
                ' Any dirty message makes the list dirty; an empty list is not.
                For Each Mes As BELRAVELInterfaces.IMessage In GetList()
                    If CType(Mes, ISingleBase).IsDirty Then
                        Return True
                    End If
                Next
                Return False
            End Get
        End Property

#End Region

        Public ReadOnly Property Item(ByVal id As Long) As BELRAVELInterfaces.IMessage Implements BELRAVELInterfaces.IMessageList.Item
            Get
                For Each Mes As BELRAVELInterfaces.IMessage In all
                    If Mes.ID = id Then Return Mes
                Next
                Return Nothing
            End Get
        End Property

        Public Property Parent() As BELRAVELInterfaces.IMessageThread Implements BELRAVELInterfaces.IMessageList.Parent
            Get
                Parent = _parent
            End Get
            Set(ByVal value As BELRAVELInterfaces.IMessageThread)
                _parent = value
            End Set
        End Property

        Public ReadOnly Property EmailTags() As BELRAVELInterfaces.IEmailTemplateList Implements BELRAVELInterfaces.IMessageList.EmailTags
            Get
                ' Walks three Parent links up from the thread to reach the template list; a
                ' Nothing at any step throws.
                Return Parent.Parent.Parent.EmailTags()
            End Get
        End Property

        Public Overridable Function NewMessage(ByVal Type As eMailMessageType, ByVal OriginalMessage As BELRAVELInterfaces.IMessage) As BELRAVELInterfaces.IMessage Implements BELRAVELInterfaces.IMessageList.NewMessage
        End Function

        Public Overridable Function NewMessage(ByVal Type As eMailMessageType) As BELRAVELInterfaces.IMessage Implements BELRAVELInterfaces.IMessageList.NewMessage
            ' The typed Nothing selects the IMessage overload; a bare Nothing would be ambiguous
            ' between it and the IEmailTemplate overload.
            Return NewMessage(Type, CType(Nothing, BELRAVELInterfaces.IMessage))
        End Function

        Public Function NewMessage(ByVal Type As eMailMessageType, ByVal Template As BELRAVELInterfaces.IEmailTemplate) As BELRAVELInterfaces.IMessage Implements BELRAVELInterfaces.IMessageList.NewMessage
            NewMessage = NewMessage(Type)
            If Template IsNot Nothing Then
                NewMessage.Subject = Template.Subject
                ' The template's raw message is stripped of HTML before it becomes the body. With
                ' no template, the message keeps whatever NewMessage(Type) gave it.
                NewMessage.Body = WCFData.HtmlBlocksEditor.HtmlBlocksManager.StripHtml(Template.RawMessage, True)
            End If
        End Function

        Protected Function GetNewID() As Integer
            ' Same scheme as the other lists: IDs {7, -2} give -3, and an empty list gives -1.
            Dim Min As Integer = 0
            For Each Mes As Message In GetList()
                If Mes.ID < Min Then Min = Mes.ID
            Next
            Min -= 1
            GetNewID = Min
        End Function

        Public Sub WriteTo(ByVal bw As System.IO.BinaryWriter, ByVal DetailLevel As eDetailLevel) Implements BELRAVELInterfaces.IMessageList.WriteTo
            Dim al As ArrayList
            Dim mes As BELRAVELInterfaces.IMessage

            ' Modified sends only dirty messages, including ones marked Deleted that Delete has
            ' not yet removed.
            If DetailLevel = eDetailLevel.Modified Then
                al = New ArrayList
                For Each mes In all
                    If CType(mes, ISingleBase).IsDirty Then al.Add(mes)
                Next
            Else
                al = All
            End If

            bw.Write(al.Count)

            For Each mes In al
                mes.WriteTo(bw, DetailLevel)
            Next
        End Sub

        Public Sub ReadFrom(ByVal br As System.IO.BinaryReader, ByVal parent As BELRAVELInterfaces.IMessageThread) Implements BELRAVELInterfaces.IMessageList.ReadFrom
            Dim count As Integer
            Dim mes As BELRAVELInterfaces.IMessage
            Dim m As BELRAVELInterfaces.IMessage
            _parent = parent
            count = br.ReadInt32
            For i As Integer = 0 To count - 1
                m = NewMessage(eMailMessageType.General)
                m.ReadFrom(br, Me)
                ' The incoming record's oldID is looked up against current IDs. A local message
                ' with temporary ID -2 is therefore found by a record whose oldID is -2.
                mes = Me.Item(m.oldID)

                If mes IsNot Nothing Then
                    ' A match that was deleted locally is removed outright, and the incoming
                    ' record is dropped.
                    If CType(mes, ISingleBase).Status = eStatus.Deleted Then
                        all.Remove(mes)
                    Else
                        ' Otherwise the existing object is kept and only its IDs and timestamp are
                        ' refreshed. In the example above, its ID becomes the record's new ID, say
                        ' 57, and the freshly read message m is discarded.
                        mes.oldID = m.oldID
                        mes.ID = m.ID
                        mes.Timestamp = m.Timestamp
                    End If
                Else
                    ' Records with no match among the held messages are appended as read.
                    all.Add(m)
                End If
            Next
        End Sub
    End Class

End Namespace
