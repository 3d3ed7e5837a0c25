''' <summary>
''' Holds an FTP location string and a binding source, and closes itself when dcbTop raises
''' CloseForm.
''' </summary>
Public Class FWDCImport
#Region "enum and class definitions"

#End Region

#Region "        Class variables"
    Private m_strPotsdamFTP As String = "ftp://ftp.gfz-potsdam.de/pub/home/obs/kp-ap/wdc/"
    ''' <summary>
    ''' WithEvents lets this class handle the binding source's events.
    ''' </summary>
    Private WithEvents bndSRC As New BindingSource
#End Region

#Region "        Form Level Code"
    Private Sub dcbTop_CloseForm() Handles dcbTop.CloseForm
        Me.Close()
    End Sub

#End Region


End Class
