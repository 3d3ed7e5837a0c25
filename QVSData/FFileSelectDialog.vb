' Lists the files of one folder that match a filter in a grid and returns the full path of the
' chosen file. The caller sets InitialFolder first and then calls one of the SetTo methods,
' because those methods fill the grid; setting CustomFilterString only stores the filter, so the
' grid fills on the next folder change. The folder buttons change m_strFolder and list the files
' again. After the form closes, DialogResult and SelectedFile give the outcome, and SaveFolderName
' says whether to keep the folder.
Option Strict Off
Option Explicit On

Imports QVSConfiguration.MGeneral

Public Class FFileSelectDialog

#Region "General handling"

    ''' <summary>
    ''' Holds comma-separated wildcard patterns, which GetFiles splits apart. It stays empty until a
    ''' SetTo method or CustomFilterString sets it.
    ''' </summary>
    Private m_strFilter As String = ""
    Private m_strFolder As String = ""

    Private m_strSelectedFile As String = ""
    ''' <summary>
    ''' Always the opposite of chkDoNotSave, kept in step by its CheckedChanged handler.
    ''' </summary>
    Private m_bSaveFolder As Boolean = True


    Protected Friend ReadOnly Property SaveFolderName() As Boolean
        Get
            Return m_bSaveFolder
        End Get
    End Property

    Protected Friend Function SelectedFile() As String
        Return m_strSelectedFile
    End Function

    Protected Friend Property InitialFolder() As String
        Get
            Return m_strFolder
        End Get
        Set(ByVal value As String)
            m_strFolder = value
            ' Only the label changes here; no files are listed until a filter method runs.
            Me.lblFolder.Text = m_strFolder
        End Set
    End Property

    Protected Friend Sub HideSaveCheck()
        m_bSaveFolder = False
        ' Checking the box raises CheckedChanged, which sets m_bSaveFolder to False again, so the
        ' field and the hidden box agree.
        chkDoNotSave.Checked = True
        chkDoNotSave.Visible = False
    End Sub

    Protected Friend Sub SetToWAV()
        Me.Text = "QVS File Select - WAV files (*.wav)"
        m_strFilter = "*.wav"
        GetFiles()
    End Sub

    Protected Friend Sub SetToCSV()
        Me.Text = "QVS File Select - CSV data files (*.csv)"
        m_strFilter = "*.csv"
        GetFiles()
    End Sub

    Protected Friend Sub SetToSAC()
        Me.Text = "QVS File Select - SAC data files (*.sac)"
        m_strFilter = "*.sac"
        GetFiles()
    End Sub

    Protected Friend Sub SetToLOG()
        Me.Text = "QVS File Select - LOG data files (*.log)"
        m_strFilter = "*.log"
        GetFiles()
    End Sub

    Protected Friend Sub SetToLOGandTXT()
        Me.Text = "QVS File Select - LOG data files (*.log) and Text logs (*.txt)"
        ' GetFiles splits this into {"*.log", "*.txt"}, and files matching either pattern are
        ' listed.
        m_strFilter = "*.log,*.txt"
        GetFiles()
    End Sub

    Protected Friend Property CustomFilterString() As String

        Get
            Return m_strFilter
        End Get

        Set(ByVal value As String)
            ' The caption shows the raw pattern text, for example "QVS File Select - *.dat".
            Me.Text = "QVS File Select - " & value
            m_strFilter = value
        End Set

    End Property

    Private Sub FFileSelectDialog_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim Col1 As Color = Me.BackColor
        Dim ColF As Color = Me.ForeColor
        ' The form's colours go into CreateColourValue, and whatever the two variables hold
        ' afterwards becomes the form's colours.
        CreateColourValue(Col1, ColF)
        Me.ForeColor = ColF
        Me.BackColor = Col1
    End Sub

    Private Sub tsbtnChangeFolder_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbtnChangeFolder.Click
        Dim newFolder As New FolderBrowserDialog

        With newFolder
            ' configure for a new folder button
            .ShowNewFolderButton = False
            .Description = "Select a new folder"
            ' The browser opens at the folder currently shown.
            .SelectedPath = m_strFolder
            If .ShowDialog = Windows.Forms.DialogResult.OK Then

                m_strFolder = .SelectedPath
                Me.lblFolder.Text = m_strFolder
                GetFiles()
            End If
        End With
    End Sub


    Private Sub GetFiles()

        Me.dgvFiles.Rows.Clear()

        Dim fileSizeColumn As System.Windows.Forms.DataGridViewColumn
        Dim fileInfo As System.IO.FileInfo
        Dim strFiles() As String = m_strFilter.Split(",") 'Handle multiple filter strings.

        Dim fileReader As String
        ' A blank folder falls back to My Documents, and that path is stored, so Up and later
        ' listings start from there.
        If m_strFolder.Trim = "" Then
            m_strFolder = My.Computer.FileSystem.SpecialDirectories.MyDocuments
        End If
        ' If the folder does not exist, the grid stays empty and no error is raised.
        If My.Computer.FileSystem.DirectoryExists(m_strFolder) Then
            For Each fileReader In My.Computer.FileSystem.GetFiles _
                        (m_strFolder, Microsoft.VisualBasic.FileIO.SearchOption.SearchTopLevelOnly, strFiles)

                fileInfo = My.Computer.FileSystem.GetFileInfo(fileReader)
                ' The size is shown in KB to two decimals, so 1536 bytes shows as 1.5. The date
                ' text is zero-padded, so it sorts as text.
                Me.AddGridRow(fileInfo.Name, Math.Round(fileInfo.Length / 1024, 2), fileInfo.LastWriteTime.ToString("yyyy-MM-dd HH:mm:ss"))
            Next

        End If
        ' Now set the sort whether we have files or not
        fileSizeColumn = Me.dgvFiles.Columns(2)
        ' Column 2 holds the date text from AddGridRow, so a descending sort puts the newest file
        ' first, even when the grid is empty.
        dgvFiles.Sort(fileSizeColumn, System.ComponentModel.ListSortDirection.Descending)
        Me.dgvFiles.Columns(1).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

    End Sub

    Private Sub AddGridRow(ByVal fname As String, ByVal fsize As Double, ByVal fdate As String)
        ' Values must be in column order. tsbtnOpenFile_Click reads the name from index 0, and
        ' GetFiles sorts on index 2.
        Dim aryRow() As Object = New Object() {fname, fsize, fdate}
        Me.dgvFiles.Rows.Add(aryRow)
    End Sub

    Private Sub tsbtnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbtnClose.Click
        m_strSelectedFile = ""
        ' The instance stays alive for the caller; an empty SelectedFile means the user abandoned.
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub tsbtnOpenFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbtnOpenFile.Click
        ' With no row selected, the dialog stays open.
        If Me.dgvFiles.SelectedRows.Count = 0 Then
            Exit Sub
        End If
        ' For example, "C:\Data" & "\" & "a.csv" gives "C:\Data\a.csv".
        m_strSelectedFile = m_strFolder & "\" & Me.dgvFiles.SelectedRows(0).Cells(0).Value.ToString
        Me.DialogResult = Windows.Forms.DialogResult.OK

    End Sub

    Private Sub OpenSelectedFolder(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbtnOpenFolder.Click
        Dim strFolder As String = m_strFolder
        If strFolder.Trim = "" Then
            ' If no folder is set, the text of lblCurrent is used instead.
            strFolder = Me.lblCurrent.Text
        End If
        Try
            If strFolder.Trim > "" Then
                LaunchUrlOrDocument(strFolder)
            End If
        Catch ex As Exception
            ' A folder that cannot be opened only beeps, and the dialog stays as it is.
            Beep()
        End Try


    End Sub

    Private Sub dgvFiles_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvFiles.CellDoubleClick
        ' Runs the Open button's logic, including its check for a selected row.
        tsbtnOpenFile.PerformClick()
    End Sub

    Private Sub tsbtnUP_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbtnUP.Click
        If m_strFolder.Trim > "" Then
            Dim oFolder As System.IO.DirectoryInfo = My.Computer.FileSystem.GetDirectoryInfo(m_strFolder)
            ' A drive root has no parent, so the folder stays the same there.
            If Not oFolder.Parent Is Nothing Then
                m_strFolder = oFolder.Parent.FullName
                Me.lblFolder.Text = m_strFolder
                GetFiles()
            End If
        End If


    End Sub

    Private Sub chkDoNotSave_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkDoNotSave.CheckedChanged
        m_bSaveFolder = Not chkDoNotSave.Checked

    End Sub
#End Region

   
End Class
