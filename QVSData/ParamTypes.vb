''' <summary>
''' Exposes a fixed set of short text codes, one per data type, through read-only instance
''' properties. Each property returns its matching private constant and nothing else, so the codes
''' cannot be changed at run time. The properties are not Shared, so callers need an instance of the
''' class to read them. Changing a constant here changes every value read through its property, so
''' any codes already stored or compared elsewhere must be updated to match.
''' </summary>
Public Class ParamTypes
    ''' <summary>
    ''' Constants in a class are Private by default, so these strings can be reached from outside
    ''' only through the properties below.
    ''' </summary>
    Const BOOLEAN_TYPE As String = "bool"
    Const BIG_INT_TYPE As String = "bigint"
    Const DATETIME_TYPE As String = "date"
    Const DECIMAL_TYPE As String = "dec"
    Const FLOAT_TYPE As String = "float"
    Const INTEGER_TYPE As String = "int"
    Const MONEY_TYPE As String = "money"
    Const NCHAR_TYPE As String = "nchar"
    Const NTEXT_TYPE As String = "ntext"
    Const NVARCHAR_TYPE As String = "nvchar"
    Const REAL_TYPE As String = "real"
    Const SMALLDATETIME_TYPE As String = "sdate"
    Const SMALLINTEGER_TYPE As String = "sint"
    Const SMALLMONEY_TYPE As String = "smoney"
    Const TINY_INT_TYPE As String = "tinyint"


    ''' <summary>
    ''' The property name and the returned code differ here: ptBit yields the text bool, not bit.
    ''' </summary>
    ReadOnly Property ptBit() As String
        Get
            Return BOOLEAN_TYPE
        End Get
    End Property

    ReadOnly Property ptBigInt() As String
        Get
            Return BIG_INT_TYPE
        End Get
    End Property

    ReadOnly Property ptDateTime() As String
        Get
            Return DATETIME_TYPE
        End Get
    End Property

    ReadOnly Property ptDecimal() As String
        Get
            Return DECIMAL_TYPE
        End Get
    End Property

    ReadOnly Property ptFloat() As String
        Get
            Return FLOAT_TYPE
        End Get
    End Property

    ReadOnly Property ptInteger() As String
        Get
            Return INTEGER_TYPE
        End Get
    End Property

    ReadOnly Property ptMoney() As String
        Get
            Return MONEY_TYPE
        End Get
    End Property

    ReadOnly Property ptNChar() As String
        Get
            Return NCHAR_TYPE
        End Get
    End Property

    ReadOnly Property ptNText() As String
        Get
            Return NTEXT_TYPE
        End Get
    End Property

    ReadOnly Property ptNVarChar() As String
        Get
            Return NVARCHAR_TYPE
        End Get
    End Property

    ReadOnly Property ptReal() As String
        Get
            Return REAL_TYPE
        End Get
    End Property

    ReadOnly Property ptSmallDateTime() As String
        Get
            Return SMALLDATETIME_TYPE
        End Get
    End Property

    ReadOnly Property ptSmallInteger() As String
        Get
            Return SMALLINTEGER_TYPE
        End Get
    End Property

    ReadOnly Property ptSmallMoney() As String
        Get
            Return SMALLMONEY_TYPE
        End Get
    End Property

    ReadOnly Property ptTinyInteger() As String
        Get
            Return TINY_INT_TYPE
        End Get
    End Property

End Class
