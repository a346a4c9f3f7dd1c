''' <summary>
''' Collection of IDatafeedTemplate items that can be counted, listed, and looked up by integer ID.
''' </summary>
Public Interface IDatafeedTemplateList

    Function Count() As Long
    ReadOnly Property Item(ByVal ID As Integer) As IDatafeedTemplate
    Function GetList() As ArrayList

End Interface
