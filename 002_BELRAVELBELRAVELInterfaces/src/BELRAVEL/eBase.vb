Namespace Global.BELRAVEL
    ' Enums the interfaces name; no member of them is used beyond None (0).
    Public Enum e404RedirectURLType
        ''' <summary>
        ''' Zero is the default value of every enum type, so a field of any of these enums reads as
        ''' None until it is assigned.
        ''' </summary>
        None = 0
    End Enum
    Public Enum eAccountCCId
        None = 0
    End Enum
    Public Enum eAccountChargeHistoryType
        None = 0
    End Enum
    Public Enum eAccountCreditType
        None = 0
    End Enum
    Public Enum eAccountDebitType
        None = 0
    End Enum
    Public Enum eAccountNetTerms
        None = 0
    End Enum
    Public Enum eAccountType
        None = 0
    End Enum
    Public Enum eAccountWDType
        None = 0
    End Enum
    Public Enum eAffiliateSetting
        None = 0
    End Enum
    Public Enum eAlignment
        None = 0
    End Enum
    Public Enum eAPSArticleType
        None = 0
    End Enum
    Public Enum eArticleVehicleSearch
        None = 0
    End Enum
    Public Enum eAuctionTitleVehicle
        None = 0
    End Enum
    Public Enum eAuditType
        None = 0
    End Enum
    Public Enum eBackOfficeMenu
        None = 0
    End Enum
    Public Enum eBackOfficeMEnuType
        None = 0
    End Enum
    Public Enum eBackOfficePayrollType
        None = 0
    End Enum
    Public Enum eBackOfficeReportType
        None = 0
    End Enum
    Public Enum eBackOfficeSupplierType
        None = 0
    End Enum
    Public Enum eBlackListType
        None = 0
    End Enum
    Public Enum eBlogPurpose
        None = 0
    End Enum
    Public Enum eBlogType
        None = 0
    End Enum
    Public Enum eBrowser
        None = 0
    End Enum
    Public Enum eCallStatus
        None = 0
    End Enum
    Public Enum eContactType
        None = 0
    End Enum
    Public Enum eCostRelation
        None = 0
    End Enum
    Public Enum eCreditCardCharge
        None = 0
    End Enum
    Public Enum eCreditCardGateways
        None = 0
    End Enum
    Public Enum eDataColumnLookup
        None = 0
    End Enum
    Public Enum eDataMapActionType
        None = 0
    End Enum
    Public Enum eItemSourceType
        None = 0
    End Enum
    Public Enum eReportKey
        None = 0
    End Enum

    ''' <summary>
    ''' eBase has no members of its own and only hosts eBrandRule, so code must write the enum as
    ''' eBase.eBrandRule.
    ''' </summary>
    Public Class eBase
        ''' <summary>
        ''' The values are explicit and run from 0 to 2. ListOfBrands is 0, so an unassigned
        ''' eBrandRule variable holds ListOfBrands.
        ''' </summary>
        Public Enum eBrandRule
            ListOfBrands = 0
            ''' <summary>
            ''' For example, CType(1, eBase.eBrandRule) gives Strip2Makes. An integer outside 0 to 2
            ''' still casts, but it matches no named member.
            ''' </summary>
            Strip2Makes = 1
            LeaveAsIs = 2
        End Enum
    End Class
End Namespace
