''' <summary>
''' Recurring tasks assigned to one user, given as Parent.
''' </summary>
Public Interface IAssignedTaskList
    Function Count() As Long

    Default ReadOnly Property Item(ByVal id As Long) As IAssignedTask

    Property Parent() As IUser
    Function Load() As Boolean

    Function Delete(Task As IAssignedTask) As Boolean

    Function GetList() As System.Collections.ArrayList
    ''' <summary>
    ''' GetTodayList returns the tasks that fall on the current day.
    ''' </summary>
    Function GetTodayList() As System.Collections.ArrayList

    Function GetList(ByVal OmitStatus As eStatus) As System.Collections.ArrayList
    ReadOnly Property IsDirty() As Boolean
    ''' <summary>
    ''' A new task is built from the Template passed in.
    ''' </summary>
    Function NewTask(ByVal Template As IAssignedTask) As IAssignedTask
    ''' <summary>
    ''' SaveDefinition is a member separate from Save.
    ''' </summary>
    Function SaveDefinition() As Boolean

    Function Save() As Boolean
    ''' <summary>
    ''' ReadFrom takes no detail level, so anything written at any eDetailLevel must be readable
    ''' back without being told which one.
    ''' </summary>
    Sub WriteTo(ByVal bw As IO.BinaryWriter, ByVal DetailLevel As eDetailLevel)
    Sub ReadFrom(ByVal br As IO.BinaryReader)
End Interface

Public Interface IAssignedTask
    'We do not have version so Save action should always log user
    Inherits ISingleBase

    Property Parent() As IAssignedTaskList

    'Date when task started
    Property StartDate() As DateTime

    'Date when task must be completed
    Property CompleteDate() As DateTime
    ''' <summary>
    ''' A task can be assigned to several users.
    ''' </summary>
    Property Users() As IUserList

    ''' <summary>
    ''' Duration below is in seconds: 1800 is a 30-minute task. Each weekday flag pairs with
    ''' that day's Finish date.
    ''' </summary>
    Property ID() As Integer
    'Task description
    Property Description() As String
    'Task duration in sec
    Property Duration() As Integer

    'Monday Task
    Property MondayTask() As Boolean
    'Tuesday Task
    Property TuesdayTask() As Boolean
    'Wednesday Task
    Property WednesdayTask() As Boolean
    'Thursday Task
    Property ThursdayTask() As Boolean
    'Friday Task
    Property FridayTask() As Boolean
    'Saturday Task
    Property SaturdayTask() As Boolean
    'Sunday Task
    Property SundayTask() As Boolean
    'Todays Date if monday done
    Property MondayFinish() As DateTime
    'Todays Date if tuesday done
    Property TuesdayFinish() As DateTime
    'Todays Date if wednesday done
    Property WednesdayFinish() As DateTime
    'Todays Date if thursday done
    Property ThursdayFinsih() As DateTime
    'Todays Date if friday done
    Property FridayFinish() As DateTime
    'Todays Date if saturday done
    Property SaturdayFinish() As DateTime
    'Todays Date if sunday done
    Property SundayFinish() As DateTime
    'Todays Date if actual done
    Property DoneToday() As DateTime

    ''' <summary>
    ''' Fields must be read back in the order they were written.
    ''' </summary>
    Sub WriteTo(ByVal bw As IO.BinaryWriter, ByVal DetailLevel As eDetailLevel)
    Sub ReadFrom(ByVal br As IO.BinaryReader)
End Interface
