' Stand-in for the enums of System.Windows.Forms.DataVisualization.Charting (the MS Chart control)
' that QVSData names, with the members it uses and the values the real ones have (the forms cast
' list indexes to Docking and GradientStyle).
Namespace Charting

    Public Enum SeriesChartType
        Line = 3
        Column = 10
        Pie = 17
    End Enum

    Public Enum Docking
        Top = 0
        Right = 1
        Bottom = 2
        Left = 3
    End Enum

    Public Enum GradientStyle
        None = 0
        LeftRight = 1
        TopBottom = 2
        Center = 3
        DiagonalLeft = 4
        DiagonalRight = 5
        HorizontalCenter = 6
        VerticalCenter = 7
    End Enum

    Public Enum ChartValueType
        [Single] = 2
        Int32 = 3
    End Enum

    Public Enum AxisType
        Primary = 0
        Secondary = 1
    End Enum

    Public Enum DateTimeIntervalType
        Auto = 0
    End Enum

    Public Enum ChartDashStyle
        NotSet = 0
    End Enum

End Namespace
