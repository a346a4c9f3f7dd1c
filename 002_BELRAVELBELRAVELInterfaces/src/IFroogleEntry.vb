''' <summary>
''' Exposes one feed entry as read-only data: its identifiers, its update and expiration dates, and
''' the product, vehicle, wheel, tire and six option ids it describes.
''' </summary>
Public Interface IFroogleEntry
    ReadOnly Property ID() As Integer
    ReadOnly Property EntryID() As String
    ReadOnly Property UpdateDate() As Date
    ReadOnly Property ExpirationDate() As Date
    ReadOnly Property GoogleBaseID() As String


    ReadOnly Property ProdID() As Integer
    ReadOnly Property CarModelID() As Integer
    ReadOnly Property CarModelYear() As Integer
    ReadOnly Property CarSubmodelID() As Integer
    ReadOnly Property CarAppID() As Integer
    ReadOnly Property WheelID() As Integer
    ReadOnly Property TireID() As Integer
    ReadOnly Property Opt1ID() As Integer
    ReadOnly Property Opt2ID() As Integer
    ReadOnly Property Opt3ID() As Integer
    ReadOnly Property Opt4ID() As Integer
    ReadOnly Property Opt5ID() As Integer
    ReadOnly Property Opt6ID() As Integer

    ''' <summary>
    ''' This is the only member here that takes new values; it sets the model, year and submodel
    ''' together because the matching properties have no setters.
    ''' </summary>
    Sub SetCarModel(ByVal ModelID As Integer, ByVal Year As Integer, ByVal Submodel As Integer)

End Interface
