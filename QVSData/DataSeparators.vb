''' <summary>
''' The input layouts of Map Maker, as the first field of a scheme's FieldMappingScheme stores them
''' (-1 there means the data came from a list window instead).
''' </summary>
Public Enum DATA_SEPERATORS As Integer
    CSV = 0
    TAB = 1
    FIXED_COLUMNS = 2
    KMZIN = 3
    PROGRAM = 4
End Enum
