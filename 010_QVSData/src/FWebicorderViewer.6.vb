#Region "References"
Imports System.IO
Imports Microsoft.VisualBasic.FileIO

Imports QVSDataClass
Imports QVSConfiguration

#End Region

Partial Public Class FWebicorderViewer
    Inherits System.Windows.Forms.Form

    '##################################################################################################################

#Region "Private Definitions"

#End Region

    '##################################################################################################################

#Region "Startup"

    ''' <summary>
    ''' Fills the BGS grid from the local station file, offering a download first, and drops the BGS
    ''' tab if no file is available.
    ''' </summary>
    Private Sub LoadBGS()
        Dim dataFolder As String = MGeneral.Config.ApplicationDataFolder & "\QVS Data Folder\Data Files"
        Dim dataFilename As String = ""
        Dim haveFile As Boolean = True
        Dim firstRead As Boolean = True
        Dim aRecord As String()
        Dim parser As TextFieldParser
        Dim countFailures As Integer = 0

        Try
            ' The folder must exist before the download writes into it.
            If (Not My.Computer.FileSystem.DirectoryExists(dataFolder)) Then My.Computer.FileSystem.CreateDirectory(dataFolder)

            'confirm any data already downloaded
            dataFilename = dataFolder & "\BGS-seismos.txt"
            ' The user is asked only when no local copy exists, so an existing file is always
            ' reused without prompting.
            If (Not My.Computer.FileSystem.FileExists(dataFilename)) Then
                If MessageBox.Show("The BGS seismos data file was not found. " & _
                                   "QVSData needs to connect to the web to download the data (5Kb). OK?", _
                                   MGeneral.AppTitle, _
                                   MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                    If Not MGeneral.DownloadDataFile("https://files.example/QVSDataFiles/BGS-seismos.txt", dataFilename) Then
                        haveFile = False
                        MessageBox.Show("Failed to download the helicorder data. BGS not available for this session.", MGeneral.AppTitle, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    End If
                Else
                    haveFile = False
                End If
            End If

            If haveFile Then
                parser = New TextFieldParser(dataFilename)
                parser.TextFieldType = FieldType.Delimited
                parser.Delimiters = New String() {","}
                parser.HasFieldsEnclosedInQuotes = False

                ' parse header
                ' now parse file
                firstRead = True
                While Not parser.EndOfData
                    Try
                        aRecord = parser.ReadFields()
                        ' The first line is a header and is skipped.
                        If firstRead Then
                            firstRead = False
                        Else
                            ' Each data line needs at least eight fields; columns 2 and 5 are left
                            ' out of the grid. A shorter line throws outside the malformed-line
                            ' handler, so loading stops in the outer handler with earlier rows
                            ' kept.
                            dgvBGS.Rows.Add({aRecord(0), aRecord(1), aRecord(3), aRecord(4), aRecord(6), aRecord(7)})
                        End If

                    Catch ex As MalformedLineException
                        ' A malformed line is counted and skipped, and parsing carries on with the
                        ' next line.
                        countFailures += 1

                    End Try
                End While
                parser.Close()
                parser.Dispose()

                ' For example, one failure shows "FYI: 1 bad record was found." and three show
                ' "FYI: 3 bad records were found."
                If countFailures > 0 Then MessageBox.Show("FYI: " & countFailures & IIf(countFailures = 1, " bad record was found.", " bad records were found."), MGeneral.AppTitle, MessageBoxButtons.OK, MessageBoxIcon.Information)
                ' This assumes cboSlot already holds at least one item.
                cboSlot.SelectedIndex = 0
            End If

        Catch ex As Exception
            MessageBox.Show("Failed to load the seismo station data. BGS not available for this session. [" & ex.Message & "]", MGeneral.AppTitle, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

        ' The tab is removed only when the file was declined or failed to download. A parse or
        ' read error leaves haveFile True, so the tab stays.
        If Not haveFile Then
            For Each item As TabPage In tabOther1.TabPages
                ' Every tab page checked before the match needs a Tag, since this runs outside the
                ' Try.
                If item.Tag.ToString = "BGS" Then
                    ' Exit For is required because removing a page while enumerating the
                    ' collection would break the loop.
                    tabOther1.TabPages.Remove(item)
                    Exit For
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' Same flow as LoadBGS for the Greek BBNet list and tab.
    ''' </summary>
    Private Sub LoadBBNet()
        Dim dataFolder As String = MGeneral.Config.ApplicationDataFolder & "\QVS Data Folder\Data Files"
        Dim dataFilename As String = ""
        Dim haveFile As Boolean = True
        Dim firstRead As Boolean = True
        Dim aRecord As String()
        Dim parser As TextFieldParser
        Dim countFailures As Integer = 0

        Try
            If (Not My.Computer.FileSystem.DirectoryExists(dataFolder)) Then My.Computer.FileSystem.CreateDirectory(dataFolder)

            'confirm any data already downloaded
            dataFilename = dataFolder & "\Greek-seismos.txt"
            If (Not My.Computer.FileSystem.FileExists(dataFilename)) Then
                If MessageBox.Show("The BBNet (Greek) seismos data file was not found. " & _
                                   "QVSData needs to connect to the web to download the data (11Kb). OK?", _
                                   MGeneral.AppTitle, _
                                   MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                    If Not MGeneral.DownloadDataFile("https://files.example/QVSDataFiles/Greek-seismos.txt", dataFilename) Then
                        haveFile = False
                        MessageBox.Show("Failed to download the helicorder data. BBNet not available for this session.", MGeneral.AppTitle, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    End If
                Else
                    haveFile = False
                End If
            End If

            If haveFile Then
                parser = New TextFieldParser(dataFilename)
                parser.TextFieldType = FieldType.Delimited
                parser.Delimiters = New String() {","}
                parser.HasFieldsEnclosedInQuotes = False

                ' parse header
                ' now parse file
                firstRead = True
                While Not parser.EndOfData
                    Try
                        aRecord = parser.ReadFields()
                        If firstRead Then
                            firstRead = False
                        Else
                            ' Each data line needs at least seven fields, copied in file order. A
                            ' shorter line ends loading in the outer handler, keeping the rows
                            ' already added.
                            dgvBBNet.Rows.Add({aRecord(0), aRecord(1), aRecord(2), aRecord(3), aRecord(4), aRecord(5), aRecord(6)})
                        End If

                    Catch ex As MalformedLineException
                        countFailures += 1

                    End Try
                End While
                parser.Close()
                parser.Dispose()

                If countFailures > 0 Then MessageBox.Show("FYI: " & countFailures & IIf(countFailures = 1, " bad record was found.", " bad records were found."), MGeneral.AppTitle, MessageBoxButtons.OK, MessageBoxIcon.Information)
                cboSlot.SelectedIndex = 0
            End If

        Catch ex As Exception
            MessageBox.Show("Failed to load the seismo station data. BBNet not available for this session. [" & ex.Message & "]", MGeneral.AppTitle, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

        If Not haveFile Then
            For Each item As TabPage In tabOther1.TabPages
                If item.Tag.ToString = "BBNet" Then
                    tabOther1.TabPages.Remove(item)
                    Exit For
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' Load Favourites lists on startup.
    ''' Special plots are automatically loaded.
    ''' </summary>
    Private Sub LoadFavourites()
        Dim aCode As String = ""

        ' specials
        m_listSP = MGeneral.Config.GetSpecialPlotList
        For Each item As SpecialPlotsClass In m_listSP
            ' Details are appended in braces only when they are not blank; otherwise the bare plot
            ' code is shown.
            If (item.PlotDetails.Trim > "") Then
                aCode = item.PlotCode & " { " & item.PlotDetails & " }"
            Else
                aCode = item.PlotCode
            End If
            lstFavsSpecial.Items.Add(New CfgLists.TT(aCode, item.PlotCode))
        Next

    End Sub

    '**************************************************************************************************************

#End Region

    '##################################################################################################################

    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        Close()
    End Sub

End Class
