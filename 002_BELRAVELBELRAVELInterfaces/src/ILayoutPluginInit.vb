''' <summary>
''' Initializes a plugin on an ASP.NET page with portal, tab and payload values.
''' </summary>
Public Interface ILayoutPluginInit
    Sub Init(ByVal Page As System.Web.UI.Page, ByVal PortalID As String, ByVal portalAlias As String, ByVal TabName As String, ByVal Payload As Object)
End Interface
