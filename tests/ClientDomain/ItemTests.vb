Imports ClientDomain
Imports ClientDomain.Business.Accounts
Imports ClientDomain.Business.Marketplace
Imports ClientDomain.Business.Orders

Public Class ClientItemTests
    <Fact>
    Public Sub EditsMarkItemsAndLoadsLeaveThemUnchanged()
        ' ID changes leave the status Unchanged, while Price moves it to Edited. Account's ThemeID
        ' setter gives Modified instead, and a template built from a feeder record starts
        ' Unchanged until Name is edited.
        Dim g As New GiftCard(1, "Card", 10)
        Assert.Equal(eStatus.Unchanged, g.Status)
        g.ID = 2
        Assert.Equal(eStatus.Unchanged, g.Status)
        g.Price = 5
        Assert.Equal(eStatus.Edited, g.Status)
        Dim a As New Account
        a.ThemeID = 0
        Assert.Equal(eStatus.Modified, a.Status)
        Dim t As New MarketplaceTemplate(New feederService.MarketplaceTemplate With {.Name = "T"})
        Assert.Equal(eStatus.Unchanged, t.Status)
        t.Name = "Mine"
        Assert.Equal(eStatus.Edited, t.Status)
    End Sub

    <Fact>
    Public Sub FeederRecordsConvertBothWays()
        ' Three fields are compared as one string array. Name and DependantOrderCount are carried
        ' into the order record, with status Unchanged.
        Dim g = New GiftCard(New feederService.GiftCard With {.ID = 7, .Name = "Gold", .DependantOrderCount = 3}).ConvertToOrderFeeder()
        Assert.Equal({"Gold", "3", "Unchanged"}, {g.Name, g.DependantOrderCount.ToString, g.Status.ToString})
        Dim s = New MarketplaceSupplier(New feederService.MarketplaceSupplier With {.SupplierId = 9, .Status = eStatus.Deleted}).ConvertToFeeder()
        Assert.Equal(9, s.SupplierId)
        Assert.Equal(eStatus.Deleted, s.Status)
        Dim t = New MarketplaceTemplate(New feederService.MarketplaceTemplate With {.ID = 2, .RawHTML = "<p/>"}).ConvertToFeeder()
        Assert.Equal("<p/>", t.RawHTML)
        Assert.Equal(eStatus.Unchanged, t.Status)
        ' A row built from two text columns is expected to turn a DBNull id into 0 and the text
        ' "12" into the number 12.
        Dim dt As New DataTable
        dt.Columns.Add("id") : dt.Columns.Add("SupplierId")
        Dim r = New MarketplaceSupplier(dt.Rows.Add(DBNull.Value, "12"))
        Assert.Equal({0, 12}, {r.Id, r.SupplierId})
        Assert.Equal(eStatus.Unchanged, r.Status)
    End Sub
End Class
