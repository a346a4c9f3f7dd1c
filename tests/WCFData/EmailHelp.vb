Imports System.IO
Imports System.Reflection
Imports System.Runtime.Remoting.Proxies
Imports WCFData.Email

''' <summary>
''' Setup for the Email tests: fields the first commit fills only from the server stream, and the
''' message list a client or server subclass supplies (the base NewMessage returns Nothing).
''' </summary>
Friend Module EmailHelp
    Sub SetField(o As Object, name As String, value As Object)
        Dim t = o.GetType()
        Do While t.GetField(name, BindingFlags.NonPublic Or BindingFlags.Instance) Is Nothing
            t = t.BaseType
        Loop
        t.GetField(name, BindingFlags.NonPublic Or BindingFlags.Instance).SetValue(o, value)
    End Sub

    Function Msg(type As eMailMessageType, subject As String, Optional created As Date = Nothing) As Message
        Dim m As New Message With {.Subject = subject, .CreateDate = created}
        SetField(m, "_type", type)
        Return m
    End Function

    ''' <summary>A mailbox with one thread holding the messages.</summary>
    Function Box(ParamArray msgs() As Message) As Mailbox
        Dim b As New Mailbox
        b.Threads = New TestThreadList With {.Parent = b}
        Dim t = b.Threads.NewMessageThread()
        b.Threads.GetList.Add(t)
        For Each m In msgs
            m.Parent = t.Messages
            t.Messages.GetList.Add(m)
        Next
        Return b
    End Function

    Function Subjects(msgs As IEnumerable) As String
        Return String.Join(",", msgs.Cast(Of IMessage).Select(Function(m) m.Subject))
    End Function

    ''' <summary>Writes with w, then returns a reader over what was written.</summary>
    Function Stream(w As Action(Of BinaryWriter)) As BinaryReader
        Dim ms As New MemoryStream
        w(New BinaryWriter(ms))
        ms.Position = 0
        Return New BinaryReader(ms)
    End Function

    ''' <summary>An object of interface T whose members all return defaults.</summary>
    Function Fake(Of T)() As T
        Return CType(New FakeProxy(GetType(T)).GetTransparentProxy(), T)
    End Function

    Private Class FakeProxy
        Inherits RealProxy
        Sub New(t As Type)
            MyBase.New(t)
        End Sub
        Public Overrides Function Invoke(m As Runtime.Remoting.Messaging.IMessage) As Runtime.Remoting.Messaging.IMessage
            Return New Runtime.Remoting.Messaging.ReturnMessage(Nothing, Nothing, 0, Nothing, CType(m, Runtime.Remoting.Messaging.IMethodCallMessage))
        End Function
    End Class
End Module

Public Class TestMessageList
    Inherits MessageList
    Public Overrides Function NewMessage(Type As eMailMessageType, OriginalMessage As IMessage) As IMessage
        Return New Message With {.Parent = Me}
    End Function
End Class

Public Class TestThreadList
    Inherits MessageThreadList
    Public Overrides Function NewMessageThread() As IMessageThread
        Dim t = MyBase.NewMessageThread()
        t.Messages = New TestMessageList With {.Parent = t}
        Return t
    End Function
End Class
