''' <summary>
''' Defines small value-holder classes that pair display text with strings, numbers, flags or an
''' integer tag, plus a keyed collection of column descriptors. Each holder nested in CfgLists only
''' stores what its constructors or property setters receive, and most override ToString to return
''' their first text, so the object reads as that text wherever it is converted to a string.
''' CMMFieldScheme builds CMMFColumn objects in Add, files them in a Visual Basic Collection keyed
''' by column name, and exposes them by name or by 1-based position through Item, Delete and
''' enumeration. A column's ID can be assigned only once per instance, and Add sets it before
''' storing the column, so the ID and the collection key agree.
''' </summary>
Public Class CfgLists

    ''' <summary>
    ''' Holds up to four strings and two flags. None of the values are checked or interpreted here,
    ''' and ToString shows only the first string.
    ''' </summary>
    Public Class T3B2
        Private bFirst As Boolean = False
        Private bSecond As Boolean = False
        Private strString1 As String = ""
        Private strString2 As String = ""
        Private strString3 As String = ""
        Private strString4 As String = ""

        ''' <summary>
        ''' Repeats the field initializers, so a new instance starts with empty strings and both
        ''' flags False.
        ''' </summary>
        Public Sub New()
            bFirst = False
            bSecond = False
            strString1 = ""
            strString2 = ""
            strString3 = ""
            strString4 = ""
        End Sub
        ''' <summary>
        ''' FourthText is not among these parameters and keeps its initializer value "". The flags
        ''' come after the strings, so the argument order is three strings, then FirstFlag, then
        ''' SecondFlag.
        ''' </summary>
        Public Sub New(ByVal FirstString As String, ByVal SecondString As String, _
                        ByVal ThirdString As String, ByVal FirstBoolean As Boolean, ByVal SecondBoolean As Boolean)

            bFirst = FirstBoolean
            bSecond = SecondBoolean
            strString1 = FirstString
            strString2 = SecondString
            strString3 = ThirdString
        End Sub
        ''' <summary>
        ''' Same order as the five-argument overload, with the fourth string inserted before the two
        ''' flags.
        ''' </summary>
        Public Sub New(ByVal FirstString As String, ByVal SecondString As String, _
                        ByVal ThirdString As String, ByVal FourthString As String, ByVal FirstBoolean As Boolean, ByVal SecondBoolean As Boolean)

            bFirst = FirstBoolean
            bSecond = SecondBoolean
            strString1 = FirstString
            strString2 = SecondString
            strString3 = ThirdString
            strString4 = FourthString
        End Sub


        Public Property FirstFlag() As Boolean
            Get
                Return bFirst
            End Get
            Set(ByVal value As Boolean)
                bFirst = value
            End Set
        End Property

        Public Property SecondFlag() As Boolean
            Get
                Return bSecond
            End Get

            Set(ByVal value As Boolean)
                bSecond = value
            End Set

        End Property
        Public Property FirstText() As String
            Get
                Return strString1
            End Get
            Set(ByVal value As String)
                strString1 = value
            End Set
        End Property

        Public Property SecondText() As String
            Get
                Return strString2
            End Get
            Set(ByVal value As String)
                strString2 = value
            End Set
        End Property
        Public Property ThirdText() As String
            Get
                Return strString3
            End Get
            Set(ByVal value As String)
                strString3 = value
            End Set
        End Property
        Public Property FourthText() As String
            Get
                Return strString4
            End Get
            Set(ByVal value As String)
                strString4 = value
            End Set
        End Property
        ''' <summary>
        ''' Returns FirstText only, so instances that differ only in the other fields read the same;
        ''' for example, New T3B2("A", "B", "C", True, False).ToString gives "A".
        ''' </summary>
        Public Overrides Function ToString() As String
            Return strString1
        End Function
    End Class
    ''' <summary>
    ''' A plain pair of strings whose text form is the first entry.
    ''' </summary>
    Public Class TT
        Private strString1 As String = ""
        Private strString2 As String = ""
        ''' <summary>
        ''' Both entries start as "", the same as their initializers.
        ''' </summary>
        Public Sub New()
            strString1 = ""
            strString2 = ""

        End Sub
        Public Sub New(ByVal FirstString As String, ByVal SecondString As String)

            strString1 = FirstString
            strString2 = SecondString
        End Sub

        Public Property FirstEntry() As String
            Get
                Return strString1
            End Get
            Set(ByVal value As String)
                strString1 = value
            End Set
        End Property

        Public Property SecondEntry() As String
            Get
                Return strString2
            End Get
            Set(ByVal value As String)
                strString2 = value
            End Set
        End Property
        ''' <summary>
        ''' Only FirstEntry is shown; for example, New TT("x", "y").ToString gives "x".
        ''' </summary>
        Public Overrides Function ToString() As String
            Return strString1
        End Function
    End Class
    ''' <summary>
    ''' Pairs a text with a Double, unlike the Decimal-based holders further down, so values follow
    ''' binary floating-point rounding.
    ''' </summary>
    Public Class TD
        Private strString1 As String = ""
        Private ndblValue As Double = 0.0

        Public Sub New()
            strString1 = ""
            ndblValue = 0.0
        End Sub

        ''' <summary>
        ''' Stores both arguments unchanged; the number is not rounded or range-checked.
        ''' </summary>
        Public Sub New(ByVal TextString As String, ByVal NumberValue As Double)
            strString1 = TextString
            ndblValue = NumberValue
        End Sub

        Public Property TextEntry() As String
            Get
                Return strString1
            End Get
            Set(ByVal value As String)
                strString1 = value
            End Set
        End Property

        Public Property NumericValue() As Double
            Get
                Return ndblValue
            End Get
            Set(ByVal value As Double)
                ndblValue = value
            End Set
        End Property


        ''' <summary>
        ''' Returns the text alone; NumericValue never appears in the string form.
        ''' </summary>
        Public Overrides Function ToString() As String
            Return strString1
        End Function
    End Class
    ''' <summary>
    ''' Holds up to three strings plus an integer tag that this class never interprets.
    ''' </summary>
    Public Class TTTI
        Private intItemData As Integer = 0
        Private strString1 As String = ""
        Private strString2 As String = ""
        Private strString3 As String = ""

        Public Sub New()
            intItemData = 0
            strString1 = ""
            strString2 = ""
            strString3 = ""
        End Sub

        ''' <summary>
        ''' The third string is set to "" explicitly, and the integer comes after the strings, so
        ''' New TTTI("a", "b", 4) gives ItemData 4 and ThirdEntry "".
        ''' </summary>
        Public Sub New(ByVal FirstString As String, ByVal SecondString As String, ByVal ItemData As Integer)
            intItemData = ItemData
            strString1 = FirstString
            strString2 = SecondString
            strString3 = ""
        End Sub

        ''' <summary>
        ''' Same order with the third string inserted before the integer.
        ''' </summary>
        Public Sub New(ByVal FirstString As String, ByVal SecondString As String, ByVal ThirdString As String, ByVal ItemData As Integer)
            intItemData = ItemData
            strString1 = FirstString
            strString2 = SecondString
            strString3 = ThirdString
        End Sub


        ''' <summary>
        ''' A free integer tag; the class attaches no meaning to it and checks no range.
        ''' </summary>
        Public Property ItemData() As Integer
            Get
                Return intItemData
            End Get
            Set(ByVal value As Integer)
                intItemData = value
            End Set
        End Property


        Public Property FirstEntry() As String
            Get
                Return strString1
            End Get
            Set(ByVal value As String)
                strString1 = value
            End Set
        End Property
        Public Property SecondEntry() As String
            Get
                Return strString2
            End Get
            Set(ByVal value As String)
                strString2 = value
            End Set
        End Property
        Public Property ThirdEntry() As String
            Get
                Return strString3
            End Get
            Set(ByVal value As String)
                strString3 = value
            End Set
        End Property
        ''' <summary>
        ''' Shows only FirstEntry; ItemData and the other strings are not part of the text.
        ''' </summary>
        Public Overrides Function ToString() As String
            Return strString1
        End Function
    End Class
    ''' <summary>
    ''' Holds one to four strings. Every constructor overload fills the positions it does not
    ''' receive with "".
    ''' </summary>
    Public Class T4

        Private strString1 As String = ""
        Private strString2 As String = ""
        Private strString3 As String = ""
        Private strString4 As String = ""

        Public Sub New()
            strString1 = ""
            strString2 = ""
            strString3 = ""
            strString4 = ""
        End Sub

        ''' <summary>
        ''' Only the first entry is given; for example, New T4("a") leaves SecondEntry, ThirdEntry
        ''' and FourthEntry all "".
        ''' </summary>
        Public Sub New(ByVal FirstString As String)
            strString1 = FirstString
            strString2 = ""
            strString3 = ""
            strString4 = ""
        End Sub
        ''' <summary>
        ''' Two entries given, so ThirdEntry and FourthEntry stay "".
        ''' </summary>
        Public Sub New(ByVal FirstString As String, ByVal SecondString As String)
            strString1 = FirstString
            strString2 = SecondString
            strString3 = ""
            strString4 = ""
        End Sub
        ''' <summary>
        ''' Three entries given, so FourthEntry stays "".
        ''' </summary>
        Public Sub New(ByVal FirstString As String, ByVal SecondString As String, ByVal ThirdString As String)
            strString1 = FirstString
            strString2 = SecondString
            strString3 = ThirdString
            strString4 = ""

        End Sub
        Public Sub New(ByVal FirstString As String, ByVal SecondString As String, _
                        ByVal ThirdString As String, ByVal FourthString As String)
            strString1 = FirstString
            strString2 = SecondString
            strString3 = ThirdString
            strString4 = FourthString

        End Sub
        Public Property FirstEntry() As String
            Get
                Return strString1
            End Get
            Set(ByVal value As String)
                strString1 = value
            End Set
        End Property

        Public Property SecondEntry() As String
            Get
                Return strString2
            End Get
            Set(ByVal value As String)
                strString2 = value
            End Set
        End Property
        Public Property ThirdEntry() As String
            Get
                Return strString3
            End Get
            Set(ByVal value As String)
                strString3 = value
            End Set
        End Property

        Public Property FourthEntry() As String
            Get
                Return strString4
            End Get
            Set(ByVal value As String)
                strString4 = value
            End Set
        End Property
        ''' <summary>
        ''' Shows only FirstEntry, whichever overload built the instance.
        ''' </summary>
        Public Overrides Function ToString() As String
            Return strString1
        End Function
    End Class
    ''' <summary>
    ''' Groups five strings about one earthquake event: folder name, date/time text, network code,
    ''' quake ID and source code.
    ''' </summary>
    Public Class T5QID

        Private m_strEventFolderName As String = ""
        Private m_strDateString As String = ""
        Private m_strNetworkCode As String = ""
        Private m_strQuakeID As String = ""
        Private m_strProviderCode As String = ""

        Public Sub New()
            m_strEventFolderName = ""
            m_strDateString = ""
            m_strNetworkCode = ""
            m_strQuakeID = ""
            m_strProviderCode = ""
        End Sub
        ''' <summary>
        ''' The argument order is folder, date/time text, network code, quake ID, then source code.
        ''' SourceCode is stored in the provider field, and every value is kept exactly as given.
        ''' </summary>
        Public Sub New(ByVal FolderName As String, ByVal DateAndTimeString As String, ByVal NetworkCode As String, ByVal QuakeID As String, ByVal SourceCode As String)
            m_strEventFolderName = FolderName
            m_strDateString = DateAndTimeString
            m_strNetworkCode = NetworkCode
            m_strQuakeID = QuakeID
            m_strProviderCode = SourceCode
        End Sub

        Public Property FolderName() As String
            Get
                Return m_strEventFolderName
            End Get
            Set(ByVal value As String)
                m_strEventFolderName = value
            End Set
        End Property

        ''' <summary>
        ''' The date and time stay a string; nothing here parses or validates it, so any format the
        ''' caller passes is kept.
        ''' </summary>
        Public Property QuakeDateTime() As String
            Get
                Return m_strDateString
            End Get
            Set(ByVal value As String)
                m_strDateString = value
            End Set
        End Property

        Public Property NetworkCode() As String
            Get
                Return m_strNetworkCode
            End Get
            Set(ByVal value As String)
                m_strNetworkCode = value
            End Set
        End Property
        Public Property EarthquakeID() As String
            Get
                Return m_strQuakeID
            End Get
            Set(ByVal value As String)
                m_strQuakeID = value
            End Set
        End Property
        Public Property SourceCode() As String
            Get
                Return m_strProviderCode
            End Get
            Set(ByVal value As String)
                m_strProviderCode = value
            End Set
        End Property


        ''' <summary>
        ''' Unlike the other holders, this returns the quake ID, which is the fourth constructor
        ''' argument, not the folder name passed first.
        ''' </summary>
        Public Overrides Function ToString() As String
            Return m_strQuakeID
        End Function
    End Class
    ''' <summary>
    ''' Pairs up to two strings with up to two Decimal values.
    ''' </summary>
    Public Class TT2Dec
        Private ndecItemData1 As Decimal = 0.0
        Private ndecItemData2 As Decimal = 0.0
        Private strString1 As String = ""
        Private strString2 As String = ""

        Public Sub New()
            ndecItemData1 = 0.0
            ndecItemData2 = 0.0
            strString1 = ""
            strString2 = ""
        End Sub

        ''' <summary>
        ''' ItemData2 and SecondTextEntry are not given here and are reset to 0 and "".
        ''' </summary>
        Public Sub New(ByVal FirstString As String, ByVal ItemData1 As Decimal)
            ndecItemData1 = ItemData1
            ndecItemData2 = 0.0
            strString1 = FirstString
            strString2 = ""
        End Sub

        ''' <summary>
        ''' Two strings and one Decimal; ItemData2 stays 0.
        ''' </summary>
        Public Sub New(ByVal FirstString As String, ByVal SecondString As String, ByVal ItemData1 As Decimal)
            ndecItemData1 = ItemData1
            ndecItemData2 = 0.0
            strString1 = FirstString
            strString2 = SecondString
        End Sub
        ''' <summary>
        ''' The two strings come before the two Decimal values in the argument order.
        ''' </summary>
        Public Sub New(ByVal FirstString As String, ByVal SecondString As String, ByVal ItemData1 As Decimal, ByVal ItemData2 As Decimal)
            ndecItemData1 = ItemData1
            ndecItemData2 = ItemData2
            strString1 = FirstString
            strString2 = SecondString
        End Sub

        Public Property ItemData1() As Decimal
            Get
                Return ndecItemData1
            End Get
            Set(ByVal value As Decimal)
                ndecItemData1 = value
            End Set
        End Property

        Public Property ItemData2() As Decimal
            Get
                Return ndecItemData2
            End Get
            Set(ByVal value As Decimal)
                ndecItemData2 = value
            End Set
        End Property

        Public Property FirstTextEntry() As String
            Get
                Return strString1
            End Get
            Set(ByVal value As String)
                strString1 = value
            End Set
        End Property
        Public Property SecondTextEntry() As String
            Get
                Return strString2
            End Get
            Set(ByVal value As String)
                strString2 = value
            End Set
        End Property

        ''' <summary>
        ''' Returns the first text only; neither Decimal appears in the string form.
        ''' </summary>
        Public Overrides Function ToString() As String
            Return strString1
        End Function
    End Class
    ''' <summary>
    ''' Holds up to three strings, four Decimal values and an integer tag. Each constructor sets a
    ''' leading subset, and anything not passed keeps its initializer value of "" or 0.
    ''' </summary>
    Public Class T3D4N1
        Private ndecDecValue1 As Decimal = 0.0
        Private ndecDecValue2 As Decimal = 0.0
        Private ndecDecValue3 As Decimal = 0.0
        Private ndecDecValue4 As Decimal = 0.0
        Private strString1 As String = ""
        Private strString2 As String = ""
        Private strString3 As String = ""
        Private intItem As Integer = 0

        ''' <summary>
        ''' The body is empty because the field initializers already give "" for each string and 0
        ''' for each number.
        ''' </summary>
        Public Sub New()
        End Sub
        ''' <summary>
        ''' Sets only the first string and first Decimal; for example, New T3D4N1("a", 2D) leaves
        ''' DecValue2 to DecValue4 at 0 and ItemData at 0.
        ''' </summary>
        Public Sub New(ByVal FirstString As String, ByVal DecValue1 As Decimal)
            strString1 = FirstString
            ndecDecValue1 = DecValue1

        End Sub
        Public Sub New(ByVal FirstString As String, ByVal SecondString As String, ByVal DecValue1 As Decimal)
            strString1 = FirstString
            strString2 = SecondString
            ndecDecValue1 = DecValue1
        End Sub
        Public Sub New(ByVal FirstString As String, ByVal SecondString As String, ByVal DecValue1 As Decimal, ByVal DecValue2 As Decimal)
            strString1 = FirstString
            strString2 = SecondString
            ndecDecValue1 = DecValue1
            ndecDecValue2 = DecValue2
        End Sub

        ''' <summary>
        ''' Three strings and two Decimal values; DecValue3, DecValue4 and ItemData keep 0.
        ''' </summary>
        Public Sub New(ByVal FirstString As String, ByVal SecondString As String, ByVal ThirdString As String, _
                        ByVal DecValue1 As Decimal, ByVal DecValue2 As Decimal)
            strString1 = FirstString
            strString2 = SecondString
            strString3 = ThirdString
            ndecDecValue1 = DecValue1
            ndecDecValue2 = DecValue2
        End Sub

        Public Sub New(ByVal FirstString As String, ByVal SecondString As String, ByVal ThirdString As String, _
                        ByVal DecValue1 As Decimal, ByVal DecValue2 As Decimal, ByVal DecValue3 As Decimal, ByVal DecValue4 As Decimal)
            strString1 = FirstString
            strString2 = SecondString
            strString3 = ThirdString
            ndecDecValue1 = DecValue1
            ndecDecValue2 = DecValue2
            ndecDecValue3 = DecValue3
            ndecDecValue4 = DecValue4
        End Sub
        ''' <summary>
        ''' This is the only overload that sets ItemData; with the others, it stays 0 until the
        ''' property is assigned.
        ''' </summary>
        Public Sub New(ByVal FirstString As String, ByVal SecondString As String, ByVal ThirdString As String, _
            ByVal DecValue1 As Decimal, ByVal DecValue2 As Decimal, ByVal DecValue3 As Decimal, ByVal DecValue4 As Decimal, ByVal ItemValue As Integer)
            strString1 = FirstString
            strString2 = SecondString
            strString3 = ThirdString
            ndecDecValue1 = DecValue1
            ndecDecValue2 = DecValue2
            ndecDecValue3 = DecValue3
            ndecDecValue4 = DecValue4

            intItem = ItemValue
        End Sub
        Public Property DecValue1() As Decimal
            Get
                Return ndecDecValue1
            End Get
            Set(ByVal value As Decimal)
                ndecDecValue1 = value
            End Set
        End Property

        Public Property DecValue2() As Decimal
            Get
                Return ndecDecValue2
            End Get
            Set(ByVal value As Decimal)
                ndecDecValue2 = value
            End Set
        End Property
        Public Property DecValue3() As Decimal
            Get
                Return ndecDecValue3
            End Get
            Set(ByVal value As Decimal)
                ndecDecValue3 = value
            End Set
        End Property
        Public Property DecValue4() As Decimal
            Get
                Return ndecDecValue4
            End Get
            Set(ByVal value As Decimal)
                ndecDecValue4 = value
            End Set
        End Property

        Public Property FirstTextEntry() As String
            Get
                Return strString1
            End Get
            Set(ByVal value As String)
                strString1 = value
            End Set
        End Property

        Public Property SecondTextEntry() As String
            Get
                Return strString2
            End Get
            Set(ByVal value As String)
                strString2 = value
            End Set
        End Property
        Public Property ThirdTextEntry() As String
            Get
                Return strString3
            End Get
            Set(ByVal value As String)
                strString3 = value
            End Set
        End Property
        ''' <summary>
        ''' Integer tag, stored unchanged and not interpreted by this class.
        ''' </summary>
        Public Property ItemData() As Integer
            Get
                Return intItem
            End Get
            Set(ByVal value As Integer)
                intItem = value
            End Set
        End Property
        ''' <summary>
        ''' Shows only the first text; the numbers and the tag are left out.
        ''' </summary>
        Public Overrides Function ToString() As String
            Return strString1
        End Function

    End Class
    ''' <summary>
    ''' Holds two Decimal values and an integer tag, with no text.
    ''' </summary>
    Public Class N2Dec
        Private ndec1 As Decimal = 0.0
        Private ndec2 As Decimal = 0.0
        Private intItemData As Integer = 0
        Public Sub New()
            ndec1 = 0.0
            ndec2 = 0.0
            intItemData = 0
        End Sub
        ''' <summary>
        ''' The tag is reset to 0 here and can only be given afterwards through ItemData.
        ''' </summary>
        Public Sub New(ByVal Value1 As Decimal, ByVal Value2 As Decimal)
            ndec1 = Value1
            ndec2 = Value2
            intItemData = 0
        End Sub
        Public Property ItemData() As Integer
            Get
                Return intItemData
            End Get
            Set(ByVal value As Integer)
                intItemData = value

            End Set
        End Property
        Public Property Value1() As Decimal
            Get
                Return ndec1
            End Get
            Set(ByVal value As Decimal)
                ndec1 = value
            End Set
        End Property
        Public Property Value2() As Decimal
            Get
                Return ndec2
            End Get
            Set(ByVal value As Decimal)
                ndec2 = value
            End Set
        End Property

        ''' <summary>
        ''' Joins Value1, Value2 and ItemData with commas; for example, 1.5, 2 and 7 give "1.5,2,7".
        ''' Decimal.ToString follows the current culture, so where the decimal separator is a comma,
        ''' 1.5 is written "1,5" and the result holds more commas than fields.
        ''' </summary>
        Public Overrides Function ToString() As String
            Return Value1.ToString & "," & Value2.ToString & "," & ItemData.ToString
        End Function

    End Class
    ''' <summary>
    ''' Holds display text, four Decimal values, an integer tag and a flag. Shorter constructor
    ''' overloads zero the numbers they do not receive and set the flag to False.
    ''' </summary>
    Public Class T4N
        Private strDisplayText As String = ""
        Private ndec1 As Decimal = 0.0
        Private ndec2 As Decimal = 0.0
        Private ndec3 As Decimal = 0.0
        Private ndec4 As Decimal = 0.0
        Private intItemData As Integer = 0
        Private bFlag As Boolean = False

        Public Sub New()
            strDisplayText = ""
            ndec1 = 0.0
            ndec2 = 0.0
            ndec3 = 0.0
            ndec4 = 0.0
            intItemData = 0
            bFlag = False
        End Sub

        ''' <summary>
        ''' Text only; all four values and the tag are 0 and the flag is False.
        ''' </summary>
        Public Sub New(ByVal DisplayText As String)
            strDisplayText = DisplayText
            ndec1 = 0.0
            ndec2 = 0.0
            ndec3 = 0.0
            ndec4 = 0.0
            intItemData = 0
            bFlag = False
        End Sub

        ''' <summary>
        ''' Only Value1 and Value2 are given; Value3, Value4 and ItemData are 0.
        ''' </summary>
        Public Sub New(ByVal DisplayText As String, ByVal Value1 As Decimal, ByVal Value2 As Decimal)
            strDisplayText = DisplayText
            ndec1 = Value1
            ndec2 = Value2
            ndec3 = 0.0
            ndec4 = 0.0
            intItemData = 0
            bFlag = False
        End Sub
        Public Sub New(ByVal DisplayText As String, ByVal Value1 As Decimal, ByVal Value2 As Decimal, ByVal Value3 As Decimal, _
                            ByVal Value4 As Decimal)
            strDisplayText = DisplayText
            ndec1 = Value1
            ndec2 = Value2
            ndec3 = Value3
            ndec4 = Value4
            intItemData = 0
            bFlag = False
        End Sub

        ''' <summary>
        ''' Adds the tag after the four values; the flag is still set to False.
        ''' </summary>
        Public Sub New(ByVal DisplayText As String, ByVal Value1 As Decimal, ByVal Value2 As Decimal, ByVal Value3 As Decimal, _
                        ByVal Value4 As Decimal, ByVal ItemData As Integer)
            strDisplayText = DisplayText
            ndec1 = Value1
            ndec2 = Value2
            ndec3 = Value3
            ndec4 = Value4
            intItemData = ItemData
            bFlag = False
        End Sub

        ''' <summary>
        ''' The only overload that sets FlagStatus; the others always start it as False.
        ''' </summary>
        Public Sub New(ByVal DisplayText As String, ByVal Value1 As Decimal, ByVal Value2 As Decimal, ByVal Value3 As Decimal, _
                        ByVal Value4 As Decimal, ByVal ItemData As Integer, ByVal FlagValue As Boolean)
            strDisplayText = DisplayText
            ndec1 = Value1
            ndec2 = Value2
            ndec3 = Value3
            ndec4 = Value4
            intItemData = ItemData
            bFlag = FlagValue
        End Sub

        Public Property ItemData() As Integer
            Get
                Return intItemData
            End Get
            Set(ByVal value As Integer)
                intItemData = value
            End Set
        End Property

        Public Property Text() As String
            Get
                Return strDisplayText
            End Get
            Set(ByVal value As String)
                strDisplayText = value
            End Set
        End Property

        Public Property Value1() As Decimal
            Get
                Return ndec1
            End Get
            Set(ByVal value As Decimal)
                ndec1 = value
            End Set
        End Property
        Public Property Value2() As Decimal
            Get
                Return ndec2
            End Get
            Set(ByVal value As Decimal)
                ndec2 = value
            End Set
        End Property
        Public Property Value3() As Decimal
            Get
                Return ndec3
            End Get
            Set(ByVal value As Decimal)
                ndec3 = value
            End Set
        End Property
        Public Property Value4() As Decimal
            Get
                Return ndec4
            End Get
            Set(ByVal value As Decimal)
                ndec4 = value
            End Set
        End Property
        ''' <summary>
        ''' A Boolean the class stores but never acts on.
        ''' </summary>
        Public Property FlagStatus() As Boolean
            Get
                Return bFlag
            End Get
            Set(ByVal value As Boolean)
                bFlag = value
            End Set
        End Property

        ''' <summary>
        ''' Returns the display text only, so the numbers, tag and flag are not part of the string.
        ''' </summary>
        Public Overrides Function ToString() As String
            Return strDisplayText
        End Function
    End Class
    ''' <summary>
    ''' Pairs one string with an integer tag.
    ''' </summary>
    Public Class TI
        Private intItemData As Integer = 0
        Private strString1 As String = ""
        Public Sub New()

            intItemData = 0
            strString1 = ""

        End Sub
        ''' <summary>
        ''' The string comes first and the tag second in the argument order, and both are stored
        ''' unchanged.
        ''' </summary>
        Public Sub New(ByVal FirstString As String, ByVal ItemData As Integer)
            intItemData = ItemData
            strString1 = FirstString

        End Sub

        Public Property ItemData() As Integer
            Get
                Return intItemData
            End Get
            Set(ByVal value As Integer)
                intItemData = value
            End Set
        End Property

        Public Property FirstEntry() As String
            Get
                Return strString1
            End Get
            Set(ByVal value As String)
                strString1 = value
            End Set
        End Property

        ''' <summary>
        ''' Shows only the string; the tag is not included.
        ''' </summary>
        Public Overrides Function ToString() As String
            Return strString1

        End Function
    End Class

End Class


''' <summary>
''' Keeps CMMFColumn objects keyed by column name in insertion order, along with a scheme name. It
''' can be enumerated directly, yielding each stored column.
''' </summary>
Public Class CMMFieldScheme
    Implements System.Collections.IEnumerable

    ''' <summary>
    ''' A Visual Basic Collection, so positions are 1-based and string keys are compared without
    ''' regard to case.
    ''' </summary>
    Private colRecords As New Collection
    Private m_strMapScheme As String = ""

    ''' <summary>
    ''' The column name becomes both the ID and the collection key. Under On Error Resume Next, a
    ''' duplicate key, compared case-insensitively, makes Add fail silently: the first column keeps
    ''' its place and the new one is dropped. For example, Add(3, "Depth") then Add(5, "depth")
    ''' leaves one entry, numbered 3. ColumnNumber is stored only; position follows insertion order.
    ''' </summary>
    Public Sub Add(ByVal ColumnNumber As Integer, ByVal ColumnName As String)
        Dim cls As New CMMFColumn
        On Error Resume Next
        With cls
            .ID = ColumnName
            .ColumnName = ColumnName
            .ColumnNumber = ColumnNumber
            colRecords.Add(cls, .ID)
        End With
    End Sub
    ''' <summary>
    ''' The scheme name is overwritten before error handling starts, so it changes even when the
    ''' column itself is rejected as a duplicate key.
    ''' </summary>
    Public Sub Add(ByVal MapSchemeName As String, ByVal ColumnNumber As Integer, ByVal ColumnName As String)
        Dim cls As New CMMFColumn
        m_strMapScheme = MapSchemeName
        On Error Resume Next
        With cls
            .ID = ColumnName
            .ColumnName = ColumnName
            .ColumnNumber = ColumnNumber
            colRecords.Add(cls, .ID)
        End With
    End Sub


    ''' <summary>
    ''' Clears the scheme name and every column. Removal runs from the last position down to 1, so
    ''' each index still exists when it is removed; with three entries, it removes 3, then 2, then
    ''' 1. Any removal error is ignored.
    ''' </summary>
    Friend Sub ClearMapping()
        Dim intIndex As Integer = 0

        m_strMapScheme = ""
        On Error Resume Next
        If colRecords.Count > 0 Then
            intIndex = colRecords.Count
            While (intIndex >= 1)
                colRecords.Remove(intIndex)
                intIndex -= 1

            End While
        End If


    End Sub

    ''' <summary>
    ''' Widens the collection's Integer count to Long, so 0 means there are no columns.
    ''' </summary>
    Public Function CountColumns() As Long
        Return colRecords.Count
    End Function

    ''' <summary>
    ''' A String argument removes by key, compared case-insensitively; anything else goes through
    ''' CInt as a 1-based position. CInt rounds half to even, so 2.5 removes position 2 and 3.5
    ''' removes position 4. There is no error handler, so a missing key, an out-of-range position or
    ''' Nothing (which CInt turns into 0) raises an error to the caller.
    ''' </summary>
    Public Sub Delete(ByVal Index As Object)
        Dim strIndex As String = ""
        Dim intIndex As Integer = 0
        If TypeOf Index Is String Then
            strIndex = CStr(Index)
            colRecords.Remove(strIndex)
        Else
            intIndex = CInt(Index)
            colRecords.Remove(intIndex)
        End If
    End Sub

    ''' <summary>
    ''' Default property, so scheme("Depth") looks up by name and scheme(1) looks up by position.
    ''' Unlike Delete, any failure returns Nothing instead of raising: an unknown key, a position
    ''' outside 1 to Count, or Nothing, which becomes position 0.
    ''' </summary>
    Default Public ReadOnly Property Item(ByVal Index As Object) As CMMFColumn
        Get
            Dim strIndex As String = ""
            Dim intIndex As Integer = 0
            Try
                If TypeOf Index Is String Then
                    strIndex = CStr(Index)
                    ' Add only stores CMMFColumn objects, so the cast succeeds for entries that
                    ' Add created; any other object would come back as Nothing.
                    Return TryCast(colRecords.Item(strIndex), CMMFColumn)
                Else
                    intIndex = CInt(Index)
                    Return TryCast(colRecords.Item(intIndex), CMMFColumn)
                End If
            Catch ex As Exception
                Return Nothing
            End Try
        End Get

    End Property
    ''' <summary>
    ''' Hands out the Collection's own enumerator, so a For Each visits columns in the order they
    ''' were added.
    ''' </summary>
    Public Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
        Return colRecords.GetEnumerator
    End Function
    ''' <summary>
    ''' A Sub rather than a property: it only replaces the stored scheme name and leaves the columns
    ''' untouched.
    ''' </summary>
    Public Sub SchemeName(ByVal MapSchemeName As String)
        m_strMapScheme = MapSchemeName
    End Sub

End Class
''' <summary>
''' Describes one mapped column: its name, number, mapping variable and a write-once ID.
''' </summary>
Public Class CMMFColumn
    Private m_strColumnName As String = ""
    Private m_intColumnNumber As Integer = 0
    Private m_strMappingVariable As String = ""
    Private m_intCaseMode As Integer = 0
    Private m_bSkip As Boolean = False
    Private m_strID As String = ""

    Public Property ColumnName() As String
        Get
            Return m_strColumnName
        End Get
        Set(ByVal value As String)
            m_strColumnName = value
        End Set
    End Property

    Public Property ColumnNumber() As Integer
        Get
            Return m_intColumnNumber
        End Get
        Set(ByVal value As Integer)
            m_intColumnNumber = value
        End Set
    End Property

    Public Property MappingVariable() As String
        Get
            Return m_strMappingVariable
        End Get
        Set(ByVal value As String)
            m_strMappingVariable = value
        End Set
    End Property

    ''' <summary>
    ''' Returns whatever value the first assignment stored; later assignments have no effect.
    ''' </summary>
    Public Property ID() As String
        Get
            Return m_strID
        End Get
        Set(ByVal value As String)
            ' A Static local in an instance member exists once per object, so the first assignment
            ' locks the ID for that object and later ones are ignored without error. For example,
            ' ID = "Depth" followed by ID = "Mag" keeps "Depth". This holds the ID equal to the
            ' Collection key that CMMFieldScheme.Add used.
            Static bIDSet As Boolean
            If Not bIDSet Then
                bIDSet = True
                m_strID = value
            End If
        End Set
    End Property

End Class
