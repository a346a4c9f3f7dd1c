Namespace Email

    ''' <summary>
    ''' The fields Message.Data.vb uses but does not declare.
    ''' </summary>
    Partial Public Class Message

        ''' <summary>
        ''' Row version for update testing. WriteTo writes it with no length prefix and ReadFrom reads
        ''' back 8 bytes, so a new message starts with 8 zero bytes.
        ''' </summary>
        Private _timestamp As Byte() = New Byte(7) {}

        ''' <summary>
        ''' Set when the raw header or body (mHeader, mBody) is replaced.
        ''' </summary>
        Public MessageDataModified As Boolean

    End Class

End Namespace
