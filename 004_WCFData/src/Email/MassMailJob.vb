Imports BELRAVEL
Imports BELRAVEL.BELRAVELInterfaces

Namespace Email
    ''' <summary>
    ''' One mass-mail job of a mailbox, as MassMailJobList creates, finds and streams it.
    ''' </summary>
    Public Class MassMailJob
        Inherits SingleBase
        Implements IMassMailJob

        ''' <summary>
        ''' The key is the ID written as decimal text. The setter parses it back with CInt, so a
        ''' non-numeric key throws InvalidCastException, and "12.6" rounds to 13.
        ''' </summary>
        Public Overrides Property UniqueKey() As String Implements IMassMailJob.UniqueKey
            Get
                Return ID.ToString
            End Get
            Set(ByVal value As String)
                ID = CInt(value)
            End Set
        End Property

        Public Property ID As Integer Implements IMassMailJob.ID
        ''' <summary>
        ''' Only ID, Description, CreateDate and Status pass through WriteTo and ReadFrom. CreateBy
        ''' is not streamed, and ReadFrom takes Parent from its caller.
        ''' </summary>
        Public Property CreateBy As ISimpleUser Implements IMassMailJob.CreateBy
        Public Property Parent As IMassMailJobList Implements IMassMailJob.Parent
        Public Property Description As String Implements IMassMailJob.Description
        Public Property CreateDate As Date Implements IMassMailJob.CreateDate

        ''' <summary>
        ''' Layout: ID, description, creation date, then Status, read back in the same order.
        ''' </summary>
        Public Sub WriteTo(ByVal bw As System.IO.BinaryWriter, ByVal DetailLevel As eDetailLevel) Implements IMassMailJob.WriteTo
            bw.Write(ID)
            ' BinaryWriter.Write(String) throws on Nothing, so a missing description is written as
            ' an empty string. ReadFrom then gives back "" rather than Nothing.
            If String.IsNullOrEmpty(Description) Then bw.Write("") Else bw.Write(Description)
            ' ToBinary stores the date's Kind with its ticks, so FromBinary in ReadFrom restores a
            ' Utc or Unspecified date unchanged. A Local date comes back converted to the reading
            ' machine's time zone.
            bw.Write(CreateDate.ToBinary)
            ' Status goes out as a full Int32 here, whereas AssignedTask, Followup and
            ' FollowupFolder write it as a single byte, so the two layouts cannot read each other.
            bw.Write(CInt(Status))
        End Sub

        ''' <summary>
        ''' Fields are read strictly in WriteTo's order, with no markers or lengths between them, so
        ''' a change on one side must be made on the other. DetailLevel does not change this layout
        ''' and is not stored.
        ''' </summary>
        Public Sub ReadFrom(ByVal br As System.IO.BinaryReader, ByVal parent As IMassMailJobList) Implements IMassMailJob.ReadFrom
            ' Parent is taken from the argument, so the job belongs to the list that reads it.
            Me.Parent = parent
            ID = br.ReadInt32
            Description = br.ReadString
            CreateDate = Date.FromBinary(br.ReadInt64)
            ' CType does not check the number against eStatus's members, so an unknown value is
            ' kept as it is.
            Status = CType(br.ReadInt32, eStatus)
        End Sub

        ' Members nothing in the project calls.
        Public Property AccountCreator As IAccount Implements IMassMailJob.AccountCreator
        Public Property ApproveDate As Date Implements IMassMailJob.ApproveDate
        Public Property Subject As String Implements IMassMailJob.Subject
        Public Property StartDate As Date Implements IMassMailJob.StartDate
        Public Property EmailBody As String Implements IMassMailJob.EmailBody
        Public Property AddressList As ArrayList Implements IMassMailJob.AddressList

        Public Function AddressListText(ByVal Separator As String) As String Implements IMassMailJob.AddressListText
            Throw New NotSupportedException()
        End Function

        Public ReadOnly Property AddressListCount As Integer Implements IMassMailJob.AddressListCount
            Get
                Throw New NotSupportedException()
            End Get
        End Property

        Public ReadOnly Property ProceesedEntires As Integer Implements IMassMailJob.ProceesedEntires
            Get
                Throw New NotSupportedException()
            End Get
        End Property

        Public ReadOnly Property TotalEntries As Integer Implements IMassMailJob.TotalEntries
            Get
                Throw New NotSupportedException()
            End Get
        End Property

        Public ReadOnly Property StatusText As String Implements IMassMailJob.StatusText
            Get
                Throw New NotSupportedException()
            End Get
        End Property

        Public ReadOnly Property IsComplete As Boolean Implements IMassMailJob.IsComplete
            Get
                Throw New NotSupportedException()
            End Get
        End Property

        Public Function LoadEmailAddresses() As Boolean Implements IMassMailJob.LoadEmailAddresses
            Throw New NotSupportedException()
        End Function

        Public Function LoadEmailAddresses(ByVal Specials As Boolean, ByVal Newsletter As Boolean, ByVal WishList As Boolean) As Boolean Implements IMassMailJob.LoadEmailAddresses
            Throw New NotSupportedException()
        End Function

        Public Function LoadEmailAddresses(ByVal List() As String) As Boolean Implements IMassMailJob.LoadEmailAddresses
            Throw New NotSupportedException()
        End Function

        Public Function TakeoutDuplicates() As Boolean Implements IMassMailJob.TakeoutDuplicates
            Throw New NotSupportedException()
        End Function

        Public Function IsValidEmail(ByVal Email As String) As Boolean Implements IMassMailJob.IsValidEmail
            Throw New NotSupportedException()
        End Function

        Public Function NewMassMailJobItem() As IMassMailJobItem Implements IMassMailJob.NewMassMailJobItem
            Throw New NotSupportedException()
        End Function
    End Class
End Namespace
