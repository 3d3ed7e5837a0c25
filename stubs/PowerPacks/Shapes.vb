' Stand-in for Microsoft.VisualBasic.PowerPacks (ShapeContainer, Shape, LineShape), which no package
' registry serves: a container control that draws the lines it holds with System.Drawing.
Imports System.Collections.Generic
Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports System.Windows.Forms

''' <summary>A shape drawn by the ShapeContainer that holds it.</summary>
Public MustInherit Class Shape
    Public Property Name As String = ""
    Public Property BorderColor As Color = SystemColors.WindowText
    Public Property BorderStyle As DashStyle = DashStyle.Solid
    Public Property BorderWidth As Integer = 1

    Friend MustOverride Sub Draw(ByVal g As Graphics)
End Class

''' <summary>A straight line from (X1, Y1) to (X2, Y2) in the container's coordinates.</summary>
Public Class LineShape
    Inherits Shape

    Public Property X1 As Integer
    Public Property X2 As Integer
    Public Property Y1 As Integer
    Public Property Y2 As Integer
    ''' <summary>Colour of the line while it is selected at design time; kept, not drawn.</summary>
    Public Property SelectionColor As Color = SystemColors.Highlight

    Friend Overrides Sub Draw(ByVal g As Graphics)
        Using pen As New Pen(BorderColor, BorderWidth)
            pen.DashStyle = BorderStyle
            g.DrawLine(pen, X1, Y1, X2, Y2)
        End Using
    End Sub
End Class

''' <summary>A see-through control, placed behind its parent's other controls, that draws its Shapes.</summary>
Public Class ShapeContainer
    Inherits Control

    Public ReadOnly Property Shapes As New List(Of Shape)

    Public Sub New()
        SetStyle(ControlStyles.SupportsTransparentBackColor Or ControlStyles.OptimizedDoubleBuffer, True)
        BackColor = Color.Transparent
    End Sub

    Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
        MyBase.OnPaint(e)
        For Each s As Shape In Shapes
            s.Draw(e.Graphics)
        Next
    End Sub
End Class
