Imports BELRAVEL
Imports BELRAVEL.BELRAVELInterfaces

Namespace Business.Accounts
    ''' <summary>
    ''' Fields every contact kind shares. Nothing in the project calls these members yet, so they are plain.
    ''' </summary>
    <Serializable()> _
    Public MustInherit Class ContactBase
        Inherits SingleBaseValidator
        Implements IContactBase

        ''' <summary>
        ''' ContactID and AccountID are plain Integers with no range check, and a new instance
        ''' starts with both at 0.
        ''' </summary>
        Public Property ContactID As Integer Implements IContactBase.ContactID
        Public Property Email As String Implements IContactBase.Email
        Public Property Prefix As String Implements IContactBase.Prefix
        Public Property FirstName As String Implements IContactBase.FirstName
        Public Property MiddleName As String Implements IContactBase.MiddleName
        Public Property LastName As String Implements IContactBase.LastName
        Public Property Suffix As String Implements IContactBase.Suffix
        ''' <summary>
        ''' Each of the three phone numbers and the fax number pairs with its own ICountry property
        ''' further down. Nothing in this class checks that a number and its country agree.
        ''' </summary>
        Public Property Phone1 As String Implements IContactBase.Phone1
        Public Property Phone2 As String Implements IContactBase.Phone2
        Public Property Phone3 As String Implements IContactBase.Phone3
        Public Property Fax As String Implements IContactBase.Fax
        ''' <summary>
        ''' Kept as given, like the other strings here. This class never reads it, and
        ''' PwdResetRequired is a separate flag that nothing here ties to it.
        ''' </summary>
        Public Property Password As String Implements IContactBase.Password
        Public Property PwdResetRequired As Boolean Implements IContactBase.PwdResetRequired
        Public Property Phone1Country As ICountry Implements IContactBase.Phone1Country
        Public Property Phone2Country As ICountry Implements IContactBase.Phone2Country
        Public Property Phone3Country As ICountry Implements IContactBase.Phone3Country
        Public Property FaxCountry As ICountry Implements IContactBase.FaxCountry
        ''' <summary>
        ''' No code in this class assigns this read-only auto-property, so it returns the enum's
        ''' zero value. The same holds for the touchpoint figures, lead type and last-touchpoint
        ''' date below, which read as 0, the zero enum value or DateTime.MinValue.
        ''' </summary>
        Public ReadOnly Property ContactType As eContactType Implements IContactBase.ContactType
        Public Property AccountID As Integer Implements IContactBase.AccountID
        ''' <summary>
        ''' Every call throws before returning anything, as do GetEmailCorrespondance, GetTickets
        ''' and LoadCallHistory. The date range passed to GetEmailCorrespondance is never read.
        ''' </summary>
        Public Function GetTouchpoints() As DataSet Implements IContactBase.GetTouchpoints
            Throw New NotSupportedException
        End Function
        Public ReadOnly Property Touchpoints As Integer Implements IContactBase.Touchpoints
        Public ReadOnly Property Engagement As Integer Implements IContactBase.Engagement
        Public ReadOnly Property ActiveResponderCount As Integer Implements IContactBase.ActiveResponderCount
        Public ReadOnly Property LeadType As eLeadType Implements IContactBase.LeadType
        Public ReadOnly Property LastTouchpointCampaignID As Integer Implements IContactBase.LastTouchpointCampaignID
        Public ReadOnly Property LastTouchpointDt As DateTime Implements IContactBase.LastTouchpointDt
        Public Function GetEmailCorrespondance(ByVal FromDt As Date, ByVal ToDt As Date) As DataTable Implements IContactBase.GetEmailCorrespondance
            Throw New NotSupportedException
        End Function
        Public Function GetTickets() As ITicketList Implements IContactBase.GetTickets
            Throw New NotSupportedException
        End Function
        Public Function LoadCallHistory() As Boolean Implements IContactBase.LoadCallHistory
            Throw New NotSupportedException
        End Function
        ''' <summary>
        ''' This is a settable auto-property. Because LoadCallHistory throws, the list only ever
        ''' holds what a caller assigns, and it is Nothing until then.
        ''' </summary>
        Public Property CallHistoryList As IAccountCallHistoryList Implements IContactBase.CallHistoryList
    End Class
End Namespace
