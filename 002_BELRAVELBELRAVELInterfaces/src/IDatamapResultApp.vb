''' <summary>
''' One application row within an IDatamapResultProduct, exposing its columns both as an ArrayList
''' and as an IDatamapColumnList, along with a part number and a combined value string. It holds its
''' own images, which can be listed with or without similar results. FindColumn returns an
''' IDatamapColumn for a given column.
''' </summary>
Public Interface IDatamapResultApp

    ReadOnly Property Columns() As ArrayList
    ReadOnly Property ColumnList() As IDatamapColumnList
    ReadOnly Property PartNumber() As String

    Property Parent() As IDatamapResultProduct
    Property ID() As Integer

    Function Clone() As IDatamapResultApp

    ReadOnly Property CombinedValues As String


    ReadOnly Property AvailableImages(ByVal IncludeSimilarResult As Boolean) As IDatamapImage()
    ReadOnly Property SelectedImages() As IDatamapImage()

    ReadOnly Property AllImages(ByVal IncludeSimilarResult As Boolean) As IDatamapImage()
    Function ImageByName(ByVal Name As String) As IDatamapImage

    Sub AddImage(ByVal NewImage As IDatamapImage)
    Sub ClearImages()
    Sub RemoveImage(ByVal Image As IDatamapImage)

    Function FindColumn(ByVal Column As IDatamapColumn) As IDatamapColumn

End Interface
