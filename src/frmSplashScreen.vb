''' <summary>
''' A form that cannot be inherited, and whose Load handler does nothing.
''' </summary>
Public NotInheritable Class frmSplashScreen

    Private Sub frmSplashScreen_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
    End Sub

End Class
