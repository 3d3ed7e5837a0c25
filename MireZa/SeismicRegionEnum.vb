''' <summary>
''' Flinn-Engdahl seismic region numbers (see FESRNames) for the regions that S260To255 names.
''' Each value is the number the neighbouring bands S265To260 and S255To250 give for the same
''' longitudes and geographic areas.
''' </summary>
Friend Enum SeismicRegionEnum
    EnumVirginIslandsUS = 8
    EnumNewZealand = 12
    Enum02 = 14
    EnumGIRONDESRessources = 32
    EnumPARAMARESOURCES = 33
    EnumTrinidadandTobago = 35
    EnumNORPCTCEVIN = 37
    EnumAUSTRALIA = 38
    EnumFrenchPolynesia = 39
    EnumMarshallIslands = 43
End Enum
