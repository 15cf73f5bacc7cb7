' Stands in for the Infragistics WinForms controls (Infragistics.Win.UltraWinStatusBar): a status bar built on a StatusStrip.
Namespace Infragistics.Win.UltraWinStatusBar

    Public Enum PanelSizingMode
        [Default]
        Spring
    End Enum

    Public Enum PanelStyle
        Text
        AutoStatusText
    End Enum

    Public Enum ViewStyle
        [Default]
        Office2007
    End Enum

    Public Class UltraStatusPanel
        Friend ReadOnly Label As New ToolStripStatusLabel With {.AutoSize = False, .TextAlign = ContentAlignment.MiddleLeft}
        Private mode As PanelSizingMode
        Public Property Style As PanelStyle
        ''' <summary>
        ''' WrapText is only stored: the label never wraps its text here, unlike the real panel.
        ''' </summary>
        Public Property WrapText As DefaultableBoolean

        Public Property Key As String

        Public Property Text As String
            Get
                Return Label.Text
            End Get
            Set(value As String)
                Label.Text = value
            End Set
        End Property

        Public Property Width As Integer
            Get
                Return Label.Width
            End Get
            Set(value As Integer)
                Label.Width = value
            End Set
        End Property

        Public Property SizingMode As PanelSizingMode
            Get
                Return mode
            End Get
            Set(value As PanelSizingMode)
                mode = value
                Label.Spring = (value = PanelSizingMode.Spring)
            End Set
        End Property
    End Class

    Public Class UltraStatusPanelsCollection
        Inherits List(Of UltraStatusPanel)
        Friend Strip As StatusStrip

        Public Shadows Sub AddRange(panels As UltraStatusPanel())
            MyBase.AddRange(panels)
            For Each p As UltraStatusPanel In panels
                Strip.Items.Add(p.Label)
            Next
        End Sub

        Default Public Overloads ReadOnly Property Item(key As String) As UltraStatusPanel
            Get
                Return Find(Function(p) p.Key = key)
            End Get
        End Property
    End Class

    Public Class UltraStatusBar
        Inherits Control
        Private ReadOnly strip As New StatusStrip With {.Dock = DockStyle.Fill, .SizingGrip = False}
        Public ReadOnly Property Panels As UltraStatusPanelsCollection
        Public Property ViewStyle As ViewStyle

        Public Sub New()
            Panels = New UltraStatusPanelsCollection With {.Strip = strip}
            Controls.Add(strip)
            Dock = DockStyle.Bottom
        End Sub

        ''' <summary>Shows text in the AutoStatusText panel while the mouse is over c (or one of its children).</summary>
        Public Sub SetStatusBarText(c As Control, text As String)
            AddHandler c.MouseEnter, Sub() ShowAuto(text)
            AddHandler c.MouseLeave, Sub() ShowAuto("")
            For Each child As Control In c.Controls
                SetStatusBarText(child, text)
            Next
        End Sub

        Private Sub ShowAuto(text As String)
            Dim p As UltraStatusPanel = Panels.Find(Function(x) x.Style = PanelStyle.AutoStatusText)
            If p IsNot Nothing Then p.Text = text
        End Sub
    End Class

End Namespace
