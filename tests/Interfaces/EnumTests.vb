Imports BELRAVEL.BELRAVELInterfaces.Dealer

Public Class EnumTests
    <Fact>
    Public Sub PurposeValuesMatchTheWizardOptions()
        ' frmRequest compares optPurpose's "4" with enumPurpose.Tea
        Assert.Equal(4, CInt(enumPurpose.Tea))
        Assert.Equal(2, CInt(enumPurpose.Marketplace))
    End Sub

    <Fact>
    Public Sub StatusNamesOfOneStateShareTheirValue()
        ' ResearchSegment sets Saved, ResearchSegmentRuleList reads UpToDate; Zip sets LoadedChild, State writes Updated.
        Assert.Equal(eStatus.UpToDate, eStatus.Saved)
        Assert.Equal(eStatus.Updated, eStatus.LoadedChild)
        Assert.Equal(eStatus.IsNew, eStatus.Unsaved)
        Assert.NotEqual(eStatus.Unchanged, eStatus.Updated)
        Assert.Equal(CInt(eStatus.IsInvalid), CInt(eStatus.Loading))
    End Sub
End Class
