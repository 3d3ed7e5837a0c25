Imports VB = Microsoft.VisualBasic
Imports System.Data.SqlClient
Imports QVSConfiguration
Imports QVSConfiguration.EnumSets
Imports System.Windows.Forms
Imports QVSEventsHandlerClass
Imports System
Imports System.IO
Imports MireZa

''' <summary>
''' Imports the ICE source. The method only reads the place style, then leaves the job marked as
''' not parsed with no events.
''' </summary>
Public Class ICEDataImport
    Private m_strProcessMessage As String = ""

    'Reserved so implementing classes can retrieve messages produced by their
    'respective bases;
    Public ReadOnly Property ProcessMessage() As String
        Get
            Return m_strProcessMessage
        End Get
    End Property

    'Allows implementing classes to set running mode (auto or manual) to control 
    'process message settings;
    Public Sub SetOperationMode(ByVal Mode As QVSOperationalMode)
        OperationMode = Mode
    End Sub

    'method for importing data file information;
    Public Sub ImportICEDataFile(ByRef NQuakes As EQJob)
        'Notes: 1. We want info events for ICE;
        '       2. Fault links for ICE come from public assignments, not from file;
        '       3. Felt indicators and aftershock types not available;

        Dim strSource As String = "ICE"
        Dim blnRtnFlag As Boolean = True
        Dim PlaceStyle As FEGLPlaceStyles = FEGLPlaceStyles.psFEOnly

        ' C_na is passed as the default for this parameter, and the C02 starting value is
        ' always replaced by the result.
        PlaceStyle = CType(QVSConfig.GetParameterForID(PValues.genLocationStyle, FEGLPlaceStyles.psAsIs), FEGLPlaceStyles)

        ' Every call ends with FileParseSuccess False and an empty Quakes list, whatever the
        ' input file holds.
        NQuakes.FileParseSuccess = False
        NQuakes.Quakes.Clear()
    End Sub

End Class
