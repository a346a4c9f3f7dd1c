''' <summary>
''' One column of a feed template, carrying ID, OldID and two names, and linked to its
''' IDatafeedColumnList.
''' </summary>
Public Interface IDatafeedColumn
    Inherits ISingleBase

    Property Parent As IDatafeedColumnList
    Property ID As Integer
    Property OldID As Integer
    Property Name As String
    Property belravelName As String

End Interface
