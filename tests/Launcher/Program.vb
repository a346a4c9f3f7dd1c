''' <summary>The test assembly run as a program: "decline" plays the wizard's recover offer to its end in a process of
''' its own (see WizardFormTests.DeclineTheRecoverOffer).</summary>
Module Program
    Function Main(ByVal Args() As String) As Integer
        If Args.Length = 1 AndAlso Args(0) = "decline" Then Return WizardFormTests.DeclineTheRecoverOffer()
        Return 2
    End Function
End Module
