' Resolves a company folder under the machine-wide common application data directory and an
' application folder inside it, and creates both when an instance is constructed. A folder created
' here gets a Modify rule for the built-in Users group, and folders that already exist keep their
' permissions. The company folder is checked first, so on a clean machine both steps run and each
' folder gets its own rule. The legacy folder path is reported only when that folder is already
' present.
Imports System.IO
Imports System.Security
Imports System.Security.AccessControl
Imports System.Security.Principal

Public Class CommonApplicationData

    ''' <summary>
    ''' Read once per process; every path property builds on it.
    ''' </summary>
    Private Shared ReadOnly commonDirectory As String = Environment.GetFolderPath(System.Environment.SpecialFolder.CommonApplicationData)

    Private applicationOldFolder As String = "QVSData Pro"
    Private applicationFolder As String = "QVSData Logs"
    Private companyFolder As String = "Fabrikam Labs"

    Public Sub New()
        CreateFolders()
    End Sub

    Public ReadOnly Property ApplicationFolderPath() As String
        Get
            Return Path.Combine(CompanyFolderPath, applicationFolder)
        End Get
    End Property

    ''' <summary>
    ''' Gives an empty string, never Nothing, when the legacy folder is absent.
    ''' </summary>
    Public ReadOnly Property ApplicationOldFolderPath() As String
        Get
            Dim strOldFolderPath As String = ""
            If My.Computer.FileSystem.DirectoryExists(Path.Combine(CompanyFolderPath, applicationOldFolder)) Then
                strOldFolderPath = Path.Combine(CompanyFolderPath, applicationOldFolder)
            End If
            Return strOldFolderPath
        End Get
    End Property

    Public ReadOnly Property CompanyFolderPath() As String
        Get
            Return Path.Combine(commonDirectory, companyFolder)
        End Get
    End Property

    Private Sub CreateFolders()

        Dim dinfo As DirectoryInfo
        Dim dsecurity As DirectorySecurity
        ' Resolved from the well-known SID, so it does not depend on the local group name.
        Dim userSid As SecurityIdentifier = New SecurityIdentifier(WellKnownSidType.BuiltinUsersSid, Nothing)
        Dim accRule As AccessRule
        Dim modified As Boolean

        'Comp Folder 
        If Not Directory.Exists(CompanyFolderPath) Then
            dinfo = Directory.CreateDirectory(CompanyFolderPath)
            Try
            dsecurity = dinfo.GetAccessControl()
            ' No inheritance flags: the rule covers only the company folder itself.
            accRule = New FileSystemAccessRule(userSid,
                                              FileSystemRights.Modify,
                                              AccessControlType.Allow)
            ' Add merges the rule with existing entries; the modified result is not checked.
            dsecurity.ModifyAccessRule(AccessControlModification.Add, accRule, modified)
            dinfo.SetAccessControl(dsecurity)
            Catch ex As PlatformNotSupportedException
                ' Hosts without Windows folder ACLs (Mono) keep the folder's own permissions.
            End Try
        End If

        'QVSData folder
        If Not Directory.Exists(ApplicationFolderPath) Then
            dinfo = Directory.CreateDirectory(ApplicationFolderPath)
            Try
            dsecurity = dinfo.GetAccessControl()
            ' InheritOnly with both inherit flags: the rule reaches subfolders and files created
            ' inside, not this folder itself.
            accRule = New FileSystemAccessRule(userSid,
                                               FileSystemRights.Modify,
                                               InheritanceFlags.ContainerInherit Or InheritanceFlags.ObjectInherit,
                                               PropagationFlags.InheritOnly,
                                               AccessControlType.Allow)
            dsecurity.ModifyAccessRule(AccessControlModification.Add, accRule, modified)
            dinfo.SetAccessControl(dsecurity)
            Catch ex As PlatformNotSupportedException
                ' Hosts without Windows folder ACLs (Mono) keep the folder's own permissions.
            End Try
        End If

    End Sub

    Public Overrides Function ToString() As String
        Return ApplicationFolderPath
    End Function


End Class
