' One image attached through an IProductImageList to a product or one of its sub-objects. The
' bitmap goes in through the write-only Image and LocalImage properties and comes out through
' ServerImage and the ServerImageThumbnail overloads, so the object that was set cannot be read
' back. System.Drawing supplies Bitmap, Color, Size, Font and ContentAlignment.
Imports System.Drawing

Public Interface IProductImage
    Property ID() As Integer
    Property Name() As String
    Property Description() As String
    Property DisplayOrder() As Integer
    Property Parent() As IProductImageList
    Property IsImageDirty() As Boolean
    WriteOnly Property Image() As Bitmap
    WriteOnly Property LocalImage() As Bitmap
    Property URL() As String
    ReadOnly Property URLFilename() As String
    Property Filename() As String
    Function ResetLocalStatus(ByVal NewState As eStatus, ByVal Parent As IProductImageList) As Boolean
    Function ResetStatus(ByVal NewState As eStatus, ByVal Parent As IProductImageList) As Boolean
    Function Resize(ByVal MaxWidth As Double, ByVal MaxHeight As Double) As Boolean
    Property Size() As Integer
    ReadOnly Property ImageSize() As Double
    ReadOnly Property ImagePixelSize() As Size
    ReadOnly Property ServerImage() As Bitmap

    ''' <summary>
    ''' ServerImageThumbnail is the Default property, so img(150) returns a thumbnail for size 150;
    ''' the longer overloads add background and border Colors.
    ''' </summary>
    Default ReadOnly Property ServerImageThumbnail(ByVal Size As Integer) As Bitmap
    Default ReadOnly Property ServerImageThumbnail(ByVal Size As Integer, ByVal BackgroundColor As Color) As Bitmap
    Default ReadOnly Property ServerImageThumbnail(ByVal Size As Integer, ByVal BackgroundColor As Color, ByVal BorderColor As Color) As Bitmap

    Function Clone() As IProductImage
    Function Upload() As Boolean

    Property ImageFormat() As Imaging.ImageFormat
    ReadOnly Property ImageType() As eProductImageType
    Function OverlayTextToImage(ByVal OverlayText As String, ByVal OverlayFont As Font, ByVal OverlayColor As Color, ByVal AddAlpha As Boolean, ByVal AddShadow As Boolean, ByVal Position As ContentAlignment, ByVal PercentFill As Single) As Bitmap
    Function SetLocalParameters(ByVal ImagesFolder As String, ByVal StoreName As String) As Boolean
    Function Compare(ByVal Image As Image) As eImageCompareResult
    Property TempFilename() As String
    Function GetCachedDate() As Date
End Interface
