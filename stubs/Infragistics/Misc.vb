' Stands in for the Infragistics WinForms controls (Infragistics.Win.Misc and Infragistics.Win.UltraWinEditors):
' group box, button, label and picture box built on their System.Windows.Forms namesakes.
Namespace Infragistics.Win.Misc

    Public Enum GroupBoxViewStyle
        [Default]
        Office2007
    End Enum

    Public Class UltraGroupBox
        Inherits GroupBox
        Implements ISupportInitialize
        Public Property ViewStyle As GroupBoxViewStyle

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class UltraButton
        Inherits Button
    End Class

    Public Class UltraLabel
        Inherits Label
    End Class

End Namespace

Namespace Infragistics.Win.UltraWinEditors

    Public Class UltraPictureBox
        Inherits PictureBox
        Private img As Object
        Public Property BorderShadowColor As Color
        Public Property ImageTransparentColor As Color

        Public Sub New()
            SizeMode = PictureBoxSizeMode.Zoom
        End Sub

        ''' <summary>Any value is kept; it is shown when it is an Image.</summary>
        Public Shadows Property Image As Object
            Get
                Return img
            End Get
            Set(value As Object)
                img = value
                MyBase.Image = TryCast(value, System.Drawing.Image)
            End Set
        End Property
    End Class

End Namespace
