''' <summary>
''' Declares named text rules and a read-only list of them. The list has Load and GetList but no
''' Save, Delete or New members.
''' </summary>
Public Interface ILinkSearchRule

    Property Parent() As ILinkSearchRuleList
    Property ID() As Integer
    Property Name() As String
    Property Rule() As String

    ''' <summary>
    ''' Takes input text and returns a String, with Rule held as text on the same object.
    ''' </summary>
    Function SearchString(ByVal Text As String) As String
End Interface


Public Interface ILinkSearchRuleList

    Function Count() As Int64

    ReadOnly Property [Item](ByVal name As String) As ILinkSearchRule
    ReadOnly Property [Item](ByVal id As Int64) As ILinkSearchRule

    Function Load() As Boolean
    Function GetList() As ArrayList

End Interface
