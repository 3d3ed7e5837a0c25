Imports System.Data.SqlClient

Partial Public Class FGMapper
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer

#Region "Local Variables"

    Dim m_intNumOfFields As Integer = 0

    Dim m_strCurrentTextControl As String = ""
    Dim m_bLoading As Boolean = False
    Dim m_bFileRead As Boolean = False
    Dim m_bMapSchemeLoaded As Boolean = False
    Dim m_bFromDisplay As Boolean = False
    Dim m_listDisplayData As New List(Of String)

#End Region

    Public Sub New()
        InitializeComponent()
    End Sub

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' Components are released only on an explicit Dispose, and components stays Nothing
            ' when the designer created none.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' In Finally so the base form still releases its resources even if disposing the
            ' components throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
