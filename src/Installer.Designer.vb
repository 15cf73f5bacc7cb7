<System.ComponentModel.RunInstaller(True)> Partial Class Installer
    Inherits System.Configuration.Install.Installer

    'Installer überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Wird vom Komponentendesigner benötigt.
    Private components As System.ComponentModel.IContainer

    'Hinweis: Die folgende Prozedur ist für den Komponentendesigner erforderlich
    'Das Bearbeiten ist mit dem Komponentendesigner möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        '
        'Installer
        '
        Me.components = New System.ComponentModel.Container

    End Sub

End Class
