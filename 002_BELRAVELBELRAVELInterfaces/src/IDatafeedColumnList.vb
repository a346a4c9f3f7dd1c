''' <summary>
''' Collection of IDatafeedColumn items indexed by integer ID and owned by an IDatafeedTemplate
''' through Parent.
''' </summary>
Public Interface IDatafeedColumnList

    Function Count() As Long
    ReadOnly Property Item(ByVal ID As Integer) As IDatafeedColumn
    Function GetList() As ArrayList
    Property Parent() As IDatafeedTemplate

End Interface
