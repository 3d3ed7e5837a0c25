' Fills a dialog with the configured data jobs, each paired with its provider name. SelectedType
' returns the chosen job's constant; the import button ends the dialog with OK, and both close
' paths end it with Cancel.
Imports QVSConfiguration

Public Class FImportType
    ''' <summary>
    ''' Returns SecondEntry of the selected pair, which holds the job constant; the first entry is
    ''' the provider name.
    ''' </summary>
    Public ReadOnly Property SelectedType() As String
        Get
            Dim T As New CfgLists.TT
            T = cboType.SelectedItem
            Return T.SecondEntry
        End Get
    End Property

    Private m_strDownloadedFile As String = ""

    Private Sub FImportType_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim lstJobs As New List(Of String)

        lstJobs = MGeneral.Config().GetDataJobsList(True, False)

        ' Each job adds one pair: its provider name first, the job constant second.
        For Each strJob As String In lstJobs
            cboType.Items.Add(New CfgLists.TT(MGeneral.Config().ProviderNameFromJobConst(strJob), strJob))
        Next

        ' Index 0 exists only when at least one job is configured.
        If cboType.Items.Count > 0 Then cboType.SelectedIndex = 0

    End Sub

    Private Sub ImportClicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdImport.Click
        ' Ending ShowDialog keeps the form, so the caller can still read SelectedType.
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    ''' <summary>
    ''' Closing through the control box counts as Cancel, the same as the cancel button.
    ''' </summary>
    Private Sub CloseButtonClicked() Handles BrirenixControlBox1.CloseForm
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub cmdCancel_Click(sender As System.Object, e As System.EventArgs) Handles cmdCancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

End Class
