''' <summary>
''' Holds one icon scheme as plain in-memory values: a scheme name, nine numbered groups M1 through
''' M9, and one overlay. Each group carries four icon strings (Combined, Felt, Info, Plain) and two
''' Decimal scales (Normal, Highlight). The overlay has a title, a visibility flag, an icon file,
''' and four X/Y pairs that each pair a Decimal value with a units string. Every property reads or
''' writes one private field directly, with no validation, events or conversion. ClearClassData puts
''' every field back to the value its declaration starts with, so a cleared instance reads the same
''' as a new one, and fields may be set in any order.
''' </summary>
Public Class IconSchemeData

    ''' <summary>
    ''' Backing field for SchemeName, which is declared last among the properties. It starts empty
    ''' and ClearClassData returns it to empty, so an empty name cannot be told apart from a scheme
    ''' that was never named.
    ''' </summary>
    Private m_strIconSchemeName As String = ""
    ''' <summary>
    ''' First of nine groups with the same six-field shape: four icon strings, then a normal and a
    ''' highlight scale. Adding a field to one group means adding it to all nine, giving each a
    ''' property, and resetting it in ClearClassData with the same default as here.
    ''' </summary>
    Private m_strM1CombinedMarkerIcon As String = ""
    Private m_strM1FeltMarkerIcon As String = ""
    Private m_strM1InfoMarkerIcon As String = ""
    Private m_strM1PlainMarkerIcon As String = ""
    ''' <summary>
    ''' Both scales start at 0, not 1. A caller reading a scheme that never set them gets 0, and
    ''' nothing here distinguishes an unset scale from one deliberately set to zero.
    ''' </summary>
    Private m_ndecM1NormalScale As Decimal = 0
    Private m_ndecM1HighlightScale As Decimal = 0

    ''' <summary>
    ''' M2 mirrors M1 field for field. The digit in each name is the only thing tying a field to its
    ''' group and to its property and reset line.
    ''' </summary>
    Private m_strM2CombinedMarkerIcon As String = ""
    Private m_strM2FeltMarkerIcon As String = ""
    Private m_strM2InfoMarkerIcon As String = ""
    Private m_strM2PlainMarkerIcon As String = ""
    Private m_ndecM2NormalScale As Decimal = 0
    Private m_ndecM2HighlightScale As Decimal = 0

    Private m_strM3CombinedMarkerIcon As String = ""
    Private m_strM3FeltMarkerIcon As String = ""
    Private m_strM3InfoMarkerIcon As String = ""
    Private m_strM3PlainMarkerIcon As String = ""
    Private m_ndecM3NormalScale As Decimal = 0
    Private m_ndecM3HighlightScale As Decimal = 0

    Private m_strM4CombinedMarkerIcon As String = ""
    Private m_strM4FeltMarkerIcon As String = ""
    Private m_strM4InfoMarkerIcon As String = ""
    Private m_strM4PlainMarkerIcon As String = ""
    Private m_ndecM4NormalScale As Decimal = 0
    Private m_ndecM4HighlightScale As Decimal = 0

    ''' <summary>
    ''' Groups M5 through M9 repeat the same layout and defaults. None of the nine groups refers to
    ''' another, so values in one group never affect any other group.
    ''' </summary>
    Private m_strM5CombinedMarkerIcon As String = ""
    Private m_strM5FeltMarkerIcon As String = ""
    Private m_strM5InfoMarkerIcon As String = ""
    Private m_strM5PlainMarkerIcon As String = ""
    Private m_ndecM5NormalScale As Decimal = 0
    Private m_ndecM5HighlightScale As Decimal = 0

    Private m_strM6CombinedMarkerIcon As String = ""
    Private m_strM6FeltMarkerIcon As String = ""
    Private m_strM6InfoMarkerIcon As String = ""
    Private m_strM6PlainMarkerIcon As String = ""
    Private m_ndecM6NormalScale As Decimal = 0
    Private m_ndecM6HighlightScale As Decimal = 0

    Private m_strM7CombinedMarkerIcon As String = ""
    Private m_strM7FeltMarkerIcon As String = ""
    Private m_strM7InfoMarkerIcon As String = ""
    Private m_strM7PlainMarkerIcon As String = ""
    Private m_ndecM7NormalScale As Decimal = 0
    Private m_ndecM7HighlightScale As Decimal = 0

    Private m_strM8CombinedMarkerIcon As String = ""
    Private m_strM8FeltMarkerIcon As String = ""
    Private m_strM8InfoMarkerIcon As String = ""
    Private m_strM8PlainMarkerIcon As String = ""
    Private m_ndecM8NormalScale As Decimal = 0
    Private m_ndecM8HighlightScale As Decimal = 0

    Private m_strM9CombinedMarkerIcon As String = ""
    Private m_strM9FeltMarkerIcon As String = ""
    Private m_strM9InfoMarkerIcon As String = ""
    Private m_strM9PlainMarkerIcon As String = ""
    Private m_ndecM9NormalScale As Decimal = 0
    Private m_ndecM9HighlightScale As Decimal = 0

    ''' <summary>
    ''' Overlay block: a title, a visibility flag and an icon string, then four X/Y pairs (overlay,
    ''' screen, rotation, size). Each pair is a Decimal value followed by a units string.
    ''' </summary>
    Private m_strOverlayName As String = ""
    ''' <summary>
    ''' This is the only Boolean in the class, and it starts True rather than False. ClearClassData
    ''' also resets it to True, so a new or cleared overlay reads as visible.
    ''' </summary>
    Private m_bOverlayVisible As Boolean = True
    Private m_strOverlayIcon As String = ""
    Private m_ndecOverlayX As Decimal = 0
    ''' <summary>
    ''' Every units string starts as "fraction", and ClearClassData restores "fraction". The class
    ''' stores units as free text and never checks them against a list of allowed words or converts
    ''' the paired value.
    ''' </summary>
    Private m_strOverlayXUnits As String = "fraction"
    Private m_ndecOverlayY As Decimal = 0
    Private m_strOverlayYUnits As String = "fraction"
    ''' <summary>
    ''' Screen pair: same value-plus-units layout and defaults as the overlay pair above, and
    ''' equally independent of it.
    ''' </summary>
    Private m_ndecScreenX As Decimal = 0
    Private m_strScreenXUnits As String = "fraction"
    Private m_ndecScreenY As Decimal = 0
    Private m_strScreenYUnits As String = "fraction"
    ''' <summary>
    ''' Rotation pair: also value plus units, with 0 and "fraction" as defaults. Nothing here limits
    ''' the value to an angle range.
    ''' </summary>
    Private m_ndecRotationX As Decimal = 0
    Private m_strRotationXUnits As String = "fraction"
    Private m_ndecRotationY As Decimal = 0
    Private m_strRotationYUnits As String = "fraction"
    ''' <summary>
    ''' Size pair: value plus units with the same defaults. A zero size is what an unset scheme
    ''' reports.
    ''' </summary>
    Private m_ndecSizeX As Decimal = 0
    Private m_strSizeXUnits As String = "fraction"
    Private m_ndecSizeY As Decimal = 0
    Private m_strSizeYUnits As String = "fraction"


    ''' <summary>
    ''' Resets every field to exactly the literal its declaration uses, so one instance can be
    ''' reused for a new scheme without old values carrying over. Any field added to the class must
    ''' also be reset here, with the same default; otherwise it keeps the previous scheme's value
    ''' after a clear while a new instance shows the declared default.
    ''' </summary>
    Public Sub ClearClassData()

        ' The scheme name is cleared first; apart from the overlay block running last, the order
        ' of these assignments has no effect, because no line reads another field.
        m_strIconSchemeName = ""
        m_strM1CombinedMarkerIcon = ""
        m_strM1FeltMarkerIcon = ""
        m_strM1InfoMarkerIcon = ""
        m_strM1PlainMarkerIcon = ""
        ' Scales go back to 0, matching the declarations. They do not go to a neutral 1.
        m_ndecM1NormalScale = 0
        m_ndecM1HighlightScale = 0

        ' M2 through M9 are reset with the same six assignments as M1. A group left out here would
        ' silently keep its earlier icons and scales.
        m_strM2CombinedMarkerIcon = ""
        m_strM2FeltMarkerIcon = ""
        m_strM2InfoMarkerIcon = ""
        m_strM2PlainMarkerIcon = ""
        m_ndecM2NormalScale = 0
        m_ndecM2HighlightScale = 0

        m_strM3CombinedMarkerIcon = ""
        m_strM3FeltMarkerIcon = ""
        m_strM3InfoMarkerIcon = ""
        m_strM3PlainMarkerIcon = ""
        m_ndecM3NormalScale = 0
        m_ndecM3HighlightScale = 0

        m_strM4CombinedMarkerIcon = ""
        m_strM4FeltMarkerIcon = ""
        m_strM4InfoMarkerIcon = ""
        m_strM4PlainMarkerIcon = ""
        m_ndecM4NormalScale = 0
        m_ndecM4HighlightScale = 0

        m_strM5CombinedMarkerIcon = ""
        m_strM5FeltMarkerIcon = ""
        m_strM5InfoMarkerIcon = ""
        m_strM5PlainMarkerIcon = ""
        m_ndecM5NormalScale = 0
        m_ndecM5HighlightScale = 0

        m_strM6CombinedMarkerIcon = ""
        m_strM6FeltMarkerIcon = ""
        m_strM6InfoMarkerIcon = ""
        m_strM6PlainMarkerIcon = ""
        m_ndecM6NormalScale = 0
        m_ndecM6HighlightScale = 0

        m_strM7CombinedMarkerIcon = ""
        m_strM7FeltMarkerIcon = ""
        m_strM7InfoMarkerIcon = ""
        m_strM7PlainMarkerIcon = ""
        m_ndecM7NormalScale = 0
        m_ndecM7HighlightScale = 0

        m_strM8CombinedMarkerIcon = ""
        m_strM8FeltMarkerIcon = ""
        m_strM8InfoMarkerIcon = ""
        m_strM8PlainMarkerIcon = ""
        m_ndecM8NormalScale = 0
        m_ndecM8HighlightScale = 0

        m_strM9CombinedMarkerIcon = ""
        m_strM9FeltMarkerIcon = ""
        m_strM9InfoMarkerIcon = ""
        m_strM9PlainMarkerIcon = ""
        m_ndecM9NormalScale = 0
        m_ndecM9HighlightScale = 0

        ' The overlay reset restores the non-empty defaults, not blanks: visibility True and every
        ' units string "fraction".
        m_strOverlayName = ""
        ' Clearing makes the overlay visible again. A caller that wants it hidden after a clear
        ' must set OverlayVisible to False explicitly.
        m_bOverlayVisible = True
        m_strOverlayIcon = ""
        m_ndecOverlayX = 0
        ' Units return to "fraction" here, while the paired values return to 0. For example, after
        ' a clear OverlayX reads 0 with OverlayXUnits "fraction".
        m_strOverlayXUnits = "fraction"
        m_ndecOverlayY = 0
        m_strOverlayYUnits = "fraction"
        m_ndecScreenX = 0
        m_strScreenXUnits = "fraction"
        m_ndecScreenY = 0
        m_strScreenYUnits = "fraction"
        m_ndecRotationX = 0
        m_strRotationXUnits = "fraction"
        m_ndecRotationY = 0
        m_strRotationYUnits = "fraction"
        m_ndecSizeX = 0
        m_strSizeXUnits = "fraction"
        m_ndecSizeY = 0
        m_strSizeYUnits = "fraction"

    End Sub

    ''' <summary>
    ''' Plain pass-through to the M1 combined icon field. The setter stores whatever it is given, so
    ''' assigning Nothing makes the getter return Nothing rather than the empty string the field
    ''' starts with.
    ''' </summary>
    Public Property M1CombinedMarkerIcon() As String
        Get
            Return m_strM1CombinedMarkerIcon
        End Get
        Set(ByVal value As String)
            m_strM1CombinedMarkerIcon = value
        End Set
    End Property

    ''' <summary>
    ''' The felt icon for M1 has the same pass-through behaviour. No file existence or path format
    ''' is checked.
    ''' </summary>
    Public Property M1FeltMarkerIcon() As String
        Get
            Return m_strM1FeltMarkerIcon
        End Get
        Set(ByVal value As String)
            m_strM1FeltMarkerIcon = value
        End Set
    End Property

    ''' <summary>
    ''' The info icon for M1 is stored and returned unchanged.
    ''' </summary>
    Public Property M1InfoMarkerIcon() As String
        Get
            Return m_strM1InfoMarkerIcon
        End Get
        Set(ByVal value As String)
            m_strM1InfoMarkerIcon = value
        End Set
    End Property

    ''' <summary>
    ''' The plain icon for M1 is stored and returned unchanged.
    ''' </summary>
    Public Property M1PlainMarkerIcon() As String
        Get
            Return m_strM1PlainMarkerIcon
        End Get
        Set(ByVal value As String)
            m_strM1PlainMarkerIcon = value
        End Set
    End Property

    ''' <summary>
    ''' The highlight scale accepts any Decimal, including zero and negative values. Nothing here
    ''' compares it with the normal scale.
    ''' </summary>
    Public Property M1HighlightScale() As Decimal
        Get
            Return m_ndecM1HighlightScale
        End Get
        Set(ByVal value As Decimal)
            m_ndecM1HighlightScale = value
        End Set
    End Property

    ''' <summary>
    ''' The normal scale has the same unchecked get/set as the highlight scale above. Note that in
    ''' the property order, Highlight comes before Normal, while in the field order Normal comes
    ''' first.
    ''' </summary>
    Public Property M1NormalScale() As Decimal
        Get
            Return m_ndecM1NormalScale
        End Get
        Set(ByVal value As Decimal)
            m_ndecM1NormalScale = value
        End Set
    End Property

    ''' <summary>
    ''' The M2 properties repeat the M1 block. Each one must name the M2 field; a copied block that
    ''' keeps an M1 field name would make two properties share one field.
    ''' </summary>
    Public Property M2CombinedMarkerIcon() As String
        Get
            Return m_strM2CombinedMarkerIcon
        End Get
        Set(ByVal value As String)
            m_strM2CombinedMarkerIcon = value
        End Set
    End Property

    Public Property M2FeltMarkerIcon() As String
        Get
            Return m_strM2FeltMarkerIcon
        End Get
        Set(ByVal value As String)
            m_strM2FeltMarkerIcon = value
        End Set
    End Property

    Public Property M2InfoMarkerIcon() As String
        Get
            Return m_strM2InfoMarkerIcon
        End Get
        Set(ByVal value As String)
            m_strM2InfoMarkerIcon = value
        End Set
    End Property

    Public Property M2PlainMarkerIcon() As String
        Get
            Return m_strM2PlainMarkerIcon
        End Get
        Set(ByVal value As String)
            m_strM2PlainMarkerIcon = value
        End Set
    End Property

    Public Property M2HighlightScale() As Decimal
        Get
            Return m_ndecM2HighlightScale
        End Get
        Set(ByVal value As Decimal)
            m_ndecM2HighlightScale = value
        End Set
    End Property

    Public Property M2NormalScale() As Decimal
        Get
            Return m_ndecM2NormalScale
        End Get
        Set(ByVal value As Decimal)
            m_ndecM2NormalScale = value
        End Set
    End Property

    ''' <summary>
    ''' The M3 properties read and write only the M3 fields, with the same lack of validation as M1.
    ''' </summary>
    Public Property M3CombinedMarkerIcon() As String
        Get
            Return m_strM3CombinedMarkerIcon
        End Get
        Set(ByVal value As String)
            m_strM3CombinedMarkerIcon = value
        End Set
    End Property

    Public Property M3FeltMarkerIcon() As String
        Get
            Return m_strM3FeltMarkerIcon
        End Get
        Set(ByVal value As String)
            m_strM3FeltMarkerIcon = value
        End Set
    End Property

    Public Property M3InfoMarkerIcon() As String
        Get
            Return m_strM3InfoMarkerIcon
        End Get
        Set(ByVal value As String)
            m_strM3InfoMarkerIcon = value
        End Set
    End Property

    Public Property M3PlainMarkerIcon() As String
        Get
            Return m_strM3PlainMarkerIcon
        End Get
        Set(ByVal value As String)
            m_strM3PlainMarkerIcon = value
        End Set
    End Property

    Public Property M3HighlightScale() As Decimal
        Get
            Return m_ndecM3HighlightScale
        End Get
        Set(ByVal value As Decimal)
            m_ndecM3HighlightScale = value
        End Set
    End Property

    Public Property M3NormalScale() As Decimal
        Get
            Return m_ndecM3NormalScale
        End Get
        Set(ByVal value As Decimal)
            m_ndecM3NormalScale = value
        End Set
    End Property

    ''' <summary>
    ''' The M4 properties are direct field access, so setting a value through one group never
    ''' changes another group.
    ''' </summary>
    Public Property M4CombinedMarkerIcon() As String
        Get
            Return m_strM4CombinedMarkerIcon
        End Get
        Set(ByVal value As String)
            m_strM4CombinedMarkerIcon = value
        End Set
    End Property

    Public Property M4FeltMarkerIcon() As String
        Get
            Return m_strM4FeltMarkerIcon
        End Get
        Set(ByVal value As String)
            m_strM4FeltMarkerIcon = value
        End Set
    End Property

    Public Property M4InfoMarkerIcon() As String
        Get
            Return m_strM4InfoMarkerIcon
        End Get
        Set(ByVal value As String)
            m_strM4InfoMarkerIcon = value
        End Set
    End Property

    Public Property M4PlainMarkerIcon() As String
        Get
            Return m_strM4PlainMarkerIcon
        End Get
        Set(ByVal value As String)
            m_strM4PlainMarkerIcon = value
        End Set
    End Property

    Public Property M4HighlightScale() As Decimal
        Get
            Return m_ndecM4HighlightScale
        End Get
        Set(ByVal value As Decimal)
            m_ndecM4HighlightScale = value
        End Set
    End Property

    Public Property M4NormalScale() As Decimal
        Get
            Return m_ndecM4NormalScale
        End Get
        Set(ByVal value As Decimal)
            m_ndecM4NormalScale = value
        End Set
    End Property

    ''' <summary>
    ''' The M5 properties follow the same six-property layout: four icon strings, then highlight and
    ''' normal scale.
    ''' </summary>
    Public Property M5CombinedMarkerIcon() As String
        Get
            Return m_strM5CombinedMarkerIcon
        End Get
        Set(ByVal value As String)
            m_strM5CombinedMarkerIcon = value
        End Set
    End Property

    Public Property M5FeltMarkerIcon() As String
        Get
            Return m_strM5FeltMarkerIcon
        End Get
        Set(ByVal value As String)
            m_strM5FeltMarkerIcon = value
        End Set
    End Property

    Public Property M5InfoMarkerIcon() As String
        Get
            Return m_strM5InfoMarkerIcon
        End Get
        Set(ByVal value As String)
            m_strM5InfoMarkerIcon = value
        End Set
    End Property

    Public Property M5PlainMarkerIcon() As String
        Get
            Return m_strM5PlainMarkerIcon
        End Get
        Set(ByVal value As String)
            m_strM5PlainMarkerIcon = value
        End Set
    End Property

    Public Property M5HighlightScale() As Decimal
        Get
            Return m_ndecM5HighlightScale
        End Get
        Set(ByVal value As Decimal)
            m_ndecM5HighlightScale = value
        End Set
    End Property

    Public Property M5NormalScale() As Decimal
        Get
            Return m_ndecM5NormalScale
        End Get
        Set(ByVal value As Decimal)
            m_ndecM5NormalScale = value
        End Set
    End Property

    ''' <summary>
    ''' The M6 properties are pass-through get/set pairs. Their defaults come from the field
    ''' declarations and from ClearClassData, not from the properties.
    ''' </summary>
    Public Property M6CombinedMarkerIcon() As String
        Get
            Return m_strM6CombinedMarkerIcon
        End Get
        Set(ByVal value As String)
            m_strM6CombinedMarkerIcon = value
        End Set
    End Property

    Public Property M6FeltMarkerIcon() As String
        Get
            Return m_strM6FeltMarkerIcon
        End Get
        Set(ByVal value As String)
            m_strM6FeltMarkerIcon = value
        End Set
    End Property

    Public Property M6InfoMarkerIcon() As String
        Get
            Return m_strM6InfoMarkerIcon
        End Get
        Set(ByVal value As String)
            m_strM6InfoMarkerIcon = value
        End Set
    End Property

    Public Property M6PlainMarkerIcon() As String
        Get
            Return m_strM6PlainMarkerIcon
        End Get
        Set(ByVal value As String)
            m_strM6PlainMarkerIcon = value
        End Set
    End Property

    Public Property M6HighlightScale() As Decimal
        Get
            Return m_ndecM6HighlightScale
        End Get
        Set(ByVal value As Decimal)
            m_ndecM6HighlightScale = value
        End Set
    End Property

    Public Property M6NormalScale() As Decimal
        Get
            Return m_ndecM6NormalScale
        End Get
        Set(ByVal value As Decimal)
            m_ndecM6NormalScale = value
        End Set
    End Property

    ''' <summary>
    ''' The M7 properties start the blocks written without blank lines between properties. Behaviour
    ''' is identical to the earlier groups.
    ''' </summary>
    Public Property M7CombinedMarkerIcon() As String
        Get
            Return m_strM7CombinedMarkerIcon
        End Get
        Set(ByVal value As String)
            m_strM7CombinedMarkerIcon = value
        End Set
    End Property
    Public Property M7FeltMarkerIcon() As String
        Get
            Return m_strM7FeltMarkerIcon
        End Get
        Set(ByVal value As String)
            m_strM7FeltMarkerIcon = value
        End Set
    End Property
    Public Property M7InfoMarkerIcon() As String
        Get
            Return m_strM7InfoMarkerIcon
        End Get
        Set(ByVal value As String)
            m_strM7InfoMarkerIcon = value
        End Set
    End Property
    Public Property M7PlainMarkerIcon() As String
        Get
            Return m_strM7PlainMarkerIcon
        End Get
        Set(ByVal value As String)
            m_strM7PlainMarkerIcon = value
        End Set
    End Property
    Public Property M7HighlightScale() As Decimal
        Get
            Return m_ndecM7HighlightScale
        End Get
        Set(ByVal value As Decimal)
            m_ndecM7HighlightScale = value
        End Set
    End Property
    Public Property M7NormalScale() As Decimal
        Get
            Return m_ndecM7NormalScale
        End Get
        Set(ByVal value As Decimal)
            m_ndecM7NormalScale = value
        End Set
    End Property
    ''' <summary>
    ''' The M8 properties use the same unchecked get/set as every other group.
    ''' </summary>
    Public Property M8CombinedMarkerIcon() As String
        Get
            Return m_strM8CombinedMarkerIcon
        End Get
        Set(ByVal value As String)
            m_strM8CombinedMarkerIcon = value
        End Set
    End Property
    Public Property M8FeltMarkerIcon() As String
        Get
            Return m_strM8FeltMarkerIcon
        End Get
        Set(ByVal value As String)
            m_strM8FeltMarkerIcon = value
        End Set
    End Property
    Public Property M8InfoMarkerIcon() As String
        Get
            Return m_strM8InfoMarkerIcon
        End Get
        Set(ByVal value As String)
            m_strM8InfoMarkerIcon = value
        End Set
    End Property
    Public Property M8PlainMarkerIcon() As String
        Get
            Return m_strM8PlainMarkerIcon
        End Get
        Set(ByVal value As String)
            m_strM8PlainMarkerIcon = value
        End Set
    End Property
    Public Property M8HighlightScale() As Decimal
        Get
            Return m_ndecM8HighlightScale
        End Get
        Set(ByVal value As Decimal)
            m_ndecM8HighlightScale = value
        End Set
    End Property
    Public Property M8NormalScale() As Decimal
        Get
            Return m_ndecM8NormalScale
        End Get
        Set(ByVal value As Decimal)
            m_ndecM8NormalScale = value
        End Set
    End Property
    ''' <summary>
    ''' The M9 properties complete the ninth and last numbered group. No property accepts a group
    ''' number as a parameter, so callers pick a group by choosing the property name.
    ''' </summary>
    Public Property M9CombinedMarkerIcon() As String
        Get
            Return m_strM9CombinedMarkerIcon
        End Get
        Set(ByVal value As String)
            m_strM9CombinedMarkerIcon = value
        End Set
    End Property
    Public Property M9FeltMarkerIcon() As String
        Get
            Return m_strM9FeltMarkerIcon
        End Get
        Set(ByVal value As String)
            m_strM9FeltMarkerIcon = value
        End Set
    End Property
    Public Property M9InfoMarkerIcon() As String
        Get
            Return m_strM9InfoMarkerIcon
        End Get
        Set(ByVal value As String)
            m_strM9InfoMarkerIcon = value
        End Set
    End Property

    Public Property M9PlainMarkerIcon() As String
        Get
            Return m_strM9PlainMarkerIcon
        End Get
        Set(ByVal value As String)
            m_strM9PlainMarkerIcon = value
        End Set
    End Property
    Public Property M9HighlightScale() As Decimal
        Get
            Return m_ndecM9HighlightScale
        End Get
        Set(ByVal value As Decimal)
            m_ndecM9HighlightScale = value
        End Set
    End Property
    Public Property M9NormalScale() As Decimal
        Get
            Return m_ndecM9NormalScale
        End Get
        Set(ByVal value As Decimal)
            m_ndecM9NormalScale = value
        End Set
    End Property
    ''' <summary>
    ''' OverlayTitle is backed by m_strOverlayName, so the public name differs from the field name.
    ''' </summary>
    Public Property OverlayTitle() As String
        Get
            Return m_strOverlayName
        End Get
        Set(ByVal value As String)
            m_strOverlayName = value
        End Set
    End Property
    ''' <summary>
    ''' OverlayVisible defaults to True and is returned as stored.
    ''' </summary>
    Public Property OverlayVisible() As Boolean
        Get
            Return m_bOverlayVisible
        End Get
        Set(ByVal value As Boolean)
            m_bOverlayVisible = value
        End Set
    End Property
    ''' <summary>
    ''' OverlayIconFile is backed by m_strOverlayIcon. The string is kept as given and never opened
    ''' or checked.
    ''' </summary>
    Public Property OverlayIconFile() As String
        Get
            Return m_strOverlayIcon
        End Get
        Set(ByVal value As String)
            m_strOverlayIcon = value
        End Set
    End Property
    ''' <summary>
    ''' OverlayX and OverlayXUnits are separate properties. Setting the value never updates the
    ''' units or rescales anything, so a caller changing units must also supply a matching value.
    ''' </summary>
    Public Property OverlayX() As Decimal
        Get
            Return m_ndecOverlayX
        End Get
        Set(ByVal value As Decimal)
            m_ndecOverlayX = value
        End Set
    End Property
    Public Property OverlayXUnits() As String
        Get
            Return m_strOverlayXUnits
        End Get
        Set(ByVal value As String)
            m_strOverlayXUnits = value
        End Set
    End Property
    ''' <summary>
    ''' OverlayY works the same way as OverlayX, independent of its units string.
    ''' </summary>
    Public Property OverlayY() As Decimal
        Get
            Return m_ndecOverlayY
        End Get
        Set(ByVal value As Decimal)
            m_ndecOverlayY = value
        End Set
    End Property
    Public Property OverlayYUnits() As String
        Get
            Return m_strOverlayYUnits
        End Get
        Set(ByVal value As String)
            m_strOverlayYUnits = value
        End Set
    End Property
    ''' <summary>
    ''' ScreenX is a stored Decimal with its own units string in ScreenXUnits. Neither property
    ''' changes the other.
    ''' </summary>
    Public Property ScreenX() As Decimal
        Get
            Return m_ndecScreenX
        End Get
        Set(ByVal value As Decimal)
            m_ndecScreenX = value
        End Set
    End Property
    Public Property ScreenXUnits() As String
        Get
            Return m_strScreenXUnits
        End Get
        Set(ByVal value As String)
            m_strScreenXUnits = value
        End Set
    End Property
    ''' <summary>
    ''' ScreenY and ScreenYUnits are stored and returned unchanged.
    ''' </summary>
    Public Property ScreenY() As Decimal
        Get
            Return m_ndecScreenY
        End Get
        Set(ByVal value As Decimal)
            m_ndecScreenY = value
        End Set
    End Property
    Public Property ScreenYUnits() As String
        Get
            Return m_strScreenYUnits
        End Get
        Set(ByVal value As String)
            m_strScreenYUnits = value
        End Set
    End Property
    ''' <summary>
    ''' RotationX accepts any Decimal. Its units default to "fraction" like every other pair.
    ''' </summary>
    Public Property RotationX() As Decimal
        Get
            Return m_ndecRotationX
        End Get
        Set(ByVal value As Decimal)
            m_ndecRotationX = value
        End Set
    End Property
    Public Property RotationXUnits() As String
        Get
            Return m_strRotationXUnits
        End Get
        Set(ByVal value As String)
            m_strRotationXUnits = value
        End Set
    End Property
    ''' <summary>
    ''' RotationY is likewise an unchecked value with its own units string.
    ''' </summary>
    Public Property RotationY() As Decimal
        Get
            Return m_ndecRotationY
        End Get
        Set(ByVal value As Decimal)
            m_ndecRotationY = value
        End Set
    End Property
    Public Property RotationYUnits() As String
        Get
            Return m_strRotationYUnits
        End Get
        Set(ByVal value As String)
            m_strRotationYUnits = value
        End Set
    End Property
    ''' <summary>
    ''' SizeX and SizeXUnits are stored as given. A negative or zero size is accepted.
    ''' </summary>
    Public Property SizeX() As Decimal
        Get
            Return m_ndecSizeX
        End Get
        Set(ByVal value As Decimal)
            m_ndecSizeX = value
        End Set
    End Property
    Public Property SizeXUnits() As String
        Get
            Return m_strSizeXUnits
        End Get
        Set(ByVal value As String)
            m_strSizeXUnits = value
        End Set
    End Property
    ''' <summary>
    ''' SizeY completes the last value-plus-units pair.
    ''' </summary>
    Public Property SizeY() As Decimal
        Get
            Return m_ndecSizeY
        End Get
        Set(ByVal value As Decimal)
            m_ndecSizeY = value
        End Set
    End Property
    Public Property SizeYUnits() As String
        Get
            Return m_strSizeYUnits
        End Get
        Set(ByVal value As String)
            m_strSizeYUnits = value
        End Set
    End Property
    ''' <summary>
    ''' SchemeName is backed by m_strIconSchemeName. It comes last here, even though ClearClassData
    ''' resets it first.
    ''' </summary>
    Public Property SchemeName() As String
        Get
            Return m_strIconSchemeName
        End Get
        Set(ByVal value As String)
            m_strIconSchemeName = value
        End Set
    End Property

End Class
