Imports System.IO ' Imported to allow working with storage files etc
Imports Microsoft.VisualBasic.FileIO
Imports System.ComponentModel

Public Class FIceListi

    Private Sub FIceListi_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim intYear As Integer
        Dim intWeek As Integer

        MGeneral.CreateColourValue(Me.BackColor, Me.ForeColor)

        ' Load the years
        For intYear = 1995 To Year(Today())
            cboStartYear.Items.Add(intYear)
        Next

        ' Runs to 53 so a year with a 53rd week can be chosen.
        For intWeek = 1 To 53
            cboStartWeek.Items.Add(intWeek)
            cboEndWeek.Items.Add(intWeek)
        Next
    End Sub

    Private Sub cmdBeginDownload_Click(sender As System.Object, e As System.EventArgs) Handles cmdBeginDownload.Click
        ' Purpose : Download the Iceland weekly listings for the selected weeks
        '           and optionally store a dated copy of each in a chosen folder
        ' Change record
        ' 7th Sep 2009  : Initial code

        Dim strStorage As String = "" ' Location where the file should be stored 
        Dim strTempFile As String = My.Computer.FileSystem.SpecialDirectories.MyDocuments + "\iceland_data"
        Dim strFileName As String = "" ' File name to store withing the general QVS data area
        Dim strArchiveFileName As String = "" ' File name to store on a historical archive position
        Dim strRemoteName As String = ""
        Dim strDateStamp As String = "" ' Added to the historical file name
        Dim blnFoundData As Boolean = False ' Was data found on the web or is it a backup? 
        Dim strRawData As List(Of String) = New List(Of String)
        Dim strDataString As String = ""
        Dim strMaxYear As Integer

        lstProgress.Items.Clear()
        ' Download each file, saving a dated copy
        ' Confirm Max is greater than min
        If CInt(cboStartWeek.SelectedItem) > CInt(cboEndWeek.SelectedItem) Then
            ' Messages are inserted at index 0 so the newest shows at the top.
            lstProgress.Items.Insert(0, "The start week cannot be after the end week")
            MessageBox.Show("The start week cannot be after the end week", MGeneral.AppTitle, _
                MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        If cboStartYear.SelectedItem Is Nothing Then
            lstProgress.Items.Insert(0, "Please select a start year")
            MessageBox.Show("Please select a start year", MGeneral.AppTitle, _
                MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        ' Setup the folder dialog 
        If chkSaveDatedCopy.Checked Then
            Dim ofdFolder As New FolderBrowserDialog
            With ofdFolder
                .Description = "Select the folder where the files should be stored"
                If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                    strStorage = .SelectedPath
                Else
                    ' Should the import be aborted, if a folder is not selected?
                    If MessageBox.Show("You have abandoned the selection. Do you wish to abort the download?", MGeneral.AppTitle,
                            MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
                        Exit Sub ' abort the processing
                    Else ' Set the temporary folder to be the destination.
                        ' Declining to abort still runs the download, with copies going to the
                        ' temp folder.
                        strStorage = My.Computer.FileSystem.SpecialDirectories.Temp

                    End If
                End If
            End With
        Else
            strStorage = My.Computer.FileSystem.SpecialDirectories.Temp
        End If
        lstProgress.Items.Insert(0, "Store: " + strStorage)
        ' Lets the list repaint before the downloads hold the UI thread.
        Application.DoEvents()

        ' Cycle through each week between the two values
        For strMaxYear = CInt(cboStartWeek.SelectedItem) To CInt(cboEndWeek.SelectedItem)
            ' Two-digit week keeps names sortable, e.g. year 2009 week 5 gives "2009-05.txt".
            strDateStamp = cboStartYear.SelectedItem.ToString.Trim + "-" + Format(strMaxYear, "00") + ".txt"

            ' Uses the same padded week as the stamp, e.g. .../2009/vika_05/listi.
            strRemoteName = "http://hraun.vedur.is/ja/viku/" + cboStartYear.SelectedItem.ToString.Trim +
            "/vika_" + Format(strMaxYear, "00") + "/listi"
            ' The name has no separator, so year 2009 week 5 gives
            ' MyDocuments\iceland_data2009-05.txt.
            strFileName = strTempFile + strDateStamp
            blnFoundData = MGeneral.DownloadDataFile(strRemoteName, strFileName)

            If blnFoundData Then
                If chkSaveDatedCopy.Checked Then
                    ' Save a copy in the destination location and the data file
                    If My.Computer.FileSystem.FileExists(strFileName) Then
                        ' Its been stored
                        My.Computer.FileSystem.CopyFile(strFileName, strStorage + "\IcelandQuakes_Week" + strDateStamp,
                            True) ' Overwrite existing
                        lstProgress.Items.Insert(0, "Stored: " + "IcelandQuakes_Week" + strDateStamp)
                        Application.DoEvents()
                        ' The download is removed only after a dated copy is made; without that
                        ' option it stays at strFileName.
                        My.Computer.FileSystem.DeleteFile(strFileName) ' It was from a temporary location
                    Else ' Failed to store
                        lstProgress.Items.Insert(0, "Failed: " + "IcelandQuakes_Week" + strDateStamp)
                    End If
                End If
            End If

        Next

        lstProgress.Items.Insert(0, "++END++")

    End Sub
End Class
