Imports System.Drawing.Printing

''' <summary>
''' Prints the rows of a DataView as a table: the columns added with AddColumn (field, heading,
''' width and alignment from ColumnInformation), in the fonts and brush given, with the document
''' name at the top of each page and the page number at the foot. Margins, heights and column
''' widths are in inches.
''' </summary>
Public Class TabularReport
    Inherits PrintDocument

    Private m_listColumns As New List(Of ColumnInformation)
    Private m_intNextRow As Integer = 0
    Private m_intPage As Integer = 0

    Public Property PageTopMargin As Single = 0.75
    Public Property PageBottomMargin As Single = 0.75
    Public Property PageLeftMargin As Single = 0.75
    Public Property PageRightMargin As Single = 0.75

    ''' <summary>
    ''' Room at the top of each page for the document name.
    ''' </summary>
    Public Property HeaderHeight As Single = 0.5

    ''' <summary>
    ''' The column heading row is at least this high, and higher where a heading wraps.
    ''' </summary>
    Public Property MinColHeaderRowHeight As Single = 0.25

    Public Property FooterHeight As Single = 0.25
    Public Property ColHeaderFont As Font = New Font("Arial", 9, FontStyle.Bold, GraphicsUnit.Point)
    Public Property DetailFont As Font = New Font("Arial", 8, FontStyle.Regular, GraphicsUnit.Point)
    Public Property DetailBrush As Brush = Brushes.Black
    Public Property DataView As DataView

    Public Sub ClearColumns()
        m_listColumns.Clear()
    End Sub

    ''' <summary>
    ''' Columns print left to right in the order they are added.
    ''' </summary>
    Public Sub AddColumn(ByVal Column As ColumnInformation)
        m_listColumns.Add(Column)
    End Sub

    Protected Overrides Sub OnBeginPrint(ByVal e As PrintEventArgs)
        MyBase.OnBeginPrint(e)
        m_intNextRow = 0
        m_intPage = 0
    End Sub

    Protected Overrides Sub OnPrintPage(ByVal e As PrintPageEventArgs)
        Dim g As Graphics = e.Graphics
        Dim sngLeft, sngTop, sngRight, sngBottom, sngX, sngY, sngRowHeight As Single
        Dim intRowsOnPage As Integer = 0
        Dim sfCell As New StringFormat(StringFormatFlags.LineLimit)

        MyBase.OnPrintPage(e)
        g.PageUnit = GraphicsUnit.Inch
        m_intPage += 1

        ' Page bounds and hard margins come in hundredths of an inch; the drawing origin is the
        ' printable area's corner.
        sngLeft = PageLeftMargin - e.PageSettings.HardMarginX / 100.0F
        sngTop = PageTopMargin - e.PageSettings.HardMarginY / 100.0F
        sngRight = e.PageBounds.Width / 100.0F - PageRightMargin - e.PageSettings.HardMarginX / 100.0F
        sngBottom = e.PageBounds.Height / 100.0F - PageBottomMargin - e.PageSettings.HardMarginY / 100.0F

        ' Header: the document name. Footer: the page number on the right.
        g.DrawString(Me.DocumentName, ColHeaderFont, DetailBrush, New RectangleF(sngLeft, sngTop, sngRight - sngLeft, HeaderHeight))
        sfCell.Alignment = StringAlignment.Far
        g.DrawString("Page " & m_intPage.ToString, DetailFont, DetailBrush, New RectangleF(sngLeft, sngBottom - FooterHeight, sngRight - sngLeft, FooterHeight), sfCell)
        sngY = sngTop + HeaderHeight

        ' Column headings. Heights are taken from the fonts at 100 dots an inch, which gives inches
        ' whatever the Graphics' own unit handling.
        sngRowHeight = MinColHeaderRowHeight
        For Each col As ColumnInformation In m_listColumns
            sngRowHeight = Math.Max(sngRowHeight, If(col.HeaderFont, ColHeaderFont).GetHeight(100) / 100.0F)
        Next
        sngX = sngLeft
        For Each col As ColumnInformation In m_listColumns
            sfCell.Alignment = col.Alignment
            g.DrawString(col.HeaderText, If(col.HeaderFont, ColHeaderFont), DetailBrush, New RectangleF(sngX, sngY, col.Width, sngRowHeight), sfCell)
            sngX += col.Width
        Next
        sngY += sngRowHeight

        ' Detail rows, as many as fit above the footer (always at least one).
        If DataView IsNot Nothing Then
            Do While m_intNextRow < DataView.Count
                sngRowHeight = DetailFont.GetHeight(100) / 100.0F
                If intRowsOnPage > 0 AndAlso sngY + sngRowHeight > sngBottom - FooterHeight Then Exit Do
                sngX = sngLeft
                For Each col As ColumnInformation In m_listColumns
                    sfCell.Alignment = col.Alignment
                    g.DrawString(col.GetString(DataView(m_intNextRow)(col.Field)), If(col.DetailFont, DetailFont), DetailBrush, New RectangleF(sngX, sngY, col.Width, sngRowHeight), sfCell)
                    sngX += col.Width
                Next
                sngY += sngRowHeight
                intRowsOnPage += 1
                m_intNextRow += 1
            Loop
            e.HasMorePages = (m_intNextRow < DataView.Count)
        Else
            e.HasMorePages = False
        End If
    End Sub

End Class
