' Holds the actions attached to a mail folder and provides lookup by ID or email address, soft
' deletion, a dirty check, creation of new actions with negative IDs, and binary round-tripping.
' The owning folder is kept in _parent, which is excluded from both binary and XML serialization,
' so it must be restored through Parent or ReadFrom. ReadFrom sets the parent first, then reads an
' Int32 count and one record per action; WriteTo writes the same layout.
Imports BELRAVEL
Imports BELRAVEL.BELRAVELInterfaces
Imports System.Data.SqlClient
Imports System.Xml.Serialization
Imports System.IO

Namespace Email
  <Serializable()> _
  Public Class FolderActionList
    Implements BELRAVEL.BELRAVELInterfaces.IFolderActionList

#Region "  Member variables  "
    ' ===============================================================
    Protected all As New ArrayList()
    ''' <summary>
    ''' Not serialized, so after deserialization this is Nothing until Parent is set or ReadFrom
    ''' runs.
    ''' </summary>
    <NonSerialized(), XmlIgnore()> _
    Protected _parent As IMailFolder
#End Region

#Region "  Properties  "
    ' ===============================================================

#End Region

#Region "  Methods   "
    ' ===============================================================
#End Region

#Region "  Interface implementations  "
    ' ===============================================================

    Public Function Count() As Long Implements IFolderActionList.Count
      Return all.Count
    End Function
    ''' <summary>
    ''' Marks the action Deleted through its SingleBase status without removing it from the list and
    ''' always returns True; an object that does not derive from SingleBase makes DirectCast throw.
    ''' </summary>
    Public Function Delete(ByVal Action As IFolderAction) As Boolean Implements IFolderActionList.Delete
      DirectCast(Action, SingleBase).Status = eStatus.Deleted
      Return True
    End Function
    Public Function GetList() As System.Collections.ArrayList Implements IFolderActionList.GetList
      Return all
    End Function
    ReadOnly Property IsDirty() As Boolean Implements IFolderActionList.IsDirty
      Get
        For Each item As IFolderAction In all
          If item.IsDirty Then
            Return True
          End If
        Next
        Return False
      End Get
    End Property
    Public ReadOnly Property Item(ByVal id As Long) As BELRAVEL.BELRAVELInterfaces.IFolderAction Implements BELRAVEL.BELRAVELInterfaces.IFolderActionList.Item
      Get
        For Each action As IFolderAction In all
          If action.ID = id Then Return action
        Next
        Return Nothing
      End Get
    End Property
    ''' <summary>
    ''' Returns the first action whose EmailAddress equals the argument under VB string equality, or
    ''' Nothing if none does.
    ''' </summary>
    Public ReadOnly Property Item(ByVal Email As String) As BELRAVEL.BELRAVELInterfaces.IFolderAction Implements BELRAVEL.BELRAVELInterfaces.IFolderActionList.Item
      Get
        For Each action As IFolderAction In all
          If action.EmailAddress = Email Then Return action
        Next
        Return Nothing
      End Get
    End Property
    ''' <summary>
    ''' The new action points back to this list and gets the next negative ID, but it is not added
    ''' to the list.
    ''' </summary>
    Public Overridable Function NewAction() As BELRAVEL.BELRAVELInterfaces.IFolderAction Implements BELRAVEL.BELRAVELInterfaces.IFolderActionList.NewAction
      Dim item As New FolderAction()
      item.Parent = Me
      item.ID = GetNewID()
      Return item
    End Function
    ''' <summary>
    ''' Takes the smallest current ID, capped at zero, and subtracts one: IDs 4 and -2 give -3, and
    ''' no actions give -1.
    ''' </summary>
    Protected Function GetNewID() As Integer
      Dim newID As Int32 = 0
      For Each item As IFolderAction In GetList()
        If item.ID < newID Then
          newID = item.ID
        End If
      Next
      newID = newID - 1
      Return newID
    End Function
    Property Parent() As IMailFolder Implements IFolderActionList.Parent
      Get
        Return _parent
      End Get
      Set(ByVal value As IMailFolder)
        _parent = value
      End Set
    End Property
    ''' <summary>
    ''' DirtyOnly writes only actions that report IsDirty, and the count covers just those; other
    ''' levels write the whole list.
    ''' </summary>
    Public Sub WriteTo(ByVal bw As System.IO.BinaryWriter, ByVal DetailLevel As BELRAVEL.eDetailLevel) Implements IFolderActionList.WriteTo
      Dim lSave As New ArrayList
      If DetailLevel = eDetailLevel.DirtyOnly Then
        For Each item As IFolderAction In all
          If item.IsDirty Then
            lSave.Add(item)
          End If
        Next
      Else
        lSave = all
      End If
      bw.Write(lSave.Count)
      For Each item As IFolderAction In lSave
        item.WriteTo(bw, DetailLevel)
      Next
    End Sub
    ''' <summary>
    ''' The parent is stored before the loop so it is already set when each action reads itself; new
    ''' entries are appended to any existing ones.
    ''' </summary>
    Public Sub ReadFrom(ByVal br As System.IO.BinaryReader, ByVal parent As IMailFolder) Implements IFolderActionList.ReadFrom
      _parent = parent
      Dim count As Integer = br.ReadInt32
      For i As Integer = 0 To count - 1
        Dim item As IFolderAction = NewAction()
        item.ReadFrom(br, Me)
        all.Add(item)
      Next
    End Sub

#End Region

  End Class
End Namespace
