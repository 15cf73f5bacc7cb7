' Stands in for the Infragistics WinForms controls (Infragistics.Win.UltraWinToolbars): the toolbars manager,
' its tools, and the ribbon, drawn as a ToolStrip in the top dock area.
Namespace Infragistics.Win.UltraWinToolbars

    Public Enum DockedPosition
        Top
        Bottom
        Left
        Right
    End Enum

    Public Enum RibbonToolSize
        [Default]
        Large
    End Enum

    Public Enum StateButtonMenuDisplayStyle
        DisplayCheckmark
        DisplayToolImage
    End Enum

    Public Enum StateButtonToolbarDisplayStyle
        Button
        Glyph
    End Enum

    Public Enum ToolDisplayStyle
        [Default]
        TextOnlyAlways
    End Enum

    Public Enum ToolbarStyle
        [Default]
        Office2007
    End Enum

    Public Class ToolEventArgs
        Inherits EventArgs
        Public Property Tool As ToolBase
    End Class

    Public Class ToolClickEventArgs
        Inherits ToolEventArgs
    End Class

    Public Class AppearanceHolder
        Public Property Appearance As Appearance
    End Class

    ''' <summary>Properties shared by all instances of a tool; the root tool's are the ones shown.</summary>
    Public Class SharedProps
        Private ReadOnly owner As ToolBase
        Private en As Boolean = True
        Public ReadOnly Property AppearancesLarge As New AppearanceHolder
        Public ReadOnly Property AppearancesSmall As New AppearanceHolder
        Public Property Caption As String = ""
        ''' <summary>
        ''' DisplayStyle is only stored here: TextOnlyAlways does not stop ShowOn from setting an
        ''' image, whereas the real tool then shows its caption alone.
        ''' </summary>
        Public Property DisplayStyle As ToolDisplayStyle
        Public Property Width As Integer

        Friend Sub New(owner As ToolBase)
            Me.owner = owner
        End Sub

        Public Property Enabled As Boolean
            Get
                Return en
            End Get
            Set(value As Boolean)
                en = value
                owner.Refresh()
            End Set
        End Property
    End Class

    Public Class InstanceProps
        Public Property PreferredSizeOnRibbon As RibbonToolSize
    End Class

    Public Class ToolsCollection
        Inherits List(Of ToolBase)

        Default Public Overloads ReadOnly Property Item(key As String) As ToolBase
            Get
                Return Find(Function(x) x.Key = key)
            End Get
        End Property
    End Class

    ''' <summary>A tool; the root one (in the manager's Tools) shows its state on its ToolStripItems.</summary>
    Public MustInherit Class ToolBase
        Public ReadOnly Property Key As String
        Public ReadOnly Property SharedProps As SharedProps
        Public ReadOnly Property InstanceProps As New InstanceProps
        Friend Manager As UltraToolbarsManager
        Friend ReadOnly Items As New List(Of ToolStripItem)
        Friend Syncing As Boolean

        Protected Sub New(key As String)
            Me.Key = key
            SharedProps = New SharedProps(Me)
        End Sub

        Friend MustOverride Function CreateItem(inMenu As Boolean) As ToolStripItem

        Friend Overridable Sub ShowOn(it As ToolStripItem)
            it.Enabled = SharedProps.Enabled
            If TypeOf it Is ToolStripControlHost Then Return
            it.Text = SharedProps.Caption
            it.Image = Manager?.ImageOf(SharedProps, it.ImageScaling = ToolStripItemImageScaling.None)
        End Sub

        Friend Sub Refresh()
            Syncing = True
            Try
                For Each it As ToolStripItem In Items
                    ShowOn(it)
                Next
            Finally
                Syncing = False
            End Try
        End Sub

        ''' <summary>Sizes a hosted box and keeps it on its item (Mono's form autoscaling moves hosted controls only).</summary>
        Protected Sub Hosted(h As ToolStripControlHost)
            h.AutoSize = False
            If SharedProps.Width > 0 Then h.Width = SharedProps.Width
            Dim keep As EventHandler = Sub() If h.Owner IsNot Nothing AndAlso h.Control.Bounds <> h.Bounds Then h.Control.Bounds = h.Bounds
            AddHandler h.Control.SizeChanged, keep
            AddHandler h.Control.LocationChanged, keep
        End Sub

        Protected Overridable Sub Clicked()
            Manager?.OnToolClick(Me)
        End Sub

        Protected Sub ValueChanged()
            Refresh()
            Manager?.OnToolValueChanged(Me)
        End Sub
    End Class

    Public Class ButtonTool
        Inherits ToolBase

        Public Sub New(key As String)
            MyBase.New(key)
        End Sub

        Friend Overrides Function CreateItem(inMenu As Boolean) As ToolStripItem
            Dim it As ToolStripItem = If(inMenu, New ToolStripMenuItem(), CType(New ToolStripButton(), ToolStripItem))
            AddHandler it.Click, Sub() Clicked()
            Return it
        End Function
    End Class

    Public Class StateButtonTool
        Inherits ButtonTool
        Private chk As Boolean
        Public Property MenuDisplayStyle As StateButtonMenuDisplayStyle
        Public Property ToolbarDisplayStyle As StateButtonToolbarDisplayStyle

        ''' <summary>
        ''' optionSetKey is ignored here, so checking one tool never unchecks the others of the same
        ''' option set, as the real manager's option sets do.
        ''' </summary>
        Public Sub New(key As String, optionSetKey As String)
            MyBase.New(key)
        End Sub

        Public Property Checked As Boolean
            Get
                Return chk
            End Get
            Set(value As Boolean)
                If value = chk Then Return
                chk = value
                ValueChanged()
            End Set
        End Property

        ''' <summary>A click toggles Checked, then raises ToolClick.</summary>
        Protected Overrides Sub Clicked()
            Checked = Not Checked
            MyBase.Clicked()
        End Sub

        Friend Overrides Sub ShowOn(it As ToolStripItem)
            MyBase.ShowOn(it)
            ' MenuDisplayStyle and ToolbarDisplayStyle are not consulted, so the state always
            ' shows as a checked button or menu check mark.
            If TypeOf it Is ToolStripButton Then DirectCast(it, ToolStripButton).Checked = chk Else DirectCast(it, ToolStripMenuItem).Checked = chk
        End Sub
    End Class

    Public Class ComboBoxTool
        Inherits ToolBase
        Private val As Object
        Public Property DropDownStyle As DropDownStyle
        Public Property ValueList As New ValueList(0)

        Public Sub New(key As String)
            MyBase.New(key)
        End Sub

        Public Property Value As Object
            Get
                Return val
            End Get
            Set(value As Object)
                If Equals(value, val) Then Return
                val = value
                ValueChanged()
            End Set
        End Property

        Friend Overrides Function CreateItem(inMenu As Boolean) As ToolStripItem
            ' The box is always a drop-down list whatever DropDownStyle holds, so no free text can
            ' be typed. The real tool honours an editable style.
            Dim cb As New ToolStripComboBox With {.DropDownStyle = ComboBoxStyle.DropDownList}
            Hosted(cb)
            For Each vi As ValueListItem In ValueList.ValueListItems
                cb.Items.Add(vi.DisplayText)
            Next
            AddHandler cb.SelectedIndexChanged, Sub() If Not Syncing AndAlso cb.SelectedIndex >= 0 Then Value = ValueList.ValueListItems(cb.SelectedIndex).DataValue
            Return cb
        End Function

        Friend Overrides Sub ShowOn(it As ToolStripItem)
            MyBase.ShowOn(it)
            DirectCast(it, ToolStripComboBox).SelectedIndex = ValueList.IndexOf(val)
        End Sub
    End Class

    Public Class TextBoxTool
        Inherits ToolBase
        Private txt As String = ""
        Public Property MaxLength As Integer

        Public Sub New(key As String)
            MyBase.New(key)
        End Sub

        Public Property Text As String
            Get
                Return txt
            End Get
            Set(value As String)
                If value = txt Then Return
                txt = value
                Refresh()
            End Set
        End Property

        Friend Overrides Function CreateItem(inMenu As Boolean) As ToolStripItem
            Dim tb As New ToolStripTextBox()
            Hosted(tb)
            If MaxLength > 0 Then tb.MaxLength = MaxLength
            AddHandler tb.TextChanged, Sub() If Not Syncing Then Text = tb.Text
            Return tb
        End Function

        Friend Overrides Sub ShowOn(it As ToolStripItem)
            MyBase.ShowOn(it)
            If it.Text <> txt Then it.Text = txt
        End Sub
    End Class

    Public Class LabelTool
        Inherits ToolBase

        Public Sub New(key As String)
            MyBase.New(key)
        End Sub

        Friend Overrides Function CreateItem(inMenu As Boolean) As ToolStripItem
            Return New ToolStripLabel()
        End Function
    End Class

    Public Class PopupMenuTool
        Inherits ToolBase
        Public ReadOnly Property Tools As New ToolsCollection

        Public Sub New(key As String)
            MyBase.New(key)
        End Sub

        Friend Overrides Function CreateItem(inMenu As Boolean) As ToolStripItem
            ' The drop-down's entries are built once, from the Tools present when the item is
            ' created. Tools added afterwards do not appear, unlike in the real popup menu.
            Dim d As ToolStripDropDownItem = If(inMenu, New ToolStripMenuItem(), CType(New ToolStripDropDownButton(), ToolStripDropDownItem))
            For Each t As ToolBase In Tools
                d.DropDownItems.Add(Manager.MakeItem(t, True))
            Next
            Return d
        End Function
    End Class

    Public Class ToolArea
        Public ReadOnly Property NonInheritedTools As New ToolsCollection
    End Class

    Public Class ApplicationMenu
        Public ReadOnly Property FooterToolbar As New ToolArea
        Public ReadOnly Property ToolAreaLeft As New ToolArea
    End Class

    Public Class Ribbon
        Public ReadOnly Property ApplicationMenu As New ApplicationMenu
        Public ReadOnly Property NonInheritedRibbonTabs As New List(Of RibbonTab)
        ''' <summary>
        ''' Caption and Visible are only stored: BuildRibbon draws the ribbon even when Visible is
        ''' False, whereas the real ribbon is hidden then.
        ''' </summary>
        Public Property Caption As String
        Public Property Visible As Boolean
    End Class

    Public Class RibbonTab
        Public ReadOnly Property Key As String
        Public ReadOnly Property Groups As New List(Of RibbonGroup)
        Public Property Caption As String

        Public Sub New(key As String)
            Me.Key = key
        End Sub
    End Class

    Public Class RibbonGroup
        Public ReadOnly Property Key As String
        Public ReadOnly Property Tools As New ToolsCollection
        Public Property Caption As String

        Public Sub New(key As String)
            Me.Key = key
        End Sub
    End Class

    Public Class MenuSettings
        Public Property Appearance As Appearance
    End Class

    Public Class UltraToolbarsManager
        Inherits Component
        Implements ISupportInitialize

        Public Event ToolClick As EventHandler(Of ToolClickEventArgs)
        Public Event ToolValueChanged As EventHandler(Of ToolEventArgs)

        Public ReadOnly Property Tools As New ToolsCollection
        Public ReadOnly Property Ribbon As New Ribbon
        Public ReadOnly Property MenuSettings As New MenuSettings
        Public Property DesignerFlags As Integer
        Public Property DockWithinContainer As Control
        Public Property DockWithinContainerBaseType As Type
        Public Property ImageListLarge As ImageList
        Public Property ImageListSmall As ImageList
        Public Property ImageTransparentColor As Color
        Public Property SettingsKey As String
        Public Property ShowFullMenusDelay As Integer
        Public Property ShowQuickCustomizeButton As Boolean
        Public Property Style As ToolbarStyle
        Public Property UseLargeImagesOnMenu As Boolean

        Public Sub New(container As IContainer)
            If container IsNot Nothing Then container.Add(Me)
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        ''' <summary>Docks this manager's areas in DockWithinContainer and draws the ribbon in the top one.</summary>
        Public Sub EndInit() Implements ISupportInitialize.EndInit
            For Each t As ToolBase In Tools
                t.Manager = Me
            Next
            For Each c As Control In DockWithinContainer.Controls
                Dim a As UltraToolbarsDockArea = TryCast(c, UltraToolbarsDockArea)
                If a Is Nothing OrElse a.ToolbarsManager IsNot Me Then Continue For
                a.Dock = {DockStyle.Top, DockStyle.Bottom, DockStyle.Left, DockStyle.Right}(a.DockedPosition)
                If a.DockedPosition <> DockedPosition.Top Then Continue For
                a.Controls.Clear()
                a.Controls.Add(BuildRibbon())
            Next
        End Sub

        Friend Sub OnToolClick(t As ToolBase)
            RaiseEvent ToolClick(Me, New ToolClickEventArgs With {.Tool = t})
        End Sub

        Friend Sub OnToolValueChanged(t As ToolBase)
            RaiseEvent ToolValueChanged(Me, New ToolEventArgs With {.Tool = t})
        End Sub

        ''' <summary>A new item for the instance inst, showing the root tool of the same key.</summary>
        Friend Function MakeItem(inst As ToolBase, inMenu As Boolean) As ToolStripItem
            Dim root As ToolBase = If(Tools(inst.Key), inst)
            root.Manager = Me
            Dim it As ToolStripItem = root.CreateItem(inMenu)
            it.Name = root.Key
            it.Tag = root
            If If(inMenu, UseLargeImagesOnMenu, inst.InstanceProps.PreferredSizeOnRibbon = RibbonToolSize.Large) Then
                it.ImageScaling = ToolStripItemImageScaling.None
                If Not inMenu Then it.TextImageRelation = TextImageRelation.ImageAboveText
            End If
            root.Items.Add(it)
            root.Refresh()
            Return it
        End Function

        Friend Function ImageOf(sp As SharedProps, large As Boolean) As Image
            Dim first As Image = FindImage(If(large, sp.AppearancesLarge, sp.AppearancesSmall).Appearance, large)
            Return If(first, FindImage(If(large, sp.AppearancesSmall, sp.AppearancesLarge).Appearance, Not large))
        End Function

        Private Function FindImage(a As Appearance, large As Boolean) As Image
            If a Is Nothing Then Return Nothing
            If TypeOf a.Image Is Image Then Return DirectCast(a.Image, Image)
            Dim il As ImageList = If(large, ImageListLarge, ImageListSmall)
            Dim k As String = TryCast(a.Image, String)
            If k Is Nothing OrElse il Is Nothing OrElse Not il.Images.ContainsKey(k) Then Return Nothing
            Return il.Images(k)
        End Function

        ''' <summary>The ribbon: the application menu button, then each group's caption and tools.</summary>
        Friend Function BuildRibbon() As ToolStrip
            Dim ts As New ToolStrip With {.Dock = DockStyle.Fill, .GripStyle = ToolStripGripStyle.Hidden, .LayoutStyle = ToolStripLayoutStyle.Flow}
            Dim app As New ToolStripDropDownButton("Datei") With {.Name = "ApplicationMenu"}
            For Each t As ToolBase In Ribbon.ApplicationMenu.ToolAreaLeft.NonInheritedTools
                app.DropDownItems.Add(MakeItem(t, True))
            Next
            app.DropDownItems.Add(New ToolStripSeparator())
            For Each t As ToolBase In Ribbon.ApplicationMenu.FooterToolbar.NonInheritedTools
                app.DropDownItems.Add(MakeItem(t, True))
            Next
            ts.Items.Add(app)
            For Each tab As RibbonTab In Ribbon.NonInheritedRibbonTabs
                ' Every tab's groups go into one strip in turn and tab captions are never shown.
                ' The real ribbon shows one tab at a time under its caption.
                For Each g As RibbonGroup In tab.Groups
                    ts.Items.Add(New ToolStripSeparator())
                    ts.Items.Add(New ToolStripLabel(g.Caption) With {.Name = g.Key, .Font = New Font(ts.Font, FontStyle.Bold)})
                    For Each t As ToolBase In g.Tools
                        ts.Items.Add(MakeItem(t, False))
                    Next
                Next
            Next
            Return ts
        End Function
    End Class

    Public Class UltraToolbarsDockArea
        Inherits Control
        Public Property DockedPosition As DockedPosition
        Public Property InitialResizeAreaExtent As Integer
        Public Property ToolbarsManager As UltraToolbarsManager
    End Class

End Namespace
