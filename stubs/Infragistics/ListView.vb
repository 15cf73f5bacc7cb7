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
        None
        [Single]
        Extended
    End Enum

    Public Enum CheckBoxStyle
        None
        CheckBox
    End Enum

    Public Class ItemActivatedEventArgs
        Inherits EventArgs
        Public ReadOnly Property Item As UltraListViewItem

        Public Sub New(item As UltraListViewItem)
            Me.Item = item
        End Sub
    End Class

    Public Class ItemDoubleClickEventArgs
        Inherits EventArgs
        Public ReadOnly Property Item As UltraListViewItem

        Public Sub New(item As UltraListViewItem)
            Me.Item = item
        End Sub
    End Class

    Public Class GroupHeaderMargins
        Public Property Top As Integer
        Public Property Bottom As Integer
    End Class

    Public Class ItemSettings
        Public Property AllowEdit As DefaultableBoolean
        Public Property HideSelection As Boolean
        Public Property SelectionType As SelectionType
        Public Property SubItemsVisibleInToolTipByDefault As Boolean
    End Class

    Public Class ViewSettingsDetails
        Public Property CheckBoxStyle As CheckBoxStyle
        Public Property SubItemColumnsVisibleByDefault As Boolean
    End Class

    Public Class ViewSettingsTiles
        Public Property SubItemsVisibleByDefault As Boolean
    End Class

    ''' <summary>A Details column; each change redraws the ListView's columns.</summary>
    Public Class UltraListViewColumnBase
        Friend Owner As UltraListView
        Private txt As String = ""
        Private w As Integer = 120
        Public Property Key As String

        Public Property Text As String
            Get
                Return txt
            End Get
            Set(value As String)
                txt = value
                Owner.SyncColumns()
            End Set
        End Property

        Public Property Width As Integer
            Get
                Return w
            End Get
            Set(value As Integer)
                w = value
                Owner.SyncColumns()
            End Set
        End Property
    End Class

    Public Class UltraListViewMainColumn
        Inherits UltraListViewColumnBase
        Private sort As Sorting

        Public Property Sorting As Sorting
            Get
                Return sort
            End Get
            Set(value As Sorting)
                sort = value
                Owner.SyncColumns()
            End Set
        End Property
    End Class

    Public Class UltraListViewSubItemColumn
        Inherits UltraListViewColumnBase
        Private vis As DefaultableBoolean

        Public Property VisibleInDetailsView As DefaultableBoolean
            Get
                Return vis
            End Get
            Set(value As DefaultableBoolean)
                vis = value
                Owner.SyncColumns()
            End Set
        End Property
    End Class

    Public Class UltraListViewSubItemColumnsCollection
        Inherits List(Of UltraListViewSubItemColumn)
        Friend Owner As UltraListView

        Public Overloads Function Add(key As String) As UltraListViewSubItemColumn
            Dim c As New UltraListViewSubItemColumn With {.Owner = Owner, .Key = key, .Text = key}
            Add(c)
            Owner.SyncColumns()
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
            Group = New ListViewGroup(If(key, ""), If(key, ""))
        End Sub

        ''' <summary>The header shown above the group's items.</summary>
        Public Property Text As String
            Get
                Return Group.Header
            End Get
            Set(value As String)
                Group.Header = value
                If Group.ListView IsNot Nothing Then Group.ListView.Invalidate()
            End Set
        End Property
    End Class

    Public Class UltraListViewGroupsCollection
        Private ReadOnly lv As ListView
        Private ReadOnly list As New List(Of UltraListViewGroup)

        Friend Sub New(lv As ListView)
            Me.lv = lv
        End Sub

        Public Function Add(key As String) As UltraListViewGroup
            Dim g As New UltraListViewGroup(key)
            list.Add(g)
            lv.Groups.Add(g.Group)
            Return g
        End Function

        Public Sub Clear()
            lv.Groups.Clear()
            list.Clear()
        End Sub

        Public Function Exists(key As String) As Boolean
            Return Item(key) IsNot Nothing
        End Function

        Default Public ReadOnly Property Item(key As String) As UltraListViewGroup
            Get
                Return list.Find(Function(g) String.Equals(g.Key, key, StringComparison.OrdinalIgnoreCase))
            End Get
        End Property
    End Class

    Public Class UltraListViewSubItem
        Private ReadOnly sub_ As ListViewItem.ListViewSubItem
        Private val As Object

        Friend Sub New(s As ListViewItem.ListViewSubItem)
            sub_ = s
        End Sub

        Public Property Value As Object
            Get
                Return val
            End Get
            Set(value As Object)
                val = value
                sub_.Text = If(value Is Nothing, "", value.ToString())
            End Set
        End Property
    End Class

    Public Class UltraListViewItem
        Friend ReadOnly Item As ListViewItem
        Private val As Object
        Private grp As UltraListViewGroup
        Public Property Tag As Object
        Public ReadOnly Property Appearance As New Appearance
        Public ReadOnly Property SubItems As New List(Of UltraListViewSubItem)

        Friend Sub New(owner As UltraListView, key As String, value As Object)
            Item = New ListViewItem() With {.Name = key, .Tag = Me}
            Me.Value = value
            For i As Integer = 1 To owner.SubItemColumns.Count
                SubItems.Add(New UltraListViewSubItem(Item.SubItems.Add("")))
            Next
            AddHandler Appearance.Changed, Sub() owner.ShowImage(Me)
        End Sub

        ''' <summary>The main column's value (the item's text).</summary>
        Public Property Value As Object
            Get
                Return val
            End Get
            Set(value As Object)
                val = value
                Item.Text = If(value Is Nothing, "", value.ToString())
            End Set
        End Property

        Public Property CheckState As CheckState
            Get
                Return If(Item.Checked, CheckState.Checked, CheckState.Unchecked)
            End Get
            Set(value As CheckState)
                Item.Checked = (value = CheckState.Checked)
            End Set
        End Property

        Public Property Group As UltraListViewGroup
            Get
                Return grp
            End Get
            Set(value As UltraListViewGroup)
                grp = value
                Item.Group = If(value Is Nothing, Nothing, value.Group)
            End Set
        End Property
    End Class

    Public Class UltraListViewItemsCollection
        Implements IEnumerable
        Private ReadOnly owner As UltraListView
        Friend ReadOnly List As New List(Of UltraListViewItem)

        Friend Sub New(owner As UltraListView)
            Me.owner = owner
        End Sub

        Public Function Add(key As String, value As Object) As UltraListViewItem
            Dim it As New UltraListViewItem(owner, key, value)
            List.Add(it)
            owner.Inner.Items.Add(it.Item)
            Return it
        End Function

        Public Sub Clear()
            owner.Inner.Items.Clear()
            owner.Images.Images.Clear()
            List.Clear()
        End Sub

        Public ReadOnly Property Count As Integer
            Get
                Return List.Count
            End Get
        End Property

        Default Public ReadOnly Property Item(index As Integer) As UltraListViewItem
            Get
                Return List(index)
            End Get
        End Property

        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return List.ToArray().GetEnumerator()
        End Function
    End Class

    Public Class UltraListView
        Inherits Control
        Implements ISupportInitialize
        Friend ReadOnly Inner As New ListView With {.Dock = DockStyle.Fill, .CheckBoxes = True, .View = View.Details, .FullRowSelect = True, .HideSelection = False, .MultiSelect = False}
        Friend ReadOnly Images As New ImageList With {.ColorDepth = ColorDepth.Depth32Bit, .ImageSize = New Size(16, 16)}
        Private vw As UltraListViewStyle
        Private dblFrom As Integer
        Private dblTime As Integer

        Public Event ItemActivated As EventHandler(Of ItemActivatedEventArgs)
        Public Event ItemDoubleClick As EventHandler(Of ItemDoubleClickEventArgs)

        Public ReadOnly Property MainColumn As UltraListViewMainColumn
        Public ReadOnly Property SubItemColumns As UltraListViewSubItemColumnsCollection
        Public ReadOnly Property Items As UltraListViewItemsCollection
        Public ReadOnly Property Groups As UltraListViewGroupsCollection
        Public ReadOnly Property GroupHeaderMargins As New GroupHeaderMargins
        Public ReadOnly Property ItemSettings As New ItemSettings
        Public ReadOnly Property ViewSettingsDetails As New ViewSettingsDetails
        Public ReadOnly Property ViewSettingsTiles As New ViewSettingsTiles
        Public Property ImageTransparentColor As Color

        Public Sub New()
            MainColumn = New UltraListViewMainColumn With {.Owner = Me}
            SubItemColumns = New UltraListViewSubItemColumnsCollection With {.Owner = Me}
            Items = New UltraListViewItemsCollection(Me)
            Groups = New UltraListViewGroupsCollection(Inner)
            Inner.SmallImageList = Images
            Inner.LargeImageList = Images
            Controls.Add(Inner)
            SyncColumns()
            AddHandler Inner.SelectedIndexChanged, AddressOf InnerSelected
            AddHandler Inner.DoubleClick, Sub() DoubleClicked(1)
            AddHandler Inner.MouseDoubleClick, Sub() DoubleClicked(2)
        End Sub

        Public Property View As UltraListViewStyle
            Get
                Return vw
            End Get
            Set(value As UltraListViewStyle)
                vw = value
                Inner.View = {System.Windows.Forms.View.Details, System.Windows.Forms.View.List, System.Windows.Forms.View.LargeIcon, System.Windows.Forms.View.Tile}(value)
            End Set
        End Property

        Public ReadOnly Property CheckedItems As List(Of UltraListViewItem)
            Get
                Return Items.List.FindAll(Function(i) i.CheckState = CheckState.Checked)
            End Get
        End Property

        ''' <summary>The group of the item at pt (client coordinates), or Nothing.</summary>
        Public Function GroupFromPoint(pt As Point) As UltraListViewGroup
            Dim lvi As ListViewItem = Inner.HitTest(pt).Item
            Return If(lvi Is Nothing, Nothing, DirectCast(lvi.Tag, UltraListViewItem).Group)
        End Function

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub

        Protected Overrides Sub OnContextMenuStripChanged(e As EventArgs)
            Inner.ContextMenuStrip = ContextMenuStrip
            MyBase.OnContextMenuStripChanged(e)
        End Sub

        Friend Sub SyncColumns()
            If MainColumn Is Nothing OrElse SubItemColumns Is Nothing Then Return
            Inner.Columns.Clear()
            Inner.Columns.Add(MainColumn.Text, MainColumn.Width)
            For Each c As UltraListViewSubItemColumn In SubItemColumns
                Inner.Columns.Add(c.Text, If(c.VisibleInDetailsView = DefaultableBoolean.False, 0, c.Width))
            Next
            Inner.Sorting = {SortOrder.None, SortOrder.Ascending, SortOrder.Descending}(MainColumn.Sorting)
        End Sub

        Friend Sub ShowImage(it As UltraListViewItem)
            Dim img As Image = TryCast(it.Appearance.Image, Image)
            If img Is Nothing Then
                it.Item.ImageIndex = -1
            Else
                Images.Images.Add(img)
                it.Item.ImageIndex = Images.Images.Count - 1
            End If
        End Sub

        Private Function Current() As UltraListViewItem
            Dim lvi As ListViewItem = If(Inner.SelectedItems.Count > 0, Inner.SelectedItems(0), Inner.FocusedItem)
            Return If(lvi Is Nothing, Nothing, DirectCast(lvi.Tag, UltraListViewItem))
        End Function

        Private Sub InnerSelected(sender As Object, e As EventArgs)
            If Inner.SelectedItems.Count > 0 Then RaiseEvent ItemActivated(Me, New ItemActivatedEventArgs(Current()))
        End Sub

        ''' <summary>One double-click raises both DoubleClick and MouseDoubleClick: the second of a pair is dropped.</summary>
        Private Sub DoubleClicked(source As Integer)
            Dim now As Integer = Environment.TickCount
            If dblFrom <> 0 AndAlso dblFrom <> source AndAlso now - dblTime < SystemInformation.DoubleClickTime Then
                dblFrom = 0
                Return
            End If
            dblFrom = source
            dblTime = now
            Dim it As UltraListViewItem = Current()
            If it IsNot Nothing Then RaiseEvent ItemDoubleClick(Me, New ItemDoubleClickEventArgs(it))
        End Sub
    End Class

End Namespace
