' A Windows form that checks and records whether the version 4 database upgrade has been
' completed, using configuration parameters as the persistent flags. On load it reads
' DB4UpgradeComplete to hide the upgrade button, then starts a timer so the check for the old
' application data folder runs after the form has loaded. If that folder is gone, the user is
' asked to confirm the upgrade, and a Yes answer writes the completion flag. SetCompleted writes
' the same flag, and on one answer also DB4FormAvailable.
Imports System.IO.Compression
Imports QVSData.EnumSets
Imports QVSDataClass.MainSubsToCallFromClient
Imports QVSCommonRoutines.Utils
Imports ICSharpCode.SharpZipLib.Core
Imports ICSharpCode.SharpZipLib.Zip
Imports System.Data.SqlServerCe
Imports QVSMapping
Imports System.ServiceProcess

Public Class Version4Upgrade

    ''' <summary>
    ''' Set to True on load only when DB4UpgradeComplete is already set; otherwise it stays False.
    ''' </summary>
    Private m_bUpgraded As Boolean = False

    ''' <summary>
    ''' A No answer writes both DB4UpgradeComplete and DB4FormAvailable as "1". A Yes answer writes
    ''' only DB4UpgradeComplete. Each outcome is reported to the user in a message box.
    ''' </summary>
    Private Sub SetCompleted()
        Dim bResponse As Boolean = False
        Dim bValue As Boolean = False

        'ask if update is complete. If so, set everything to complete.

        If MessageBox.Show("The system flag setting the database as upgraded will be set set." & vbCrLf & vbCrLf & _
                           "The menu for accessing this for will no longer show when you next start the Data Centre." & vbCrLf & vbCrLf & _
                           "To allow the form to continue to be shown click No, otherwise click Yes. OK to set the flag?", _
                           AppTitle, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.No Then
            bResponse = True
            bValue = Config.SetParameterByName("DB4UpgradeComplete", "1", QVSConfiguration.EnumSets.ParamDataTypes.usrBoolean)

            If bValue Then
                bValue = Config.SetParameterByName("DB4FormAvailable", "1", QVSConfiguration.EnumSets.ParamDataTypes.usrBoolean)

                If Not bValue Then
                    ' If the second flag fails to save, the first is put back to "0" so the two
                    ' flags are not left disagreeing.
                    bValue = Config.SetParameterByName("DB4UpgradeComplete", "0", QVSConfiguration.EnumSets.ParamDataTypes.usrBoolean)
                    MessageBox.Show("The database upgrade flags were NOT set. Please contact IxneNex.", AppTitle, MessageBoxButtons.OK)
                Else
                    MessageBox.Show("The system flag setting the database as upgraded was successfully set but the menu for accessing this form will be retained.", AppTitle, MessageBoxButtons.OK)
                End If
            Else
                MessageBox.Show("The database upgrade flags were NOT set. Please contact IxneNex.", AppTitle, MessageBoxButtons.OK)
            End If
        Else
            ' Yes path: success depends on this single parameter write alone.
            If Config.SetParameterByName("DB4UpgradeComplete", "1", QVSConfiguration.EnumSets.ParamDataTypes.usrBoolean) Then
                MessageBox.Show("The system flag setting the database as upgraded was successfully set. The menu for accessing this form will no longer show when you next start the Data Centre.", AppTitle, MessageBoxButtons.OK)
            Else
                MessageBox.Show("The system flag setting the database as upgraded was NOT set. Please contact IxneNex.", AppTitle, MessageBoxButtons.OK)
            End If
        End If
    End Sub
    ''' <summary>
    ''' The flag is read with a default of False, so a missing parameter counts as not upgraded and
    ''' the button stays visible.
    ''' </summary>
    Private Sub Version4Upgrade_Load(sender As Object, e As System.EventArgs) Handles Me.Load

        If CBool(Config.GetParameterForName("DB4UpgradeComplete", False)) Then
            m_bUpgraded = True
            tsbtnUpgradeTables.Visible = False
        End If

        ' Starting the timer defers the folder check until the form has finished its load.
        tmrLoad.Enabled = True

    End Sub

    Private Sub LoadTimerTicked(sender As Object, e As System.EventArgs) Handles tmrLoad.Tick
        Dim dtTablesNotFilled As New DataTable
        Dim strOldDB3AppFolder As String
        Dim strDBApplicationFolder As String

        strOldDB3AppFolder = Config.OldApplicationDataFolder
        strDBApplicationFolder = Config.ApplicationDataFolder

        ' The timer is switched off before any checks so the work runs once per load, not on every
        ' tick.
        tmrLoad.Enabled = False

        ' A missing old version 3 data folder is taken as a sign that the upgrade may already have
        ' been done.
        If Not My.Computer.FileSystem.DirectoryExists(strOldDB3AppFolder) Then
            If MessageBox.Show("Curious! It rather looks as if the upgrade has already been completed. Is this the case?", AppTitle, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.No Then

                ' After a No answer, an empty table is built with five columns: item or table
                ' name, details, and three boolean status columns. No rows are added here.
                With dtTablesNotFilled
                    .Columns.Add("[Item or Table]", Type.GetType("System.String"))
                    .Columns.Add("[Details]", Type.GetType("System.String"))
                    .Columns.Add("[IsTable]", Type.GetType("System.Boolean"))
                    .Columns.Add("[Upgraded]", Type.GetType("System.Boolean"))
                    .Columns.Add("[Filled]", Type.GetType("System.Boolean"))
                End With
            Else
                ' After a Yes answer, the completion flag is written so the upgrade form's menu is
                ' no longer shown on the next start.
                If Config.SetParameterByName("DB4UpgradeComplete", "1", QVSConfiguration.EnumSets.ParamDataTypes.usrBoolean) Then
                    MessageBox.Show("The system flag setting the database as upgraded was successfully set. The menu for accessing this form will no longer show when you next start the Data Centre.", AppTitle, MessageBoxButtons.OK)
                Else
                    MessageBox.Show("The system flag setting the database as upgraded was NOT set. Please contact IxneNex.", AppTitle, MessageBoxButtons.OK)
                End If
            End If

        End If

    End Sub

    ''' <summary>
    ''' The handler body is empty, so clicking this button currently has no effect.
    ''' </summary>
    Private Sub tsbtnUpgradeTables_Click(sender As System.Object, e As System.EventArgs) Handles tsbtnUpgradeTables.Click

    End Sub

End Class
