' Stand-in for the bought Infragistics tree: a Windows Forms TreeView whose nodes carry keys and
' load their children when first expanded. Only the members the program uses.
Imports System.ComponentModel
Imports Infragistics.Win

Namespace Infragistics.Win.UltraWinTree

    ''' <summary>
    ''' Wraps a Windows Forms TreeView so that nodes carry keys, a node can show an expand sign
    ''' before it has children, and BeforeExpand is raised only for expansions made by the user.
    ''' Setting Expanded or calling BringIntoView expands quietly, without the event.
    ''' </summary>
    Public Enum ShowExpansionIndicator
        [Default]
        Always
    End Enum

    Public Class TreeOverride
        ''' <summary>
        ''' Never read in this stub, so the active node is drawn with the TreeView's own selection
        ''' colours.
        ''' </summary>
        Public ReadOnly Property ActiveNodeAppearance As New Appearance
    End Class

    ''' <summary>A node's own settings: its picture, and an expand sign before its children are loaded.</summary>
    Public Class NodeOverride
        Private ReadOnly mNode As UltraTreeNode
        Private mIndicator As ShowExpansionIndicator

        Friend Sub New(node As UltraTreeNode)
            mNode = node
            NodeAppearance.Changed = Sub()
                                         If TypeOf NodeAppearance.Image Is Integer Then
                                             mNode.ImageIndex = CInt(NodeAppearance.Image)
                                             mNode.SelectedImageIndex = mNode.ImageIndex
                                         End If
                                     End Sub
        End Sub

        Public ReadOnly Property NodeAppearance As New Appearance
        ''' <summary>
        ''' Only stored in this stub; it has no effect on how images are laid out.
        ''' </summary>
        Public Property ReserveImageSpace As DefaultableBoolean

        Public Property ShowExpansionIndicator As ShowExpansionIndicator
            Get
                Return mIndicator
            End Get
            Set(value As ShowExpansionIndicator)
                mIndicator = value
                ' A placeholder child (not an UltraTreeNode) makes the TreeView draw the expand sign.
                If value = ShowExpansionIndicator.Always AndAlso mNode.Nodes.All.Length = 0 AndAlso mNode.BaseNodes.Count = 0 Then
                    mNode.BaseNodes.Add(New TreeNode)
                End If
            End Set
        End Property
    End Class

    ''' <summary>The UltraTreeNodes under a tree or node; keys compare without regard to case.</summary>
    Public Class TreeNodesCollection
        Implements IEnumerable(Of UltraTreeNode)

        Private ReadOnly mNodes As TreeNodeCollection

        Friend Sub New(nodes As TreeNodeCollection)
            mNodes = nodes
        End Sub

        Public ReadOnly Property All As UltraTreeNode()
            Get
                Return mNodes.OfType(Of UltraTreeNode).ToArray()
            End Get
        End Property

        Default Public ReadOnly Property Item(index As Integer) As UltraTreeNode
            Get
                Return All(index)
            End Get
        End Property

        Default Public ReadOnly Property Item(key As String) As UltraTreeNode
            Get
                Return All.FirstOrDefault(Function(n) String.Equals(n.Key, key, StringComparison.OrdinalIgnoreCase))
            End Get
        End Property

        Public Function Exists(key As String) As Boolean
            Return Item(key) IsNot Nothing
        End Function

        Public Function Add(key As String, text As String) As UltraTreeNode
            For Each placeholder In mNodes.Cast(Of TreeNode).Where(Function(n) Not TypeOf n Is UltraTreeNode).ToArray()
                mNodes.Remove(placeholder)
            Next
            Dim node As New UltraTreeNode(key, text)
            mNodes.Add(node)
            Return node
        End Function

        Public Sub Remove(node As UltraTreeNode)
            mNodes.Remove(node)
        End Sub

        Public Function GetEnumerator() As IEnumerator(Of UltraTreeNode) Implements IEnumerable(Of UltraTreeNode).GetEnumerator
            Return CType(All, IEnumerable(Of UltraTreeNode)).GetEnumerator()
        End Function

        Private Function GetEnumerator1() As IEnumerator Implements IEnumerable.GetEnumerator
            Return GetEnumerator()
        End Function
    End Class

    Public Class UltraTreeNode
        Inherits TreeNode

        Public Sub New(key As String, text As String)
            MyBase.New(text)
            Name = key
            Nodes = New TreeNodesCollection(MyBase.Nodes)
            Override = New NodeOverride(Me)
        End Sub

        Public ReadOnly Property Key As String
            Get
                Return Name
            End Get
        End Property

        Public Shadows ReadOnly Property Nodes As TreeNodesCollection
        Public ReadOnly Property Override As NodeOverride

        Friend ReadOnly Property BaseNodes As TreeNodeCollection
            Get
                Return MyBase.Nodes
            End Get
        End Property

        ''' <summary>Setting it opens or closes the node without raising BeforeExpand.</summary>
        Public Property Expanded As Boolean
            Get
                Return IsExpanded
            End Get
            Set(value As Boolean)
                Dim tree = TryCast(TreeView, UltraTree)
                If tree IsNot Nothing Then tree.Quiet = True
                If value Then Expand() Else Collapse()
                If tree IsNot Nothing Then tree.Quiet = False
            End Set
        End Property

        Public Property Selected As Boolean
            Get
                Return TreeView IsNot Nothing AndAlso TreeView.SelectedNode Is Me
            End Get
            Set(value As Boolean)
                If value Then
                    TreeView.SelectedNode = Me
                ElseIf Selected Then
                    TreeView.SelectedNode = Nothing
                End If
            End Set
        End Property

        Public Sub BringIntoView()
            Dim tree = TryCast(TreeView, UltraTree)
            If tree IsNot Nothing Then tree.Quiet = True
            EnsureVisible()
            If tree IsNot Nothing Then tree.Quiet = False
        End Sub
    End Class

    Public Class CancelableNodeEventArgs
        Inherits CancelEventArgs
        Public Sub New(node As UltraTreeNode)
            TreeNode = node
        End Sub
        Public ReadOnly Property TreeNode As UltraTreeNode
    End Class

    Public Class SelectEventArgs
        Inherits EventArgs
        Public Sub New(node As UltraTreeNode)
            NewSelections = If(node Is Nothing, New UltraTreeNode() {}, {node})
        End Sub
        Public ReadOnly Property NewSelections As UltraTreeNode()
    End Class

    Public Class UltraTree
        Inherits TreeView
        Implements ISupportInitialize

        Friend Quiet As Boolean
        Private mUpdates As Integer

        Public Sub New()
            Nodes = New TreeNodesCollection(MyBase.Nodes)
            HideSelection = False
        End Sub

        Public Shadows ReadOnly Property Nodes As TreeNodesCollection
        Public ReadOnly Property Override As New TreeOverride

        Public Shadows Event BeforeExpand(sender As Object, e As CancelableNodeEventArgs)
        Public Shadows Event AfterSelect(sender As Object, e As SelectEventArgs)

        ''' <summary>The node with this key anywhere in the tree, or Nothing.</summary>
        Public Function GetNodeByKey(key As String) As UltraTreeNode
            Dim pending As New Stack(Of UltraTreeNode)(Nodes.All)
            While pending.Count > 0
                Dim node = pending.Pop()
                If String.Equals(node.Key, key, StringComparison.OrdinalIgnoreCase) Then Return node
                For Each child In node.Nodes.All
                    pending.Push(child)
                Next
            End While
            Return Nothing
        End Function

        Public Shadows Sub BeginUpdate()
            mUpdates += 1
            If mUpdates = 1 Then MyBase.BeginUpdate()
        End Sub

        Public Shadows Sub EndUpdate()
            If mUpdates = 0 Then Return
            mUpdates -= 1
            If mUpdates = 0 Then MyBase.EndUpdate()
        End Sub

        Protected Overrides Sub OnBeforeExpand(e As TreeViewCancelEventArgs)
            Dim node = TryCast(e.Node, UltraTreeNode)
            If Not Quiet AndAlso node IsNot Nothing Then
                Dim args As New CancelableNodeEventArgs(node)
                RaiseEvent BeforeExpand(Me, args)
                e.Cancel = args.Cancel
                For Each placeholder In node.BaseNodes.Cast(Of TreeNode).Where(Function(n) Not TypeOf n Is UltraTreeNode).ToArray()
                    node.BaseNodes.Remove(placeholder)
                Next
            End If
            MyBase.OnBeforeExpand(e)
        End Sub

        Protected Overrides Sub OnAfterSelect(e As TreeViewEventArgs)
            MyBase.OnAfterSelect(e)
            RaiseEvent AfterSelect(Me, New SelectEventArgs(TryCast(e.Node, UltraTreeNode)))
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

End Namespace
