Imports BENEFIT.CMainImplements.CGenofond
Imports BENEFIT.CMainImplements.CGenofond.CObjectsDefinitions.CDesignTime
Imports BENEFIT.CMainImplements.CGenofond.CInterfaceelements
Imports CRegister = BENEFIT.CMainImplements.CGenofond.CSessionInfo.CDesignTime.CHashtableObjectsAtDesignTimeAll

''' <summary>The design-time tree: nodes made from design objects, their places and the selection.</summary>
Public Class CTreeViewTests

    ''' <summary>
    ''' NewNode registers the design object before producing its node. The node's Tag holds the
    ''' object's new ID, which later serves as the parent key for children and for FNodeGetByKey. A
    ''' parent ID of Nothing adds the node at root level.
    ''' </summary>
    Private Shared Function NewNode(ByVal OTree As CInterfaceelementBaseTreeView24X24, ByVal StrType As String, ByVal StrCaption As String, ByVal StrParentID As String) As TreeNode
        Dim OObject As New CObjectDesighTimeAbstractionBase(StrType, BENEFIT.CMainImplements.CCommonImplements.FGUIDGenerate, StrParentID, 0, StrCaption, "")
        CRegister.FADD(OObject)
        Dim ONode As TreeNode = CInterfaceelementBaseTreeView24X24.FNodeProduce(OObject)
        OTree.FNodeAdd(ONode, StrParentID)
        Return ONode
    End Function

    Private Shared Function Texts(ByVal ONodes As TreeNodeCollection) As String()
        Return ONodes.Cast(Of TreeNode).Select(Function(ONode) ONode.Text).ToArray
    End Function

    <Fact>
    Public Sub TreeBuildsProjectAndClassifierNodesOfTheirTypes()
        Run(Sub()
                Dim OTree As CInterfaceelementBaseTreeView24X24 = Shown(New CInterfaceelementBaseTreeView24X24)
                ' The classifier's owner and tree parent is the project, passed as the project
                ' node's Tag.
                Dim OProject As TreeNode = NewNode(OTree, CConstants.CDesignTypesSignatures.A01StrProject, "Проект", Nothing)
                Dim OClassifier As TreeNode = NewNode(OTree, CConstants.CDesignTypesSignatures.A02StrClasificator, "Класификатор", CStr(OProject.Tag))

                ' The text comes from the caption, and the image keys follow the type:
                ' "_3401"/"_3402" for a project and "_3901"/"_3902" for a classifier. Adding the
                ' classifier is expected to leave its parent expanded.
                Assert.Equal(New String() {"Проект", "_3401", "_3402"}, {OProject.Text, OProject.ImageKey, OProject.SelectedImageKey})
                Assert.Equal(New String() {"_3901", "_3902"}, {OClassifier.ImageKey, OClassifier.SelectedImageKey})
                Assert.Same(OProject, Find(Of TreeView)(OTree).Nodes(0))
                Assert.Same(OProject, OClassifier.Parent)
                Assert.True(OProject.IsExpanded)
                Assert.Same(OClassifier, OTree.FNodeGetByKey(CStr(OClassifier.Tag)))

                ' FIsNOdeOfCertainType checks a node against a single type signature, so the
                ' classifier fails the project test and passes its own.
                Assert.True(CImplements.FIsNOdeOfCertainType(OProject, CConstants.CDesignTypesSignatures.A01StrProject))
                Assert.False(CImplements.FIsNOdeOfCertainType(OClassifier, CConstants.CDesignTypesSignatures.A01StrProject))
                Assert.True(CImplements.FIsNOdeOfCertainType(OClassifier, CConstants.CDesignTypesSignatures.A02StrClasificator))
            End Sub)
    End Sub

    <Fact>
    Public Sub TreeMovesNodesUpAndDownAmongTheirSiblings()
        Run(Sub()
                Dim OTree As CInterfaceelementBaseTreeView24X24 = Shown(New CInterfaceelementBaseTreeView24X24)
                ' Three roots, A, B and C, are created, and X, Y and Z are placed under A to test
                ' moves within a nested level.
                Dim ORoots As TreeNode() = {"A", "B", "C"}.Select(Function(StrText) NewNode(OTree, "", StrText, Nothing)).ToArray
                Dim OChildren As TreeNode() = {"X", "Y", "Z"}.Select(Function(StrText) NewNode(OTree, "", StrText, CStr(ORoots(0).Tag))).ToArray
                Dim ONodes As TreeNodeCollection = Find(Of TreeView)(OTree).Nodes

                ' Moving the first sibling up or the last one down returns False and leaves the
                ' order as it was.
                Assert.False(OTree.FNodeMoveUp(ORoots(0)))
                Assert.False(OTree.FNodeMoveDown(ORoots(2)))
                ' A, B, C with B moved down gives A, C, B. Then ORoots(2), which is C and now sits
                ' at index 1, moves up to give C, A, B.
                OTree.FNodeMoveDown(ORoots(1))
                Assert.Equal(New String() {"A", "C", "B"}, Texts(ONodes))
                OTree.FNodeMoveUp(ORoots(2))
                Assert.Equal(New String() {"C", "A", "B"}, Texts(ONodes))

                Assert.False(OTree.FNodeMoveDown(OChildren(2)))
                ' Z moved up among the children gives X, Z, Y, and moving it down restores X, Y,
                ' Z. The moved node is expected to be the current node afterwards.
                OTree.FNodeMoveUp(OChildren(2))
                Assert.Equal(New String() {"X", "Z", "Y"}, Texts(ORoots(0).Nodes))
                OTree.FNodeMoveDown(OChildren(2))
                Assert.Equal(New String() {"X", "Y", "Z"}, Texts(ORoots(0).Nodes))
                Assert.Same(OChildren(2), OTree.FNodeGetCurrent)
            End Sub)
    End Sub

    <Fact>
    Public Sub TreeAltersRegisteredNodesAndListsSiblings()
        Run(Sub()
                Dim OTree As CInterfaceelementBaseTreeView24X24 = Shown(New CInterfaceelementBaseTreeView24X24)
                Dim ORoot As TreeNode = NewNode(OTree, "", "Корен", Nothing)
                Dim OChildren As TreeNode() = {"X", "Y"}.Select(Function(StrText) NewNode(OTree, "", StrText, CStr(ORoot.Tag))).ToArray

                ' FNodeAlter finds the node by the Tag of the node it is given and copies the text
                ' and both image indexes onto that existing node. It returns False when no node
                ' has that Tag.
                Assert.True(OTree.FNodeAlter(New TreeNode("Ново") With {.Tag = OChildren(0).Tag, .ImageIndex = 2, .SelectedImageIndex = 3}))
                Assert.Equal(New Object() {"Ново", 2, 3}, {OChildren(0).Text, OChildren(0).ImageIndex, OChildren(0).SelectedImageIndex})
                Assert.False(OTree.FNodeAlter(New TreeNode("Чужд") With {.Tag = "unknown"}))

                ' The same-level nodes are keyed by Tag and include the node itself, so Y's level
                ' holds X and Y. The lone root's level counts 1.
                Dim OSiblings As Hashtable = OTree.FNodeGetSameLevelNodes(OChildren(1))
                Assert.Equal(2, OSiblings.Count)
                Assert.Same(OChildren(0), OSiblings(OChildren(0).Tag))
                Assert.Equal(1, OTree.FNodeGetSameLevelNodes(ORoot).Count)
            End Sub)
    End Sub

    <Fact>
    Public Sub TreeReportsEachSelectionChangeOnce()
        Run(Sub()
                Dim OTree As CInterfaceelementBaseTreeView24X24 = Shown(New CInterfaceelementBaseTreeView24X24)
                Dim OSelected As New List(Of TreeNode)
                AddHandler OTree.CEventNodeSelectedChanged, Sub(ONode) OSelected.Add(ONode)
                ' On an empty tree, FNOdeSelectedSetFirst returns False.
                Assert.False(OTree.FNOdeSelectedSetFirst)

                Dim OFirst As TreeNode = NewNode(OTree, "", "A", Nothing)
                Dim OSecond As TreeNode = NewNode(OTree, "", "B", Nothing)
                ' The second call selects a node that is already selected, so no second event is
                ' expected. Setting SelectedNode to B then raises the event once, giving exactly A
                ' then B.
                OTree.FNOdeSelectedSetFirst()
                OTree.FNOdeSelectedSetFirst()
                Find(Of TreeView)(OTree).SelectedNode = OSecond
                Assert.Equal(New TreeNode() {OFirst, OSecond}, OSelected)
            End Sub)
    End Sub

End Class
