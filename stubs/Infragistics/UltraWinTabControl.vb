' Stand-in for the Infragistics controls, written from this program's calls (namespace Infragistics.Win.UltraWinTabControl):
' a tab control without a tab strip whose pages are switched in code.
Namespace Win.UltraWinTabControl

    Public Enum UltraTabControlStyle
        [Default]
        Office2007Ribbon
    End Enum

    ''' <summary>Shows the selected tab's page over its whole area and hides the others. The shared controls move
    ''' onto whichever page is shown, so they appear on every page. The first tab added is selected.</summary>
    Public Class UltraTabControl
        Inherits Panel
        Implements ISupportInitialize

        Private ReadOnly look As AppearanceSlot
        Private _selectedTab As UltraTab

        Public Sub New()
            look = New AppearanceSlot(Me, Sub(a) a.ApplyTo(Me))
            Tabs = New UltraTabsCollection(Me)
        End Sub

        Public ReadOnly Property Tabs As UltraTabsCollection
        Public ReadOnly Property SharedControls As New List(Of Control)
        Public Property SharedControlsPage As UltraTabSharedControlsPage
        Public Property Style As UltraTabControlStyle

        Public Property Appearance As Appearance
            Get
                Return look.Value
            End Get
            Set(value As Appearance)
                look.Value = value
            End Set
        End Property

        Public ReadOnly Property SelectedTab As UltraTab
            Get
                Return _selectedTab
            End Get
        End Property

        Friend Sub SelectTab(tab As UltraTab)
            _selectedTab = tab
            For Each t As UltraTab In Tabs
                t.TabPage.Visible = t Is tab
            Next
            For Each c As Control In SharedControls
                tab.TabPage.Controls.Add(c)
                c.BringToFront()
            Next
        End Sub

        ''' <summary>The designer puts the shared controls back on the shared page after the tabs are added,
        ''' so they are moved onto the shown page again once the control is created.</summary>
        Protected Overrides Sub OnCreateControl()
            MyBase.OnCreateControl()
            If _selectedTab IsNot Nothing Then SelectTab(_selectedTab)
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class UltraTabsCollection
        Inherits System.Collections.ObjectModel.KeyedCollection(Of String, UltraTab)

        Private ReadOnly owner As UltraTabControl

        Friend Sub New(owner As UltraTabControl)
            Me.owner = owner
        End Sub

        Public Sub AddRange(tabs As UltraTab())
            For Each t As UltraTab In tabs
                t.Owner = owner
                Add(t)
            Next
            If owner.SelectedTab Is Nothing AndAlso Count > 0 Then owner.SelectTab(Item(0))
        End Sub

        Protected Overrides Function GetKeyForItem(item As UltraTab) As String
            Return item.Key
        End Function
    End Class

    Public Class UltraTab
        Friend Owner As UltraTabControl

        Public Property Key As String
        Public Property Text As String
        Public Property TabPage As UltraTabPageControl

        Public Property Selected As Boolean
            Get
                Return Owner IsNot Nothing AndAlso Owner.SelectedTab Is Me
            End Get
            Set(value As Boolean)
                If value AndAlso Owner IsNot Nothing Then Owner.SelectTab(Me)
            End Set
        End Property

        Public ReadOnly Property Index As Integer
            Get
                Return If(Owner Is Nothing, -1, Owner.Tabs.IndexOf(Me))
            End Get
        End Property
    End Class

    Public Class UltraTabPageControl
        Inherits Panel

        Public Sub New()
            Dock = DockStyle.Fill
        End Sub
    End Class

    ''' <summary>Holds the shared controls in the designer; it lies outside the visible area.</summary>
    Public Class UltraTabSharedControlsPage
        Inherits Panel
    End Class

End Namespace
