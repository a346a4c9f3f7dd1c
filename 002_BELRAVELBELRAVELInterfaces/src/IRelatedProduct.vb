''' <summary>
''' Declares a related product link with a crawler URL and quantity bounds, where MinimumQty is
''' Int16 but MaximumQty is Int32.
''' </summary>
Public Interface IRelatedProduct

#Region "Properties"
    Property ID() As Integer
    Property CrawlerURL() As String
    Property MinimumQty() As Int16
    Property MaximumQty() As Int32

#End Region

End Interface
