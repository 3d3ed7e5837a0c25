Imports MGeneral = QVSCommonRoutines.Methods

Public Class vuc

    'version update checker class
    Private m_strCurrentVersion As String = ""
    Private m_strVersionWebFile As String = ""
    Private m_strApplicationTargetFolder As String = ""
    Private m_strNewVersion As String = ""
    Private m_strSetupWebFile As String = ""
    Private m_strSetupFileName As String = ""
    Private m_bDownloadSetup As Boolean = False
    Private m_listMessages As List(Of String)

    Public Sub New()
        m_listMessages = New List(Of String)()
    End Sub

    'set the App version
    Public WriteOnly Property CurrentVersion() As String
        Set(value As String)
            m_strCurrentVersion = value
            m_strNewVersion = value 'needed to protect returns from DownloadSetupFile()
        End Set
    End Property

    Public ReadOnly Property NewVersion() As String
        Get
            Return m_strNewVersion
        End Get
    End Property

    'Set the folder where to store the version file which readers will use to check whether the current version is latest version
    Public WriteOnly Property ApplicationFolder() As String
        Set(value As String)
            m_strApplicationTargetFolder = value
        End Set
    End Property

    'Set web file which contains the latest version
    Public WriteOnly Property VersionWebFile() As String
        Set(value As String)
            m_strVersionWebFile = value
        End Set
    End Property

    Public Function ProcessMessages() As List(Of String)
        Return m_listMessages
    End Function

    Public Function NeedsUpgrade() As Boolean
        Dim bNeedUpgrade As Boolean = False
        Dim strDotsCur() As String
        Dim strDotsNew() As String
        Dim lngCurrentVersion As Long = 0
        Dim lngNewVersion As Long = 0
        Dim theReader As System.IO.StreamReader = Nothing

        lngCurrentVersion = 0
        lngNewVersion = 0

        m_listMessages.Clear()

        'Upgrading version number checking is simple, i'm sure you will have some better ideas. Here is the code used here.
        'We know that the version number formatting will be 1.0.0.0 and it will always follow this formatting. So below code will extract each part of string between two dots and compare the parts in order. Like for version 2.5.47.786 code will compare 2, then 5, then 47, then 786.
        strDotsCur = m_strCurrentVersion.Trim().Split("."c)
        If m_strCurrentVersion.Trim() = "" Then
            m_listMessages.Add("Current version is blank. Nothng to compare.")
        ElseIf m_strVersionWebFile.Trim() = "" OrElse m_strApplicationTargetFolder.Trim() = "" Then
            m_listMessages.Add("One or other of Version File and Target File is blank, or both. Cannot compare.")
        ElseIf Not DownloadVersionFile() Then
            m_listMessages.Add("Download failed.")
        Else
            Try
                theReader = New System.IO.StreamReader((m_strApplicationTargetFolder & "version.txt"))
                m_strNewVersion = theReader.ReadLine().Trim()
                strDotsNew = m_strNewVersion.Split("."c)
                Try
                    m_strSetupWebFile = theReader.ReadLine()
                    m_strSetupFileName = MGeneral.NameFromPathAndFilename(m_strSetupWebFile, False)
                Catch exS As Exception
                    m_strSetupWebFile = ""
                End Try
                If strDotsCur.Length = 4 AndAlso strDotsNew.Length = 4 Then
                    For i As Integer = 0 To 3
                        lngCurrentVersion = CLng(Val(strDotsCur(i)))
                        lngNewVersion = CLng(Val(strDotsNew(i)))
                        If lngNewVersion <> lngCurrentVersion Then
                            bNeedUpgrade = (lngNewVersion > lngCurrentVersion)
                            Exit For
                        End If
                    Next
                Else
                    m_listMessages.Add("Version format error: Dot values count different.")
                End If
            Catch exVUC As Exception
                m_listMessages.Add("General error: " & exVUC.Message)
            Finally
                If theReader IsNot Nothing Then theReader.Dispose()
            End Try
        End If

        Return bNeedUpgrade
    End Function

    Private Function DownloadVersionFile() As Boolean
        Return MGeneral.DownloadDataFile(m_strVersionWebFile, (m_strApplicationTargetFolder & "version.txt"))
    End Function

    Public Function DownloadSetupFile() As String
        Dim strRet As String = ""
        Try
            If MGeneral.DownloadDataFile(m_strSetupWebFile, (m_strApplicationTargetFolder & "\" & m_strSetupFileName)) Then
                strRet = (m_strApplicationTargetFolder & "\" & m_strSetupFileName)
            End If
        Catch exSDF As Exception
            strRet = ""
        End Try

        Return strRet

    End Function 'DownloadSetupFile

End Class
