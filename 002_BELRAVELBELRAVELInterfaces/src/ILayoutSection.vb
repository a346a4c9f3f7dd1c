''' <summary>
''' A tagged region of a template that offers several plugins with one active; Plugins is overloaded
''' to return all of them or one by ID or by name, and IsDirty reports pending changes.
''' </summary>
Public Interface ILayoutSection
    ReadOnly Property ID() As Integer
    ReadOnly Property Name() As String
    ReadOnly Property TagName() As String

    ReadOnly Property Plugins() As ILayoutPlugin()
    ReadOnly Property Plugins(ByVal ID As Integer) As ILayoutPlugin
    ReadOnly Property Plugins(ByVal Name As String) As ILayoutPlugin
    ReadOnly Property ActivePlugin() As ILayoutPlugin

    Property Parent() As ILayoutTemplate

    ReadOnly Property IsDirty() As Boolean
    Sub SetActivePlugin(ByVal Plugin As ILayoutPlugin)
End Interface
