Imports Microsoft.Win32

''' <summary>
''' Dialog that loads the current key via frmMain.GetProductID, shows its state as an icon, and on
''' OK writes it to the ProductID value under HKLM.
''' </summary>
Public Class frmNewProductKey

    Private Sub ubtnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ubtnOk.Click

        ' Set before the registry write, so the dialog returns OK even when the write throws.
        Me.DialogResult = Windows.Forms.DialogResult.OK

        Try
            ' Search for the designated (sub)key in the registry.
            Dim subkeyRegistry As RegistryKey = My.Computer.Registry.LocalMachine.OpenSubKey("SOFTWARE\BrivoRio\Outlook ExAttachments", True)

            ' store the ProductID
            subkeyRegistry.SetValue("ProductID", uteProductKey.Text)

            ' close the key
            subkeyRegistry.Close()
        Catch ex As Exception
        End Try

        Me.Close()
    End Sub

    Private Sub ubtnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ubtnCancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel

        Me.Close()
    End Sub

    Private Sub frmNewProductKey_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        uteProductKey.Text = String.Empty
        uteProductKey.Text = frmMain.GetProductID()

        ' Init the GUI
        Me.CheckProductState()

    End Sub

    ''' <summary>
    ''' Only Demo and Full change the icon; any other mode leaves the previous
    ''' image shown.
    ''' </summary>
    Private Function CheckProductState() As Boolean

        Select Case frmMain.GetProductType(uteProductKey.Text)
            Case frmMain.ProgramMode.Demo
                upbIndicator.Image = My.Resources.ForbidSign2_24hm
            Case frmMain.ProgramMode.Full
                upbIndicator.Image = My.Resources.GreenCheckmark_24hm
        End Select

    End Function

    ''' <summary>
    ''' Runs on every edit, so the icon follows the key as it is typed or pasted.
    ''' </summary>
    Private Sub uteProductKey_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles uteProductKey.TextChanged
        Me.CheckProductState()
    End Sub

End Class
