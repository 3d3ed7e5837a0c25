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
''' Imports the ICE source: the VI.quakeInfo script array of the downloaded IMO page, one
''' {key:value,...} object per event (t time, a latitude, lo longitude, dep depth, s size, the d*
''' fields the place text).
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

        ' psAsIs is passed as the default for this parameter, and the psFEOnly starting value is
        ' always replaced by the result.
        PlaceStyle = CType(QVSConfig.GetParameterForID(PValues.genLocationStyle, FEGLPlaceStyles.psAsIs), FEGLPlaceStyles)

        Dim blnFirstEvent As Boolean = True
        Dim objInfoFile As StreamReader = Nothing
        Dim sbData As New System.Text.StringBuilder("")
        Dim strRowData As String = ""
        Dim strSeek As String = NQuakes.GetSeekString(0)
        Dim strID As String
        Dim strAsgn As String
        Dim strEventTime As String
        Dim strPlace As String
        Dim arrDate() As String
        Dim intPos As Integer
        Dim intCount As Integer
        Dim dtDate As Date
        Dim MatchedFault As List(Of Object)

        Call WriteDiagnostic("ICE ImportDataFile has started.", "5C1E0D7A4B2F9E8163AD")

        If NQuakes.StoreFileName.Trim > "" AndAlso My.Computer.FileSystem.FileExists(NQuakes.StoreFileName) Then
            Try
                'The array starts on the line holding the seek string and ends at "];";
                objInfoFile = New StreamReader(NQuakes.StoreFileName)
                Do Until objInfoFile.EndOfStream
                    strRowData = objInfoFile.ReadLine
                    If sbData.Length = 0 Then
                        intPos = strRowData.IndexOf(strSeek)
                        If intPos >= 0 Then sbData.Append(strRowData.Substring(intPos + strSeek.Length - 1))
                    Else
                        sbData.Append(strRowData)
                    End If
                    If sbData.ToString.Contains("];") Then Exit Do
                Loop
                objInfoFile.Close()

                'Each event is one {...} object of key:value fields; its time is a JavaScript
                'date, new Date(year, month from 0, day, hour, minute, second), in UTC;
                For Each strEntry As String In sbData.ToString.Split("}"c)
                    intPos = strEntry.IndexOf("new Date(")
                    If intPos < 0 Then Continue For
                    intPos += 9
                    arrDate = strEntry.Substring(intPos, strEntry.IndexOf(")", intPos) - intPos).Split(","c)
                    dtDate = New Date(CInt(Val(arrDate(0))), CInt(Val(arrDate(1))) + 1, CInt(Val(arrDate(2))), CInt(Val(arrDate(3))), CInt(Val(arrDate(4))), CInt(Val(arrDate(5))))
                    strEventTime = dtDate.ToString("yyyy-MM-dd\THH:mm:ss", Globalization.CultureInfo.InvariantCulture) & ".000Z"

                    'Two events in the same second get N01 and N02;
                    strID = "IC" & dtDate.ToString("yyyyMMdd\THHmmss")
                    intCount = 1
                    Do While NQuakes.Quakes.Contains("VEDUR" & strID & "N" & Format(intCount, "00"))
                        intCount += 1
                    Loop
                    strAsgn = NQuakes.Quakes.Add(strID & "N" & Format(intCount, "00"), "vedur")
                    NQuakes.Quakes(strAsgn).IsNew = True

                    Dim Params As OriginalData = NQuakes.Quakes(strAsgn).Original
                    Params.Version = Hex(1)
                    Params.FeltFlag = False
                    Params.Status = "A"
                    Params.DateTimeIn = strEventTime
                    Params.MagType = "ML"
                    strPlace = ""

                    For Each strField As String In strEntry.Substring(strEntry.IndexOf(")", intPos) + 1).Split(","c)
                        intPos = strField.IndexOf(":")
                        If intPos < 0 Then Continue For
                        Dim strValue As String = strField.Substring(intPos + 1).Trim.Trim("'"c, """"c)
                        Select Case strField.Substring(0, intPos).Trim.Trim("'"c, """"c)
                            Case "a"
                                Params.Latitude = CDec(Val(strValue))
                            Case "lo"
                                Params.Longitude = CDec(Val(strValue))
                            Case "dep"
                                Params.Depth = CDec(Val(strValue))
                            Case "s"
                                Params.Magnitude = CDec(Val(strValue))
                            Case "dD", "dR", "dL", "dF"
                                strPlace = (strPlace & " " & strValue).Trim
                        End Select
                    Next

                    Params.EnergyKJ = cCommon.MagnitudeToEnergyKJ(Params.Magnitude)
                    Params.MagMw = cCommon.ConvertMagnitude(Params.Magnitude, Params.MagType)
                    Params.EnergyMwKJ = cCommon.MagnitudeToEnergyKJ(Params.MagMw)

                    'The page lists the newest event first;
                    If blnFirstEvent Then
                        NQuakes.LatestFileDate = CheckDateOfFirstEvent(NQuakes.Quakes(strAsgn).EventID, "vedur", strEventTime)
                        blnFirstEvent = False
                    End If
                    NQuakes.EarliestFileDate = strEventTime

                    MatchedFault = FEGL.ApplyStyleReturnAll(Params.Latitude, Params.Longitude, strPlace.Replace("'", Chr(146)), PlaceStyle, False, strSource)
                    Params.Location = CStr(MatchedFault(0))
                    Params.SeismicRegion = CInt(MatchedFault(1))
                    Params.SeismicArea = CInt(MatchedFault(2))
                    Params.SeismicSubArea = CInt(MatchedFault(3))
                Next

            Catch ex As Exception
                blnRtnFlag = False
                If objInfoFile IsNot Nothing Then objInfoFile.Close()
                Call WriteDiagnostic("[120] Error in Import Data File.", "5C1E0D7A4B2F9E8163AD")
                Call WriteDiagnostic(ex.Message, "5C1E0D7A4B2F9E8163AD")
                Call IncrementWarningCount()
                NQuakes.Quakes.Clear()
            End Try
        End If

        If OperationMode = QVSOperationalMode.modeQVSProg Then
            m_strProcessMessage = "ICE (Iceland) Events processed: " & NQuakes.Quakes.Count
        End If
        Call WriteDiagnostic("ICE ImportDataFile has ended. " & NQuakes.Quakes.Count & " records processed.", "5C1E0D7A4B2F9E8163AD")
        NQuakes.FileParseSuccess = blnRtnFlag
    End Sub

End Class
