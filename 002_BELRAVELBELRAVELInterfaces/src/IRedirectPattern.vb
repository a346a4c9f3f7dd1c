''' <summary>
''' Declares a stored pattern string with an integer ID, held in an IRedirectPatternList.
''' </summary>
Public Interface IRedirectPattern

#Region "Properties"
    Property ID() As Integer
    Property Pattern() As String
#End Region

End Interface
