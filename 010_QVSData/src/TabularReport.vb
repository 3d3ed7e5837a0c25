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
    Private m_dvData As DataView = Nothing
    Private m_sngTopMargin As Single = 0.75
    Private m_sngBottomMargin As Single = 0.75
    Private m_sngLeftMargin As Single = 0.75
    Private m_sngRightMargin As Single = 0.75
    Private m_sngHeaderHeight As Single = 0.5
    Private m_sngMinColHeaderRowHeight As Single = 0.25
    Private m_sngFooterHeight As Single = 0.25
    Private m_fntColHeader As Font = New Font("Arial", 9, FontStyle.Bold, GraphicsUnit.Point)
    Private m_fntDetail As Font = New Font("Arial", 8, FontStyle.Regular, GraphicsUnit.Point)
    Private m_brDetail As Brush = Brushes.Black
    Private m_intNextRow As Integer = 0
    Private m_intPage As Integer = 0

    Public Property PageTopMargin() As Single
        Get
            Return m_sngTopMargin
        End Get
        Set(ByVal value As Single)
            m_sngTopMargin = value
        End Set
    End Property

    Public Property PageBottomMargin() As Single
        Get
            Return m_sngBottomMargin
        End Get
        Set(ByVal value As Single)
            m_sngBottomMargin = value
        End Set
    End Property

    Public Property PageLeftMargin() As Single
        Get
            Return m_sngLeftMargin
        End Get
        Set(ByVal value As Single)
            m_sngLeftMargin = value
        End Set
    End Property

    Public Property PageRightMargin() As Single
        Get
            Return m_sngRightMargin
        End Get
        Set(ByVal value As Single)
            m_sngRightMargin = value
        End Set
    End Property

    ''' <summary>
    ''' Room at the top of each page for the document name and date.
    ''' </summary>
    Public Property HeaderHeight() As Single
        Get
            Return m_sngHeaderHeight
        End Get
        Set(ByVal value As Single)
            m_sngHeaderHeight = value
        End Set
    End Property

    ''' <summary>
    ''' The column heading row is at least this high, and higher where a heading wraps.
    ''' </summary>
    Public Property MinColHeaderRowHeight() As Single
        Get
            Return m_sngMinColHeaderRowHeight
        End Get
        Set(ByVal value As Single)
            m_sngMinColHeaderRowHeight = value
        End Set
    End Property

    Public Property FooterHeight() As Single
        Get
            Return m_sngFooterHeight
        End Get
        Set(ByVal value As Single)
            m_sngFooterHeight = value
        End Set
    End Property

    Public Property ColHeaderFont() As Font
        Get
            Return m_fntColHeader
        End Get
        Set(ByVal value As Font)
            m_fntColHeader = value
        End Set
    End Property

    Public Property DetailFont() As Font
        Get
            Return m_fntDetail
        End Get
        Set(ByVal value As Font)
            m_fntDetail = value
        End Set
    End Property

    Public Property DetailBrush() As Brush
        Get
            Return m_brDetail
        End Get
        Set(ByVal value As Brush)
            m_brDetail = value
        End Set
    End Property

    Public Property DataView() As DataView
        Get
            Return m_dvData
        End Get
        Set(ByVal value As DataView)
            m_dvData = value
        End Set
    End Property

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
        sngLeft = m_sngLeftMargin - e.PageSettings.HardMarginX / 100.0F
        sngTop = m_sngTopMargin - e.PageSettings.HardMarginY / 100.0F
        sngRight = e.PageBounds.Width / 100.0F - m_sngRightMargin - e.PageSettings.HardMarginX / 100.0F
        sngBottom = e.PageBounds.Height / 100.0F - m_sngBottomMargin - e.PageSettings.HardMarginY / 100.0F

        ' Page header: the document name, and the page number on the right.
        g.DrawString(Me.DocumentName, m_fntColHeader, m_brDetail, New RectangleF(sngLeft, sngTop, sngRight - sngLeft, m_sngHeaderHeight))
        sfCell.Alignment = StringAlignment.Far
        g.DrawString("Page " & m_intPage.ToString, m_fntDetail, m_brDetail, New RectangleF(sngLeft, sngBottom - m_sngFooterHeight, sngRight - sngLeft, m_sngFooterHeight), sfCell)
        sngY = sngTop + m_sngHeaderHeight

        ' Column headings. Heights are taken from the fonts at 100 dots an inch, which gives inches
        ' whatever the Graphics' own unit handling.
        sngRowHeight = m_sngMinColHeaderRowHeight
        For Each col As ColumnInformation In m_listColumns
            sngRowHeight = Math.Max(sngRowHeight, If(col.HeaderFont, m_fntColHeader).GetHeight(100) / 100.0F)
        Next
        sngX = sngLeft
        For Each col As ColumnInformation In m_listColumns
            sfCell.Alignment = col.Alignment
            g.DrawString(col.HeaderText, If(col.HeaderFont, m_fntColHeader), m_brDetail, New RectangleF(sngX, sngY, col.Width, sngRowHeight), sfCell)
            sngX += col.Width
        Next
        sngY += sngRowHeight

        ' Detail rows, as many as fit above the footer (always at least one).
        If m_dvData IsNot Nothing Then
            Do While m_intNextRow < m_dvData.Count
                sngRowHeight = m_fntDetail.GetHeight(100) / 100.0F
                If intRowsOnPage > 0 AndAlso sngY + sngRowHeight > sngBottom - m_sngFooterHeight Then Exit Do
                sngX = sngLeft
                For Each col As ColumnInformation In m_listColumns
                    sfCell.Alignment = col.Alignment
                    g.DrawString(col.GetString(m_dvData(m_intNextRow)(col.Field)), If(col.DetailFont, m_fntDetail), m_brDetail, New RectangleF(sngX, sngY, col.Width, sngRowHeight), sfCell)
                    sngX += col.Width
                Next
                sngY += sngRowHeight
                intRowsOnPage += 1
                m_intNextRow += 1
            Loop
            e.HasMorePages = (m_intNextRow < m_dvData.Count)
        Else
            e.HasMorePages = False
        End If
    End Sub

End Class
