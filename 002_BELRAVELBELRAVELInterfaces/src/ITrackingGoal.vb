''' <summary>
''' A tracking goal bound to a provider and page, with eight string config slots and prefill choices
''' for the first six, plus Clone and a Default HTML member that takes any Object.
''' </summary>
Public Interface ITrackingGoal

    Property Parent() As ITrackingGoalList
    Property ID() As Integer
    Property Provider() As eTrackingGoalProvider
    Property Page() As eTrackingGoalPage
    Property Description() As String

    '--- Google Goals
    Property configVar1() As String
    Property configVar2() As String
    Property configVar3() As String
    Property configVar4() As String
    Property configVar5() As String
    Property configVar6() As String
    Property configVar7() As String
    Property configVar8() As String
    ''' <summary>
    ''' Only configVar1 to configVar6 have a Prefill counterpart; configVar7 and configVar8 do not.
    ''' </summary>
    Property configVar1Prefill() As eTrackingGoalPrefill
    Property configVar2Prefill() As eTrackingGoalPrefill
    Property configVar3Prefill() As eTrackingGoalPrefill
    Property configVar4Prefill() As eTrackingGoalPrefill
    Property configVar5Prefill() As eTrackingGoalPrefill
    Property configVar6Prefill() As eTrackingGoalPrefill
    '--- Google Goals

    '--- Bing Goal
    Default ReadOnly Property HTML(ByVal SupportObject As Object) As String
    '--- Bing Goal

    Function Clone() As ITrackingGoal
End Interface
