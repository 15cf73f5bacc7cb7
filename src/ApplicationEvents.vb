Namespace My

    ' Für MyApplication sind folgende Ereignisse verfügbar:
    ' Startup: Wird beim Starten der Anwendung noch vor dem Erstellen des Startformulars ausgelöst.
    Partial Friend Class MyApplication

        ' Richtet das Hauptformular ein und liest die Outlook-Ordner, bevor es geladen wird.
        Private Sub MyApplication_Startup(ByVal sender As Object, ByVal e As Microsoft.VisualBasic.ApplicationServices.StartupEventArgs) Handles Me.Startup
            frmMain.StartUp()
            frmMain.GetOutlookData()
        End Sub

    End Class

End Namespace
