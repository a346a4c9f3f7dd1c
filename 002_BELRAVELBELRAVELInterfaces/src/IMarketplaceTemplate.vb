' A named marketplace template holding raw HTML. It can be validated against a given
' eMarketplaceService, saved under a file name and cloned.
Imports BELRAVEL.LegacyEnums

Public Interface IMarketplaceTemplate
    Inherits ISingleBase

    Property ID() As Integer
    Property Name() As String

    Function Validate(ByVal Service As eMarketplaceService) As Boolean
    Function Save(ByVal Filename As String) As Boolean

    Property RawHTML() As String

    Property isSystem() As Boolean

    Function Clone() As IMarketplaceTemplate

End Interface
