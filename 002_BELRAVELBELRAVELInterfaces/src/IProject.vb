' Declares a tracked project with a type, stage, status, priority, deadline and contract setting.
' It owns notes, contracts and tickets, each reachable as a list or by ID, and NewNote and
' NewContract create notes and contracts. Save, Refresh, RefreshActivityLog and
' RefreshFollowupCount are the explicit save and reload calls, and IsDirty is read-only. Per-user
' locking goes through LockProjectForUser, UnlockProjectForUser and the read-only UserLock.
Imports System.Data
''' <summary>
''' Inherits ISingleBaseValidator only. Unlike the product items it is not IComparable, so sorting
''' projects needs a separate comparer.
''' </summary>
Public Interface IProject
    Inherits ISingleBaseValidator

#Region "Properties"
    Property ID() As Integer
    Property Type() As IProjectType
    Property Stage() As IProjectStage
    Property Name() As String
    Property Description() As String
    Property ProjectStatus() As eProjectStatus
    Property Priority() As Integer
    Property Deadline() As DateTime
    Property UpdateBy() As IUser
    Property UpdateDate() As DateTime
    Property CreateDate() As DateTime
    Property State() As eProjectState
    ''' <summary>
    ''' onContract is typed as eSetFlag and can be set, while IsOnContract is a read-only Boolean.
    ''' </summary>
    Property onContract() As eSetFlag
    Property StatusUpdate() As eProjectUpdateSatus
    ReadOnly Property LastStatusUpdate() As DateTime

    ReadOnly Property IsOnContract() As Boolean

    Property AttachedAccount() As IAccount
    Property AttachedContact() As IContact

    Function Notes() As List(Of IProjectNote)
    Function Note(ByVal ID As Integer) As IProjectNote
    Function StatusNote() As String
    Function StatusNoteTitle() As String
    ''' <summary>
    ''' This overload takes a UserID, next to the parameterless form of the same title.
    ''' </summary>
    Function StatusNoteTitle(ByVal UserID As Int32) As String
    Function NewNote() As IProjectNote

    Function Contracts() As List(Of IProjectContract)
    Function Contract(ByVal ID As Integer) As IProjectContract
    Function NewContract() As IProjectContract
    Function NewContract(ByVal CopyFrom As IProjectContract) As IProjectContract

    Function Tickets() As List(Of ITicket)
    Function Ticket(ByVal ID As Integer) As ITicket

    Function Save() As Boolean

    ReadOnly Property IsDirty() As Boolean

    ReadOnly Property ServiceBoardCount() As Integer
    ReadOnly Property OpenTicketsCount() As Integer
    ReadOnly Property ClosedTicketsCount() As Integer
    ReadOnly Property ContractBudget() As Double
    ReadOnly Property ActivityLog() As DataTable

    ReadOnly Property LastActivity() As DateTime
    ReadOnly Property LastDeadline() As DateTime

    ReadOnly Property StageProgress() As Int32

    Function RefreshActivityLog() As DataTable

    Function LockProjectForUser(ByVal User As IUser) As Boolean
    Function UnlockProjectForUser(ByVal User As IUser) As Boolean
    ReadOnly Property UserLock() As IUserLock

    ReadOnly Property Followups() As IFollowupList
    ReadOnly Property FollowupsCount() As Integer
    ReadOnly Property FollowupCompleteCount() As Integer
    Sub RefreshFollowupCount()

    Function Refresh() As Boolean
#End Region

End Interface
