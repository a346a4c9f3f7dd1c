' Declares checks and two lookup lists, one for check categories and one for statuses. Each of the
' three list types indexes by a numeric id and by a string, creates and deletes items, and exposes
' IsDirty. ICheck links a check to its category, status, invoices, order and creating user, and
' its Parent points back to ICheckList.
Imports System.Data.SqlClient
Imports BELRAVEL.DBCommon.DBCommon
Public Interface ICheckCategoryList

    Function Count() As Long
    Function Delete(ByVal Status As ICheckCategory) As Boolean
    Default ReadOnly Property item(ByVal Name As String) As ICheckCategory
    Default ReadOnly Property item(ByVal Id As Long) As ICheckCategory

    ''' <summary>
    ''' This list declares Load but no Save, and the status list does the same. Only ICheckList
    ''' declares Save.
    ''' </summary>
    Function Load() As Boolean
    Function GetList() As ArrayList
    Function NewCategory() As ICheckCategory
    ReadOnly Property IsDirty() As Boolean
End Interface

Public Interface ICheckCategory
    Property ID() As Integer
    Property Name() As String
    Property Custom() As Boolean
    Property Parent() As ICheckCategoryList
    Function Clone() As ICheckCategory
End Interface

Public Interface ICheckStatusList

    Function Count() As Long
    Function Delete(ByVal Status As ICheckStatus) As Boolean
    Default ReadOnly Property item(ByVal Name As String) As ICheckStatus
    Default ReadOnly Property item(ByVal Id As Long) As ICheckStatus

    Function Load() As Boolean
    Function GetList() As ArrayList
    Function NewStatus() As ICheckStatus
    ReadOnly Property IsDirty() As Boolean
End Interface

Public Interface ICheckStatus
    Property ID() As Integer
    Property Name() As String
    Property Parent() As ICheckStatusList
    Function Clone() As ICheckStatus
End Interface

Public Interface ICheckList

    Function Count() As Long
    Function Delete(ByVal Status As ICheck) As Boolean
    Default ReadOnly Property item(ByVal Id As Long) As ICheck
    ''' <summary>
    ''' The string overload is keyed by a Number parameter of type String, while ICheck.Number is an
    ''' Integer, so callers pass the number as text.
    ''' </summary>
    Default ReadOnly Property item(ByVal Number As String) As ICheck

    ''' <summary>
    ''' The filtered Load takes seven positional arguments and returns a Boolean. The overload below
    ''' takes only CheckNumber and returns an ICheck directly.
    ''' </summary>
    Function Load(ByVal CheckRangeFrom As Integer, ByVal CheckRangeTo As Integer, ByVal DateFrom As Date, ByVal DateTo As Date, ByVal Category As ICheckCategory, ByVal Status As ICheckStatus, ByVal PONumber As Integer) As Boolean
    Function Load(ByVal CheckNumber As Integer) As ICheck
    Function GetList() As ArrayList
    Function NewCheck() As ICheck
    ReadOnly Property IsDirty() As Boolean
    Function Save() As Boolean
    ''' <summary>
    ''' BadChecks is a separate read-only ArrayList kept apart from GetList.
    ''' </summary>
    ReadOnly Property BadChecks() As ArrayList

End Interface

Public Interface ICheck
    Inherits ISingleBase

    Property ID() As Integer
    Property Notes() As String
    Property UpdatedDate() As Date
    Property CreatedBy() As IUser
    Property CreatedDate() As Date
    Property Category() As ICheckCategory
    Property CheckStatus() As ICheckStatus
    Property Invoices() As IInvoiceList
    Property Order() As IOrder
    Property Amount() As Double
    Property CheckDate() As Date
    Property Number() As Integer
    Property Parent() As ICheckList
    Property AttachedPayrollCount() As Integer
End Interface
