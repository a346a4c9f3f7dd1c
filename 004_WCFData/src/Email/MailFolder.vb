' Represents a mail folder as a validatable business object holding an ID, a previous ID, a name,
' a message count and a child list of folder actions, and round-trips them through a binary
' stream. WriteTo and ReadFrom must stay in lockstep: a detail-level byte, the two IDs, the name,
' the count, the action list only when the level is not Header, and finally the status as an
' Int32. ReadFrom assigns fields directly, so the status read last is the one the object keeps.
' CompareTo orders folders by name.
Imports System
Imports System.Runtime
Imports System.IO
Imports System.Collections.Generic
Imports System.Data.Sql
Imports BELRAVEL
Imports BELRAVEL.BELRAVELInterfaces
Imports WCFData.Email


Namespace Email
    <Serializable()> _
    Public Class MailFolder
        Inherits SingleBaseValidator
        Implements IMailFolder


        Public Sub New()
            _action = New FolderActionList
        End Sub

        ''' <summary>
        ''' The key is the ID as text; the setter converts with CInt, so a non-numeric key throws,
        ''' and "12" sets ID to 12 without marking the folder modified.
        ''' </summary>
        Public Overrides Property UniqueKey() As String Implements IMailFolder.UniqueKey
            Get
                Return ID.ToString
            End Get
            Set(value As String)
                Me.ID = CInt(value)
            End Set
        End Property

#Region "object declaration"
        'child collection
        Private _action As FolderActionList

        'object property
        Private _id As Integer
        Private _name As String
        Private _parent As IMailFolderList
        Private _cnt As Integer
        Private _isMessagesLoaded As Boolean
#End Region


#Region "property list"
        Public ReadOnly Property Actions() As BELRAVELInterfaces.IFolderActionList Implements IMailFolder.Actions
            Get
                Return _action

            End Get
        End Property

        Public Property ID() As Integer Implements IMailFolder.ID
            Get
                Return _id
            End Get
            Set(ByVal value As Integer)
                _id = value
            End Set
        End Property

        ''' <summary>
        ''' A change to an action alone still makes the folder dirty, because the action list's own
        ''' flag is checked after the base state.
        ''' </summary>
        Public Overrides ReadOnly Property IsDirty() As Boolean
            Get
                If MyBase.IsDirty Then Return True

                If _action IsNot Nothing Then
                    If _action.IsDirty Then Return True
                End If
                Return False
            End Get
        End Property

        Public Property Name() As String Implements IMailFolder.Name
            Get
                Return _name
            End Get
            Set(ByVal value As String)
                _name = value
                ' Only Name marks the folder modified; the ID, OldID and Parent setters leave the
                ' status alone.
                Status = eStatus.Modified
            End Set
        End Property

        Public Property Parent() As BELRAVELInterfaces.IMailFolderList Implements IMailFolder.Parent
            Get
                Return _parent
            End Get
            Set(ByVal value As BELRAVELInterfaces.IMailFolderList)
                _parent = value
            End Set
        End Property

        Public Overrides Function Validate() As Boolean

            Errors.Clear()
            Warnings.Clear()

            If Name Is Nothing OrElse Name.Trim = "" Then
                Errors.Add(New ValidationError("Mailbox Name is required"))
            End If
            ' Warnings are cleared above and never added here, so only a missing or blank name
            ' such as "   " makes validation fail.
            If Errors.Count > 0 OrElse Warnings.Count > 0 Then
                _isValidated = False
                Return False
            End If
            _isValidated = True
            Return True

        End Function

        Public Sub WriteTo(ByVal bw As System.IO.BinaryWriter, ByVal DetailLevel As eDetailLevel) Implements IMailFolder.WriteTo
            bw.Write(CByte(DetailLevel))
            bw.Write(_id)
            bw.Write(_oldID)

            ' A null or empty name is written as an empty string so ReadString always finds an
            ' entry and the fields after it stay aligned.
            If String.IsNullOrEmpty(_name) Then
                bw.Write("")
            Else
                bw.Write(_name)
            End If
            bw.Write(_cnt)
            If _action Is Nothing Then
                _action = New FolderActionList
            End If


            ' Header level leaves out the action list; ReadFrom decides from the level byte
            ' written here rather than from a caller's value, so both sides agree on whether
            ' actions follow.
            If DetailLevel <> eDetailLevel.Header Then
                _action.WriteTo(bw, DetailLevel)
            End If

            bw.Write(CInt(Status))
        End Sub

        Public Sub ReadFrom(ByVal br As System.IO.BinaryReader, ByVal parent As BELRAVELInterfaces.IMailFolderList) Implements BELRAVELInterfaces.IMailFolder.ReadFrom
            Dim DetailLevel As eDetailLevel = CType(br.ReadByte, eDetailLevel)
            _id = br.ReadInt32
            _oldID = br.ReadInt32
            _name = br.ReadString
            _cnt = br.ReadInt32
            _isMessagesLoaded = False
            If DetailLevel <> eDetailLevel.Header Then
                If _action Is Nothing Then
                    _action = New FolderActionList
                Else
                    ' When the existing list is reused it is emptied first, so actions from an
                    ' earlier read are not kept alongside the new ones.
                    _action.GetList.Clear()
                End If
                _action.ReadFrom(br, Me)
            End If
            ' Read last and assigned through Status, this replaces any earlier status and restores
            ' the one that was written.
            Status = CType(br.ReadInt32, eStatus)

        End Sub


#Region "Sort interface"
        Public Function CompareTo(ByVal obj As Object) As Integer Implements System.IComparable.CompareTo
            Return [String].Compare(Name, DirectCast(obj, IMailFolder).Name)

        End Function

#End Region

#End Region



        Private _oldID As Integer
        Public Property OldID() As Integer Implements IMailFolder.OldID
            Get
                Return _oldID
            End Get
            Set(ByVal value As Integer)
                _oldID = value
            End Set
        End Property

        Public ReadOnly Property MessageCount As Integer Implements IMailFolder.MessageCount
            Get
                Return _cnt
            End Get
        End Property
        Public Property isMessagesLoaded As Boolean Implements IMailFolder.isMessagesLoaded
            Get
                Return _isMessagesLoaded
            End Get
            Set(value As Boolean)
                _isMessagesLoaded = value
            End Set
        End Property

    End Class

End Namespace
