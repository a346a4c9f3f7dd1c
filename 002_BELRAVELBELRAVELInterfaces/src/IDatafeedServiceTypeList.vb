''' <summary>
''' Loadable collection of service types keyed by ID. GetTemplate returns an IDatafeedTemplate
''' directly from an integer ID.
''' </summary>
Public Interface IDatafeedServiceTypeList

    Function Count() As Long
    ReadOnly Property Item(ByVal ID As Integer) As IDatafeedServiceType
    Function GetList() As ArrayList
    Function Load() As Boolean
    Function GetTemplate(ByVal ID As Integer) As IDatafeedTemplate

End Interface
