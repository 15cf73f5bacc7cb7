' Stands in for the Infragistics WinForms controls (Infragistics.Win.UltraWinListView): a list built on a ListView.
Namespace Infragistics.Win.UltraWinListView

    Public Enum UltraListViewStyle
        Details
        List
        Icons
        Tiles
    End Enum

    Public Enum Sorting
        None
        Ascending
        Descending
    End Enum

    Public Enum SelectionType
        [Default]
        [Single]
    End Enum

    Public Enum CheckBoxStyle
        None
        CheckBox
    End Enum

    Public Class ItemActivatedEventArgs
        Inherits EventArgs
        Public Property Item As UltraListViewItem
    End Class

    Public Class ItemDoubleClickEventArgs
        Inherits EventArgs
        Public Property Item As UltraListViewItem
    End Class

    Public Class GroupHeaderMargins
        Public Property Top As Integer
        Public Property Bottom As Integer
    End Class

    ''' <summary>
    ''' These settings are only stored in this stub. The inner list stays single-selection with no
    ''' label editing whatever SelectionType or AllowEdit holds, while the real control applies
    ''' them.
    ''' </summary>
    Public Class ItemSettings
        Public Property AllowEdit As DefaultableBoolean
        Public Property HideSelection As Boolean
        Public Property SelectionType As SelectionType
        Public Property SubItemsVisibleInToolTipByDefault As Boolean
    End Class

    Public Class ViewSettingsDetails
        ''' <summary>
        ''' CheckBoxStyle is only stored here, so check boxes show in every view except Tiles even
        ''' when it is None; the real control shows check boxes only when this style asks for them.
        ''' </summary>
        Public Property CheckBoxStyle As CheckBoxStyle
        Public Property SubItemColumnsVisibleByDefault As Boolean
    End Class

    Public Class ViewSettingsTiles
        Public Property SubItemsVisibleByDefault As Boolean
    End Class

    ''' <summary>A Details column: a ColumnHeader of the ListView.</summary>
    Public Class UltraListViewColumnBase
        Friend ReadOnly Header As New ColumnHeader With {.Width = 120}
        Public Property Key As String

        Public Property Text As String
            Get
                Return Header.Text
            End Get
            Set(value As String)
                Header.Text = value
            End Set
        End Property

        Public Property Width As Integer
            Get
                Return Header.Width
            End Get
            Set(value As Integer)
                Header.Width = value
            End Set
        End Property
    End Class

    Public Class UltraListViewMainColumn
        Inherits UltraListViewColumnBase
        Friend Inner As ListView

        Public Property Sorting As Sorting
            Get
                Return CType(Inner.Sorting, Sorting)
            End Get
            Set(value As Sorting)
                Inner.Sorting = CType(value, SortOrder)
            End Set
        End Property
    End Class

    Public Class UltraListViewSubItemColumn
        Inherits UltraListViewColumnBase
        Private vis As DefaultableBoolean

        ''' <summary>False hides the column (width 0).</summary>
        Public Property VisibleInDetailsView As DefaultableBoolean
            Get
                Return vis
            End Get
            Set(value As DefaultableBoolean)
                vis = value
                ' Setting True or Default later does not bring the column back here, because its
                ' width stays 0 until Width is set again. The real column shows again when its
                ' visibility is restored.
                If value = DefaultableBoolean.False Then Width = 0
            End Set
        End Property
    End Class

    Public Class UltraListViewSubItemColumnsCollection
        Inherits List(Of UltraListViewSubItemColumn)
        Friend Inner As ListView

        Public Overloads Function Add(key As String) As UltraListViewSubItemColumn
            Dim c As New UltraListViewSubItemColumn With {.Key = key, .Text = key}
            Add(c)
            Inner.Columns.Add(c.Header)
            Return c
        End Function

        Default Public Overloads ReadOnly Property Item(key As String) As UltraListViewSubItemColumn
            Get
                Return Find(Function(c) c.Key = key)
            End Get
        End Property
    End Class

    Public Class UltraListViewGroup
        Friend ReadOnly Group As ListViewGroup
        Public ReadOnly Property Key As String

        Friend Sub New(key As String)
            Me.Key = key
            Group = New ListViewGroup(key, key)
        End Sub

        ''' <summary>The header shown above the group's items.</summary>
        Public Property Text As String
            Get
                Return Group.Header
            End Get
            Set(value As String)
                Group.Header = value
                Group.ListView?.Invalidate()
            End Set
        End Property
    End Class

    Public Class UltraListViewGroupsCollection
        Inherits List(Of UltraListViewGroup)
        Friend Inner As ListView

        Public Overloads Function Add(key As String) As UltraListViewGroup
            Dim g As New UltraListViewGroup(key)
            Add(g)
            Inner.Groups.Add(g.Group)
            Return g
        End Function

        Public Shadows Sub Clear()
            Inner.Groups.Clear()
            MyBase.Clear()
        End Sub

        Public Overloads Function Exists(key As String) As Boolean
            Return Item(key) IsNot Nothing
        End Function

        Default Public Overloads ReadOnly Property Item(key As String) As UltraListViewGroup
            Get
                Return Find(Function(g) String.Equals(g.Key, key, StringComparison.OrdinalIgnoreCase))
            End Get
        End Property
    End Class

    Public Class UltraListViewSubItem
        Inherits ListViewItem.ListViewSubItem
        Private val As Object

        Public Property Value As Object
            Get
                Return val
            End Get
            Set(value As Object)
                val = value
                Text = If(value?.ToString(), "")
            End Set
        End Property
    End Class

    Public Class UltraListViewItem
        Inherits ListViewItem
        Private val As Object
        Private grp As UltraListViewGroup
        Public ReadOnly Property Appearance As New Appearance
        Public Shadows ReadOnly Property SubItems As New List(Of UltraListViewSubItem)

        Friend Sub New(owner As UltraListView, key As String, value As Object)
            Name = key
            Me.Value = value
            ' Only the columns that exist when the item is created get a sub-item, so a column
            ' added afterwards has no sub-item on this item. SubItems here is indexed only by
            ' position, not by column key as in the real control.
            For i As Integer = 1 To owner.SubItemColumns.Count
                SubItems.Add(New UltraListViewSubItem())
                MyBase.SubItems.Add(SubItems(i - 1))
            Next
        End Sub

        ''' <summary>The main column's value (the item's text).</summary>
        Public Property Value As Object
            Get
                Return val
            End Get
            Set(value As Object)
                val = value
                Text = If(value?.ToString(), "")
            End Set
        End Property

        Public Property CheckState As CheckState
            Get
                Return If(Checked, CheckState.Checked, CheckState.Unchecked)
            End Get
            Set(value As CheckState)
                Checked = (value = CheckState.Checked)
            End Set
        End Property

        Public Shadows Property Group As UltraListViewGroup
            Get
                Return grp
            End Get
            Set(value As UltraListViewGroup)
                grp = value
                MyBase.Group = value?.Group
            End Set
        End Property
    End Class

    Public Class UltraListViewItemsCollection
        Inherits List(Of UltraListViewItem)
        Friend Owner As UltraListView

        Public Overloads Function Add(key As String, value As Object) As UltraListViewItem
            Dim it As New UltraListViewItem(Owner, key, value)
            Add(it)
            Owner.Inner.Items.Add(it)
            Return it
        End Function

        Public Shadows Sub Clear()
            Owner.Inner.Items.Clear()
            MyBase.Clear()
        End Sub
    End Class

    Public Class UltraListView
        Inherits Control
        Implements ISupportInitialize
        Friend ReadOnly Inner As New ListView With {.Dock = DockStyle.Fill, .CheckBoxes = True, .View = View.Details, .FullRowSelect = True, .HideSelection = False, .MultiSelect = False}
        Private vw As UltraListViewStyle
        Private doubleDown As Boolean
        Private selfTicked As ListViewItem

        Public Event ItemActivated As EventHandler(Of ItemActivatedEventArgs)
        Public Event ItemDoubleClick As EventHandler(Of ItemDoubleClickEventArgs)

        Public ReadOnly Property MainColumn As UltraListViewMainColumn
        Public ReadOnly Property SubItemColumns As UltraListViewSubItemColumnsCollection
        Public ReadOnly Property Items As UltraListViewItemsCollection
        Public ReadOnly Property Groups As UltraListViewGroupsCollection
        ''' <summary>
        ''' GroupHeaderMargins, the view settings and ImageTransparentColor are kept but never
        ''' applied to the inner ListView in this stub.
        ''' </summary>
        Public ReadOnly Property GroupHeaderMargins As New GroupHeaderMargins
        Public ReadOnly Property ItemSettings As New ItemSettings
        Public ReadOnly Property ViewSettingsDetails As New ViewSettingsDetails
        Public ReadOnly Property ViewSettingsTiles As New ViewSettingsTiles
        Public Property ImageTransparentColor As Color

        Public Sub New()
            MainColumn = New UltraListViewMainColumn With {.Inner = Inner}
            SubItemColumns = New UltraListViewSubItemColumnsCollection With {.Inner = Inner}
            Items = New UltraListViewItemsCollection With {.Owner = Me}
            Groups = New UltraListViewGroupsCollection With {.Inner = Inner}
            Inner.Columns.Add(MainColumn.Header)
            Controls.Add(Inner)
            AddHandler Inner.ItemSelectionChanged, AddressOf InnerSelected
            AddHandler Inner.DoubleClick, AddressOf DoubleClicked
            AddHandler Inner.MouseDown, Sub(s, e) doubleDown = (e.Clicks = 2)
            AddHandler Inner.ItemCheck, Sub(s, e) If doubleDown Then selfTicked = Inner.Items(e.Index)
        End Sub

        Public Property View As UltraListViewStyle
            Get
                Return vw
            End Get
            Set(value As UltraListViewStyle)
                ' A ListView shows no check boxes in Tile view.
                vw = value
                If value = UltraListViewStyle.Tiles Then Inner.CheckBoxes = False
                Inner.View = {System.Windows.Forms.View.Details, System.Windows.Forms.View.List, System.Windows.Forms.View.LargeIcon, System.Windows.Forms.View.Tile}(value)
                If value <> UltraListViewStyle.Tiles Then Inner.CheckBoxes = True
            End Set
        End Property

        Public ReadOnly Property CheckedItems As List(Of UltraListViewItem)
            Get
                Return Items.FindAll(Function(i) i.CheckState = CheckState.Checked)
            End Get
        End Property

        ''' <summary>The group of the item at pt (client coordinates), or Nothing.</summary>
        Public Function GroupFromPoint(pt As Point) As UltraListViewGroup
            Dim lvi As ListViewItem = Inner.HitTest(pt).Item
            Return DirectCast(lvi, UltraListViewItem)?.Group
        End Function

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub

        Protected Overrides Sub OnContextMenuStripChanged(e As EventArgs)
            Inner.ContextMenuStrip = ContextMenuStrip
            MyBase.OnContextMenuStripChanged(e)
        End Sub

        ''' <summary>The selected item, else the focused one (Mono counts no SelectedItems before the handle exists).</summary>
        Private Function Current() As UltraListViewItem
            Dim lvi As ListViewItem = Inner.FocusedItem
            For Each i As ListViewItem In Inner.Items
                If i.Selected Then lvi = i
            Next
            Return DirectCast(lvi, UltraListViewItem)
        End Function

        Private Sub InnerSelected(sender As Object, e As ListViewItemSelectionChangedEventArgs)
            If e.IsSelected Then RaiseEvent ItemActivated(Me, New ItemActivatedEventArgs With {.Item = DirectCast(e.Item, UltraListViewItem)})
        End Sub

        ''' <summary>Mono's ListView ticks an item on a double-click itself: that is undone, ItemDoubleClick's handler decides.</summary>
        Private Sub DoubleClicked(sender As Object, e As EventArgs)
            doubleDown = False
            If selfTicked IsNot Nothing Then selfTicked.Checked = Not selfTicked.Checked
            selfTicked = Nothing
            Dim it As UltraListViewItem = Current()
            If it IsNot Nothing Then RaiseEvent ItemDoubleClick(Me, New ItemDoubleClickEventArgs With {.Item = it})
        End Sub
    End Class

End Namespace
