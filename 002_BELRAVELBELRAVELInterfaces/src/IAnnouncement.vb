''' <summary>
''' Declares announcements and their per-user list. Both write themselves to a BinaryWriter at a
''' chosen detail level and rebuild from a BinaryReader. An announcement's ReadFrom receives the
''' list it belongs to, and the list's ReadFrom receives its owning user, so that parent must
''' already exist when reading starts.
''' </summary>
Public Interface IAnnouncement
    Inherits ISingleBase
    Inherits IComparable

    Property ID() As Integer
    Property Title() As String
    Property Message() As String
    Property CreateDt() As Date
    Property ViewDt() As Date
    Property CreatedBy() As IUser
    Property Parent() As IAnnouncementList
    ReadOnly Property HTMLText() As String

    Sub WriteTo(ByVal bw As IO.BinaryWriter, ByVal DetailLevel As eDetailLevel)
    Sub ReadFrom(ByVal br As IO.BinaryReader, ByVal parent As IAnnouncementList)

End Interface

Public Interface IAnnouncementList
    Function Count() As Long

    Default ReadOnly Property Item(ByVal Title As String) As IAnnouncement
    Default ReadOnly Property Item(ByVal id As Long) As IAnnouncement
    ReadOnly Property ParentUser() As IUser
    Function Save() As Boolean
    Function GetList() As System.Collections.ArrayList
    ReadOnly Property IsDirty() As Boolean
    Sub WriteTo(ByVal bw As IO.BinaryWriter, ByVal DetailLevel As eDetailLevel)
    Sub ReadFrom(ByVal br As IO.BinaryReader, ByVal parent As IUser)

End Interface
