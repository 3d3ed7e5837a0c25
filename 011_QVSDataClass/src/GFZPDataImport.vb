Imports QVSConfiguration
Imports QVSConfiguration.EnumSets

''' <summary>
''' This class has no import routine. It carries only ProcessMessage and the operation mode
''' setter that the other importers also have.
''' </summary>
Public Class GFZPDataImport


#Region "Class Level Variables and Properties"
    Private m_strProcessMessage As String = ""

    ''' <summary>
    ''' Public access to messaging in the main form.
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public ReadOnly Property ProcessMessage() As String
        Get
            Return m_strProcessMessage
        End Get
    End Property

    Public Sub SetOperationMode(ByVal Mode As EnumSets.QVSOperationalMode)
        OperationMode = Mode
    End Sub

#End Region

End Class
