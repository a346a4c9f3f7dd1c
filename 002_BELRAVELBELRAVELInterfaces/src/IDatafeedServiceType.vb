''' <summary>
''' A named service type with an integer ID that owns an IDatafeedTemplateList.
''' </summary>
Public Interface IDatafeedServiceType

    Property ID() As Integer
    Property Name() As String
    Property Templates() As IDatafeedTemplateList

End Interface
