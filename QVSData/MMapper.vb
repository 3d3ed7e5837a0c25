Imports System.Drawing.Imaging
Imports System.IO
Imports System.Threading
Imports System.Runtime.Remoting.Messaging

Imports QVSConfiguration.EnumSets
Imports QVSConfiguration.ConfigParameterCollection
Imports QVSConfiguration.MapSchemeData

Module MMapper

    Private m_mdata As New QVSConfiguration.MapSchemeData
    Private m_cMapCols As New MapColumns
    Private m_listDataValues As New List(Of String)

    Private m_bAborted As Boolean = False

    Private listImportErrors As New List(Of String)

    Private m_bHasHeader As Boolean = False
    Private m_outStyle As MMOutStyle = MMOutStyle.mmoIFrame
    Private m_bMapStyleSet As Boolean = False

    Private m_bKMZFile As Boolean = True
    Private m_bIsGoogleEarth As Boolean = False

    Private m_strOutFileName As String = ""
    Private m_bRetainKML As Boolean = False

    Private m_strOutputKML_KMZFile As String = ""

    Private m_intLastRow As Integer = 0

    ''' <summary>
    ''' The signature matches CallMapCreator, so BeginInvoke and EndInvoke can run it and return its
    ''' Boolean.
    ''' </summary>
    Delegate Function MapCreationClassCall() As Boolean

    ''' <summary>
    ''' This property is used to keep a track of the most recent data row encountered
    ''' in the last file processed.
    ''' </summary>
    ''' <value>An integer representation of the last data row processed.</value>
    ''' <returns>An integer representation of the last data row processed.</returns>
    Friend Property MMLastDataRow As Integer
        Get
            Return m_intLastRow
        End Get
        Set(value As Integer)
            m_intLastRow = value
        End Set
    End Property

    ''' <summary>
    ''' This property keeps a track of the file containing the KML (or KMZ) data output file.
    ''' </summary>
    ''' <value>The KML / KMZ filename</value>
    ''' <returns>The KML / KMZ filename</returns>
    Friend Property MMOutputKMLZFile As String
        Get
            Return m_strOutputKML_KMZFile
        End Get
        Set(value As String)
            m_strOutputKML_KMZFile = value
        End Set
    End Property

    ''' <summary>
    ''' This property determines the retention of the KML output file or otherwise.
    ''' </summary>
    ''' <value>The boolean value, True = retain KML except if you're making a KMZ file.</value>
    ''' <returns>True if KML file just has to be retained.</returns>
    ''' <remarks>If you are making a KMZ file, the volatile auxiliary KML file is never retained.</remarks>
    Friend Property MMRetainKML As Boolean
        Get
            Return m_bRetainKML
        End Get
        Set(value As Boolean)
            m_bRetainKML = value
        End Set
    End Property

    ''' <summary>
    ''' This is a generic configuration property to give access to the general configuration of
    ''' the application.
    ''' </summary>
    ''' <value>A data workspace for map creation</value>
    ''' <returns>A data workspace for map creation</returns>
    Friend Property MMData() As QVSConfiguration.MapSchemeData
        Get
            Return m_mdata
        End Get
        Set(ByVal value As QVSConfiguration.MapSchemeData)
            m_mdata = value
        End Set
    End Property

    Friend Function MapCols() As MapColumns
        Return m_cMapCols
    End Function

    ''' <summary>
    ''' This property defines whether the output map data is to be compressed as KMZ or not.
    ''' </summary>
    ''' <value>Boolean compression flag, True = KMZ, False = KML</value>
    ''' <returns>True - output KMZ, False = output KML</returns>
    Friend Property MMOutputKMZ As Boolean
        Get
            Return m_bKMZFile
        End Get
        Set(value As Boolean)
            m_bKMZFile = value
        End Set
    End Property

    ''' <summary>
    ''' This property defines the output file name.
    ''' </summary>
    ''' <value>Output filename for the map data.</value>
    ''' <returns>Output filename for the map data.</returns>
    Friend Property MMOutFileName As String
        Get
            Return m_strOutFileName
        End Get
        Set(value As String)
            m_strOutFileName = value
        End Set
    End Property

    Friend Property MMOutputStyle() As MMOutStyle
        Get
            Return m_outStyle
        End Get
        Set(ByVal value As MMOutStyle)
            m_outStyle = value
            ' Records that the style was chosen explicitly. ClearMapModule is the only place that
            ' resets this.
            m_bMapStyleSet = True
        End Set
    End Property

    Friend Property MMHasHeader() As Boolean
        Get
            Return m_bHasHeader
        End Get
        Set(ByVal value As Boolean)
            m_bHasHeader = value
        End Set
    End Property

    Friend Property MMDataList() As List(Of String)
        Get
            Return m_listDataValues
        End Get
        Set(ByVal value As List(Of String))
            m_listDataValues = value
        End Set
    End Property

    Friend Property MapMakerAbort() As Boolean
        Get
            Return m_bAborted
        End Get
        Set(ByVal value As Boolean)
            m_bAborted = value
        End Set
    End Property

    Friend Sub ClearFileErrorLog()
        listImportErrors.Clear()
    End Sub

    Friend Sub MapImportError(ByVal ErrorMessage As String)
        ' Messages accumulate until ClearFileErrorLog or ClearMapModule is called.
        listImportErrors.Add(ErrorMessage)
    End Sub

    ''' <summary>
    ''' This function provides an icon based upon a marker's magnitude.
    ''' </summary>
    ''' <param name="Magnitude">The magnitude of the marker</param>
    ''' <returns>The url of the icon.</returns>
    Friend Function DefaultIcon(ByVal Magnitude As Integer) As String

        Dim strIconUrl As String = ""

        Select Case Magnitude
            ' Magnitudes 0 and 1 share an icon. Any value outside 0 to 9, negatives included, gets
            ' the magnitude 4 icon.
            Case 0, 1
                strIconUrl = "http://icons.example/QVSOrbs/m1_dot.png"
            Case 2
                strIconUrl = "http://icons.example/QVSOrbs/m2_dot.png"
            Case 3
                strIconUrl = "http://icons.example/QVSOrbs/m3_dot.png"
            Case 4
                strIconUrl = "http://icons.example/QVSOrbs/m4_dot.png"
            Case 5
                strIconUrl = "http://icons.example/QVSOrbs/m5_dot.png"
            Case 6
                strIconUrl = "http://icons.example/QVSOrbs/m6_dot.png"
            Case 7
                strIconUrl = "http://icons.example/QVSOrbs/m7_dot.png"
            Case 8
                strIconUrl = "http://icons.example/QVSOrbs/m8_dot.png"
            Case 9
                strIconUrl = "http://icons.example/QVSOrbs/m9_dot.png"
            Case Else
                strIconUrl = "http://icons.example/QVSOrbs/m4_dot.png"
        End Select

        Return strIconUrl

    End Function

    ''' <summary>
    ''' This sub blanks down the data qualities of the Map Maker ready for
    ''' another go. In most situations, this is done when the user's given up
    ''' on the current data / mapping file.
    ''' </summary>
    Friend Sub ClearMapModule()
        ' Resets the scheme, the columns, the error list and the style and format flags. The
        ' output file names, MMRetainKML, MMLastDataRow and MMDataList keep their values across a
        ' clear.
        m_cMapCols.Clear()
        m_bAborted = False
        listImportErrors.Clear()
        m_bHasHeader = False
        m_outStyle = MMOutStyle.mmoIFrame
        m_bMapStyleSet = False
        m_bKMZFile = True
        m_bIsGoogleEarth = False
        m_mdata.ClearScheme()
    End Sub

    Friend Sub InvokeMapCreator()
        Dim Caller As MapCreationClassCall = New MapCreationClassCall(AddressOf CallMapCreator)
        ' BeginInvoke runs CallMapCreator on a thread-pool thread and returns at once.
        ' MapCreationComplete is then called on that pool thread, not the UI thread. No state
        ' object is passed, so the callback must recover the delegate from the IAsyncResult.
        Caller.BeginInvoke(AddressOf MapCreationComplete, Nothing)
    End Sub

    Private Function CallMapCreator() As Boolean
        ' A new MapperOutput is created for every run, so none of its state carries over between
        ' runs.
        Dim Mo As New MapperOutput
        Return Mo.CreateMapperFile
    End Function

    Private Sub MapCreationComplete(ByVal ar As IAsyncResult)

        ' The callback only receives the IAsyncResult. AsyncDelegate gives back the same delegate
        ' instance that began the call, which is the one EndInvoke has to be called on.
        Dim ar0 As AsyncResult = ar
        Dim Caller As MapCreationClassCall = ar0.AsyncDelegate
        ' EndInvoke returns the Boolean from CreateMapperFile, or rethrows here any exception the
        ' creation raised.
        Dim bRetVal As Boolean = Caller.EndInvoke(ar)

        Dim strMessage As String

        Dim sbMapCode As New Text.StringBuilder

        Dim strKMLZFile As String
        Dim strOutputFolder As String
        Dim strEmbeddingFile As String

        ' Going by how the embedding path is built below, strKMLZFile supplies the part before the
        ' backslash and strOutputFolder the part after it.
        strOutputFolder = MGeneral.FileOrExtensionFromPath(m_strOutputKML_KMZFile, False)
        strKMLZFile = MGeneral.NameFromPathAndFilename(m_strOutputKML_KMZFile, True)

        strEmbeddingFile = ""

        Dim sw As StreamWriter = Nothing

        strMessage = ""

        ' This is the same private-side setting that FrameString swaps for the public side.
        Dim strTestFile As String = MGeneral.Config.GetParameterForID(PValues.pppKMLPrivateSide, "").ToString.Trim

        If bRetVal Then

            MessageBox.Show("The map creation tool has completed. Result = OK", MGeneral.AppTitle, _
                MessageBoxButtons.OK, MessageBoxIcon.Information)

            ' String.Contains returns True for an empty search string, so a blank input-folder
            ' setting lets every output folder through to FrameString.
            If MMData.OutputFolder.Contains(strTestFile) Then

                If MMData.MapOutputStyle = MMOutStyle.mmoWordpress Then

                    ' Ampersands are written as &amp; because the query sits inside a shortcode or
                    ' HTML attribute.
                    sbMapCode.Append("[googlemaps https://maps.google.com/maps?f=q&amp;source=s_q&amp;geocode=&amp;q=")
                    sbMapCode.Append(FrameString() & "&amp;aq=&amp;")
                    sbMapCode.Append("ie=UTF8&amp;")
                    ' Satellite maps to t=k, Roadmap to t=m and Hybrid to t=h. Any other mode
                    ' string falls through to t=p. The same mapping is repeated for the frame
                    ' source and for the larger-map link.
                    If MMData.GMapsMode = "Satellite" Then
                        sbMapCode.Append("t=k&amp;")
                    ElseIf MMData.GMapsMode = "Roadmap" Then
                        sbMapCode.Append("t=m&amp;")
                    ElseIf MMData.GMapsMode = "Hybrid" Then
                        sbMapCode.Append("t=h&amp;")
                    Else
                        sbMapCode.Append("t=p&amp;")
                    End If
                    sbMapCode.Append("ll=" & MMData.CentreLatitude.ToString(Globalization.CultureInfo.InvariantCulture) & "," & MMData.CentreLongitude.ToString(Globalization.CultureInfo.InvariantCulture) & "&amp;")
                    sbMapCode.Append("spn=" & MMData.SpanLatitude.ToString(Globalization.CultureInfo.InvariantCulture) & "," & MMData.SpanLongitude.ToString(Globalization.CultureInfo.InvariantCulture) & "&amp;")
                    sbMapCode.Append("output=embed&amp;")
                    sbMapCode.Append("w=" & MMData.FrameWidth.ToString & "&amp;h=" & MMData.FrameHeight.ToString & "]")

                Else

                    ' Start with the iFrame core
                    sbMapCode.Append("<iframe width=""" & MMData.FrameWidth.ToString & """ height=""" & _
                        MMData.FrameHeight.ToString & """ frameborder=""0"" scrolling=""no"" marginheight=""0"" marginwidth=""0"" src=""https://maps.google.com/maps?q=")
                    sbMapCode.Append(FrameString() & "&amp;aq=&amp;")
                    sbMapCode.Append("ie=UTF8&amp;")
                    If MMData.GMapsMode = "Satellite" Then
                        sbMapCode.Append("t=k&amp;")
                    ElseIf MMData.GMapsMode = "Roadmap" Then
                        sbMapCode.Append("t=m&amp;")
                    ElseIf MMData.GMapsMode = "Hybrid" Then
                        sbMapCode.Append("t=h&amp;")
                    Else
                        sbMapCode.Append("t=p&amp;")
                    End If
                    sbMapCode.Append("source=embed&amp;")
                    sbMapCode.Append("ll=" & MMData.CentreLatitude.ToString(Globalization.CultureInfo.InvariantCulture) & "," & MMData.CentreLongitude.ToString(Globalization.CultureInfo.InvariantCulture) & "&amp;")
                    sbMapCode.Append("spn=" & MMData.SpanLatitude.ToString(Globalization.CultureInfo.InvariantCulture) & "," & MMData.SpanLongitude.ToString(Globalization.CultureInfo.InvariantCulture) & "&amp;")
                    ' The frame is followed by a "View Larger Map" link that repeats the same
                    ' query, without output=embed.
                    sbMapCode.Append("output=embed&amp;""></iframe><br /><small><a href=""https://maps.google.com/maps?f=q&amp;geocode=&amp;")
                    sbMapCode.Append("q=" & FrameString() & "&amp;aq=&amp;")
                    sbMapCode.Append("ie=UTF8&amp;")
                    If MMData.GMapsMode = "Satellite" Then
                        sbMapCode.Append("t=k&amp;")
                    ElseIf MMData.GMapsMode = "Roadmap" Then
                        sbMapCode.Append("t=m&amp;")
                    ElseIf MMData.GMapsMode = "Hybrid" Then
                        sbMapCode.Append("t=h&amp;")
                    Else
                        sbMapCode.Append("t=p&amp;")
                    End If
                    sbMapCode.Append("source=embed&amp;")
                    sbMapCode.Append("ll=" & MMData.CentreLatitude.ToString(Globalization.CultureInfo.InvariantCulture) & "," & MMData.CentreLongitude.ToString(Globalization.CultureInfo.InvariantCulture) & "&amp;")
                    sbMapCode.Append("spn=" & MMData.SpanLatitude.ToString(Globalization.CultureInfo.InvariantCulture) & "," & MMData.SpanLongitude.ToString(Globalization.CultureInfo.InvariantCulture) & """")
                    sbMapCode.Append(" style=""color:#0000FF;text-align:left"">View Larger Map</a></small>")

                End If

                If MMData.MapOutputStyle = MMOutStyle.mmoWordpress Then
                    ' For example, strKMLZFile "C:\out" and strOutputFolder "quakes" give
                    ' "C:\out\quakes_wpresscode.txt". An existing file of that name is
                    ' overwritten.
                    strEmbeddingFile = strKMLZFile & "\" & strOutputFolder & "_wpresscode.txt"
                Else
                    strEmbeddingFile = strKMLZFile & "\" & strOutputFolder & "_iframecode.txt"
                End If

                ' Now we simply write the file.

                Try
                    sw = New StreamWriter(strEmbeddingFile)
                    sw.WriteLine(sbMapCode.ToString)
                    sw.Flush()
                    sw.Close()
                    strMessage = "The code has been written to file in the output folder. Would " & _
                        "you like to view it now?"

                    If MessageBox.Show(strMessage, MGeneral.AppTitle, MessageBoxButtons.YesNo, _
                        MessageBoxIcon.Information) = Windows.Forms.DialogResult.Yes Then
                        ' The file opens in whatever application the shell associates with .txt
                        ' files.
                        LaunchUrlOrDocument(strEmbeddingFile)
                    End If
                Catch ex As Exception
                    Dim strClip As String = sbMapCode.ToString
                    Dim tClip As New Thread(Sub()
                                                Clipboard.Clear()
                                                Clipboard.SetText(strClip)
                                            End Sub)
                    tClip.SetApartmentState(ApartmentState.STA)
                    tClip.Start()
                    tClip.Join()
                    strMessage = "The code may have been written to file in the output folder " & _
                        "if you have been advised of that, or something went wrong with launching " & _
                        "the file if you got as far as that stage? Just in case, a copy of the string " & _
                        "has been placed in the clipboard."
                    MessageBox.Show(strMessage, MGeneral.AppTitle, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                End Try


            Else
                MessageBox.Show("The embedding code could not be produced because the output folder is " & _
                    "not the private side of the private/public pair.", MGeneral.AppTitle, MessageBoxButtons.OK)
            End If
        Else
            strMessage = "The map creation tool has completed. Result=FAIL" & vbCrLf & vbCrLf & _
                "Do you wantto see the error file?"
            If MessageBox.Show(strMessage, MGeneral.AppTitle, MessageBoxButtons.YesNo, MessageBoxIcon.Error) = Windows.Forms.DialogResult.Yes Then
                ' Opens the error log from the application data folder through its shell
                ' association.
                LaunchUrlOrDocument(MGeneral.Config.ApplicationDataFolder & "\fielderrors.txt")
            End If
        End If

    End Sub

    Private Function FrameString() As String

        Dim sb As Text.StringBuilder
        Dim s1, s2 As String

        s1 = MGeneral.Config.GetParameterForID(PValues.pppKMLPrivateSide, "").ToString.Trim
        s2 = MGeneral.Config.GetParameterForID(PValues.pppKMLPublicSide, "").ToString.Trim

        sb = New Text.StringBuilder(m_strOutputKML_KMZFile)
        ' A blank private-side setting (which lets every output folder through) swaps nothing:
        ' StringBuilder.Replace throws ArgumentException on an empty search string.
        If s1 > "" Then sb.Replace(s1, s2)
        ' This order turns both separator kinds into %2F, so the whole path travels as one query
        ' value. Example: with s1 "D:\in" and s2 "X:/pv", "D:\in\a.kmz" becomes "X:/pv\a.kmz",
        ' then "X:/pv/a.kmz", then "X:%2Fpv%2Fa.kmz".
        sb.Replace("\", "/")
        sb.Replace("/", "%2F")

        Return sb.ToString

    End Function

End Module ' MMapper
