Imports System.ComponentModel
Imports System.Configuration.Install

Public Partial Class Installer
    Inherits System.Configuration.Install.Installer

    ''' <summary>
    ''' RunInstaller(True) lets setup tools create this class to run the install steps.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        'Dieser Aufruf ist für den Designer erforderlich.
        Me.InitializeComponent()

        'Fügen Sie Initialisierungscode nach dem InitializeComponent()-Aufruf hinzu.

    End Sub

    ''' <summary>
    ''' BeforeInstall is empty; AfterInstall creates the product key in the registry and records the
    ''' install date (dd.MM.yyyy) that the trial check reads, keeping a date already recorded.
    ''' </summary>
    Private Sub Installer_BeforeInstall(ByVal sender As System.Object, ByVal e As System.Configuration.Install.InstallEventArgs) Handles MyBase.BeforeInstall
    End Sub

    Private Sub Installer_AfterInstall(ByVal sender As System.Object, ByVal e As System.Configuration.Install.InstallEventArgs) Handles MyBase.AfterInstall
        Dim regKey As Microsoft.Win32.RegistryKey = My.Computer.Registry.LocalMachine.CreateSubKey("SOFTWARE\BrivoRio\Outlook ExAttachments")
        If regKey.GetValue("InstallDate") Is Nothing Then
            regKey.SetValue("InstallDate", Date.Now.ToString("dd.MM.yyyy"))
        End If
        regKey.Close()
    End Sub

End Class
