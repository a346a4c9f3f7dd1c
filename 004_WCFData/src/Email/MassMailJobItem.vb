' Holds one recipient of a mass mail job: the email address, the number of send attempts and the
' send date, with a link back to its job. The address doubles as UniqueKey and as the ToString
' text, and items sort by address. Its binary form is only address, attempt count and send date;
' unlike the folder and rule-condition formats it has no detail-level byte and no status, and the
' DetailLevel argument is not used.
Option Strict On
Imports BELRAVEL
Imports BELRAVEL.BELRAVELInterfaces

Namespace Email
    ''' <summary>
    ''' mass mail
    ''' </summary>
    Public Class MassMailJobItem
        Inherits SingleBase
        Implements IMassMailJobItem


#Region "Mass Mail Job Item"
        'For mass mail            
        Public Overrides Property UniqueKey() As String Implements IMassMailJobItem.UniqueKey
            Get
                Return EmailAddress
            End Get
            Set(value As String)
                ' EmailAddress already sets Modified, so this assignment only repeats it.
                EmailAddress = value
                Status = eStatus.Modified
            End Set
        End Property

        Public Overrides Function ToString() As String
            Return EmailAddress
        End Function

        Private _Address As String
        Public Property EmailAddress() As String Implements IMassMailJobItem.EmailAddress
            Get
                Return _Address
            End Get
            Set(ByVal value As String)
                _Address = value
                Status = eStatus.Modified
            End Set
        End Property

        Private _attempts As Integer
        Public Property SentAttempts() As Integer Implements IMassMailJobItem.SentAttempts
            Get
                Return _attempts
            End Get
            Set(ByVal value As Integer)
                _attempts = value
                Status = eStatus.Modified
            End Set
        End Property

        Private _SentDate As Date
        Public Property SentDate() As Date Implements IMassMailJobItem.SentDate
            Get
                Return _SentDate
            End Get
            Set(ByVal value As Date)
                _SentDate = value
                Status = eStatus.Modified
            End Set
        End Property

        Private _parent As IMassMailJob
        Public Property Parent() As IMassMailJob Implements IMassMailJobItem.Parent
            Get
                Return _parent
            End Get
            Set(ByVal value As IMassMailJob)
                _parent = value
            End Set
        End Property

        Public Function CompareTo(ByVal obj As Object) As Integer Implements System.IComparable.CompareTo
            If TypeOf obj Is MassMailJobItem Then
                Return [String].Compare(EmailAddress, DirectCast(obj, MassMailJobItem).EmailAddress)
            Else
                ' Anything that is not a job item is compared through its ToString, so an item can
                ' be compared directly with an address string; a null argument throws here.
                Return [String].Compare(EmailAddress, obj.ToString)
            End If
        End Function

        Public Sub WriteTo(ByVal bw As System.IO.BinaryWriter, ByVal DetailLevel As eDetailLevel) Implements IMassMailJobItem.WriteTo
            If String.IsNullOrEmpty(_Address) Then
                bw.Write("")
            Else
                bw.Write(_Address)
            End If
            bw.Write(_attempts)
            ' ToBinary packs the date and its Kind into one Int64, which ReadFrom restores with
            ' Date.FromBinary, so local and UTC dates survive the round trip.
            bw.Write(_SentDate.ToBinary)
        End Sub
        Public Sub ReadFrom(ByVal br As System.IO.BinaryReader, ByVal parent As IMassMailJob) Implements IMassMailJobItem.ReadFrom
            ' Fields and parent are assigned directly, so loading leaves the item's status
            ' untouched.
            _parent = parent
            _Address = br.ReadString
            _attempts = br.ReadInt32
            _SentDate = Date.FromBinary(br.ReadInt64)

        End Sub

#End Region

    End Class

End Namespace
