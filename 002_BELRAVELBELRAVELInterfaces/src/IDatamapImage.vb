''' <summary>
''' An image attached to a result app, with name, size, Drawing.Size dimensions, source path,
''' selection and similar-result flags, a Bitmap, a unique key and a local file.
''' </summary>
Public Interface IDatamapImage

    Property Name() As String

    Property Size() As Integer
    Property Dimensions() As Drawing.Size

    Property SourcePath() As String

    Property Selected() As Boolean
    Property IsSimiarResult() As Boolean

    ReadOnly Property Image() As System.Drawing.Bitmap

    Property Parent() As IDatamapResultApp

    ReadOnly Property UniqueKey() As String
    ReadOnly Property LocalFile() As String

End Interface
