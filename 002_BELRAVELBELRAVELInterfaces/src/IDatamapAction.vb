''' <summary>
''' IComparable lets arrays and ArrayLists of actions be sorted with their Sort methods.
''' </summary>
Public Interface IDatamapAction
    Inherits ISingleBaseValidator
    Inherits IComparable

    Property Parent() As IDatamapActionList

    Property ID As Integer
    Property ExecuteOrder As Integer

    Property Column As IDatamapColumn
    Property Type As eDataMapActionType

    ''' <summary>
    ''' Three free-text conditions are stored as plain Strings.
    ''' </summary>
    Property Condition1 As String
    Property Condition2 As String
    Property Condition3 As String

    Property AffectedColumn As IDatamapColumn
    Property TargetColumn As IDatamapColumn

    ''' <summary>
    ''' The flag is Boolean and settable per action.
    ''' </summary>
    Property ForPreviouslyAffectedRowsOnly As Boolean  'Perform action only on rows affected in previous rules

    ReadOnly Property Details As String

    Sub Reset()

    ''' <summary>
    ''' Returns an IDatamapAction, so callers can carry on with the object handed back.
    ''' </summary>
    Function MoveUp() As IDatamapAction
    Function MoveDown() As IDatamapAction
    'Moves the action down if possible (if it is not last in the list). Returns a pointer to the current action on new position after successful move or ongoing object if the action was already last in the list.

    Function Clone() As IDatamapAction

    ''' <summary>
    ''' Moves the action to another rule and reports the outcome as a Boolean.
    ''' </summary>
    Function Transfer(NewRule As IDatamapRule) As Boolean

End Interface
