Namespace daltaDex
''' <summary>
''' Check state of an advTSTreeView node, also the index of its picture in the state image list.
''' </summary>
Public Enum TreeNodeStates
    Unchecked = 0
    Checked = 1
    Mixed = 2
End Enum

''' <summary>
''' A TreeView with three-state check boxes drawn from a state image list: clicking a node's box
''' checks or clears it and all nodes under it, and each parent shows Checked, Unchecked or Mixed
''' from its children.
''' </summary>
Public Class advTSTreeView
    Inherits System.Windows.Forms.TreeView

    Public Sub New()
        MyBase.New()
    End Sub

    Public Sub New(ByVal stateImages As System.Windows.Forms.ImageList)
        MyBase.New()
        Me.StateImageList = stateImages
    End Sub

    ''' <summary>
    ''' Adds a node with the given text at the given depth (0 root ... 3 leaf) and image, unchecked,
    ''' and returns it.
    ''' </summary>
    Public Function AddTreeNode(ByVal nodes As System.Windows.Forms.TreeNodeCollection, ByVal text As String, ByVal level As Integer, ByVal imageIndex As Integer) As System.Windows.Forms.TreeNode
        Dim node As New System.Windows.Forms.TreeNode(text)
        node.Tag = level
        node.ImageIndex = imageIndex
        node.SelectedImageIndex = imageIndex
        node.StateImageIndex = TreeNodeStates.Unchecked
        nodes.Add(node)
        Return node
    End Function

    Public Function GetTreeNodeState(ByVal node As System.Windows.Forms.TreeNode) As TreeNodeStates
        If node.StateImageIndex < 0 Then Return TreeNodeStates.Unchecked
        Return CType(node.StateImageIndex, TreeNodeStates)
    End Function

    Public Sub SetTreeNodeState(ByVal node As System.Windows.Forms.TreeNode, ByVal state As TreeNodeStates)
        node.StateImageIndex = state
        For Each child As System.Windows.Forms.TreeNode In node.Nodes
            SetTreeNodeState(child, state)
        Next
    End Sub

    Protected Overrides Sub OnNodeMouseClick(ByVal e As System.Windows.Forms.TreeNodeMouseClickEventArgs)
        MyBase.OnNodeMouseClick(e)
        Dim info As System.Windows.Forms.TreeViewHitTestInfo = Me.HitTest(e.Location)
        If info.Location = System.Windows.Forms.TreeViewHitTestLocations.StateImage Then
            SetTreeNodeState(e.Node, If(GetTreeNodeState(e.Node) = TreeNodeStates.Checked, TreeNodeStates.Unchecked, TreeNodeStates.Checked))
            UpdateParents(e.Node.Parent)
        End If
    End Sub

    Private Sub UpdateParents(ByVal node As System.Windows.Forms.TreeNode)
        While node IsNot Nothing
            Dim checkedCount As Integer = 0, uncheckedCount As Integer = 0
            For Each child As System.Windows.Forms.TreeNode In node.Nodes
                Select Case GetTreeNodeState(child)
                    Case TreeNodeStates.Checked : checkedCount += 1
                    Case TreeNodeStates.Unchecked : uncheckedCount += 1
                End Select
            Next
            If checkedCount = node.Nodes.Count Then
                node.StateImageIndex = TreeNodeStates.Checked
            ElseIf uncheckedCount = node.Nodes.Count Then
                node.StateImageIndex = TreeNodeStates.Unchecked
            Else
                node.StateImageIndex = TreeNodeStates.Mixed
            End If
            node = node.Parent
        End While
    End Sub

End Class
End Namespace
