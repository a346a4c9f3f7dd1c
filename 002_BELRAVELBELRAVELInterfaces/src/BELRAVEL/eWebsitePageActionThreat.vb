' Page-action threat kinds. None is 0 and each later member counts up by one, ending at PageJump =
' 20, so they are plain values, not combinable flags.
Imports BELRAVEL.BELRAVELInterfaces
Namespace Global.BELRAVEL
    Public Enum eWebsitePageActionThreat
        None = 0
        ContactSpam
        NoMouseMovement
        OldBrowser
        VeryOldBrowser
        NoBrowser
        OffenderIP
        RandomClicks
        FailedRegistration
        OffenderReferer
        PageSkipping
        Country
        DuplicateIP
        DuplicateIPGroup
        OddVisitTime
        VeryShortPageviewDuration
        ShortPageviewDuration
        SuspiciousMouseMovement
        MouseJump
        BotBrowsingBehavior
        PageJump
    End Enum
End Namespace
