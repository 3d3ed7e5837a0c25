<System.ComponentModel.RunInstaller(True)> Partial Public Class QVSDataInstaller
    Inherits System.Configuration.Install.Installer

    ''' <summary>
    ''' Marked as a run installer so the service installers built in InitializeComponent are used at
    ''' install time.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        'This call is required by the Component Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call.

    End Sub

End Class
