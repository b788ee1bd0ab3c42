' Defines three interface elements. The info label is a row with a fixed-width caption part on the
' left and a content label filled by FSetPresentation. The tree view wraps a TreeView and keeps
' every node added through FNodeAdd in a Hashtable keyed by its Tag, so nodes can be looked up,
' altered and moved among their siblings; it raises CEventNodeSelectedChanged only when the
' selection really changes. The text presenter binds one shared grid to a filtered copy of a
' master DataTable, copies edits back with FTablesCoordinate before each refilter or add, and
' passes new and edited rows to the design-time register.
Imports BENEFIT.CMainImplements.CGenofond.CObjectsDefinitions.CDesignTime
Partial Public Class CMainImplements
    Partial Protected Friend Class CGenofond
        Partial Protected Friend Class CInterfaceelements

#Region "Class CInterfaceelementBaseInfoLabel : CInterfaceElementBase"
            Partial Protected Friend Class CInterfaceelementBaseInfoLabel
                Inherits CInterfaceElementBase


#Region "Members"
                Private COLabel As Label = New Label()
                Private CoPanelBottomMargin As New Panel
                Private CoPanelVerticalMargin As New Panel
                Private COCInterfaceelementBaseButton24 As New CInterfaceelementBaseButton24NoCaption("_3601")
                Private COCInterfaceelementBaseButton24Help As New CInterfaceelementBaseButton24NoCaption("_3001")
#End Region 'Members      

#Region "Controls"
                Private WithEvents COLabelContent As Label = New Label
                Private COPanelForLabelPart As New Panel
#End Region 'Controls

#Region "Constructor"
                Public Sub New( _
                     ByVal InOStrObjectID As String, _
                     ByVal INOTextID As String _
                       )

                    ' The caption shown in COLabel is INOTextID itself, kept in the inherited
                    ' COStrCaptionText.
                    COStrCaptionText = INOTextID


                    With Me
                        .Dock = DockStyle.Top
                        ' One pixel taller than the standard 24-high row, which leaves room for
                        ' the 1-pixel bottom margin panel below the content.
                        .Height = CConstants.CInterface.SizesAndMargins.COIntHeightTBStandart24 + 1
                        ' WinForms docks from the last-added control back to the first, so the
                        ' bottom margin takes the full-width bottom strip, the label part docks
                        ' left, the 1-pixel vertical margin sits to its right and COLabelContent
                        ' fills the rest; reordering these Add calls changes the layout.
                        .Controls.Add(COLabelContent)
                        .Controls.Add(CoPanelVerticalMargin)
                        .Controls.Add(COPanelForLabelPart)
                        .Controls.Add(CoPanelBottomMargin)

                    End With 'Me

                    With COLabel
                        .Dock = DockStyle.Fill
                        .Padding = New Padding(0, 0, CConstants.CInterface.SizesAndMargins.COIntPaddingStandart, 0)
                        .BackColor = CConstants.CInterface.CColors.COColorInterfaceElementLabelToShowBackColorGreen
                        .ForeColor = CConstants.CInterface.CColors.COColorInterfaceElementCommonForeColorInverted
                        .TextAlign = ContentAlignment.MiddleRight
                        .Text = COStrCaptionText
                        .Width = CCommonImplements.FStringWidthAndHeightMeasure(COStrCaptionText, COLabel.Font).Width
                    End With 'COLabel

                    With CoPanelBottomMargin
                        .Dock = DockStyle.Bottom
                        .Height = 1
                        .BackColor = CConstants.CInterface.CColors.COColorInterfaceElementCommonBackColor
                    End With

                    With CoPanelVerticalMargin
                        .Dock = DockStyle.Left
                        .Width = 1
                        .BackColor = CConstants.CInterface.CColors.COColorInterfaceElementCommonBackColor
                    End With

                    With COPanelForLabelPart
                        .Dock = DockStyle.Left
                        'NO FIXED BORDER!!!!! Cause the Bottom Border is present, and the left side re encreases with Border                    
                        .BorderStyle = BorderStyle.None
                        ' The caption part is a percentage of the screen width, truncated by Int;
                        ' for instance a width of 1280 and a percentage of 25 give 320 pixels.
                        .Width = Int(CSessionInfo.CRunTime.CScreen.FGetWidth * CConstants.CInterface.SizesAndMargins.COIntLabelStandartPercentageWidth / 100)
                        .Controls.Add(COLabel)
                        .Controls.Add(COCInterfaceelementBaseButton24Help)
                        .Controls.Add(COCInterfaceelementBaseButton24)
                    End With

                    ' AutoSize must be off, or the label would size itself to its text instead of
                    ' filling the space left by the docked panels.
                    With COLabelContent
                        .AutoSize = False
                        .Dock = DockStyle.Fill
                        .TextAlign = ContentAlignment.MiddleLeft
                        .BorderStyle = BorderStyle.FixedSingle
                    End With
                End Sub

#End Region 'Constructor

#Region "Methods Standart Interface"
                ''' <summary>
                ''' Copies A01StrText into the content label; the other fields of the structure do
                ''' not change the display.
                ''' </summary>
                Public Function FSetPresentation( _
                         ByVal InOCPresentationStructure As CPresentationStructure _
                               ) As Boolean

                    With InOCPresentationStructure
                        COLabelContent.Text = .A01StrText
                    End With 'InOCPresentationStructure


                End Function

#End Region 'Methods

#Region "Class CPresentationStructure"
                ''' <summary>
                ''' Plain holder of the values passed to FSetPresentation, defaulting to empty texts
                ''' and False.
                ''' </summary>
                Public Class CPresentationStructure
                    Public A01StrText As String = ""
                    Public A02StrTextTrimmed As String = ""
                    Public A03BooleanIsValid As Boolean = False
                End Class 'CPresentationStructure
#End Region 'Class CPresentationStructure

            End Class 'CInterfaceelementBaseInfoLabel
#End Region 'Class CInterfaceelementBaseInfoLabel : CInterfaceElementBase

#Region "Class CInterfaceelementBaseTreeView24X24 : CInterfaceElementBase"
            Protected Friend Class CInterfaceelementBaseTreeView24X24
                Inherits CInterfaceElementBase

#Region "Members"
                Private COPanel As New Panel
                Private WithEvents COTreeView As New TreeView
                ''' <summary>
                ''' Filled only by FNodeAdd, with each node's Tag as the key; lookups, FNodeAlter
                ''' and the returned node set all depend on it.
                ''' </summary>
                Private COHashtableAllTreeNodes As New Hashtable
                ''' <summary>
                ''' Last node reported through CEventNodeSelectedChanged, compared by reference to
                ''' suppress repeated notifications.
                ''' </summary>
                Private ONodeOld As TreeNode
#End Region 'Members

#Region "Event Declarations"
                Public Event CEventNodeSelectedChanged(ByVal OutOTreeNode As TreeNode)
#End Region 'Event Declarations

#Region "Constructor"
                Public Sub New()

                    With Me
                        .Dock = DockStyle.Fill
                        .Padding = New Padding(0, CConstants.CInterface.SizesAndMargins.COIntPaddingStandart, 0, CConstants.CInterface.SizesAndMargins.COIntPaddingStandart)
                        .Controls.Add(COPanel)
                    End With 'Me

                    With COPanel
                        .Padding = New Padding(CConstants.CInterface.SizesAndMargins.COIntPaddingStandart)
                        .Dock = DockStyle.Fill
                        .BorderStyle = BorderStyle.FixedSingle
                        .Controls.Add(COTreeView)
                    End With 'COPanel

                    With COTreeView
                        .Dock = DockStyle.Fill
                        .BorderStyle = BorderStyle.None
                        .BackColor = CConstants.CInterface.CColors.COColorInterfaceElementCommonBackColor
                        .ImageList = CSharedObjects.CImageListImageList24X24.CPExpose
                        .ShowRootLines = True
                        .ItemHeight = CConstants.CInterface.SizesAndMargins.COIntTreeViewItemHeight24
                    End With 'COTreeView

                End Sub 'New
#End Region 'Constructor

#Region "Methods"
                ''' <summary>
                ''' Selecting the first root node fires AfterSelect, so the change event is raised
                ''' if that node was not already the reported one; an empty tree returns False.
                ''' </summary>
                Public Function FNOdeSelectedSetFirst() As Boolean

                    If COTreeView.Nodes.Count < 1 Then
                        Return False
                    End If 'COTreeView.Nodes.Count = 0

                    COTreeView.SelectedNode = COTreeView.Nodes(0)
                    Return True

                End Function 'FNOdeSelectedSetFirst

                ''' <summary>
                ''' A Nothing parent ID makes the node a root. Otherwise the parent must already be
                ''' registered by an earlier call, because the Hashtable indexer returns Nothing for
                ''' a missing key and the following Nodes.Add then throws NullReferenceException;
                ''' parents must therefore be added before their children.
                ''' </summary>
                Public Function FNodeAdd( _
                         ByRef InOTreeNode As TreeNode, _
                         ByRef InStrTreeNodeParentID As String _
                               ) As Boolean

                    Dim ONodeParent As TreeNode = Nothing

                    If InStrTreeNodeParentID Is Nothing Then
                        ' It must be the ROOT NODE
                        COTreeView.Nodes.Add(InOTreeNode)

                    Else 'InStrTreeNodeParentID is Nothing
                        ONodeParent = COHashtableAllTreeNodes(InStrTreeNodeParentID)
                        ONodeParent.Nodes.Add(InOTreeNode)
                    End If 'InStrTreeNodeParentID is Nothing

                    ' Expanding the parent keeps the new child visible; root nodes need no
                    ' expansion.
                    If ONodeParent IsNot Nothing Then
                        If ONodeParent.IsExpanded = False Then
                            ONodeParent.Expand()
                        End If 'ONodeParent.IsExpanded
                    End If

                    ' The Tag must be set and unique: Hashtable.Add throws on a Nothing or
                    ' duplicate key, and by then the node is already attached to the tree.
                    COHashtableAllTreeNodes.Add(InOTreeNode.Tag, InOTreeNode)

                End Function 'FNodeAdd()

                ''' <summary>
                ''' Returns Nothing while no node is registered; otherwise the current selection,
                ''' which may itself be Nothing.
                ''' </summary>
                Public Function FNodeGetCurrent() As TreeNode
                    If COHashtableAllTreeNodes.Count < 1 Then Return Nothing
                    Return COTreeView.SelectedNode
                End Function


                ''' <summary>
                ''' Returns the live table, not a copy, so changes made by a caller affect later
                ''' lookups here.
                ''' </summary>
                Public Function FNodeGetAllNodes() As Hashtable
                    Return COHashtableAllTreeNodes
                End Function 'FNodeGetAllNodes()

                ''' <summary>
                ''' Swaps the node with its previous sibling. For example, a node at index 2 is
                ''' removed and reinserted at 1; the first node returns False and nothing moves.
                ''' </summary>
                Public Function FNodeMoveUp(ByVal InOTreeNode As TreeNode) As Boolean

                    Dim ONodeParent As TreeNode = Nothing
                    ' A removed node reports Index 0, so the index is read before the move.
                    Dim OIntIndex As Integer = InOTreeNode.Index

                    If InOTreeNode.Index = 0 Then
                        Return False
                    End If 'InOTreeNode.Index = 0

                    If InOTreeNode.Parent Is Nothing Then
                        COTreeView.Nodes.Remove(InOTreeNode)
                        COTreeView.Nodes.Insert(OIntIndex - 1, InOTreeNode)
                    Else 'InOTreeNode.Parent is Nothing
                        ONodeParent = InOTreeNode.Parent
                        ONodeParent.Nodes.Remove(InOTreeNode)
                        ONodeParent.Nodes.Insert(OIntIndex - 1, InOTreeNode)
                    End If 'InOTreeNode.Parent is Nothing
                    ' The moved node is selected again and scrolled into view, so the user keeps
                    ' working on the same node.
                    COTreeView.SelectedNode = InOTreeNode

                    InOTreeNode.EnsureVisible()
                End Function 'FNodeMoveUp

                Public Function FNodeMoveDown(ByVal InOTreeNode As TreeNode) As Boolean

                    Dim ONodeParent As TreeNode = Nothing
                    ' The index is read before removal. With root nodes at 0, 1 and 2, moving node
                    ' 1 removes it, leaving two nodes, and inserting at 2 places it after the
                    ' former node 2.
                    Dim OIntIndex As Integer = InOTreeNode.Index

                    If InOTreeNode.Parent Is Nothing Then
                        If InOTreeNode.Index = COTreeView.Nodes.Count - 1 Then
                            Return False
                        End If 'InOTreeNode.Index = COTreeView.Nodes.Count - 1
                    Else 'InOTreeNode.Parent is Nothing
                        ' LastNode.Index is the parent's child count minus one, so the last child
                        ' cannot move down and returns False.
                        If InOTreeNode.Index = InOTreeNode.Parent.LastNode.Index Then
                            Return False
                        End If 'InOTreeNode.Index = InOTreeNode.Parent.LastNode.Index
                    End If 'InOTreeNode.Parent is Nothing

                    If InOTreeNode.Parent Is Nothing Then
                        COTreeView.Nodes.Remove(InOTreeNode)
                        COTreeView.Nodes.Insert(OIntIndex + 1, InOTreeNode)
                    Else 'InOTreeNode.Parent is Nothing
                        ONodeParent = InOTreeNode.Parent
                        ONodeParent.Nodes.Remove(InOTreeNode)
                        ONodeParent.Nodes.Insert(OIntIndex + 1, InOTreeNode)
                    End If 'InOTreeNode.Parent is Nothing

                    COTreeView.SelectedNode = InOTreeNode
                    InOTreeNode.EnsureVisible()

                End Function 'FNodeMoveDown

                ''' <summary>
                ''' Finds the registered node with the same Tag and copies Text, ImageIndex and
                ''' SelectedImageIndex into it; the passed node is only a carrier and is never
                ''' inserted, and an unknown Tag returns False.
                ''' </summary>
                Public Function FNodeAlter(ByVal InOTreeNode As TreeNode) As Boolean


                    Dim ANodeOld As TreeNode = Nothing
                    If COHashtableAllTreeNodes.Contains(InOTreeNode.Tag) = False Then Return False
                    ANodeOld = COHashtableAllTreeNodes(InOTreeNode.Tag)
                    With ANodeOld
                        .Text = InOTreeNode.Text
                        .ImageIndex = InOTreeNode.ImageIndex
                        .SelectedImageIndex = InOTreeNode.SelectedImageIndex
                    End With 'ANodeOld

                    Return True

                End Function

                ''' <summary>
                ''' An unknown key returns Nothing, as the Hashtable indexer does for a missing key.
                ''' </summary>
                Public Function FNodeGetByKey(ByVal InOStrNodeKey As String) As TreeNode
                    Return COHashtableAllTreeNodes(InOStrNodeKey)
                End Function 'FNodeGetByKey(ByVal InOStrNodeKey as String)

                ''' <summary>
                ''' Builds a new table of every sibling, the given node included, keyed by Tag; root
                ''' nodes use the tree's own Nodes collection.
                ''' </summary>
                Public Function FNodeGetSameLevelNodes(ByVal InOTreeNode As TreeNode) As Hashtable
                    Dim OHashtableSameLevelNodes As New Hashtable
                    If InOTreeNode.Parent Is Nothing Then
                        Dim ONOde

                        For Each ONOde In COTreeView.Nodes
                            OHashtableSameLevelNodes.Add(ONOde.Tag, ONOde)
                        Next 'ONOde In COTreeView.Nodes()

                    Else 'InOTreeNode.Parent is Nothing
                        Dim ONOde

                        For Each ONOde In InOTreeNode.Parent.Nodes
                            OHashtableSameLevelNodes.Add(ONOde.Tag, ONOde)
                        Next 'ONOde In InOTreeNode.Parent.Nodes()
                    End If 'InOTreeNode.Parent is Nothing

                    Return OHashtableSameLevelNodes
                End Function 'FNodeGetSameLevelNodes

                ''' <summary>
                ''' Tag is set to A02StrID, the same ID the global register uses as its key, so a
                ''' node found here can be matched to its register entry. Only the project and
                ''' classificator types get image keys; any other type leaves both keys unset.
                ''' </summary>
                Public Shared Function FNodeProduce( _
                         ByVal InOCObjectDesighTimeAbstractionBase As CObjectDesighTimeAbstractionBase _
                               ) As TreeNode

                    Dim ONodeResult As New TreeNode
                    With ONodeResult
                        .Tag = InOCObjectDesighTimeAbstractionBase.A02StrID
                        .Text = InOCObjectDesighTimeAbstractionBase.A05StrCaption
                        Select Case InOCObjectDesighTimeAbstractionBase.A01StrIDType
                            Case CConstants.CDesignTypesSignatures.A01StrProject
                                .ImageKey = CConstants.CInterface.Images.OstrIconIDDesignTimeProjectNotSelected
                                .SelectedImageKey = CConstants.CInterface.Images.OstrIconIDDesignTimeProjectSelected
                            Case CConstants.CDesignTypesSignatures.A02StrClasificator
                                .ImageKey = CConstants.CInterface.Images.OstrIconIDDesignTimeClasifikatorNotSelected
                                .SelectedImageKey = CConstants.CInterface.Images.OstrIconIDDesignTimeClasifikatorSelected
                        End Select 'InOCObjectDesighTimeAbstractionBase.A01StrIDType
                    End With 'ONodeResult

                    Return ONodeResult
                End Function

#End Region 'Methods

#Region "Events"
                Private Sub COTreeView_AfterSelect( _
                         ByVal sender As Object, _
                         ByVal e As System.Windows.Forms.TreeViewEventArgs _
                               ) Handles COTreeView.AfterSelect

                    ' Selection changes made by code and by the user both arrive here, and the
                    ' helper filters out repeats.
                    FSelectedNodeMayBeChanged()
                End Sub

                Private Sub COTreeView_KeyUp( _
                         ByVal sender As Object, _
                         ByVal e As System.Windows.Forms.KeyEventArgs _
                               ) Handles COTreeView.KeyUp

                End Sub

                Private Sub COTreeView_MouseUp( _
                         ByVal sender As Object, _
                         ByVal e As System.Windows.Forms.MouseEventArgs _
                               ) Handles COTreeView.MouseUp

                End Sub

                Private Function FSelectedNodeMayBeChanged() As Boolean
                    Dim ONode As TreeNode = COTreeView.SelectedNode

                    ' Compared by reference, so reselecting the same node raises nothing, while a
                    ' change to Nothing is still reported.
                    If ONodeOld Is ONode Then
                        Exit Function
                    Else 'ONodeOld Is ONode
                        ONodeOld = ONode
                        RaiseEvent CEventNodeSelectedChanged(ONodeOld)
                    End If

                End Function
#End Region 'Events

            End Class 'CInterfaceelementBaseTreeView24X24 
#End Region 'Class CInterfaceelementBaseTreeView24X24 : CInterfaceElementBase

#Region "Class CInterfaceelementBaseTextPresenterContainer"
            Protected Friend Class CInterfaceelementBaseTextPresenterContainer
                Inherits CInterfaceElementBase

#Region "Members"
                ''' <summary>
                ''' Shared, so every instance uses one grid and one pair of tables.
                ''' </summary>
                Public Shared CODataGridView As New DataGridView
                ''' <summary>
                ''' Master table holding every row for all owners.
                ''' </summary>
                Public Shared CODataTable As New DataTable
                ''' <summary>
                ''' Subset of the master shown in the grid; edits land here first.
                ''' </summary>
                Public Shared CODataTableFiltered As New DataTable
#End Region 'Members

#Region "Constructor"
                Public Sub New()

                    '.....................................................................
                    Dim OArrayDataColumns(0) As DataColumn
                    '.....................................................................              

                    With Me
                        .Dock = DockStyle.Fill
                        .BorderStyle = BorderStyle.FixedSingle
                        .Padding = New Padding(CConstants.CInterface.SizesAndMargins.COIntPaddingStandart)
                        .AutoScroll = True
                        .VScroll = True
                        .Controls.Add(CODataGridView)
                    End With 'Me


#Region "Init DataTable"
                    '.....................................................................
                    With CODataTable
                        ' ItemID becomes the primary key below, so Rows.Find in FTablesCoordinate
                        ' can locate a row and a duplicate ItemID is rejected.
                        .Columns.Add("ItemID")
                        .Columns.Add("OwnerID")
                        .Columns.Add("CheckState")
                        .Columns.Add("БГ")
                        .Columns.Add("ENG")

                        ' A Boolean type makes the grid show a check box column; the other columns
                        ' stay String.
                        .Columns("CheckState").DataType = GetType(Boolean)

                        OArrayDataColumns(0) = .Columns("ItemID")

                        .PrimaryKey = OArrayDataColumns
                    End With 'CODataTable
                    '.....................................................................
#End Region 'Init DataTable

                    ' Clone copies the columns and primary key without rows, so both tables share
                    ' one schema and the same values array fits both.
                    CODataTableFiltered = CODataTable.Clone


                    With CODataGridView
                        .Dock = DockStyle.Fill
                        .BorderStyle = BorderStyle.None

                        .AlternatingRowsDefaultCellStyle.BackColor = Color.AliceBlue

                        .AllowUserToDeleteRows = False
                        .AllowUserToAddRows = False
                        .AllowUserToOrderColumns = False
                        .AllowUserToResizeRows = False

                        FCODataGridViewSetDataSourcerefreshDependant()
                    End With 'CODataGridView


                End Sub 'New

#End Region 'Constructor

#Region "Methods"
                ''' <summary>
                ''' Must run after every DataSource change, because the grid regenerates its columns
                ''' on rebinding and the frozen, hidden, read-only and width settings are lost.
                ''' </summary>
                Private Shared Function FCODataGridViewSetDataSourcerefreshDependant() As Boolean

                    With CODataGridView

                        .DataSource = CODataTableFiltered

                        .Columns("ItemID").Frozen = True
                        .Columns("OwnerID").Frozen = True
                        .Columns("CheckState").Frozen = True

                        .Columns("ItemID").Visible = False
                        .Columns("OwnerID").Visible = False

                        ' Read-only, so a click cannot toggle the box directly; FSelect changes
                        ' the value in code instead.
                        .Columns("CheckState").ReadOnly = True
                        .Columns("CheckState").HeaderText = ""

                        .Columns("CheckState").Width = 50
                        .Columns("БГ").Width = 200
                        .Columns("ENG").Width = 200

                    End With 'CODataGridView
                End Function

                ''' <summary>
                ''' Copies pending edits back to the master first, then adds one row with a new GUID
                ''' as ItemID and the given owner to both tables. The grid is rebound to show it,
                ''' and the new row is selected with the cursor in the БГ column. Finally the row is
                ''' passed to the global register, at a point when its captions are still empty.
                ''' </summary>
                Public Shared Function FAdd( _
                         ByVal InOStrOwnerID As String _
                               ) As Boolean

                    FTablesCoordinate()

                    Dim ONewRowAdded As DataRow
                    Dim ONewRowAddedView As DataGridViewRow
                    Dim ANewRowValues() As Object = Nothing
                    Dim NewRowID As String

                    NewRowID = CMainImplements.CCommonImplements.FGUIDGenerate()

                    ' Slots left as Nothing are stored by the DataTable as DBNull, so CheckState,
                    ' БГ and ENG start empty.
                    ReDim ANewRowValues(CODataTable.Columns.Count - 1)
                    ANewRowValues(CODataTable.Columns("ItemID").Ordinal) = NewRowID
                    ANewRowValues(CODataTable.Columns("OwnerID").Ordinal) = InOStrOwnerID

                    CODataTable.Rows.Add(ANewRowValues)
                    ' The filtered table's row is in the Added state, so the next
                    ' FTablesCoordinate will copy it back to the master.
                    ONewRowAdded = CODataTableFiltered.Rows.Add(ANewRowValues)



                    With CODataGridView

                        .EndEdit()
                        ' Clearing DataSource before rebinding makes the grid regenerate its rows
                        ' from the filtered table, including the row just added.
                        .DataSource = Nothing


                        FCODataGridViewSetDataSourcerefreshDependant()

                        For Each ONewRowAddedView In .Rows
                            If ONewRowAddedView.Cells("ItemID").Value = NewRowID Then
                                .CurrentCell = ONewRowAddedView.Cells("БГ")
                                ONewRowAddedView.Selected = True
                            End If 'ONewRowAddedView.Cells("ItemID")
                        Next 'ONewRowAddedView In CODataGridView.Rows


                    End With 'CODataGridView

                    Dim OCObjectDesignTimeAbstractionBase As CObjectDesighTimeAbstractionBase = FDataRowToOCObjectDesighTimeAbstractionBaseTransfer(ONewRowAdded)
                    CMainImplements.CGenofond.CSessionInfo.CDesignTime.CHashtableObjectsAtDesignTimeAll.FADD(OCObjectDesignTimeAbstractionBase)

                End Function 'FAdd

                Public Shared Function FAddOnRead( _
                         ByVal InOStrID As String, _
                         ByVal InOStrOwnerID As String, _
                         ByVal InOStrContent As String _
                               ) As Boolean


                End Function

                ''' <summary>
                ''' Clears CheckState only in the filtered rows, the ones the grid shows; master
                ''' rows are untouched.
                ''' </summary>
                Private Shared Function FDeselectAll() As Boolean

                    Dim OROwCurrentCheck As DataRow

                    For Each OROwCurrentCheck In CODataTableFiltered.Rows
                        OROwCurrentCheck.Item("CheckState") = False
                    Next 'OROwCurrentCheck In CODataTableFiltered.Rows


                End Function

                Public Function FSelect() As Boolean

                    Dim BIsValidBG As Boolean = True

                    If CODataGridView.Rows.Count < 1 Then Return False
                    CODataGridView.EndEdit()

                    ' An unchecked or DBNull row clears CheckState in every row the grid shows
                    ' first. A checked row is only turned off, and the other rows are left as they
                    ' are.
                    If CODataGridView.CurrentRow.Cells("CheckState").Value Is DBNull.Value Then
                        FDeselectAll()
                    ElseIf CODataGridView.CurrentRow.Cells("CheckState").Value = False Then
                        FDeselectAll()
                    End If

                    'Check BG value
                    If CODataGridView.CurrentRow.Cells("БГ").Value Is DBNull.Value Then
                        ' The deselection above has already run, so an unchecked row with an empty
                        ' or whitespace-only БГ still clears the other checks but is not itself
                        ' toggled.
                        BIsValidBG = False
                    ElseIf Len(Trim(CODataGridView.CurrentRow.Cells("БГ").Value)) = 0 Then
                        BIsValidBG = False
                    End If

                    'If BG is not valid - This value will not be inverted 
                    If BIsValidBG = False Then
                        Return False
                    End If 'BIsValidBG = False

                    ' After a DBNull row was deselected its cell reads False, so Not turns it on.
                    ' For example, an unchecked row with БГ "x" clears every shown check and
                    ' becomes the checked one.
                    CODataGridView.CurrentRow.Cells("CheckState").Value = Not CODataGridView.CurrentRow.Cells("CheckState").Value

                    Return True
                End Function 'FSelect

                ''' <summary>
                ''' Edits are copied back to the master first, because the filtered rows are cleared
                ''' next. Then each master row whose OwnerID is a key of the given table is copied
                ''' in; with keys {"A"} and master owners A, B, A, two rows remain.
                ''' </summary>
                Public Shared Function FFilterUnderCurrentNodesIDs( _
                         ByVal InOHashtableCurrentNOdesIds As Hashtable _
                               ) As Boolean

                    CODataGridView.EndEdit()
                    FTablesCoordinate()

                    Dim ORRowSource As DataRow = Nothing

                    CODataTableFiltered.Rows.Clear()

                    For Each ORRowSource In CODataTable.Rows
                        If InOHashtableCurrentNOdesIds.Contains(ORRowSource("OwnerID")) Then
                            ' Rows added this way are in the Added state, so the next
                            ' FTablesCoordinate copies them back even when unchanged.
                            CODataTableFiltered.Rows.Add(ORRowSource.ItemArray)
                        End If 'InOHashtableCurrentNOdesIds.Contains(ORRowSource("OwnerID"))
                    Next 'ORRowSource in CODataTable.Rows


                End Function 'FFilterUnderCurrentNodesIDs


                'Transer rows with matching PRIMARY KEY ItemID from TableFiltered to TableSource
                Public Shared Function FTablesCoordinate() As Boolean

                    ' No method here calls AcceptChanges, so every filtered row stays Added or
                    ' Modified and each call copies all of them back. Only БГ and ENG are copied,
                    ' so the master keeps the CheckState each row had when it was added.
                    Dim OCObjectDesignTimeAbstractionBase As CObjectDesighTimeAbstractionBase
                    Dim ORRowSource As DataRow
                    Dim ORRowHost As DataRow

                    CODataGridView.EndEdit()

                    ORRowHost = Nothing
                    OCObjectDesignTimeAbstractionBase = Nothing

                    For Each ORRowSource In CODataTableFiltered.Rows
                        If ORRowSource.RowState = DataRowState.Added Or ORRowSource.RowState = DataRowState.Modified Then
                            ' Find uses the ItemID primary key and returns Nothing when the master
                            ' has no such row.
                            ORRowHost = CODataTable.Rows.Find(ORRowSource("ItemID"))
                            If ORRowHost Is Nothing Then
                                MsgBox("On Tables Coordinate Source Table Row Do Not Match Any Host Table Row")
                            Else
                                ORRowHost("БГ") = ORRowSource("БГ")
                                ORRowHost("ENG") = ORRowSource("ENG")
                                OCObjectDesignTimeAbstractionBase = FDataRowToOCObjectDesighTimeAbstractionBaseTransfer(ORRowHost)
                                ' The object is rebuilt from the master row, so the register
                                ' receives the merged texts rather than the filtered row.
                                CMainImplements.CGenofond.CSessionInfo.CDesignTime.CHashtableObjectsAtDesignTimeAll.FAlter(OCObjectDesignTimeAbstractionBase)
                            End If
                        End If
                    Next 'ORRowSource in CODataTableFiltered.Rows



                End Function

                Private Shared Function FDataRowToOCObjectDesighTimeAbstractionBaseTransfer( _
                ByVal InODataRow As DataRow _
                ) As CObjectDesighTimeAbstractionBase
                    ' The type ID and the order have no column. A DBNull cell gives an empty text.
                    With InODataRow
                        ' FAdd and FTablesCoordinate both build their register objects here, so
                        ' the values passed on always come from one row's ItemID, OwnerID, БГ and
                        ' ENG cells.
                        Return New CObjectDesighTimeAbstractionBase("", .Item("ItemID").ToString, .Item("OwnerID").ToString, 0, .Item("БГ").ToString, .Item("ENG").ToString)
                    End With
                End Function

#End Region 'Methods

            End Class 'CInterfaceelementBaseTextPresenterContainer
#End Region 'Class CInterfaceelementBaseTextPresenterContainer

        End Class 'CInterfaceelements
    End Class 'CGenofond
End Class 'CMainImplements
