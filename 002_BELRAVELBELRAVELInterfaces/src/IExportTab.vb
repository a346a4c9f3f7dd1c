''' <summary>
''' A single export call that takes a file name and a separator and returns a String result.
''' </summary>
Public Interface IExportTab
    Function FullProductsExport(ByVal fileName As String, ByVal separator As String) As String
End Interface
