''' <summary>
''' Declares account search and creation. GetAccounts returns one IAccount, not a list, from
''' company, email, last name, street, city and zip, all passed as strings.
''' </summary>
Public Interface IAccountMgr
    Function GetAccounts(ByVal Company As String, ByVal Email As String, ByVal LastName As String, ByVal Street As String, ByVal City As String, ByVal Zip As String) As IAccount
    ''' <summary>
    ''' Takes exactly the arguments of CreateAccount with createUserID inserted second. A positional
    ''' call moved from CreateAccount to this method must therefore shift every later argument by
    ''' one. For example, WebsiteID is the second argument there and the third here; named arguments
    ''' avoid the shift.
    ''' </summary>
    Function CreateAccountByUser(ByVal Title As String, ByVal createUserID As Integer, ByVal WebsiteID As Integer, ByVal Email As String, ByVal FirstName As String, ByVal LastName As String, ByVal Phone1 As String, ByVal Phone2 As String, ByVal fax As String, ByVal Active As Boolean, ByVal Password As String, ByVal MonthlyEmail As Boolean, ByVal SpecialsEmail As Boolean, ByVal Company As String, ByVal TaxID As String, ByVal BusResellerID As String, ByVal Website As String, ByVal ViewOnly As Boolean, ByVal RefferredBy As Integer, ByVal MentorID As Integer, ByVal FraudTrust As eAccountType, ByVal AffiliateApprovedBy As Integer, ByVal cod As Boolean, ByVal cos As Boolean) As IAccount
    Function CreateAccount(ByVal Title As String, ByVal WebsiteID As Integer, ByVal Email As String, ByVal FirstName As String, ByVal LastName As String, ByVal Phone1 As String, ByVal Phone2 As String, ByVal fax As String, ByVal Active As Boolean, ByVal Password As String, ByVal MonthlyEmail As Boolean, ByVal SpecialsEmail As Boolean, ByVal Company As String, ByVal TaxID As String, ByVal BusResellerID As String, ByVal Website As String, ByVal ViewOnly As Boolean, ByVal RefferredBy As Integer, ByVal MentorID As Integer, ByVal FraudTrust As eAccountType, ByVal AffiliateApprovedBy As Integer, ByVal cod As Boolean, ByVal cos As Boolean) As IAccount
End Interface
