''' <summary>
''' Extra theme image with its file name, target size, strict-size flags, a locally held image and a
''' read-only server-side image.
''' </summary>
Public Interface IThemeImage
	Property ID() As Integer
	Property Parent() As IThemeImageList
	Property Name() As String
	Property ImageName() As String
	Property ImageWidth() As Integer
	Property ImageHeight() As Integer
	Property StrictWidth() As Boolean
	Property StrictHeight() As Boolean
	Property LocalImage() As System.Drawing.Image
	ReadOnly Property ServerImage() As System.Drawing.Image
End Interface
