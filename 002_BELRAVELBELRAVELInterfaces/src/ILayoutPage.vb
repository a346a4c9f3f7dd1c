''' <summary>
''' A page layout that owns several templates with one of them active; Name is read-only and changed
''' through ChangeName, and the active template is changed through SetActiveTemplate.
''' </summary>
Public Interface ILayoutPage
    Inherits ISingleBaseValidator

    ReadOnly Property ID() As Integer
    ReadOnly Property Name() As String
    ReadOnly Property TabName() As String
    ReadOnly Property CustomPageType() As eLayoutPageType
    ''' <summary>
    ''' This property is overloaded: with no argument it returns all templates as an array, an
    ''' Integer picks one by ID, and a String picks one by name.
    ''' </summary>
    ReadOnly Property Templates() As ILayoutTemplate()
    ReadOnly Property Templates(ByVal ID As Integer) As ILayoutTemplate
    ReadOnly Property Templates(ByVal Name As String) As ILayoutTemplate
    ReadOnly Property ActiveTemplate() As ILayoutTemplate
    Property Parent() As ILayoutPageList

    ReadOnly Property IsCustomPage() As Boolean

    Sub SetActiveTemplate(ByVal Template As ILayoutTemplate)
    Sub ChangeName(ByVal NewName As String)
End Interface
