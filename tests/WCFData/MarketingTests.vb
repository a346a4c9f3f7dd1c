Imports WCFData.EmailMarketing

Public Class MarketingTests
    Private Shared Function Camp(list As ResearchCampaignList) As IResearchCampaign
        Dim c = list.NewCampaign
        list.GetList.Add(c)
        ' Import rows are tab-separated: domain, email, first name, last name, phone. Rows are
        ' split on CRLF and all get the date passed in.
        c.Websites.Import("a.com" & vbTab & "ann@a.com" & vbTab & "Ann" & vbTab & "Lee" & vbTab & "1" & vbCrLf & "b.com" & vbTab & "bob@b.com" & vbTab & "Bob" & vbTab & "Ray" & vbTab & "2", False, #1/1/2020#)
        ' A bare domain with no owner fields and a later date, which range-based Duplicate filters
        ' on.
        c.Websites.Import("c.com", False, #1/1/2021#)
        Return c
    End Function

    Private Shared Function Seg(c As IResearchCampaign, ParamArray rules() As Object) As IResearchSegment
        Dim s = c.Segments.NewSegment
        c.Segments.GetList.Add(s)
        ' Rules are given flat, four values per rule: column, condition, value, then the link to
        ' the next rule. A count that is not a multiple of four would index past the array.
        For i = 0 To rules.Length - 1 Step 4
            Dim r = s.Rules.NewRule
            r.ColumnID = rules(i) : r.Condition = rules(i + 1) : r.Value = rules(i + 2) : r.LogicalOperator = rules(i + 3)
            s.Rules.GetList.Add(r)
        Next
        Return s
    End Function

    Private Shared Function Urls(l As IEnumerable(Of IResearchWebsite)) As String
        ' URLs are sorted, so the assertions don't depend on list order.
        Return String.Join(",", l.Select(Function(w) w.URL).OrderBy(Function(u) u))
    End Function

    Private Shared Function Reload(c As IResearchCampaign) As IResearchCampaign
        Dim ms As New IO.MemoryStream
        ' The campaign is written at Full detail and read into a fresh campaign under the same
        ' parent, after rewinding.
        c.WriteTo(New IO.BinaryWriter(ms), eDetailLevel.Full)
        ms.Position = 0
        Dim n As New ResearchCampaign
        n.ReadFrom(New IO.BinaryReader(ms), c.Parent)
        Return n
    End Function

    <Fact>
    Public Sub RuleComparesNumbersDatesTextColoursAndLines()
        Dim w As New ResearchWebsite With {.URL = "shop.example.com", .ADSpending = 150, .CreateDate = #6/1/2020#, .HightLight = 3}
        w.Owner = New ResearchWebsiteOwner With {.FirstName = "Ann"}
        Dim r As New ResearchSegmentRule With {.ColumnID = 18, .Condition = eEmailMarketingCondition.GreaterThan, .Value = "99"}
        Assert.True(r.IsValidWebsite(w)) ' as text "150" < "99"
        r.ColumnID = 1 : r.Value = "2021-01-01"
        ' Column 1 is the create date, which is not after the value read as a date, so GreaterThan
        ' fails.
        Assert.False(r.IsValidWebsite(w))
        r.ColumnID = 5 : r.Condition = eEmailMarketingCondition.StartsWith : r.Value = "an"
        ' StartsWith on the first name ignores case.
        Assert.True(r.IsValidWebsite(w))
        r.Condition = eEmailMarketingCondition.HighlightedYellow
        ' The test expects highlight value 3 to satisfy HighlightedYellow but not HighlightedBlue.
        Assert.True(r.IsValidWebsite(w))
        r.Condition = eEmailMarketingCondition.HighlightedBlue
        Assert.False(r.IsValidWebsite(w))
        r.ColumnID = 2 : r.Condition = eEmailMarketingCondition.Contains : r.Value = "shop" & vbCrLf & "zzz"
        r.LogicalOperator = eEmailMarketingLogicalLinkType.AndLink
        ' A value of several lines is tested line by line: AndLink needs every line to match, and
        ' the second line fails.
        Assert.False(r.IsValidWebsite(w))
        r.LogicalOperator = eEmailMarketingLogicalLinkType.OrLink
        ' OrLink needs any one line, and the first matches.
        Assert.True(r.IsValidWebsite(w))
        r.Condition = eEmailMarketingCondition.LessThan : r.Value = "9"
        ' Column 2 is named "Website" in the text, and the operator is spaced out.
        Assert.EndsWith("Website Less Than [9]", r.ToString)
    End Sub

    <Fact>
    Public Sub RunRulesJoinsOrGroupsOfAndRulesAndSkipsTheBlackList()
        Dim c = Camp(New ResearchCampaignList)
        ' [Website contains "b"] OR [Website ends ".com" AND Phone not empty]
        Dim s = Seg(c, 2, eEmailMarketingCondition.Contains, "b", eEmailMarketingLogicalLinkType.AndLink,
                       2, eEmailMarketingCondition.EndsWith, ".com", eEmailMarketingLogicalLinkType.OrLink,
                       8, eEmailMarketingCondition.NotEmpty, "", eEmailMarketingLogicalLinkType.AndLink)
        ' The site containing "b" passes the first group, and the first site passes the second
        ' through its phone. The third site has no phone and no "b".
        Assert.Equal("a.com,b.com", Urls(s.Websites(True, True)))
        c.Segments.BlackListSegment.WebsiteIDs.Add(c.Websites.Item("b.com").ID)
        ' A site listed by ID in the Black List segment is left out of the results.
        Assert.Equal("a.com", Urls(s.Websites(True, True)))
    End Sub

    <Fact>
    Public Sub FullListRunSkipsThePrivateListAndNamesItsSource()
        Dim c = Camp(New ResearchCampaignList)
        Dim s = Seg(c, 2, eEmailMarketingCondition.EndsWith, ".com", eEmailMarketingLogicalLinkType.AndLink)
        s.Name = "Shops"
        c.Websites.Item("a.com").Owner.Email = "ann@whoisprivacy.net"
        ' The owner email at the privacy domain moves the first site into the Private List
        ' segment, so the full-list run leaves it out.
        Assert.Equal("b.com,c.com", Urls(s.Websites(True, True)))
        ' No source segment was given, so ToString names the source "Full List".
        Assert.Equal("Shops (2 domains / 2 emails) -> Full List", s.ToString)
        Dim p = c.Segments("Private List")
        Assert.Same(p, c.Segments.PrivateListSegment)
        Assert.Equal("a.com", Urls(p.Websites(True, True)))
    End Sub

    <Fact>
    Public Sub SavedWebsiteTakesTheServersID()
        Dim c = Camp(New ResearchCampaignList)
        Dim w = c.Websites.Item("c.com")
        ' The server reply carries the new ID 501 and, as OldID, the local temporary ID, which is
        ' how ReadFrom finds the local site.
        Dim reply As New ResearchWebsite With {.URL = w.URL, .Owner = w.Owner, .ID = 501, .OldID = w.ID}
        Dim ms As New IO.MemoryStream, bw As New IO.BinaryWriter(ms)
        ' The list read expects an Int32 count before the records.
        bw.Write(1) : reply.WriteTo(bw, eDetailLevel.Full)
        ms.Position = 0
        c.Websites.ReadFrom(New IO.BinaryReader(ms), c)
        ' The existing object keeps its identity, gets the server ID and is re-indexed under it,
        ' and no extra site is added.
        Assert.Equal(501, w.ID)
        Assert.Same(w, c.Websites.Item(501))
        Assert.Equal(3, c.Websites.Count)

        ' Websites read by name only have no URL: removing one, or the reply to deleting one, drops it.
        Dim named = Function(id As Integer, oldID As Integer) Stream(Sub(bwr)
                                                                           bwr.Write(1)
                                                                           Call New ResearchWebsite With {.ID = id, .OldID = oldID}.WriteTo(bwr, eDetailLevel.NameOnly)
                                                                       End Sub)
        c.Websites.ReadFrom(named(600, 0), c)
        c.Websites.ReadFrom(named(601, 0), c)
        c.Websites.Remove(c.Websites.Item(600))
        Assert.True(c.Websites.Delete(c.Websites.Item(601)))
        c.Websites.ReadFrom(named(602, 601), c)
        ' Trace: three sites, plus two read by name makes five. Remove drops 600, and the delete
        ' reply for 601 drops 601, leaving three.
        Assert.Equal(3, c.Websites.Count)
    End Sub

    <Fact>
    Public Sub SegmentCopiesOrMovesWebsitesFromAnother()
        Dim c = Camp(New ResearchCampaignList)
        Dim src = Seg(c, 2, eEmailMarketingCondition.Contains, ".", eEmailMarketingLogicalLinkType.AndLink)
        ' "Contains ." matches all three imported sites.
        Assert.Equal(3, src.Websites(True, True).Count)
        Dim b = c.Websites.Item("b.com").ID
        Dim copy = Seg(c, 2, eEmailMarketingCondition.StartsWith, "b", eEmailMarketingLogicalLinkType.AndLink)
        ' Given a source segment, the rules run over that segment's sites only. With the second
        ' argument False the matches stay in the source.
        Assert.Equal("b.com", Urls(copy.Websites(True, False, src)))
        Assert.Contains(b, src.WebsiteIDs)
        Dim move = Seg(c, 2, eEmailMarketingCondition.StartsWith, "b", eEmailMarketingLogicalLinkType.AndLink)
        Assert.Equal("b.com", Urls(move.Websites(True, True, src)))
        ' With the second argument True the matched IDs leave the source, and LastSourceID records
        ' which segment they came from.
        Assert.DoesNotContain(b, src.WebsiteIDs)
        Assert.Equal(src.ID, move.LastSourceID)
    End Sub

    <Fact>
    Public Sub NewCampaignStartsWithBlackAndPrivateLists()
        Dim c = New ResearchCampaignList().NewCampaign
        ' A new campaign gets the temporary ID -1.
        Assert.Equal(-1, c.ID)
        ' Every new campaign starts with the Black List and Private List segments.
        Assert.Equal(2, c.Segments.Count)
        Assert.Equal("Black List", c.Segments.BlackListSegment.Name)
        Dim p = c.Segments("Private List")
        Assert.True(p.IsPrivateList)
        ' The Private List comes with twelve preset rules; the last one is checked by column,
        ' condition, link and value.
        Assert.Equal(12, p.Rules.Count)
        Dim r = CType(p.Rules.GetList(11), IResearchSegmentRule)
        Assert.Equal({7, eEmailMarketingCondition.ConditionContains, eEmailMarketingLogicalLinkType.LogicalOR, "1and1"}, {r.ColumnID, r.Condition, r.LogicalOperator, r.Value})
    End Sub

    <Fact>
    Public Sub ImportReadsTabSeparatedRowsOncePerDomain()
        Dim c = Camp(New ResearchCampaignList)
        ' A full URL is cut down to its domain and matched case-insensitively, so it duplicates an
        ' existing site and is skipped. The line without a valid domain is dropped.
        c.Websites.Import("http://B.com/x" & vbCrLf & "bad url" & vbCrLf & "d.com", False)
        Assert.Equal("a.com,b.com,c.com,d.com", Urls(c.Websites.GetList))
        Dim a = c.Websites.Item("a.com").Owner
        Assert.Equal({"ann@a.com", "Ann", "Lee", "1"}, {a.Email, a.FirstName, a.LastName, a.Phone})
        ' There is one owner per imported site, four in all, since the repeated domain added none.
        Assert.Equal(4, c.Owners.Count)
        c.Websites.Import("e.com", True)
        ' The lookup ignores case.
        Assert.True(c.Websites.IsWebsiteExists("E.com"))
    End Sub

    <Fact>
    Public Sub GlobalUniqueImportSkipsDomainsOfOtherCampaigns()
        Dim list As New ResearchCampaignList
        Dim a = Camp(list)
        Dim b = list.NewCampaign
        list.GetList.Add(b)
        b.Websites.Import("a.com" & vbCrLf & "d.com", True)
        ' With the second argument True, domains that another campaign in the same list already
        ' holds are skipped.
        Assert.Equal("d.com", Urls(b.Websites.GetList))
    End Sub

    <Fact>
    Public Sub SegmentsAndCampaignsDuplicateAndClone()
        Dim c = Camp(New ResearchCampaignList)
        Seg(c, 2, eEmailMarketingCondition.Contains, "b", eEmailMarketingLogicalLinkType.AndLink).Name = "Leads"
        Dim dup = c.Duplicate(#1/1/2019#, #6/1/2020#) ' its segments never ran
        ' The date range takes only sites created within it, so the later import is left out.
        Assert.Equal("a.com,b.com", Urls(dup.Websites.GetList))
        ' OldID keeps the source campaign's ID. The built-in segments, with their twelve private
        ' rules, come along with "Leads".
        Assert.Equal({c.ID, 3, 3, 12}, {dup.OldID, dup.Segments.Count, dup.Owners.Count, dup.Segments("Private List").Rules.Count})
        Assert.Equal("Ann", dup.Websites.Item("a.com").Owner.FirstName)
        Dim n = Reload(c) ' a loaded segment holds its website list, which Duplicate carries over
        Dim s = n.Segments("Leads")
        Dim k = s.Clone
        ' The clone's name gets " copy" added and its single rule is copied.
        Assert.Equal({"Leads copy", "1"}, {k.Name, CStr(k.Rules.Count)})
        Assert.NotEqual(s.ID, k.ID)
        ' The clone gets a new ID and is marked Copied.
        Assert.Equal(eStatus.Copied, k.Status)
        Dim d = s.Duplicate(n.Segments)
        ' Duplicate into a segment list records the original's ID as OldID and keeps its rules.
        Assert.Equal({s.ID, 1}, {d.OldID, d.Rules.Count})
    End Sub

    <Fact>
    Public Sub CampaignRoundTripKeepsWebsitesOwnersSegmentsAndRules()
        Dim c = Camp(New ResearchCampaignList)
        c.Name = "Spring" : c.runSegmentRules = True
        c.Websites.Item("a.com").Owner.HouseVAlue = 250000
        ' The stored WebsiteIDs are set by hand, so the reloaded segment can be checked without
        ' running its rules.
        Seg(c, 2, eEmailMarketingCondition.Contains, "b", eEmailMarketingLogicalLinkType.AndLink).WebsiteIDs.Add(c.Websites.Item("b.com").ID)
        Dim n = Reload(c)
        ' Both the campaign name and the run-rules flag survive the reload.
        Assert.Equal({"Spring", "True"}, {n.Name, CStr(n.runSegmentRules)})
        Assert.Equal("a.com,b.com,c.com", Urls(n.Websites.GetList))
        Assert.Equal(250000.0, n.Websites.Item("a.com").Owner.HouseVAlue)
        ' Index 2 is the first segment after the two built-in ones.
        Dim s = CType(n.Segments.GetList(2), IResearchSegment)
        ' Passing False, False returns the stored website list without running the rules.
        Assert.Equal("b.com", Urls(s.Websites(False, False)))
        Dim r = CType(s.Rules.GetList(0), IResearchSegmentRule)
        Assert.Equal({"b", "True"}, {r.Value, CStr(r.Condition = eEmailMarketingCondition.Contains)})
        ' Rules read at Full detail come back fully loaded.
        Assert.Equal(eState.Full, r.LoadState)
    End Sub
End Class
