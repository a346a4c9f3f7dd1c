' Holds one screenshot: its creation time, image name and bitmap, plus the owning user. WriteTo
' puts the detail level first, so ReadFrom can tell from the stream alone whether JPEG image bytes
' follow. The bitmap and parent are marked NonSerialized and XmlIgnore, so only this hand-written
' binary format carries the image. CompareTo orders screenshots by creation time.
Imports BELRAVEL

Namespace Users

    <Serializable()> _
    Public Class Screenshot
        Implements BELRAVELInterfaces.IScreenshot

        Protected _createDate As Date
        Protected _imageName As String
        ''' <summary>
        ''' Starts as Nothing and is only set by ReadFrom in this class; IsImageLoaded reports
        ''' whether it has been set.
        ''' </summary>
        <NonSerialized(), Xml.Serialization.XmlIgnore()> Protected _image As Drawing.Bitmap = Nothing
        <NonSerialized(), Xml.Serialization.XmlIgnore()> Protected _parent As BELRAVELInterfaces.IUser

        ' Implements BELRAVELInterfaces.IScreenshot.CreateDate
        Public ReadOnly Property CreateDate() As Date Implements BELRAVELInterfaces.IScreenshot.CreateDate
            Get
                Return _createDate
            End Get
        End Property

        ' Implements BELRAVELInterfaces.IScreenshot.Image
        Public Overridable ReadOnly Property Image() As Drawing.Bitmap Implements BELRAVELInterfaces.IScreenshot.Image
            Get
                ' In this class the property returns Nothing even after ReadFrom has filled
                ' _image.
                Return Nothing
            End Get
        End Property

        ' Implements BELRAVELInterfaces.IScreenshot.Parent
        Public Property Parent() As BELRAVELInterfaces.IUser Implements BELRAVELInterfaces.IScreenshot.Parent
            Get
                Return _parent
            End Get
            Set(ByVal Value As BELRAVELInterfaces.IUser)
                _parent = Value
            End Set
        End Property

        ' Implements BELRAVELInterfaces.IScreenshot.CaptureScreen
        Public Overridable Function CaptureScreen() As Byte()
            Return Nothing
        End Function

        Public Function CompareTo(ByVal obj As Object) As Int32 Implements System.IComparable.CompareTo
            ' Throws InvalidCastException if obj is not a Screenshot, and NullReferenceException
            ' if it is Nothing.
            Return CreateDate.CompareTo(CType(obj, Screenshot).CreateDate)
        End Function


        Public Sub WriteTo(ByVal bw As System.IO.BinaryWriter, ByVal DetailLevel As eDetailLevel) Implements BELRAVELInterfaces.IScreenshot.WriteTo
            ' The stream layout is: detail-level byte, creation time as an Int64 from ToBinary
            ' (which keeps the DateTime Kind), the name string, then for any level other than
            ' NamesOnly an Int32 length followed by that many JPEG bytes.
            bw.Write(CByte(DetailLevel))
            bw.Write(_createDate.ToBinary())

            ' BinaryWriter.Write(String) throws on Nothing, so a missing name is written as an
            ' empty string and reads back as "" rather than Nothing.
            If String.IsNullOrEmpty(_imageName) Then
                bw.Write("")
            Else
                bw.Write(_imageName)
            End If


            'write the bytearray for the image
            If (DetailLevel <> eDetailLevel.NamesOnly) Then
                Dim bytes() As Byte
                Dim ms As New System.IO.MemoryStream
                ' _image must be set whenever the detail level is not NamesOnly, otherwise this
                ' line throws NullReferenceException. Each write re-encodes the bitmap as JPEG,
                ' which is lossy.
                _image.Save(ms, Drawing.Imaging.ImageFormat.Jpeg)
                bytes = ms.ToArray
                bw.Write(bytes.Length)
                bw.Write(bytes, 0, bytes.Length)

            End If
        End Sub

        Public Sub ReadFrom(ByVal br As System.IO.BinaryReader, ByVal parent As BELRAVELInterfaces.IUser) Implements BELRAVELInterfaces.IScreenshot.ReadFrom
            _parent = parent
            ' The detail level is taken from the stream rather than supplied by the caller, so the
            ' reader follows whatever the writer chose.
            Dim dl As eDetailLevel = CType(br.ReadByte, eDetailLevel)
            _createDate = DateTime.FromBinary(CType(br.ReadInt64(), Int64))
            _imageName = br.ReadString
            If (dl <> eDetailLevel.NamesOnly) Then 'load image as well
                Dim bytes() As Byte
                Dim length As Integer = br.ReadInt32
                bytes = br.ReadBytes(length)
                ' The MemoryStream is left open because GDI+ needs the source stream for as long
                ' as a bitmap loaded from it is in use. If the stream ended early, ReadBytes
                ' returns fewer bytes and FromStream is likely to fail.
                Dim ms As New System.IO.MemoryStream(bytes)
                Me._image = CType(Drawing.Image.FromStream(ms), Drawing.Bitmap)

            End If
        End Sub

        Public ReadOnly Property IsImageLoaded() As Boolean Implements BELRAVELInterfaces.IScreenshot.IsImageLoaded
            Get
                ' True only once a bitmap is held, for example after a ReadFrom at a level other
                ' than NamesOnly.
                Return Not _image Is Nothing
            End Get
        End Property

    End Class

End Namespace
