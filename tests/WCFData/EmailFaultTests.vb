Imports WCFData.Email

Public Class EmailFaultTests
    <Fact>
    Public Sub ConditionTextNamesContainsAndLessThan()
        ' MailActionRuleList.CheckCondition runs this operator as "contains"; the text must say so.
        Dim c As New MailRuleCondition With {.ObjectType = eEmailObjectType.Subject, .ConditionalOperator = eEmailMarketingCondition.ContainsString, .ConditionalValue = "invoice"}
        ' The text takes the form "object type, operator text, [value]", and ContainsString is
        ' displayed as plain "Contains".
        Assert.Equal("Subject Contains [invoice]", c.ToString)
        c.ConditionalOperator = eEmailMarketingCondition.LessThan
        ' Multi-word operators are spaced out, so LessThan is displayed as "Less Than".
        Assert.Equal("Subject Less Than [invoice]", c.ToString)
    End Sub

    <Fact>
    Public Sub ReadFromAttachesRebuiltTagsAndFeedbackToTheirParent()
        Dim t As New EmailTemplate, t2 As New EmailTemplate, m As New Message, m2 As New Message
        t.Tags.Add("~n~", New EmailTag With {.Tag = "~n~"})
        t2.ReadFrom(Stream(Sub(w) t.WriteTo(w, eDetailLevel.Full)), Nothing)
        ' After ReadFrom, each rebuilt tag's Parent is the template that read it, not the one that
        ' wrote it.
        Assert.Same(t2, t2.GetTag("~n~").Parent)
        SetField(m, "_feedback", New ArrayList From {New Feedback With {.Question = New FeedbackQuestion}})
        m2.ReadFrom(Stream(Sub(w) m.WriteTo(w, eDetailLevel.Full)), Nothing)
        ' The feedback list is injected through reflection; once read back, each Feedback is
        ' reparented to the reading message.
        Assert.Same(m2, m2.Feedbacks(0).Parent)
    End Sub
End Class
