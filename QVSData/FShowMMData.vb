' Builds a plain-text summary of the pending map-making job and shows it in txtInfo when the form
' loads. The summary draws on the shared MMData settings, the MapCols column mappings and one
' configuration parameter. The caller must set the write-only properties before the form loads,
' because Load reads their backing fields once and the text is not rebuilt afterwards. Continue
' closes the form with DialogResult.OK and Stop closes it with Cancel, so the caller can decide
' from the result whether to go ahead with the job.
Option Explicit On
Option Strict On

Imports QVSDataClass.Maps
Imports QVSConfiguration.EnumSets

Public Class FShowMMData

    ''' <summary>
    ''' False by default, so unless the caller sets FromDisplay the summary describes file input and
    ''' reads m_fileformat.
    ''' </summary>
    Private m_bFromDisplay As Boolean = False           'Are we pulling from display or file?
    ''' <summary>
    ''' Nothing gives the enum its zero value. If that value matches none of the Case branches in
    ''' Load, no format name follows the words "was a ".
    ''' </summary>
    Private m_fileformat As MMFileFormats = Nothing     '- WHICH FORMAT? CSV, TAB OR FIXED?
    Private m_strProvider As String = ""                'The dataprovider code, if set (again only if set by the processor) 
    Private m_strStart As String = ""                   'Start date. Only used with online processing
    Private m_strEnd As String = ""                     'End date. Only used with online processing
    ''' <summary>
    ''' This property and the four below are only read in FShowMMData_Load, so they must be set
    ''' before the form is shown.
    ''' </summary>
    Friend WriteOnly Property FromDisplay() As Boolean
        Set(ByVal value As Boolean)
            m_bFromDisplay = value
        End Set
    End Property

    Friend WriteOnly Property FileFormat() As MMFileFormats
        Set(ByVal value As MMFileFormats)
            m_fileformat = value
        End Set
    End Property

    Friend WriteOnly Property ProviderCode() As String
        Set(ByVal value As String)
            m_strProvider = value
        End Set
    End Property

    ''' <summary>
    ''' Appended verbatim and never parsed, so any date text, including an empty string, appears in
    ''' the summary exactly as given.
    ''' </summary>
    Friend WriteOnly Property StartDate() As String
        Set(ByVal value As String)
            m_strStart = value
        End Set
    End Property

    Friend WriteOnly Property EndDate() As String
        Set(ByVal value As String)
            m_strEnd = value
        End Set
    End Property

    ''' <summary>
    ''' Appends fixed sections to one StringBuilder, each under a dashed header, in this order:
    ''' source, document, map style, output folder, icons, text elements, folders, field mappings.
    ''' The text is assigned to txtInfo only once, at the end. Each text property of MMData has Trim
    ''' called on it, so each one must hold a string rather than Nothing.
    ''' </summary>
    Private Sub FShowMMData_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        Dim sBuild As New System.Text.StringBuilder("")
        ' Holds the private-side folder code read from configuration for the output-folder check
        ' further down.
        Dim strCode As String = ""          'Just to check folder naming convention
        Dim col As MapColumn

        sBuild.Append("Scheme: " & MMData.SchemeName & vbCrLf)
        sBuild.Append("---------------------------------------------------------------------------------------------------------------------------" & vbCrLf)
        sBuild.Append("Data source details" & vbCrLf)
        sBuild.Append("---------------------------------------------------------------------------------------------------------------------------" & vbCrLf)

        ' When the data comes from the display, format, provider and dates are all ignored, even
        ' if the caller set them.
        If Not m_bFromDisplay Then
            ' Only mmfPROG input reports the provider and the date range. All three strings are
            ' appended as given and show as empty if their properties were never set.
            If m_fileformat = MMFileFormats.mmfPROG Then
                sBuild.Append("The data provider for this job is: " & m_strProvider & ". ")
                sBuild.Append("The data has been selected between the dates " & m_strStart & " and " & m_strEnd & " inclusive.")
            Else
                sBuild.Append("The original input file for this job was a ")
                ' There is no Case Else. mmfPROG is handled above, and any other unlisted value
                ' leaves the sentence ending at "was a ".
                Select Case m_fileformat
                    Case MMFileFormats.mmfCSV
                        sBuild.Append("Comma Separated Variable (CSV) file")
                    Case MMFileFormats.mmfFIXED
                        sBuild.Append("Fixed Column format file")
                    Case MMFileFormats.mmfKML
                        sBuild.Append(" KML or KMZ file")
                    Case MMFileFormats.mmfTAB
                        sBuild.Append("TAB delimited file")
                End Select
            End If

        Else
            sBuild.Append("The data is coming direct from the display and has no parameters set in the map maker.")
        End If
        sBuild.Append(vbCrLf & vbCrLf)
        sBuild.Append("---------------------------------------------------------------------------------------------------------------------------" & vbCrLf)
        sBuild.Append("Document title & snippet" & vbCrLf)
        sBuild.Append("---------------------------------------------------------------------------------------------------------------------------" & vbCrLf)
        ' Comparing with "" by > is true for any non-empty string, so text that is only whitespace
        ' counts as not found once trimmed.
        If MMData.DocTitleText.Trim > "" Then
            sBuild.Append("Document title text was found.")
        Else
            sBuild.Append("Document title text was not found and appears to be blank or has not been updated.")
        End If
        sBuild.Append(vbCrLf)

        If MMData.DocDescriptionText.Trim > "" Then
            sBuild.Append("Document description text was found.")
        Else
            sBuild.Append("Document description text was not found and appears to be blank or has not been updated.")
        End If
        sBuild.Append(vbCrLf)

        ' This sentence and the one below join into a single line. For example, DocumentOpen True
        ' and DocumentVisible False give "The document will be open after loading, but the
        ' contents will not be visible."
        If MMData.DocumentOpen Then
            sBuild.Append("The document will be open after loading")
        Else
            sBuild.Append("The document will not be open after loading")
        End If

        If MMData.DocumentVisible Then
            sBuild.Append(", and the contents will be visible.")
        Else
            sBuild.Append(", but the contents will not be visible.")
        End If

        sBuild.Append(vbCrLf)
        If MMData.DocSnippetText.Trim > "" Then
            ' DocSnippetLines is only reported when snippet text exists. It is shown as stored and
            ' is not checked against the snippet's real line count.
            sBuild.Append("Document snippet text was found and is restricted to " & MMData.DocSnippetLines.ToString & " visible lines.")
        Else
            sBuild.Append("No document snippet text was found.")
        End If
        sBuild.Append(vbCrLf & vbCrLf)

        '--- Now we're treading out the flags that specify the output style of the map
        sBuild.Append("---------------------------------------------------------------------------------------------------------------------------" & vbCrLf)
        sBuild.Append("Map output styles and selections" & vbCrLf)
        sBuild.Append("---------------------------------------------------------------------------------------------------------------------------" & vbCrLf)
        sBuild.Append("The map output style is set to ")
        ' There is no Case Else. Any other output style leaves only "The map output style is set
        ' to " before the blank lines that follow.
        Select Case MMData.MapOutputStyle
            ' iFrame and Wordpress share the frame, centre and span text. The inner If only
            ' chooses which style name to print.
            Case MMOutStyle.mmoIFrame, MMOutStyle.mmoWordpress
                If MMData.MapOutputStyle = MMOutStyle.mmoIFrame Then
                    sBuild.Append("iFrame")
                ElseIf MMData.MapOutputStyle = MMOutStyle.mmoWordpress Then
                    sBuild.Append("Wordpress")
                End If
                ' For example, FrameWidth 600 and FrameHeight 400 produce "600 pixels wide x 400
                ' pixels high."
                sBuild.Append(", and the size of the frame is " & CStr(MMData.FrameWidth) & " pixels wide x " & CStr(MMData.FrameHeight) & " pixels high.")
                sBuild.Append(vbCrLf)
                sBuild.Append("The map will be centred on latitude " & MMData.CentreLatitude.ToString & ", longitude " & MMData.CentreLongitude.ToString & " and the span is " & MMData.SpanLatitude.ToString & " degrees of latitude and " & CStr(MMData.SpanLongitude) & " degrees of longitude.")
                sBuild.Append(" The map display mode is " & MMData.GMapsMode.Trim)

            Case MMOutStyle.mmoGEarth
                sBuild.Append("Google Earth")
                sBuild.Append(vbCrLf)
                ' For Google Earth the SpanLatitude value is reported as the viewing altitude in
                ' km rather than as a span.
                sBuild.Append("The map will be 'look at' latitude " & MMData.CentreLatitude.ToString & ", longitude " & MMData.CentreLongitude.ToString & " from an altitude of " & MMData.SpanLatitude.ToString & " km. (unless modified by the mode)")
                sBuild.Append(vbCrLf)
                sBuild.Append("The range for the 'look at' is " & MMData.Range.ToString & " metres, with " & MMData.Tilt.ToString & " degrees tilt.")
                sBuild.Append(vbCrLf)
                sBuild.Append("The 'lookat' mode is " & MMData.AltitudeMode.Trim)

        End Select
        sBuild.Append(vbCrLf & vbCrLf)
        ' A folder that is empty or only whitespace is reported as the user's Documents folder,
        ' resolved through My.Computer.FileSystem.SpecialDirectories.
        If MMData.OutputFolder.Trim = "" Then
            sBuild.Append("The output folder is blank. The file will be created in " & My.Computer.FileSystem.SpecialDirectories.MyDocuments & ".")
            sBuild.Append(vbCrLf)
            sBuild.Append(vbCrLf)
        Else
            sBuild.Append("The file will be placed in the following folder: " & MMData.OutputFolder)
            sBuild.Append(vbCrLf)
            sBuild.Append(vbCrLf)
        End If

        '--- Check if we're doing the private side of the public/private code pair. ------
        'Because this producess the code for the map, we need to warn the user if this is not on the private side...
        'IF WE CAN'T FIND THE PRIVATE SIDE FOLDER NAME CODE IN THE OUTPUT FOLDER, THRERE'S A PROBLEM.
        If MMData.MapOutputStyle <> MMOutStyle.mmoGEarth Then
            strCode = MGeneral.Config.GetParameterForID(PValues.pppKMLPrivateSide, "").ToString.Trim
            If Not MMData.OutputFolder.Contains(strCode) Then
                sBuild.Append("***************************************************************************************************************************" & vbCrLf)
                sBuild.Append("IMPORTANT: Because the folder is not the private side folder of the Public/Private pair the CODE for the map will NOT be produced.")
                sBuild.Append(vbCrLf)
                sBuild.Append("***************************************************************************************************************************" & vbCrLf)
            End If
        End If
        sBuild.Append(vbCrLf)
        sBuild.Append("---------------------------------------------------------------------------------------------------------------------------" & vbCrLf)
        sBuild.Append("Icon and Label styles and attributes" & vbCrLf)
        sBuild.Append("---------------------------------------------------------------------------------------------------------------------------" & vbCrLf)
        sBuild.Append("Icons: ")
        ' When icons come from the file, AttachedIconScheme is not mentioned at all.
        If MMData.IconsFromFile Then
            sBuild.Append("contained in the incoming file")
        Else
            sBuild.Append("derived from the " & MMData.AttachedIconScheme & " icon scheme.")
        End If
        sBuild.Append(vbCrLf)
        ' NormalLabelScale is only reported when the label is visible.
        If MMData.NormalLabelVisible Then
            sBuild.Append("The label will be visible. (This is the default for Google Maps). The scale of the label is set to " & CStr(MMData.NormalLabelScale))
        Else
            sBuild.Append("The label will not be visible. (This normally is the case for Google Earth where highlighting is in use.)")
        End If
        sBuild.Append(vbCrLf & vbCrLf)
        sBuild.Append("Highlighting of icons is turned ")
        ' The hint about Google Earth is only added for non-Google Earth styles. With highlighting
        ' off in Google Earth, the line ends at "OFF.".
        If MMData.UseHighlighting = False Then
            sBuild.Append("OFF.")
            If MMData.MapOutputStyle <> MMOutStyle.mmoGEarth Then
                sBuild.Append("(This is probably because the output is not going to Google Earth.)")
            End If
        Else
            sBuild.Append("ON. The highlight label is turned ")
            ' HighlightLabelScale is only reported when highlighting is on and the highlight label
            ' is visible.
            If MMData.HighlightLabelVisible = False Then
                sBuild.Append("OFF.")
            Else
                sBuild.Append("ON, and the scale of the highlight label is " & CStr(MMData.HighlightLabelScale))
            End If
        End If

        sBuild.Append(vbCrLf & vbCrLf)
        sBuild.Append("---------------------------------------------------------------------------------------------------------------------------" & vbCrLf)
        sBuild.Append("Text element details" & vbCrLf)
        sBuild.Append("---------------------------------------------------------------------------------------------------------------------------" & vbCrLf)
        'PLACEMARK
        If MMData.WaymarkText.Trim > "" Then
            sBuild.Append("Waymark (Placemark) data was found.")
        Else
            sBuild.Append("The format for Waymark (Placemark) appears to be blank or has not been updated.")
        End If
        sBuild.Append(vbCrLf & vbCrLf)

        'BALLOON
        If MMData.BalloonStyleText.Trim > "" Then
            sBuild.Append("Balloon text data was found.")
        Else
            sBuild.Append("The format for Balloon text appears to be blank or has not been updated.")
        End If
        sBuild.Append(vbCrLf & vbCrLf)

        'WAYMARKDESC
        If MMData.WaymarkDescriptionText.Trim > "" Then
            sBuild.Append("Waymark Description text data was found.")
            If Not MMData.HighlightLabelVisible Then
                sBuild.Append(" Because the highlight label is not visible this may be a problem as nothing will be displayed despite the fact that there is description data.")
            Else
                If MMData.BalloonStyleText.Trim = "" Then
                    sBuild.Append(" Because the format for Balloon text appears to be blank or has not been updated this may be a problem as the ballon text depends upon the description data.")
                End If
            End If
        Else
            sBuild.Append("The format for Waymark Description text appears to be blank or has not been updated.")
        End If
        sBuild.Append(vbCrLf & vbCrLf)

        sBuild.Append("---------------------------------------------------------------------------------------------------------------------------" & vbCrLf)
        sBuild.Append("Folder title & snippet" & vbCrLf)
        sBuild.Append("---------------------------------------------------------------------------------------------------------------------------" & vbCrLf)

        ' Matched exactly after trimming. "{LOCATION}" and "{LONBAND10}" append nothing, and
        ' neither does any code not listed. No line break follows this sentence, so the open and
        ' visible text runs straight on, e.g. "...based on the dates.The folder(s) will be open
        ' after loading".
        Select Case MMData.FolderCreationCode.Trim
            Case Is = "{DATE}"
                sBuild.Append("Folders will be created based on the dates.")
            Case Is = "{DATE/MAGBAND}"
                sBuild.Append("Folders will be created based on the dates, with inner folders for magnitude bands.(e.g. 4.0 to 4.99)")
            Case Is = "{DEPTHS(10,20,30 etc)}"
                sBuild.Append("Folders will be created based on the depths (0-20km, 20km-40km, 40km-70km etc.")
            Case Is = "{LATBAND}"
                sBuild.Append("Folders will be created based on the latitide bands with one folder of each degree of latitude found.")
            Case Is = "{LATBAND10}"
                sBuild.Append("Folders will be created based on the latitide bands with one folder of each 10 degrees of latitude found.")
            Case Is = "{LATBAND/LONBAND}"
                sBuild.Append("Folders will be created based on the latitide and longitude bands with one folder for each degree of latitude found. Within each latitude band folders will be created for each degree of longitude.")
            Case Is = "{LATBAND10/LONBAND10}"
                sBuild.Append("Folders will be created based on the latitide and longitude bands with one folder for each 10 degrees of latitude found. Within each latitude band folders will be created for each 10 degrees of longitude.")
            Case Is = "{LOCATION}"

            Case Is = "{LONBAND}"
                sBuild.Append("Folders will be created based on the longitude bands with one folder of each degree of longitude found.")
            Case Is = "{LONBAND10}"

            Case Is = "{MAGBAND}"
                sBuild.Append("Folders will be created based on the magnitude bands with one folder of each band of magnitude found.(e.g. 4.0 to 4.99)")
            Case Is = "{MAGBAND/DATE}"
                sBuild.Append("Folders will be created based on magnitude bands.(e.g. 4.0 to 4.99) , with inner folders for each distinct date.")
            Case Is = "<Only one folder>"
                sBuild.Append("There will be one single folder.")
            Case Is = ""
                sBuild.Append("Unspecified. A single folder will be created with not title or ID.")
        End Select

        ' As in the document section, FoldersOpen and FoldersVisible combine into one sentence.
        If MMData.FoldersOpen Then
            sBuild.Append("The folder(s) will be open after loading")
        Else
            sBuild.Append("The folder(s) will not be open after loading")
        End If

        If MMData.FoldersVisible Then
            sBuild.Append(", and the contents will be visible.")
        Else
            sBuild.Append(", but the contents will not be visible.")
        End If

        ' Also appended without a separator, directly after the visibility sentence.
        If MMData.FolderSnippetText.Trim > "" Then
            sBuild.Append("Folder snippet text was found and is restricted to " & MMData.FolderSnippetLines.ToString & " visible lines.")
        Else
            sBuild.Append("No folder snippet text was found.")
        End If
        sBuild.Append(vbCrLf & vbCrLf)
        sBuild.Append("---------------------------------------------------------------------------------------------------------------------------" & vbCrLf)
        sBuild.Append("Field mapping details" & vbCrLf)
        sBuild.Append("---------------------------------------------------------------------------------------------------------------------------" & vbCrLf)

        '--- And now the mapping details ------------------------------------
        Dim colenum As IEnumerator = Nothing
        ' Reset positions the enumerator before the first item, so the first MoveNext reads the
        ' first column. Each item must be a MapColumn, or CType throws InvalidCastException. One
        ' line is written per column, in enumeration order, and an empty collection leaves only
        ' the section header.
        colenum = MapCols.GetEnumerator
        colenum.Reset()
        While (colenum.MoveNext)
            col = CType(colenum.Current, MapColumn)
            ' Name and code are concatenated as stored, so an empty MappedCode gives a line ending
            ' in "is mapped to ".
            sBuild.Append(col.ColumnName & " is mapped to " & col.MappedCode & vbCrLf)

        End While
        col = Nothing

        ' The text is assigned once, so the textbox is not redrawn for each appended line.
        txtInfo.Text = sBuild.ToString

    End Sub
    Private Sub cmdContinue_Click(sender As System.Object, e As System.EventArgs) Handles cmdContinue.Click
        ' OK tells the caller, which reads DialogResult after the form closes, that the user
        ' accepts the settings and the job should go on.
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub cmdStop_Click(sender As System.Object, e As System.EventArgs) Handles cmdStop.Click
        ' Cancel is the result the caller receives when the user chooses not to go on with these
        ' settings.
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()

    End Sub

End Class
