' Imports generic collections and ADO.NET data types and defines stored records of price queries
' run for a product. A history entry keys its queries by string and its per-application results by
' integer, and each query holds result rows with seller, price, title and URL. History, query and
' result each write themselves into a DataSet through FillDataSet. The history list loads, saves
' and returns the latest entry for a given product.
Imports System.Collections.Generic
Imports System.Data

Public Interface IProductSpyHistory
    Property ID() As Integer
    Property Time() As DateTime
    ReadOnly Property Queries() As Dictionary(Of String, IProductSpyQuery)
    ReadOnly Property Parts() As Dictionary(Of Integer, IProductSpyHistoryApp)
    Property ProdID() As Integer

    Property DeletedDate() As DateTime
    Property DeletedBy() As IUser

    Property ProductsCount() As Integer

    Function FillDataSet(ByVal ds As DataSet) As Boolean

    Function NewQuery(ByVal Key As String) As IProductSpyQuery

End Interface

Public Interface IProductSpyHistoryApp
    Property Parent() As IProductSpyHistory
    Property AppID() As Integer
    ReadOnly Property Products() As ArrayList
    ReadOnly Property Sellers() As ArrayList

    Property MinPrice() As Decimal
    Property MaxPrice() As Decimal
    Property AvgPrice() As Decimal
    ''' <summary>
    ''' Besides the minimum, maximum and average, each application records a SecondPrice.
    ''' </summary>
    Property SecondPrice() As Decimal
End Interface

Public Interface IProductSpyHistoryList

    ReadOnly Property ProductList() As IProductList
    Function Count() As Long
    Function GetList() As ArrayList
    Function GetLastForProduct(ByVal P As IProduct) As IProductSpyHistory
    Function Load() As Boolean
    Function Save() As Boolean
    Function LoadProductList() As IProductList

End Interface

Public Interface IProductSpyQuery
    Property ID() As Integer
    Property RuleID() As Integer
    Property AppID() As Integer

    ReadOnly Property Count() As Long

    ReadOnly Property Results() As ArrayList
    Function FillDataSet(ByVal ds As DataSet) As Boolean
    ''' <summary>
    ''' NewResult creates a result row for this query, matching NewQuery on the history.
    ''' </summary>
    Function NewResult() As IProductSpyResult

End Interface

Public Interface IProductSpyResult
    Property ID() As Integer
    Property FreeShipping() As Boolean
    Property Price() As Decimal
    Property Seller() As String
    Property Title() As String
    Property URL() As String

    Function FillDataSet(ByVal ds As DataSet) As Boolean
End Interface
