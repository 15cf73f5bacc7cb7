<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmNewProductKey
    Inherits System.Windows.Forms.Form

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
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

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel
        Me.ubtnCancel = New Infragistics.Win.Misc.UltraButton
        Me.ubtnOk = New Infragistics.Win.Misc.UltraButton
        Me.ulblProductKey = New Infragistics.Win.Misc.UltraLabel
        Me.uteProductKey = New Infragistics.Win.UltraWinMaskedEdit.UltraMaskedEdit
        Me.upbIndicator = New Infragistics.Win.UltraWinEditors.UltraPictureBox
        Me.UltraLabel1 = New Infragistics.Win.Misc.UltraLabel
        Me.TableLayoutPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.ubtnCancel, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.ubtnOk, 0, 0)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(174, 132)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(164, 29)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'ubtnCancel
        '
        Me.ubtnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.ubtnCancel.Location = New System.Drawing.Point(85, 3)
        Me.ubtnCancel.Name = "ubtnCancel"
        Me.ubtnCancel.Size = New System.Drawing.Size(75, 23)
        Me.ubtnCancel.TabIndex = 1
        Me.ubtnCancel.Text = "Abbrechen"
        '
        'ubtnOk
        '
        Me.ubtnOk.Location = New System.Drawing.Point(3, 3)
        Me.ubtnOk.Name = "ubtnOk"
        Me.ubtnOk.Size = New System.Drawing.Size(75, 23)
        Me.ubtnOk.TabIndex = 0
        Me.ubtnOk.Text = "OK"
        '
        'ulblProductKey
        '
        Me.ulblProductKey.Location = New System.Drawing.Point(12, 17)
        Me.ulblProductKey.Name = "ulblProductKey"
        Me.ulblProductKey.Size = New System.Drawing.Size(338, 23)
        Me.ulblProductKey.TabIndex = 2
        Me.ulblProductKey.Text = "Geben Sie den Lizenz (Produkt)-Schlüssel ohne Bindestriche ein:"
        '
        'uteProductKey
        '
        Me.uteProductKey.DisplayStyle = Infragistics.Win.EmbeddableElementDisplayStyle.Office2007
        Me.uteProductKey.EditAs = Infragistics.Win.UltraWinMaskedEdit.EditAsType.String
        Me.uteProductKey.InputMask = ">&&&&&-&&&&&-&&&&&-&&&&&-&&&&&"
        Me.uteProductKey.Location = New System.Drawing.Point(12, 46)
        Me.uteProductKey.Name = "uteProductKey"
        Me.uteProductKey.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
        Me.uteProductKey.Size = New System.Drawing.Size(190, 20)
        Me.uteProductKey.TabIndex = 3
        Me.uteProductKey.Text = "--------"
        '
        'upbIndicator
        '
        Me.upbIndicator.BorderShadowColor = System.Drawing.Color.Empty
        Me.upbIndicator.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.upbIndicator.Location = New System.Drawing.Point(216, 43)
        Me.upbIndicator.Name = "upbIndicator"
        Me.upbIndicator.Size = New System.Drawing.Size(24, 24)
        Me.upbIndicator.TabIndex = 4
        '
        'UltraLabel1
        '
        Me.UltraLabel1.Location = New System.Drawing.Point(12, 82)
        Me.UltraLabel1.Name = "UltraLabel1"
        Me.UltraLabel1.Size = New System.Drawing.Size(325, 34)
        Me.UltraLabel1.TabIndex = 5
        Me.UltraLabel1.Text = "Sie können den Lizenzschlüssel auch aus der Zwischenablage einfügen (mit oder ohn" & _
            "e Bindestriche)."
        '
        'frmNewProductKey
        '
        Me.AcceptButton = Me.ubtnOk
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.ubtnCancel
        Me.ClientSize = New System.Drawing.Size(350, 173)
        Me.Controls.Add(Me.UltraLabel1)
        Me.Controls.Add(Me.upbIndicator)
        Me.Controls.Add(Me.uteProductKey)
        Me.Controls.Add(Me.ulblProductKey)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmNewProductKey"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Produktschlüssel eingeben"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents ubtnOk As Infragistics.Win.Misc.UltraButton
    Friend WithEvents ubtnCancel As Infragistics.Win.Misc.UltraButton
    Friend WithEvents ulblProductKey As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents uteProductKey As Infragistics.Win.UltraWinMaskedEdit.UltraMaskedEdit
    Friend WithEvents upbIndicator As Infragistics.Win.UltraWinEditors.UltraPictureBox
    Friend WithEvents UltraLabel1 As Infragistics.Win.Misc.UltraLabel
End Class
