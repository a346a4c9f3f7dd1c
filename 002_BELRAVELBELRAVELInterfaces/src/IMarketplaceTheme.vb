' Defines a named theme with read-only HTML and CSS. It also defines a list contract whose only
' member creates a default theme.
Imports BELRAVEL

Public Interface IMarketplaceTheme
    Property ID() As Integer
Property Name() As String
ReadOnly Property RawHTML() As String
ReadOnly Property CSS() As String
End Interface

Public Interface IMarketplaceThemeList

    Function CreateDefaultTheme() As IMarketplaceTheme

End Interface
