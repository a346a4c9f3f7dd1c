Imports System.IO
Imports BELRAVEL

Namespace Email
	''' <summary>
	''' An email attachment held in memory as a byte array. It is written to and read from a binary
	''' stream along with its ID, name, download path and status.
	''' </summary>
	Public Class MessageAttachment
		Inherits SingleBase
        Implements BELRAVEL.BELRAVELInterfaces.IMessageAttachment

#Region " Properties "

		''' <summary>
		''' Reads and writes the same _id field as ID, so setting either key changes the other.
		''' </summary>
		Public Overrides Property UniqueKey() As String
			Get
				Return _id
			End Get
			Set(ByVal val As String)
				_id = val
			End Set
		End Property

		Private _attachment As Byte()
		Public Property Content() As Byte() Implements BELRAVEL.BELRAVELInterfaces.IMessageAttachment.Content
			Get
				Return _attachment
			End Get
			Set(ByVal value As Byte())
				_attachment = value
			End Set
		End Property

		Private _id As String
		Public Property ID() As String Implements BELRAVEL.BELRAVELInterfaces.IMessageAttachment.ID
			Get
				Return _id
			End Get
			Set(ByVal value As String)
				_id = value
			End Set
		End Property

		Private _name As String
		Public Property Name() As String Implements BELRAVEL.BELRAVELInterfaces.IMessageAttachment.Name
			Get
				Return _name
			End Get
			Set(ByVal value As String)
				_name = value
			End Set
		End Property

		Private _downloadPath As String
		Public Property DownloadPath() As String Implements BELRAVEL.BELRAVELInterfaces.IMessageAttachment.DownloadPath
			Get
				Return _downloadPath
			End Get
			Set(ByVal value As String)
				_downloadPath = value
			End Set
		End Property

		Private _parent As BELRAVEL.BELRAVELInterfaces.IMessage
		Public Property Parent() As BELRAVEL.BELRAVELInterfaces.IMessage Implements BELRAVEL.BELRAVELInterfaces.IMessageAttachment.Parent
			Get
				Return _parent
			End Get
			Set(ByVal value As BELRAVEL.BELRAVELInterfaces.IMessage)
				_parent = value
			End Set
		End Property
#End Region

#Region " Methods "

        ''' <summary>
        ''' Writes fields in the exact order ReadFrom reads them: detail byte, ID, name, optional
        ''' length-prefixed content, download path, then status as Int32. Any change here must be
        ''' mirrored there.
        ''' </summary>
        Public Sub WriteTo(ByVal bw As BinaryWriter, ByVal DetailLevel As BELRAVEL.eDetailLevel) Implements BELRAVEL.BELRAVELInterfaces.IMessageAttachment.WriteTo
            bw.Write(CType(DetailLevel, Byte))

            ' BinaryWriter.Write(String) rejects Nothing, so a null or empty string is written as
            ' an empty string and reads back as empty rather than Nothing.
            If String.IsNullOrEmpty(_id) Then
                bw.Write("")
            Else
                bw.Write(_id)
            End If

            If String.IsNullOrEmpty(_name) Then
                bw.Write("")
            Else
                bw.Write(_name)
            End If

            ' Content is sent only at Complete or Minimum detail, and other levels omit both
            ' length and bytes. For example, a 3-byte attachment is written as Int32 3 followed by
            ' the 3 bytes.
            If DetailLevel = eDetailLevel.Complete OrElse DetailLevel = eDetailLevel.Minimum Then
                If _attachment Is Nothing Then
                    ' The literal 0 is an Integer, so this writes a four-byte zero length that
                    ' matches ReadInt32 on the other side.
                    bw.Write(0)
                Else
                    bw.Write(_attachment.Length)
                    bw.Write(_attachment)
                End If
            End If

            If String.IsNullOrEmpty(_downloadPath) Then
                bw.Write("")
            Else
                bw.Write(_downloadPath)
            End If
            bw.Write(CInt(Me.Status))
        End Sub

        Public Sub ReadFrom(ByVal br As BinaryReader, ByVal parent As BELRAVEL.BELRAVELInterfaces.IMessage) Implements BELRAVEL.BELRAVELInterfaces.IMessageAttachment.ReadFrom
            Dim dl As eDetailLevel
            ' The parent comes from the caller, not from the stream.
            _parent = parent

            dl = br.ReadByte()
            _id = br.ReadString()
            _name = br.ReadString()

            If dl = eDetailLevel.Complete OrElse dl = eDetailLevel.Minimum Then
                Dim l As Integer = br.ReadInt32()
                ' A nonzero length converts to True. A zero length leaves _attachment holding
                ' whatever it held before the call.
                If l Then
                    _attachment = br.ReadBytes(l)
                End If
            End If

            _downloadPath = br.ReadString()
            ' Status is the last field written, so it is read last.
            Me.Status = CType(br.ReadInt32(), eStatus)
        End Sub
#End Region

	End Class
End Namespace
