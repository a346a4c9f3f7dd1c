' Holds a marketplace listing template, which is a named block of HTML, and converts it to and
' from the feeder service record. Setting Name marks the template Edited, so each constructor
' assigns Status last to settle its final state. The HTML is fetched lazily from the service's
' default template the first time it is read while empty, which affects Save and ConvertToFeeder
' as well. A second serializable class here holds a theme with read-only CSS and HTML.
Imports BELRAVEL
Imports BELRAVEL.BELRAVELInterfaces
Namespace Business.Marketplace
    <System.Serializable()> _
    Public Class MarketplaceTemplate
        Inherits SingleBaseValidator
        Implements IMarketplaceTemplate

        Friend Sub New()

        End Sub


        Public Sub New(ByVal FillDefaultValues As Boolean)
            If (FillDefaultValues) Then
                ID = Nothing
                Name = "Default"
                Dim t = CurrentConfiguration.Settings.StoreSettings
            End If
            ' Assigned after Name so the Name setter's Edited flag is replaced; this constructor
            ' always yields an Added template, whether or not defaults were filled.
            Status = eStatus.Added
        End Sub

        ''' <summary>
        ''' A Nothing record keeps the empty defaults and produces an Added template.
        ''' </summary>
        Public Sub New(ByVal fM As feederService.MarketplaceTemplate)
            If fM IsNot Nothing Then
                ID = fM.ID
                Name = fM.Name
                RawHTML = fM.RawHTML
                ' Set after Name so a loaded template ends Unchanged instead of Edited.
                Status = eStatus.Unchanged
            Else
                Status = eStatus.Added
            End If
        End Sub


        Friend Function ConvertToFeeder() As ClientDomain.feederService.MarketplaceTemplate
            Dim f As New ClientDomain.feederService.MarketplaceTemplate

            f.ID = ID
            f.Name = Name
            ' Reading RawHTML here may call the service when the stored HTML is empty, so the
            ' feeder record receives the default template rather than an empty string.
            f.RawHTML = RawHTML
            f.Status = Status
            Return f
        End Function



        Public Property ID As Integer Implements IMarketplaceTemplate.ID
        Public Property isSystem As Boolean Implements IMarketplaceTemplate.isSystem

        Private _Name As String = ""
        Public Property Name As String Implements IMarketplaceTemplate.Name
            Get
                Return _Name
            End Get
            Set(ByVal value As String)
                _Name = value
                ' Any assignment, even of the same value, marks the template Edited; constructors
                ' override this by setting Status afterwards.
                Status = eStatus.Edited
            End Set
        End Property

        Public Overrides Property UniqueKey As String
            Get
                Return Name
            End Get
            Set(ByVal value As String)
                ' Routes through Name, so changing the key also marks the template Edited.
                Name = value
            End Set
        End Property


        Public Overrides Function Validate() As Boolean
            Return Validate(eMarketplaceService.None)
        End Function

        Public Overloads Function Validate(ByVal Service As eMarketplaceService) As Boolean Implements IMarketplaceTemplate.Validate
            ResetErrors()
            ' Clears earlier errors and marks the template validated; the result is whatever
            ' IsValid reports after the reset.
            _isValidated = True
            Return IsValid
        End Function

        Private Shared Function StoreName() As String
            Dim t As String = (CurrentConfiguration.Settings.GlobalSettings.WebsiteURL.Replace(".com", "").Replace(".net", "").Replace(".org", "").Replace(".biz", "").Replace("www.", ""))
            ' A name starting with a digit gets an a prefix, so 1shop.net becomes a1shop.
            If IsNumeric(Left(t, 1)) Then Return ("a" & t)
            Return (t)
        End Function

        Public Function Save(ByVal Filename As String) As Boolean Implements IMarketplaceTemplate.Save
            ' Writes through the RawHTML getter, so an empty template saves the service default;
            ' write failures surface as exceptions rather than a False result.
            System.IO.File.WriteAllText(Filename, RawHTML)
            Return True
        End Function

        Private _rawHTML As String = ""
        Public Property RawHTML As String Implements IMarketplaceTemplate.RawHTML
            Get
                ' Empty HTML triggers a call to the feeder service for the default template, which
                ' is cached in the field; if the service also returns an empty string, the next
                ' read calls again.
                If _rawHTML = "" Then
                    Dim f As New feederService.BELRAVELFeeder
                    CurrentConfiguration.WrapService(f)
                    _rawHTML = f.GetAuctionTemplateDefault()
                End If
                Return _rawHTML
            End Get
            Set(ByVal value As String)
                _rawHTML = value
            End Set
        End Property


        Public Function Clone() As IMarketplaceTemplate Implements IMarketplaceTemplate.Clone
            ' Copies every field shallowly, including Status and the cached HTML, so the clone
            ' starts in the same state as the original.
            Return MemberwiseClone()
        End Function
    End Class

    <System.Serializable()> _
    Public Class MarketplaceTheme
        Inherits SingleBaseValidator
        Implements IMarketplaceTheme

        Public Overrides Property UniqueKey As String
            Get
                ' The Integer ID becomes the key string by implicit conversion.
                Return ID
            End Get
            Set(ByVal value As String)

            End Set
        End Property

        Public Overrides Function Validate() As Boolean

        End Function

        Private _id As Integer
        Public Property ID As Integer Implements IMarketplaceTheme.ID
            Get
                Return _id
            End Get
            Set(ByVal value As Integer)
                _id = value
            End Set
        End Property

        Private _name As String
        Public Property Name As String Implements IMarketplaceTheme.Name
            Get
                Return _name
            End Get
            Set(ByVal value As String)
                _name = value
                Status = eStatus.Edited
            End Set
        End Property

        Private _css As String
        Public ReadOnly Property CSS As String Implements IMarketplaceTheme.CSS
            Get
                Return _css
            End Get
        End Property

        Private _rawHTML As String
        Public ReadOnly Property RawHTML As String Implements IMarketplaceTheme.RawHTML
            Get
                Return _rawHTML
            End Get
        End Property


    End Class
End Namespace
