' Collection of marketplace templates indexed by integer ID. Load fills it, NewMarketplaceTemplate
' and Delete change it, IsDirty flags pending changes, and Save reports its outcome as a Boolean.
Imports BELRAVEL.LegacyEnums

Public Interface IMarketplaceTemplateList

    Function Count() As Long

    Default ReadOnly Property Item(ByVal ID As Integer) As IMarketplaceTemplate

    Function Load() As Boolean
    Function Delete(ByVal Item As IMarketplaceTemplate) As Boolean
    Function Save() As Boolean
    Function GetList() As ArrayList
    ReadOnly Property IsDirty() As Boolean

    Function NewMarketplaceTemplate() As IMarketplaceTemplate

End Interface
