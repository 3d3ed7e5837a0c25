' ReSharper disable InconsistentNaming
Public Class ParamTypes
' ReSharper restore InconsistentNaming

    Private Const BOOLEAN_TYPE As String = "bool"
    ''' <summary>
    ''' Each private constant is the short type code handed out by the matching read-only pt
    ''' property below. The codes differ from the property names: ptBit gives bool, ptDateTime gives
    ''' date and ptNVarChar gives nvchar. When matching a code, check the constant rather than the
    ''' property name.
    ''' </summary>
    Private Const BIG_INT_TYPE As String = "bigint"
    Private Const DATETIME_TYPE As String = "date"
    Private Const DECIMAL_TYPE As String = "dec"
    Private Const FLOAT_TYPE As String = "float"
    Private Const INTEGER_TYPE As String = "int"
    Private Const MONEY_TYPE As String = "money"
    Private Const NCHAR_TYPE As String = "nchar"
    Private Const NTEXT_TYPE As String = "ntext"
    Private Const NVARCHAR_TYPE As String = "nvchar"
    Private Const REAL_TYPE As String = "real"
    Private Const SMALLDATETIME_TYPE As String = "sdate"
    Private Const SMALLINTEGER_TYPE As String = "sint"
    Private Const SMALLMONEY_TYPE As String = "smoney"
    Private Const TINY_INT_TYPE As String = "tinyint"

    ''' <summary>
    ''' The properties are instance members, so a caller needs a ParamTypes object to read any code.
    ''' </summary>
    Public ReadOnly Property ptBit() As String
        Get
            Return BOOLEAN_TYPE
        End Get
    End Property

    Public ReadOnly Property ptBigInt() As String
        Get
            Return BIG_INT_TYPE
        End Get
    End Property

    Public ReadOnly Property ptDateTime() As String
        Get
            Return DATETIME_TYPE
        End Get
    End Property

    Public ReadOnly Property ptDecimal() As String
        Get
            Return DECIMAL_TYPE
        End Get
    End Property

    Public ReadOnly Property ptFloat() As String
        Get
            Return FLOAT_TYPE
        End Get
    End Property

    Public ReadOnly Property ptInteger() As String
        Get
            Return INTEGER_TYPE
        End Get
    End Property

    Public ReadOnly Property ptMoney() As String
        Get
            Return MONEY_TYPE
        End Get
    End Property

    Public ReadOnly Property ptNChar() As String
        Get
            Return NCHAR_TYPE
        End Get
    End Property

    Public ReadOnly Property ptNText() As String
        Get
            Return NTEXT_TYPE
        End Get
    End Property

    Public ReadOnly Property ptNVarChar() As String
        Get
            Return NVARCHAR_TYPE
        End Get
    End Property

    Public ReadOnly Property ptReal() As String
        Get
            Return REAL_TYPE
        End Get
    End Property

    Public ReadOnly Property ptSmallDateTime() As String
        Get
            Return SMALLDATETIME_TYPE
        End Get
    End Property

    Public ReadOnly Property ptSmallInteger() As String
        Get
            Return SMALLINTEGER_TYPE
        End Get
    End Property

    Public ReadOnly Property ptSmallMoney() As String
        Get
            Return SMALLMONEY_TYPE
        End Get
    End Property

    Public ReadOnly Property ptTinyInteger() As String
        Get
            Return TINY_INT_TYPE
        End Get
    End Property

    ''' <summary>
    ''' The match-window set (1 to 5) of a data job, asked for as the job class followed by
    ''' "APrimes". It is the provider's variance group parameter; a job whose provider has none
    ''' gives 0, so the caller keeps its default windows.
    ''' </summary>
    Public Function GetParameter(ByVal ParameterName As String) As Integer
        ' Assigned only when a known provider is matched; the Case Else return keeps it from being
        ' read unassigned.
        Dim eGroup As QVSConfiguration.EnumSets.PValues
        ' Every occurrence of APrimes is removed, so EMSCAPrimes and plain EMSC both select the
        ' EMSC group.
        Select Case ParameterName.Replace("APrimes", "")
            ' All five USGS job classes share one variance group, so changing that single
            ' parameter changes the result for every one of them.
            Case "US30M2", "US30M4", "US07M1", "US07M2", "US07M4"
                eGroup = QVSConfiguration.EnumSets.PValues.varUSGSVarGroup
            Case "EMSC"
                eGroup = QVSConfiguration.EnumSets.PValues.varEMSCVarGroup
            Case "NEWZ"
                eGroup = QVSConfiguration.EnumSets.PValues.varNZVarGroup
            Case "ICE"
                eGroup = QVSConfiguration.EnumSets.PValues.varICEVarGroup
            Case "GRNOA"
                eGroup = QVSConfiguration.EnumSets.PValues.varGRNOAVarGroup
            Case "NRCAN"
                eGroup = QVSConfiguration.EnumSets.PValues.varNRCANVarGroup
            Case "JMA"
                eGroup = QVSConfiguration.EnumSets.PValues.varJMAVarGroup
            Case "BGSUK"
                eGroup = QVSConfiguration.EnumSets.PValues.varBGSVarGroup
            Case "GFZP"
                eGroup = QVSConfiguration.EnumSets.PValues.varGFZVarGroup
            ' Unknown job classes return 0 without reading the configuration at all.
            Case Else
                Return 0
        End Select
        ' Val reads only the leading number of the stored value and gives 0 for text that does not
        ' start with one. CInt then rounds a half to the nearest even number. So 3 gives 3, 2.5
        ' gives 2, and a blank value gives 0, the same result as an unknown job class.
        Return CInt(Val(MDIGeneral.qvsConfig.GetParameterForID(eGroup, 0)))
    End Function

End Class
