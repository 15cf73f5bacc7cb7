' Stands in for the Infragistics WinForms controls (Infragistics.Win.UltraWinTree): a tree built on a TreeView.
Namespace Infragistics.Win.UltraWinTree

    Public Enum UltraTreeDisplayStyle
        [Default]
        Office2007
    End Enum

    Public Enum NodeConnectorStyle
        [Default]
        None
    End Enum

    Public Class Override
        Public Property ExpandedNodeAppearance As Appearance
        Public Property NodeAppearance As Appearance
    End Class

    ''' <summary>
    ''' SelectEventArgs carries no data in this stub, unlike Infragistics, whose select arguments
    ''' list the newly selected nodes.
    ''' </summary>
    Public Class SelectEventArgs
        Inherits EventArgs
    End Class

    Public Class UltraTreeNode
        Inherits TreeNode

        Public ReadOnly Property Key As String
            Get
                Return Name
            End Get
        End Property

        Public Shadows ReadOnly Property Nodes As TreeNodesCollection
            Get
                Return New TreeNodesCollection(MyBase.Nodes, Nothing)
            End Get
        End Property

        Private Function Tree() As UltraTree
            Return TryCast(TreeView?.Parent, UltraTree)
        End Function

        Public Property Expanded As Boolean
            Get
                Return IsExpanded
            End Get
            Set(value As Boolean)
                If value Then Expand() Else Collapse()
            End Set
        End Property

        ''' <summary>Setting True selects the node and raises the tree's AfterSelect.</summary>
        Public Property Selected As Boolean
            Get
                Return Tree IsNot Nothing AndAlso Tree.SelNode Is Me
            End Get
            Set(value As Boolean)
                If Tree IsNot Nothing AndAlso (value OrElse Selected) Then Tree.SelectNode(If(value, Me, Nothing))
            End Set
        End Property

        Public Overrides Function ToString() As String
            Return Text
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
            Dim n As New UltraTreeNode With {.Name = key, .Text = text}
            list.Add(n)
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
                Return DirectCast(list(index), UltraTreeNode)
            End Get
        End Property

        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return list.OfType(Of UltraTreeNode)().ToList().GetEnumerator()
        End Function
    End Class

    Public Class UltraTree
        Inherits Control
        Implements ISupportInitialize
        Private ReadOnly tv As New TreeView With {.Dock = DockStyle.Fill, .HideSelection = False}
        Private busy As Boolean
        Friend SelNode As UltraTreeNode

        Public Event AfterSelect As EventHandler(Of SelectEventArgs)

        ''' <summary>
        ''' These display properties are only stored and never reach the inner TreeView, so images,
        ''' connectors and styling set through them do not show, unlike the Infragistics tree, which
        ''' draws with them.
        ''' </summary>
        Public Property DisplayStyle As UltraTreeDisplayStyle
        Public Property HideSelection As Boolean
        Public Property ImageList As ImageList
        Public Property ImageTransparentColor As Color
        Public Property NodeConnectorStyle As NodeConnectorStyle
        Public Property Override As Override

        Public Sub New()
            Controls.Add(tv)
            AddHandler tv.AfterSelect, AddressOf TreeAfterSelect
        End Sub

        Public ReadOnly Property Nodes As TreeNodesCollection
            Get
                Return New TreeNodesCollection(tv.Nodes, Me)
            End Get
        End Property

        ''' <summary>The selected node, if any: (0) throws ArgumentOutOfRangeException when none is.</summary>
        Public ReadOnly Property SelectedNodes As List(Of UltraTreeNode)
            Get
                ' Holds at most one node in this stub, where the Infragistics tree can hold
                ' several selected nodes.
                Dim l As New List(Of UltraTreeNode)
                If SelNode IsNot Nothing Then l.Add(SelNode)
                Return l
            End Get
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
                tv.SelectedNode = n
            Finally
                busy = False
            End Try
            SelNode = n
            If n IsNot Nothing Then RaiseEvent AfterSelect(Me, New SelectEventArgs())
        End Sub

        Private Sub TreeAfterSelect(sender As Object, e As TreeViewEventArgs)
            If busy OrElse e.Node Is Nothing Then Return
            SelNode = DirectCast(e.Node, UltraTreeNode)
            RaiseEvent AfterSelect(Me, New SelectEventArgs())
        End Sub
    End Class

End Namespace
