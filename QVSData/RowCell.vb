' Holds one cell's text value and an ID. A Static flag in the ID setter lets the ID be set only
' once per instance, and later assignments are silently ignored.
Option Strict On
Public Class RowCell
    Private m_strCellValue As String = ""
    Private m_strID As String = ""

    Public Property CellValue As String
        Get
            Return m_strCellValue
        End Get
        Set(value As String)
            m_strCellValue = value
        End Set
    End Property

    Public Property ID As String
        Get
            Return m_strID
        End Get
        Set(value As String)
            Static bIDSet As Boolean
            If Not bIDSet Then
                bIDSet = True
                m_strID = value
            End If
        End Set
    End Property
End Class
