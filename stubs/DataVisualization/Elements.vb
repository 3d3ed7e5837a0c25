' Stand-in for the chart elements of System.Windows.Forms.DataVisualization.Charting (the MS Chart
' control): the named collections of a Chart, ChartArea with its axes, Series with its points,
' Legend and Title, with the members QVSData uses. Chart.vb draws them.
Namespace Charting

    ''' <summary>An element of a chart that its collection can find by name.</summary>
    Public MustInherit Class ChartNamedElement
        Public Property Name As String = ""
    End Class

    ''' <summary>Chart elements read by index or by name; a change redraws the chart.</summary>
    Public Class ChartNamedElementCollection(Of T As ChartNamedElement)
        Inherits Collection(Of T)

        Friend ReadOnly Owner As Chart

        Friend Sub New(owner As Chart)
            Me.Owner = owner
        End Sub

        Default Public Overloads ReadOnly Property Item(name As String) As T
            Get
                Dim found As T = Find(name)
                If found Is Nothing Then Throw New ArgumentException("A chart element with the name '" & name & "' could not be found.")
                Return found
            End Get
        End Property

        Friend Function Find(name As String) As T
            For Each element As T In Me
                If element.Name = name Then Return element
            Next
            Return Nothing
        End Function

        Protected Overrides Sub InsertItem(index As Integer, item As T)
            If item.Name <> "" AndAlso Find(item.Name) IsNot Nothing Then
                Throw New ArgumentException("A chart element with the name '" & item.Name & "' already exists.")
            End If
            MyBase.InsertItem(index, item)
            Owner.Invalidate()
        End Sub

        Protected Overrides Sub ClearItems()
            MyBase.ClearItems()
            Owner.Invalidate()
        End Sub
    End Class

    Public Class ChartAreaCollection
        Inherits ChartNamedElementCollection(Of ChartArea)
        Friend Sub New(owner As Chart)
            MyBase.New(owner)
        End Sub
        Public Overloads Function Add(name As String) As ChartArea
            Dim area As New ChartArea With {.Name = name}
            Add(area)
            Return area
        End Function
    End Class

    Public Class SeriesCollection
        Inherits ChartNamedElementCollection(Of Series)
        Friend Sub New(owner As Chart)
            MyBase.New(owner)
        End Sub
        Public Overloads Function Add(name As String) As Series
            Dim s As New Series With {.Name = name}
            Add(s)
            Return s
        End Function
        Protected Overrides Sub InsertItem(index As Integer, item As Series)
            item.Chart = Owner
            MyBase.InsertItem(index, item)
        End Sub
    End Class

    Public Class LegendCollection
        Inherits ChartNamedElementCollection(Of Legend)
        Friend Sub New(owner As Chart)
            MyBase.New(owner)
        End Sub
        Public Overloads Function Add(name As String) As Legend
            Dim lg As New Legend With {.Name = name}
            Add(lg)
            Return lg
        End Function
    End Class

    Public Class TitleCollection
        Inherits ChartNamedElementCollection(Of Title)
        Friend Sub New(owner As Chart)
            MyBase.New(owner)
        End Sub
        ''' <summary>Adds a title showing the given text (which is also its name).</summary>
        Public Overloads Function Add(text As String) As Title
            Dim t As New Title With {.Name = text, .Text = text}
            Add(t)
            Return t
        End Function
    End Class

    Public Class ChartArea
        Inherits ChartNamedElement
        ''' <summary>The plot's back colour; Empty leaves it transparent.</summary>
        Public Property BackColor As Color = Color.Empty
        Public ReadOnly Property AxisX As New Axis
        Public ReadOnly Property AxisY As New Axis
        Public ReadOnly Property AxisY2 As New Axis
    End Class

    ''' <summary>An axis; NaN in Minimum, Maximum or an interval means automatic.</summary>
    Public Class Axis
        Public ReadOnly Property MajorGrid As New Grid
        Public ReadOnly Property MajorTickMark As New TickMark
        Public ReadOnly Property LabelStyle As New LabelStyle
        Public Property Minimum As Double = Double.NaN
        Public Property Maximum As Double = Double.NaN
    End Class

    Public Class Grid
        Public Property Enabled As Boolean = True
        Public Property Interval As Double = Double.NaN
    End Class

    Public Class TickMark
        Public Property Enabled As Boolean = True
    End Class

    Public Class LabelStyle
        Public Property Interval As Double = Double.NaN
        Public Property IntervalType As DateTimeIntervalType
        Public Property Angle As Integer
    End Class

    Public Class Series
        Inherits ChartNamedElement
        Friend Chart As Chart
        ''' <summary>The area and legend it is drawn in; a name that isn't there means the first.</summary>
        Public Property ChartArea As String = ""
        Public Property Legend As String = ""
        Public Property ChartType As SeriesChartType = SeriesChartType.Column
        ''' <summary>The DataSource columns its X and Y values are bound from.</summary>
        Public Property XValueMember As String = ""
        Public Property YValueMembers As String = ""
        Public Property YAxisType As AxisType = AxisType.Primary
        Public Property YValueType As ChartValueType
        Public Property Font As Font
        Public Property BorderWidth As Integer = 1
        Public ReadOnly Property Points As DataPointCollection

        Public Sub New()
            Points = New DataPointCollection(Me)
        End Sub
    End Class

    ''' <summary>A point: its X value (a number, a date or a label text) and its Y value.</summary>
    Public Class DataPoint
        Friend ReadOnly XValue As Object
        Friend ReadOnly YValue As Double
        Friend Sub New(x As Object, y As Double)
            XValue = x
            YValue = y
        End Sub
    End Class

    Public Class DataPointCollection
        Inherits Collection(Of DataPoint)
        Private ReadOnly m_series As Series

        Friend Sub New(series As Series)
            m_series = series
        End Sub

        ''' <summary>Adds a point; returns its index.</summary>
        Public Function AddXY(xValue As Object, yValue As Object) As Integer
            Add(New DataPoint(xValue, Convert.ToDouble(yValue)))
            If m_series.Chart IsNot Nothing Then m_series.Chart.Invalidate()
            Return Count - 1
        End Function
    End Class

    Public Class Legend
        Inherits ChartNamedElement
        Public Property Alignment As StringAlignment = StringAlignment.Near
        Public Property Docking As Docking = Docking.Right
        Public Property ForeColor As Color = Color.Black
        Public Property Font As Font
        Public Property Title As String = ""
    End Class

    Public Class Title
        Inherits ChartNamedElement
        Public Property Text As String = ""
        Public Property ForeColor As Color = Color.Black
        Public Property Font As Font
        ''' <summary>Kept only: the one dash style the code names, NotSet, draws no border.</summary>
        Public Property BorderColor As Color = Color.Empty
        Public Property BorderDashStyle As ChartDashStyle
    End Class

End Namespace
