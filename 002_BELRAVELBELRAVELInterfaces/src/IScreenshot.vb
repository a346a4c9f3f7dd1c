''' <summary>
''' Declares a dated bitmap owned by an IUser that can be compared through IComparable and written
''' to or read back from a binary stream, with ReadFrom receiving the parent.
''' </summary>
Public Interface IScreenshot
    Inherits IComparable

    ReadOnly Property CreateDate() As Date
    ReadOnly Property Image() As Bitmap
    ReadOnly Property IsImageLoaded() As Boolean

    Property Parent() As IUser
    Overloads Sub WriteTo(ByVal bw As System.IO.BinaryWriter, ByVal DetailLevel As eDetailLevel)
    Overloads Sub ReadFrom(ByVal br As System.IO.BinaryReader, ByVal parent As IUser)
End Interface
