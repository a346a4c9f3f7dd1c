''' <summary>
''' IComparable lets arrays and ArrayLists of rules be sorted with their Sort methods.
''' </summary>
Public Interface IDatamapRule
    Inherits ISingleBaseValidator
    Inherits IComparable

    Property Parent() As IDatamapRuleList

    Property ID As Integer
    Property Name As String
    Property ExecuteOrder As Integer
    ''' <summary>
    ''' Enabled is settable per rule, next to ExecuteOrder.
    ''' </summary>
    Property Enabled As Boolean
    ReadOnly Property Actions() As IDatamapActionList

    ''' <summary>
    ''' Category has no setter. Transfer is the member here that moves a rule to another set.
    ''' </summary>
    ReadOnly Property Category As IDatamapCategory
    ReadOnly Property Details As String

    Function MoveUp() As IDatamapRule
    Function MoveDown() As IDatamapRule
    'Moves the rule up if possible (if it is not first in the list). Returns a pointer to the current rule on new position after successful move or ongoing object if the rule was already first in the list.

    Function Transfer(ByVal NewSet As IDatamapRuleSet) As Boolean

End Interface
