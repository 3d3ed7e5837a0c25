' Declares private fields, shared by all parts of this partial module, initialised to empty
' strings and True.
Imports System.Text

Partial Module MConfigCreate

#Region "Module Level Declarations"
    Private m_strServer As String = ""
    Private m_strConnection As String = ""
    Private strBLD As New StringBuilder("")
    Private m_bSuccess As Boolean = True
#End Region

End Module
