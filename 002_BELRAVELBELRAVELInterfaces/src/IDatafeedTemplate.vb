''' <summary>
''' Format description for a feed: server URL, URL parameters, column and row delimiter strings, the
''' owning service type ID, and an IDatafeedColumnList.
''' </summary>
Public Interface IDatafeedTemplate
    Inherits ISingleBase

    Property ID As Integer
    Property Name As String
    Property serverURL As String
    Property columnDelimiter As String
    Property rowDelimiter As String
    Property ServiceTypeID As Integer
    Property urlParameters As String
    ReadOnly Property allowMarketplaceFields As Boolean
    Property Columns As IDatafeedColumnList

End Interface
