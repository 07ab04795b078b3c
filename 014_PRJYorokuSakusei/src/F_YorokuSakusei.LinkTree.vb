' Builds the link-item tree from YorokuGlobal.S_LINKITEM and fills the lstLink list box from the
' nodes the user checks, so that items can be picked or dragged onto Panel1. MakeLinkTree runs
' first and stores each item in its node's Tag; tvwLink_AfterCheck reads that Tag and calls
' SetLinkItem, which adds or removes list entries. The field _LoadFlag is shared between the
' handlers: it is raised around programmatic changes to Checked so that the AfterCheck those
' changes raise returns at once. The other handlers forward the UI state (scroll position, editing
' mode, table size, undo/redo availability) to Panel1. Option Compare Text makes the string
' comparisons in this file ignore case, including the Id matches in MakeLinkTree and SetLinkItem.
Option Compare Text

Imports PRJ_DBAccess

Partial Public Class F_YorokuSakusei
Inherits ComControl.ComYorokuForm

    Private Sub chkHougan_CheckedChanged(sender As Object, e As EventArgs) Handles chkHougan.CheckedChanged
        Panel1.HouganDisplay = chkHougan.Checked
    End Sub

    ''' <summary>
    ''' Reads the state from Panel1's own undo manager, not from the argument, so it gives the same
    ''' result whichever manager raised the change.
    ''' </summary>
    Private Sub UndoRedoBufferChanged(ByVal m As YorokuUndoRedoManager)
        Me.btnUndo.Enabled = Panel1.Entities.UndoRedoManager.CanUndo
        Me.btnRedo.Enabled = Panel1.Entities.UndoRedoManager.CanRedo
    End Sub

    Private Sub tvwLink_AfterCheck(sender As Object, e As TreeViewEventArgs) Handles tvwLink.AfterCheck
        ' Programmatic Checked changes below raise AfterCheck again, and _LoadFlag turns those
        ' nested calls into no-ops.
        If _LoadFlag Then Return

        Me.Cursor = Cursors.WaitCursor

        ' A checked node is pulled upward only when it has two or more children of its own, so a
        ' leaf never changes its parent. When every sibling now has the same state, the parent
        ' takes that state. For example, if A is already checked, checking B (which has two
        ' children) checks their parent.
        If e.Node.Parent IsNot Nothing AndAlso e.Node.Nodes.Count > 1 Then
            Dim flag = True
            For Each wkNode As TreeNode In e.Node.Parent.Nodes
                If wkNode.Checked <> e.Node.Checked Then flag = False : Exit For
            Next
            If flag Then
                ' The flag stops the parent's AfterCheck from running, so the parent's own list
                ' items are not added and its subtree is not pushed down again.
                _LoadFlag = True
                e.Node.Parent.Checked = e.Node.Checked
                _LoadFlag = False
            End If
        End If

        ' Suspends redrawing while many list items may be added or removed.
        lstLink.BeginUpdate()
        ' Tree nodes exist only for items that have children, so a leaf node here still has
        ' childless children, and SetLinkItem lists those.
        If e.Node.Nodes.Count = 0 Then
            Dim wkLinkItem = DirectCast(e.Node.Tag, S_LINKITEM)
            SetLinkItem(wkLinkItem, e.Node.Checked)
        Else
            ' The flag stays raised for the whole recursive descent, because each Checked
            ' assignment in UpdateChildNode raises AfterCheck.
            _LoadFlag = True
            Dim wkLinkItem = DirectCast(e.Node.Tag, S_LINKITEM)
            SetLinkItem(wkLinkItem, e.Node.Checked)
            UpdateChildNode(e.Node)
            _LoadFlag = False
        End If
        lstLink.EndUpdate()

        Me.Cursor = Cursors.Default

    End Sub

    ''' <summary>
    ''' This pushes the parent's state down the whole subtree. Every node adds or removes its own
    ''' list items; inner nodes also recurse.
    ''' </summary>
    Private Sub UpdateChildNode(ByVal prmNode As TreeNode)
        For Each wkNode As TreeNode In prmNode.Nodes
            Dim wkLinkItem = DirectCast(wkNode.Tag, S_LINKITEM)
            ' This assignment raises AfterCheck, so callers must hold _LoadFlag True or the
            ' handler will run again for every descendant.
            wkNode.Checked = prmNode.Checked
            SetLinkItem(wkLinkItem, wkNode.Checked)
            If wkNode.Nodes.Count > 0 Then UpdateChildNode(wkNode)
        Next
    End Sub

    Private Sub lstLink_MouseDown(sender As Object, e As MouseEventArgs) Handles lstLink.MouseDown
        ' Passes the event on to the form's base mouse handling before the drag begins. The
        ' coordinates are the list box's own.
        MyBase.OnMouseDown(e)
        If e.Button <> Windows.Forms.MouseButtons.Left Then Return

        ' IndexFromPoint returns -1 when the point is below the last item, and that press is
        ' ignored.
        Dim index As Integer = lstLink.IndexFromPoint(e.X, e.Y)
        If index < 0 Then Return
        ' SetLinkItem adds only YorokuLinkItem objects, which is what makes this cast hold.
        Dim wkItem = DirectCast(lstLink.Items(index), YorokuLinkItem)

        '文字フォーマット用データ
        Panel1.S_LINKITEM = wkItem.LinkItem

        ' The payload is the S_LINKITEM object itself, so a drop target has to ask for that type.
        ' DoDragDrop does not return until the drag ends.
        Dim dataObj = wkItem.LinkItem

        'ドラッグの準備
        lstLink.DoDragDrop(dataObj, DragDropEffects.Copy)
    End Sub

    Private Sub lstLink_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lstLink.SelectedIndexChanged
        ' The index is -1 when nothing is selected, for example after SetLinkItem removes the
        ' selected entry. The panel's item is then cleared so the panel does not keep a stale
        ' item.
        If lstLink.SelectedIndex = -1 Then
            Panel1.S_LINKITEM = Nothing
        Else
            Dim wkItem = DirectCast(lstLink.Items(lstLink.SelectedIndex), YorokuLinkItem)
            Panel1.S_LINKITEM = wkItem.LinkItem
        End If
    End Sub

    Private Sub HScrollBar1_Scroll(sender As Object, e As ScrollEventArgs) Handles HScrollBar1.Scroll, VScrollBar1.Scroll
        ' Both bars share this handler. During Scroll the moving bar's Value may still hold its
        ' old position, so NewValue is used for that axis and the other bar's current Value for
        ' the other.
        If sender Is HScrollBar1 Then
            Panel1.ScrollView(e.NewValue, VScrollBar1.Value)
        Else
            Panel1.ScrollView(HScrollBar1.Value, e.NewValue)
        End If
    End Sub

    Private Sub Panel1_EntityCreated() Handles Panel1.EntityCreated
        ' After the panel creates an entity, the form goes back to レイアウト mode and clears every
        ' drawing tool. Setting rdbLayout also raises its CheckedChanged when it was not already
        ' checked.
        Panel1.モード = YorokuPreviewPanel.Enumモード.レイアウト
        rdbLayout.Checked = True
        pnlHyoSize.Visible = False
        rdbDrawLine.Checked = False
        rdbDrawRectangle.Checked = False
        rdbDrawLabel.Checked = False
        rdbDrawTable.Checked = False
    End Sub

    Private Sub MakeLinkTree()
        ' Rebuilds the tree from scratch. List entries already added are left in lstLink.
        tvwLink.Nodes.Clear()
        For Each wkLinkItems In YorokuGlobal.S_LINKITEM
            ' Only root items (no ParentItem) that have children become top-level nodes. Deeper
            ' levels come from the overload.
            If (wkLinkItems.Children IsNot Nothing AndAlso wkLinkItems.Children.Count > 0) AndAlso wkLinkItems.ParentItem Is Nothing Then
                Dim RtnNode = tvwLink.Nodes.Add(YorokuLinkItem.GetDisplayName(wkLinkItems))
                ' Items of type Deta skip the master-data check. For the other types, an Id of
                ' zero skips that level of the check, and otherwise the referenced master record
                ' must exist with Visible non-zero. Example: a Gaikokugo item with KantenId 3 and
                ' Gakunen 2 is skipped when the record for 3 is missing, hidden, or has UseFlag(2)
                ' False.
                If wkLinkItems.DataType <> LinkItemData.Deta Then
                    Select Case wkLinkItems.DataType
                        Case LinkItemData.Gaihyo
                            If wkLinkItems.SubjectId <> 0 Then
                                Dim wkData = YorokuGlobal.M_GAKUSYU_HYOTEI.FindData(wkLinkItems.SubjectId)
                                If wkData Is Nothing OrElse wkData.Visible = 0 Then Continue For
                                If wkLinkItems.KantenId <> 0 Then
                                    Dim wkData2 = YorokuGlobal.M_GAKUSYU_HYOKA.FindData(wkLinkItems.SubjectId, wkLinkItems.KantenId)
                                    If wkData2 Is Nothing OrElse wkData2.Visible = 0 Then Continue For
                                    If wkLinkItems.Gakunen <> 0 Then
                                        If wkData2.UseFlag(wkLinkItems.Gakunen) = False Then Continue For
                                    End If
                                End If
                            End If
                        Case LinkItemData.Gaikokugo
                            If wkLinkItems.KantenId <> 0 Then
                                Dim wkData = YorokuGlobal.M_GAIKOKUGO.FindData(wkLinkItems.KantenId)
                                If wkData Is Nothing OrElse wkData.Visible = 0 Then Continue For
                                If wkLinkItems.Gakunen <> 0 Then
                                    If wkData.UseFlag(wkLinkItems.Gakunen) = False Then Continue For
                                End If
                            End If
                        Case LinkItemData.Tokukatu
                            If wkLinkItems.KantenId <> 0 Then
                                Dim wkData = YorokuGlobal.M_TOKUBETUKATUDO.FindData(wkLinkItems.KantenId)
                                If wkData Is Nothing OrElse wkData.Visible = 0 Then Continue For
                            End If
                        Case LinkItemData.Kodo
                            If wkLinkItems.KantenId <> 0 Then
                                Dim wkData = YorokuGlobal.M_KODOKIROKU.FindData(wkLinkItems.KantenId)
                                If wkData Is Nothing OrElse wkData.Visible = 0 Then Continue For
                            End If
                        Case LinkItemData.Kyokasyousai
                            If wkLinkItems.SubjectId <> 0 Then
                                Dim wkData = YorokuGlobal.M_KYOKASYOKEN.FindData(wkLinkItems.SubjectId)
                                If wkData Is Nothing OrElse wkData.Visible = 0 Then Continue For
                            End If
                    End Select
                End If
                ' Links node and item both ways. tvwLink_AfterCheck relies on the Tag to find the
                ' item for a node.
                RtnNode.Tag = wkLinkItems
                wkLinkItems.Node = RtnNode
                MakeLinkTree(wkLinkItems, RtnNode.Nodes)
                RtnNode.Collapse()
            End If
        Next
    End Sub

    Private Sub MakeLinkTree(ByVal prmParent As S_LINKITEM, ByVal prmParentNodes As TreeNodeCollection)
        For Each wkLinkItems In prmParent.Children
            ' The first M_KYOKASYOKEN entry's KyokaBetu decides which one of these two Ids
            ' appears: the first is dropped when it is 1, the second when it is 0. Either Id being
            ' present requires that table to have at least one entry.
            If wkLinkItems.Id = "X001000000" OrElse wkLinkItems.Id = "X002000000" Then
                If wkLinkItems.Id = "X001000000" Then
                    If YorokuGlobal.M_KYOKASYOKEN(0).KyokaBetu = 1 Then
                        Continue For
                    End If
                Else
                    If YorokuGlobal.M_KYOKASYOKEN(0).KyokaBetu = 0 Then
                        Continue For
                    End If
                End If
            End If
            ' Childless items never become nodes. They appear only as list entries through
            ' SetLinkItem when their parent is checked.
            If (wkLinkItems.Children IsNot Nothing AndAlso wkLinkItems.Children.Count > 0) Then
                If wkLinkItems.DataType <> LinkItemData.Deta Then
                    Select Case wkLinkItems.DataType
                        Case LinkItemData.Gaihyo
                            If wkLinkItems.SubjectId <> 0 Then
                                Dim wkData = YorokuGlobal.M_GAKUSYU_HYOTEI.FindData(wkLinkItems.SubjectId)
                                If wkData Is Nothing OrElse wkData.Visible = 0 Then Continue For
                                If wkLinkItems.KantenId <> 0 Then
                                    Dim wkData2 = YorokuGlobal.M_GAKUSYU_HYOKA.FindData(wkLinkItems.SubjectId, wkLinkItems.KantenId)
                                    If wkData2 Is Nothing OrElse wkData2.Visible = 0 Then Continue For
                                    If wkLinkItems.Gakunen <> 0 Then
                                        If wkData2.UseFlag(wkLinkItems.Gakunen) = False Then Continue For
                                    End If
                                End If
                            End If
                        Case LinkItemData.Gaikokugo
                            If wkLinkItems.KantenId <> 0 Then
                                Dim wkData = YorokuGlobal.M_GAIKOKUGO.FindData(wkLinkItems.KantenId)
                                If wkData Is Nothing OrElse wkData.Visible = 0 Then Continue For
                                If wkLinkItems.Gakunen <> 0 Then
                                    If wkData.UseFlag(wkLinkItems.Gakunen) = False Then Continue For
                                End If
                            End If
                        Case LinkItemData.Tokukatu
                            If wkLinkItems.KantenId <> 0 Then
                                Dim wkData = YorokuGlobal.M_TOKUBETUKATUDO.FindData(wkLinkItems.KantenId)
                                If wkData Is Nothing OrElse wkData.Visible = 0 Then Continue For
                            End If
                        Case LinkItemData.Kodo
                            If wkLinkItems.KantenId <> 0 Then
                                Dim wkData = YorokuGlobal.M_KODOKIROKU.FindData(wkLinkItems.KantenId)
                                If wkData Is Nothing OrElse wkData.Visible = 0 Then Continue For
                            End If
                        Case LinkItemData.Kyokasyousai
                            If wkLinkItems.SubjectId <> 0 Then
                                Dim wkData = YorokuGlobal.M_KYOKASYOKEN.FindData(wkLinkItems.SubjectId)
                                If wkData Is Nothing OrElse wkData.Visible = 0 Then Continue For
                            End If
                    End Select
                End If
                Dim RtnNode = prmParentNodes.Add(YorokuLinkItem.GetDisplayName(wkLinkItems))
                RtnNode.Tag = wkLinkItems
                wkLinkItems.Node = RtnNode
                MakeLinkTree(wkLinkItems, RtnNode.Nodes)
                RtnNode.Collapse()
            End If
        Next
    End Sub

    ''' <summary>
    ''' With prmFlag True, adds the direct childless children of prmData that pass the visibility
    ''' check. With False, removes the list entries whose ParentItem is prmData. Deeper levels are
    ''' handled by UpdateChildNode calling this for each node.
    ''' </summary>
    Private Sub SetLinkItem(ByVal prmData As S_LINKITEM, ByVal prmFlag As Boolean)
        If prmFlag Then
            For Each wkLinkItems In prmData.Children
                ' Children that have children of their own are tree nodes, not list entries.
                If wkLinkItems.Children IsNot Nothing AndAlso wkLinkItems.Children.Count > 0 Then Continue For
                Dim wkFlag As Boolean = False
                ' A linear scan by Id that prevents duplicates when the same item is reached
                ' through more than one checked node.
                For Each wkItem As YorokuLinkItem In lstLink.Items
                    If wkItem.LinkItem.Id = wkLinkItems.Id Then
                        wkFlag = True
                        Exit For
                    End If
                Next
                If wkFlag Then Continue For

                If wkLinkItems.DataType <> LinkItemData.Deta Then
                    Select Case wkLinkItems.DataType
                        Case LinkItemData.Gaihyo
                            If wkLinkItems.SubjectId <> 0 Then
                                Dim wkData = YorokuGlobal.M_GAKUSYU_HYOTEI.FindData(wkLinkItems.SubjectId)
                                If wkData Is Nothing OrElse wkData.Visible = 0 Then Continue For
                                If wkLinkItems.KantenId <> 0 Then
                                    Dim wkData2 = YorokuGlobal.M_GAKUSYU_HYOKA.FindData(wkLinkItems.SubjectId, wkLinkItems.KantenId)
                                    If wkData2 Is Nothing OrElse wkData2.Visible = 0 Then Continue For
                                    If wkLinkItems.Gakunen <> 0 Then
                                        If wkData2.UseFlag(wkLinkItems.Gakunen) = False Then Continue For
                                    End If
                                Else
                                    If wkLinkItems.Gakunen <> 0 Then
                                        If wkData.UseFlag(wkLinkItems.Gakunen) = False Then Continue For
                                    End If
                                End If
                            End If
                        Case LinkItemData.Gaikokugo
                            If wkLinkItems.KantenId <> 0 Then
                                Dim wkData = YorokuGlobal.M_GAIKOKUGO.FindData(wkLinkItems.KantenId)
                                If wkData Is Nothing OrElse wkData.Visible = 0 Then Continue For
                                If wkLinkItems.Gakunen <> 0 Then
                                    If wkData.UseFlag(wkLinkItems.Gakunen) = False Then Continue For
                                End If
                            End If
                        Case LinkItemData.Tokukatu
                            If wkLinkItems.KantenId <> 0 Then
                                Dim wkData = YorokuGlobal.M_TOKUBETUKATUDO.FindData(wkLinkItems.KantenId)
                                If wkData Is Nothing OrElse wkData.Visible = 0 Then Continue For
                            End If
                        Case LinkItemData.Kodo
                            If wkLinkItems.KantenId <> 0 Then
                                Dim wkData = YorokuGlobal.M_KODOKIROKU.FindData(wkLinkItems.KantenId)
                                If wkData Is Nothing OrElse wkData.Visible = 0 Then Continue For
                            End If
                        Case LinkItemData.Kyokasyousai
                            If wkLinkItems.SubjectId <> 0 Then
                                Dim wkData = YorokuGlobal.M_KYOKASYOKEN.FindData(wkLinkItems.SubjectId)
                                If wkData Is Nothing OrElse wkData.Visible = 0 Then Continue For
                            End If
                    End Select
                End If
                lstLink.Items.Add(New YorokuLinkItem(wkLinkItems))
            Next
            ' Selects the first entry when nothing is selected. The resulting SelectedIndexChanged
            ' hands that item to Panel1.
            If lstLink.SelectedIndex = -1 Then
                If lstLink.Items.Count > 0 Then lstLink.SelectedIndex = 0
            End If
        Else
            ' Iterates backwards so each RemoveAt shifts only indexes already visited. For
            ' example, with four entries, removing index 3 and then index 1 leaves indexes 0 and 2
            ' valid.
            For index = lstLink.Items.Count - 1 To 0 Step -1
                Dim wkItem = DirectCast(lstLink.Items(index), YorokuLinkItem)
                ' Matches the parent by reference, not by Id.
                If wkItem.LinkItem.ParentItem Is prmData Then lstLink.Items.RemoveAt(index)
            Next
        End If
    End Sub

    Private Sub rdbLayout_CheckedChanged(sender As Object, e As EventArgs) Handles rdbLayout.CheckedChanged
        ' CheckedChanged also fires when the button is unchecked. Only the newly checked button
        ' resets the tools and the mode.
        If rdbLayout.Checked = False Then Return

        rdbDrawLine.Checked = False
        rdbDrawRectangle.Checked = False
        rdbDrawLabel.Checked = False
        rdbDrawTable.Checked = False
        pnlHyoSize.Visible = False
        Panel1.モード = YorokuPreviewPanel.Enumモード.レイアウト
    End Sub

    Private Sub RadioButton5_CheckedChanged(sender As Object, e As EventArgs) Handles rdbCellEdit.CheckedChanged
        ' Same reset as the layout button, but it switches the panel to 表編集 mode.
        If rdbCellEdit.Checked = False Then Return

        rdbDrawLine.Checked = False
        rdbDrawRectangle.Checked = False
        rdbDrawLabel.Checked = False
        rdbDrawTable.Checked = False
        pnlHyoSize.Visible = False
        Panel1.モード = YorokuPreviewPanel.Enumモード.表編集
    End Sub

    Private Sub ComboBox2_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox3.SelectedIndexChanged, ComboBox2.SelectedIndexChanged
        ' Both combo boxes share this handler, and both values are pushed each time. An empty box
        ' is skipped, and non-numeric text makes CInt throw InvalidCastException.
        If Not String.IsNullOrEmpty(ComboBox2.Text) Then Panel1.RowCount = CInt(ComboBox2.Text)
        If Not String.IsNullOrEmpty(ComboBox3.Text) Then Panel1.ColCount = CInt(ComboBox3.Text)
    End Sub
End Class
