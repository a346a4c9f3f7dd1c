''' <summary>
''' One HTML template split into tagged sections, looked up by ID or tag name; Clone has an overload
''' whose StructureOnly flag decides how much is copied.
''' </summary>
Public Interface ILayoutTemplate
    Inherits ISingleBase

    ReadOnly Property ID() As Integer
    ReadOnly Property Name() As String
    ReadOnly Property RawHTML() As String
    ReadOnly Property Sections() As ILayoutSection()
    ReadOnly Property Sections(ByVal ID As Integer) As ILayoutSection
    ReadOnly Property Sections(ByVal TagName As String) As ILayoutSection

    ReadOnly Property IsActive() As Boolean
    Property Parent() As ILayoutPage

    Function Clone() As ILayoutTemplate
    Function Clone(ByVal StructureOnly As Boolean) As ILayoutTemplate
End Interface
