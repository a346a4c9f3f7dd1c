''' <summary>
''' Account entry used in IDiscount.DependancyAccounts, with ID, name and company.
''' </summary>
Public Interface IDiscountAccount

    Property ID() As Integer
    Property Name() As String
    Property Company() As String

End Interface
