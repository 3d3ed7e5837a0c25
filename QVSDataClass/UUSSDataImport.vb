Public Class UUSSDataImport
#Region "Declarations"
    'This class is meant tobe as a wrapper aorund the import calls...allwoing the core proejct to remain active if and when changes do occur
    Private m_strProcessMessage As String = ""
    Private m_bFileWasTextOrigin As Boolean = False
#End Region

#Region "Properties"
    ''' <summary>
    ''' Read-only, so only this class can change the message callers see.
    ''' </summary>
    Public ReadOnly Property ProcessMessage As String
        Get
            ProcessMessage = m_strProcessMessage
        End Get
    End Property
#End Region

#Region "Methods"
    Public Sub SetOperationMode(ByVal Mode As QVSConfiguration.EnumSets.QVSOperationalMode)

        ' Writes the mode to shared MDIGeneral state, so it changes behaviour for the whole
        ' program, not just this instance.
        MDIGeneral.OperationMode = Mode
    End Sub
    Public Sub ImportIntermountainWest(ByRef NQuakes As EQJob)


    End Sub
    Public Sub ImportUtahYellowstone(ByRef NQuakes As EQJob)

    End Sub
    Public Sub ImportYellowstone()

    End Sub
#End Region

End Class
