' A plugin placed in a layout section, with an untyped data object and named settings;
' ParseDataObject and ParseSettings turn stored data into string-to-string dictionaries, and
' Setting reads one value by name.
Imports System.Collections.Generic

Public Interface ILayoutPlugin
    ReadOnly Property ID() As Integer
    ReadOnly Property Name() As String
    ReadOnly Property ControlName() As String
    ReadOnly Property FolderName() As String
    Property DataObject() As Object
    Property Parent() As ILayoutSection

    ReadOnly Property IsActive() As Boolean
    Property IsDisabled() As Boolean
    Function ParseDataObject() As Dictionary(Of String, String)
    ReadOnly Property SettingType() As eLayoutPluginSettingType

    Function Setting(ByVal Name As String) As String
    ''' <summary>
    ''' A Dictionary indexer throws KeyNotFoundException for an absent key, so use TryGetValue or
    ''' ContainsKey when a setting may be missing.
    ''' </summary>
    ReadOnly Property Settings() As Dictionary(Of String, String)

    Sub ParseSettings()

End Interface
