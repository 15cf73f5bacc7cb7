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
    ''' Both setup hooks are empty, so only the base Installer steps run.
    ''' </summary>
    Private Sub Installer_BeforeInstall(ByVal sender As System.Object, ByVal e As System.Configuration.Install.InstallEventArgs) Handles MyBase.BeforeInstall
    End Sub

    Private Sub Installer_AfterInstall(ByVal sender As System.Object, ByVal e As System.Configuration.Install.InstallEventArgs) Handles MyBase.AfterInstall
    End Sub

End Class
