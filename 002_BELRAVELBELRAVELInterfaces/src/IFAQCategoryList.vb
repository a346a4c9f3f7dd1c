''' <summary>
''' Create the new category object
''' Get the category by ID or Name
''' Load/Save the all categories
''' </summary>
Public Interface IFAQCategoryList
    ''' <summary>
    ''' Declared as a settable Property, not a Function, so the whole list can be replaced by
    ''' assignment.
    ''' </summary>
    Property GetList() As ArrayList

    ''' <summary>
    ''' Determine the saved status
    ''' </summary>
    ''' <value>
    ''' True - Some changes not saved
    ''' False - All changes saved
    ''' </value>
    ''' <returns>boolean</returns>
    ReadOnly Property IsDirty As Boolean

    Function NewCategory() As IFAQCategory
    ''' <summary>
    ''' This parameterless Load sits beside the flagged overload below.
    ''' </summary>
    Function Load() As Boolean
    ''' <summary>
    ''' Load the categories with the questions or without the questions and answers
    ''' </summary>
    ''' <param name="ExcludeEmptyCategories">Exclude or Include the empty categories</param>
    ''' <returns>boolean</returns>
    Function Load(ByVal ExcludeEmptyCategories As Boolean) As Boolean
    Function Save() As Boolean

    ''' <summary>
    ''' Lookup here takes only an Integer ID.
    ''' </summary>
    ReadOnly Property Item(ByVal ID As Integer) As IFAQCategory
End Interface
