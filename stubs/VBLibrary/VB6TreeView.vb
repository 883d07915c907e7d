' Stand-in for VBLibrary's VB6TreeView, VB6Node and VB6Nodes (part of the VB6 migration runtime stand-in),
' with the MSComctlLib tree enums: a WinForms TreeView whose Nodes are the VB6 collection (Add by relative
' key and relationship, Item from 1 or by key, in the order added) and whose NodeClick passes the node.
Imports System.Windows.Forms

Namespace VBLibrary

    ''' <summary>A VB6 tree node: Key, Tag, Text, Image (from 1), Expanded, Selected, Parent, Index (from 1).</summary>
    Public Class VB6Node
        Inherits TreeNode

        Friend mOwner As VB6Nodes
        Private mKey As String = ""
        Private mImage As Integer
        Private mExpanded As Boolean

        Public ReadOnly Property Key As String
            Get
                Return mKey
            End Get
        End Property

        Friend Sub SetKey(ByVal pKey As String)
            mKey = If(pKey, "")
            Name = mKey
        End Sub

        ''' <summary>Image number in the tree's image list, from 1; 0 is none.</summary>
        Public Property Image As Integer
            Get
                Return mImage
            End Get
            Set(value As Integer)
                mImage = value
                ImageIndex = value - 1
                SelectedImageIndex = value - 1
            End Set
        End Property

        ''' <summary>VB6 Expanded; kept, so that a node expanded before its children are added shows them.</summary>
        Public Property Expanded As Boolean
            Get
                Return mExpanded
            End Get
            Set(value As Boolean)
                mExpanded = value
                If value Then Expand() Else Collapse()
            End Set
        End Property

        Public Property Selected As Boolean
            Get
                Return TreeView IsNot Nothing AndAlso TreeView.SelectedNode Is Me
            End Get
            Set(value As Boolean)
                If TreeView Is Nothing Then Return
                If value Then
                    TreeView.SelectedNode = Me
                ElseIf TreeView.SelectedNode Is Me Then
                    TreeView.SelectedNode = Nothing
                End If
            End Set
        End Property

        Public Shadows ReadOnly Property Parent As VB6Node
            Get
                Return TryCast(MyBase.Parent, VB6Node)
            End Get
        End Property

        ''' <summary>VB6 Index: the node's place in the tree's Nodes collection, from 1.</summary>
        Public Shadows ReadOnly Property Index As Integer
            Get
                Return If(mOwner Is Nothing, 0, mOwner.IndexOf(Me) + 1)
            End Get
        End Property
    End Class

    ''' <summary>The VB6 Nodes collection of a tree: every node, in the order added.</summary>
    Public Class VB6Nodes
        Implements IEnumerable

        Private ReadOnly mTree As VB6TreeView
        Private ReadOnly mList As New List(Of VB6Node)
        Private ReadOnly mByKey As New Dictionary(Of String, VB6Node)(StringComparer.Ordinal)

        Friend Sub New(ByVal pTree As VB6TreeView)
            mTree = pTree
        End Sub

        ''' <summary>Adds a node: with no relative at the root's end; tvwChild as the relative's last child;
        ''' tvwNext just after the relative. A key already used or a relative not found is an error.</summary>
        Public Function Add(Optional ByVal Relative As Object = Nothing, Optional ByVal Relationship As Object = Nothing,
                            Optional ByVal Key As Object = Nothing, Optional ByVal Text As Object = Nothing,
                            Optional ByVal Image As Object = Nothing, Optional ByVal SelectedImage As Object = Nothing) As VB6Node
            Dim lKey As String = If(Key Is Nothing, "", CStr(Key))
            If lKey <> "" AndAlso mByKey.ContainsKey(lKey) Then Throw New ArgumentException("Key is not unique in collection: " & lKey)
            Dim lNode As New VB6Node With {.Text = If(Text Is Nothing, "", CStr(Text)), .mOwner = Me}
            lNode.SetKey(lKey)
            If Image IsNot Nothing AndAlso CInt(Image) <> 0 Then lNode.Image = CInt(Image)
            If SelectedImage IsNot Nothing AndAlso CInt(SelectedImage) <> 0 Then lNode.SelectedImageIndex = CInt(SelectedImage) - 1
            Dim lRelative As VB6Node = Nothing
            If TypeOf Relative Is VB6Node Then
                lRelative = DirectCast(Relative, VB6Node)
            ElseIf Relative IsNot Nothing AndAlso CStr(Relative) <> "" Then
                lRelative = Item(Relative)
            End If
            If lRelative Is Nothing Then
                mTree.TreeNodes.Add(lNode)
            ElseIf Relationship IsNot Nothing AndAlso CInt(Relationship) = MSComctlLib.TreeRelationshipConstants.tvwChild Then
                lRelative.Nodes.Add(lNode)
                If lRelative.Expanded Then lRelative.Expand()
            Else
                Dim lSiblings As TreeNodeCollection = If(lRelative.Parent Is Nothing, mTree.TreeNodes, lRelative.Parent.Nodes)
                lSiblings.Insert(lSiblings.IndexOf(lRelative) + 1, lNode)
            End If
            mList.Add(lNode)
            If lKey <> "" Then mByKey(lKey) = lNode
            Return lNode
        End Function

        ''' <summary>A node by its number from 1 or by its key.</summary>
        Default Public ReadOnly Property Item(ByVal Index As Object) As VB6Node
            Get
                If TypeOf Index Is String Then
                    Dim lNode As VB6Node = Nothing
                    If mByKey.TryGetValue(CStr(Index), lNode) Then Return lNode
                    Throw New ArgumentException("Element not found: " & CStr(Index))
                End If
                Return mList(CInt(Index) - 1)
            End Get
        End Property

        Public ReadOnly Property Count As Integer
            Get
                Return mList.Count
            End Get
        End Property

        Public Sub Clear()
            mTree.TreeNodes.Clear()
            mList.Clear()
            mByKey.Clear()
        End Sub

        Friend Function IndexOf(ByVal pNode As VB6Node) As Integer
            Return mList.IndexOf(pNode)
        End Function

        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return mList.GetEnumerator()
        End Function
    End Class

    Public Class VB6TreeView
        Inherits TreeView

        Public Event NodeClick(ByVal Node As VB6Node)
        Public Event DblClick()

        Private ReadOnly mNodes As VB6Nodes
        Private mImageList As VB6ImageList
        Private mLabelEdit As MSComctlLib.LabelEditConstants

        ' Kept as set; the tree draws with the designer's Indent and its own lines and buttons.
        Public Property Indentation As Single
        Public Property Style As MSComctlLib.TreeStyleConstants

        Public Sub New()
            mNodes = New VB6Nodes(Me)
            HideSelection = False
        End Sub

        Public Shadows ReadOnly Property Nodes As VB6Nodes
            Get
                Return mNodes
            End Get
        End Property

        Friend ReadOnly Property TreeNodes As TreeNodeCollection
            Get
                Return MyBase.Nodes
            End Get
        End Property

        Public Shadows Property ImageList As VB6ImageList
            Get
                Return mImageList
            End Get
            Set(value As VB6ImageList)
                mImageList = value
                MyBase.ImageList = If(value Is Nothing, Nothing, value.ImageList)
            End Set
        End Property

        ''' <summary>tvwAutomatic lets the user edit a label; tvwManual doesn't.</summary>
        Public Shadows Property LabelEdit As MSComctlLib.LabelEditConstants
            Get
                Return mLabelEdit
            End Get
            Set(value As MSComctlLib.LabelEditConstants)
                mLabelEdit = value
                MyBase.LabelEdit = (value = MSComctlLib.LabelEditConstants.tvwAutomatic)
            End Set
        End Property

        Public Property SelectedItem As VB6Node
            Get
                Return TryCast(SelectedNode, VB6Node)
            End Get
            Set(value As VB6Node)
                SelectedNode = value
            End Set
        End Property

        Public Sub SetFocus()
            Focus()
        End Sub

        ''' <summary>A click on a node's picture or text selects it and raises NodeClick (not a click on its +/- button).</summary>
        Protected Overrides Sub OnNodeMouseClick(e As TreeNodeMouseClickEventArgs)
            MyBase.OnNodeMouseClick(e)
            Dim lNode As VB6Node = TryCast(e.Node, VB6Node)
            If lNode Is Nothing OrElse e.Button <> MouseButtons.Left Then Return
            Dim lImageWidth As Integer = If(MyBase.ImageList Is Nothing, 0, MyBase.ImageList.ImageSize.Width + 3)
            If e.X < lNode.Bounds.Left - lImageWidth Then Return
            SelectedNode = lNode
            RaiseEvent NodeClick(lNode)
        End Sub

        ''' <summary>Moving the selection with the keyboard is a NodeClick too, as in VB6.</summary>
        Protected Overrides Sub OnAfterSelect(e As TreeViewEventArgs)
            MyBase.OnAfterSelect(e)
            Dim lNode As VB6Node = TryCast(e.Node, VB6Node)
            If lNode IsNot Nothing AndAlso e.Action = TreeViewAction.ByKeyboard Then RaiseEvent NodeClick(lNode)
        End Sub

        Protected Overrides Sub OnMouseDoubleClick(e As MouseEventArgs)
            MyBase.OnMouseDoubleClick(e)
            RaiseEvent DblClick()
        End Sub
    End Class

    Namespace MSComctlLib

        Public Enum LabelEditConstants
            tvwAutomatic = 0
            tvwManual = 1
        End Enum

        Public Enum TreeRelationshipConstants
            tvwNext = 2
            tvwChild = 4
        End Enum

        Public Enum TreeStyleConstants
            tvwTreelinesPlusMinusPictureText = 7
        End Enum

    End Namespace

End Namespace
