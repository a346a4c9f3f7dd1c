''' <summary>
''' Groups the selectable vehicle features of one product model, each exposed as a read-only array
''' of IProductModelOption entries, covering body, brake, engine and drivetrain details as well as
''' comfort equipment. Only Parent is writable, so attaching the list to an IProductModel goes
''' through this back-reference rather than through the arrays.
''' </summary>
Public Interface IProductModelOptionList

    ReadOnly Property Aspirations() As IProductModelOption()
    ReadOnly Property BedTypes() As IProductModelOption()
    ReadOnly Property Doors() As IProductModelOption()

    ReadOnly Property BodyType() As IProductModelOption()
    ReadOnly Property ABSBrakes() As IProductModelOption()
    ReadOnly Property BrakeType() As IProductModelOption()

    ReadOnly Property CylinderHeadType() As IProductModelOption()
    ReadOnly Property DriveType() As IProductModelOption()
    ReadOnly Property Engines() As IProductModelOption()
    ReadOnly Property EngineVersions() As IProductModelOption()
    ReadOnly Property Transmissions() As IProductModelOption()

    ReadOnly Property ClimateControl() As IProductModelOption()
    ReadOnly Property Navigation() As IProductModelOption()
    ReadOnly Property Radio() As IProductModelOption()
    ReadOnly Property HeatedSeats() As IProductModelOption()
    ReadOnly Property Sunroof() As IProductModelOption()

    Property Parent() As IProductModel

End Interface
