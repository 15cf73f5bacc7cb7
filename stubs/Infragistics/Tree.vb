' Stands in for the Infragistics WinForms controls (Infragistics.Win.UltraWinTree): a tree built on a TreeView.
Namespace Infragistics.Win.UltraWinTree

    Public Enum UltraTreeDisplayStyle
        Standard
        WindowsVista
        Office2007
    End Enum

    Public Enum NodeConnectorStyle
        [Default]
        None
        Dotted
        Solid
    End Enum

    Public Class Override
        Public Property ExpandedNodeAppearance As Appearance
        Public Property NodeAppearance As Appearance
    End Class

    Public Class SelectEventArgs
        Inherits EventArgs
    End Class

    Public Class UltraTreeNode
        Friend ReadOnly Node As TreeNode
        Public Property Tag As Object

        Public Sub New()
            Me.New(Nothing, "")
        End Sub

        Friend Sub New(key As String, text As String)
            Node = New TreeNode(text) With {.Name = key, .Tag = Me}
        End Sub

        Public ReadOnly Property Key As String
            Get
                Return Node.Name
            End Get
        End Property

        Public ReadOnly Property Nodes As TreeNodesCollection
            Get
                Return New TreeNodesCollection(Node.Nodes, Nothing)
            End Get
        End Property

        Private ReadOnly Property Tree As UltraTree
            Get
                Return If(Node.TreeView Is Nothing, Nothing, TryCast(Node.TreeView.Parent, UltraTree))
            End Get
        End Property

        Public Property Expanded As Boolean
            Get
                Return Node.IsExpanded
            End Get
            Set(value As Boolean)
                If value Then Node.Expand() Else Node.Collapse()
            End Set
        End Property

        ''' <summary>Setting True selects the node and raises the tree's AfterSelect.</summary>
        Public Property Selected As Boolean
            Get
                Return Tree IsNot Nothing AndAlso Tree.SelNode Is Me
            End Get
            Set(value As Boolean)
                If Tree IsNot Nothing Then Tree.SelectNode(If(value, Me, Nothing))
            End Set
        End Property

        Public Overrides Function ToString() As String
            Return Node.Text
        End Function
    End Class

    Public Class TreeNodesCollection
        Implements IEnumerable
        Private ReadOnly list As TreeNodeCollection
        Private ReadOnly tree As UltraTree

        Friend Sub New(list As TreeNodeCollection, tree As UltraTree)
            Me.list = list
            Me.tree = tree
        End Sub

        Public Function Add(key As String, text As String) As UltraTreeNode
            Dim n As New UltraTreeNode(key, text)
            list.Add(n.Node)
            Return n
        End Function

        Public Sub Clear()
            If tree IsNot Nothing Then tree.SelNode = Nothing
            list.Clear()
        End Sub

        Public ReadOnly Property Count As Integer
            Get
                Return list.Count
            End Get
        End Property

        Default Public ReadOnly Property Item(index As Integer) As UltraTreeNode
            Get
                Return DirectCast(list(index).Tag, UltraTreeNode)
            End Get
        End Property

        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Dim nodes As New List(Of UltraTreeNode)
            For Each tn As TreeNode In list
                nodes.Add(DirectCast(tn.Tag, UltraTreeNode))
            Next
            Return nodes.GetEnumerator()
        End Function
    End Class

    Public Class SelectedNodesCollection
        Private ReadOnly tree As UltraTree

        Friend Sub New(tree As UltraTree)
            Me.tree = tree
        End Sub

        ''' <summary>The selected node (index 0); ArgumentOutOfRangeException when none is.</summary>
        Default Public ReadOnly Property Item(index As Integer) As UltraTreeNode
            Get
                If index <> 0 OrElse tree.SelNode Is Nothing Then Throw New ArgumentOutOfRangeException(NameOf(index))
                Return tree.SelNode
            End Get
        End Property
    End Class

    Public Class UltraTree
        Inherits Control
        Implements ISupportInitialize
        Private ReadOnly tv As New TreeView With {.Dock = DockStyle.Fill}
        Private ov As Override
        Private busy As Boolean
        Friend SelNode As UltraTreeNode

        Public Event AfterSelect As EventHandler(Of SelectEventArgs)

        Public Property DisplayStyle As UltraTreeDisplayStyle
        Public Property ImageTransparentColor As Color
        Public Property NodeConnectorStyle As NodeConnectorStyle

        Public Sub New()
            Controls.Add(tv)
            AddHandler tv.AfterSelect, AddressOf TreeAfterSelect
        End Sub

        Public ReadOnly Property Nodes As TreeNodesCollection
            Get
                Return New TreeNodesCollection(tv.Nodes, Me)
            End Get
        End Property

        Public ReadOnly Property SelectedNodes As SelectedNodesCollection
            Get
                Return New SelectedNodesCollection(Me)
            End Get
        End Property

        Public Property HideSelection As Boolean
            Get
                Return tv.HideSelection
            End Get
            Set(value As Boolean)
                tv.HideSelection = value
            End Set
        End Property

        Public Property ImageList As ImageList
            Get
                Return tv.ImageList
            End Get
            Set(value As ImageList)
                tv.ImageList = value
            End Set
        End Property

        ''' <summary>Node appearance; an ImageList key as NodeAppearance.Image becomes the nodes' image.</summary>
        Public Property Override As Override
            Get
                Return ov
            End Get
            Set(value As Override)
                ov = value
                Dim k As String = If(value Is Nothing OrElse value.NodeAppearance Is Nothing, Nothing, TryCast(value.NodeAppearance.Image, String))
                If k IsNot Nothing Then
                    tv.ImageKey = k
                    tv.SelectedImageKey = k
                End If
            End Set
        End Property

        Public Sub BeginUpdate()
            tv.BeginUpdate()
        End Sub

        Public Sub EndUpdate()
            tv.EndUpdate()
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub

        ''' <summary>Selects n (or nothing) and raises AfterSelect once for a node.</summary>
        Friend Sub SelectNode(n As UltraTreeNode)
            busy = True
            Try
                tv.SelectedNode = If(n Is Nothing, Nothing, n.Node)
            Finally
                busy = False
            End Try
            SelNode = n
            If n IsNot Nothing Then RaiseEvent AfterSelect(Me, New SelectEventArgs())
        End Sub

        Private Sub TreeAfterSelect(sender As Object, e As TreeViewEventArgs)
            If busy OrElse e.Node Is Nothing Then Return
            SelNode = DirectCast(e.Node.Tag, UltraTreeNode)
            RaiseEvent AfterSelect(Me, New SelectEventArgs())
        End Sub
    End Class

End Namespace
