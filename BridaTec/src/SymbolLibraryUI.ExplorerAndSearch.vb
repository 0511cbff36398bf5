' Draws a symbol library's folder tree and handles its context menu, toolbar and ordering, links
' model data to the symbol shown in the linked-models grid, and searches for symbols. The library
' is chosen by mvarCurrentLibraryName, and mvarParentLibraryID, when above zero, replaces the
' current library id (and, on import, its name) for linking. dgvLinkedModels.Tag carries the
' current symbol's drawing name, which the import, copy, paste and save paths all read before
' refreshing the grid through PopulateLinkedModelsData. Each folder node's Tag holds its integer
' id, which the database calls use. NodeSelectedProgramatcally is raised by the reorder handlers,
' and NodeMouseClick reads and clears it.
Imports System.Drawing.Drawing2D
Imports System.Text
Imports System.Data.OleDb
Imports HyDrawDataManger
Imports HyDrawDataManger.NewModelAdded
Partial Public Class SymbolLibraryUI
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Its splitter distance is moved by ExColButtonDisplayProp_Click to show or hide the search
    ''' properties panel.
    ''' </summary>
    Friend WithEvents SplitContnrLibSearch As System.Windows.Forms.SplitContainer
    Friend WithEvents tsbRenameFolder As ToolStripButton
    Friend WithEvents tsbDeleteFolder As ToolStripButton
    Friend WithEvents tsbAddNewSymbol As ToolStripSplitButton

#Region "Treeview Explorer"
    ''' <summary>
    ''' Owner-draws each node: a highlight for the selected node, an expand or collapse glyph only
    ''' for nodes with children, a folder icon, then the text. Nodes whose bounds start at X 0 get
    ''' only the highlight. Example: bounds X 20, width 60 gives TextBounds width 155, and inflating
    ''' by -35 yields X 55, width 85, so the text begins 35 px right of the node to clear the glyph
    ''' and icon.
    ''' </summary>
    Private Sub TreeViewHyDwExplorer_DrawNode(ByVal sender As Object, ByVal e As System.Windows.Forms.DrawTreeNodeEventArgs) Handles TreeViewHyDwExplorer.DrawNode
        Dim bounds As Rectangle = e.Node.Bounds
        If e.Node.IsSelected Then
            ' The highlight is shifted 35 px right and widened 10 px so it sits behind the text
            ' rather than the icons. X is restored afterwards so the icon positions below use the
            ' original node X.
            bounds.Width += 10
            bounds.X += 35
            Dim brush As SolidBrush = New SolidBrush(Color.LightSkyBlue)
            e.Graphics.FillRectangle(brush, bounds)
            brush.Dispose()
            bounds.X -= 35
        End If

        If e.Node.Nodes.Count > 0 Then
            Dim pt As New Point(bounds.Location.X - 1, bounds.Location.Y + 2)
            Dim img As Image = Nothing
            If Not e.Node.Bounds.X = "0" Then
                ' The Expand glyph is shown while the node is collapsed, and collapse_16 while it
                ' is expanded.
                If (Not e.Node.IsExpanded) And (e.Node.Nodes.Count >= 1) Then
                    img = My.Resources.Resources.Expand
                Else
                    img = My.Resources.Resources.collapse_16
                End If
                Dim g As Graphics = Graphics.FromImage(img)
                Dim hdc As IntPtr = g.GetHdc
                g.ReleaseHdc()
                g.Dispose()
                e.Graphics.DrawImage(img, pt)
                img.Dispose()
                ' The folder icon sits 17 px right of the glyph. It shows the open folder when the
                ' node is selected, not when it is expanded.
                Dim pt1 As New Point(bounds.Location.X + 17, bounds.Location.Y + 2)
                Dim img1 As Image
                If (e.Node.IsSelected) Then
                    img1 = My.Resources.Resources.Open_standing_folder
                Else
                    img1 = My.Resources.Resources.Closed_standing_folder_64_32_24_16
                End If
                g = Graphics.FromImage(img1)
                hdc = g.GetHdc
                g.ReleaseHdc()
                g.Dispose()
                e.Graphics.DrawImage(img1, pt1)
                img1.Dispose()
                Dim fnt As Font = e.Node.NodeFont
                If fnt Is Nothing Then
                    fnt = TreeViewHyDwExplorer.Font
                End If
                Dim brush As Brush = SystemBrushes.WindowText

                Dim TextBounds As Rectangle = bounds
                TextBounds.Width += 95
                e.Graphics.DrawString(e.Node.Text, fnt, brush, Rectangle.Inflate(TextBounds, -35, 0))
            End If
        Else
            ' Leaf nodes skip the glyph but use the same icon offset and text rectangle as parent
            ' nodes, so their labels line up.
            If Not e.Node.Bounds.X = "0" Then
                Dim pt1 As New Point(bounds.Location.X + 17, bounds.Location.Y + 2)
                Dim img1 As Image
                If (e.Node.IsSelected) Then
                    img1 = My.Resources.Resources.Open_standing_folder
                Else
                    img1 = My.Resources.Resources.Closed_standing_folder_64_32_24_16
                End If
                e.Graphics.DrawImage(img1, pt1)

                Dim fnt As Font = e.Node.NodeFont
                If fnt Is Nothing Then
                    fnt = TreeViewHyDwExplorer.Font
                End If
                Dim brush As Brush = SystemBrushes.WindowText
                Dim TextBounds As Rectangle = bounds
                TextBounds.Width += 95
                e.Graphics.DrawString(e.Node.Text, fnt, brush, Rectangle.Inflate(TextBounds, -35, 0))
            End If
        End If
    End Sub
    Private Sub TreeViewHyDwExplorer_ItemDrag(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ItemDragEventArgs) Handles TreeViewHyDwExplorer.ItemDrag
        ' The TreeNode itself is the drag payload, offered only with the Move effect.
        TreeViewHyDwExplorer.DoDragDrop(e.Item, DragDropEffects.Move)
    End Sub

    Private Sub TreeViewHyDwExplorer_Mousedown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TreeViewHyDwExplorer.MouseDown
        ' Any mouse button selects the node under the pointer. Clicking empty space sets
        ' SelectedNode to Nothing and disables the folder and move commands.
        Dim targetNode As TreeNode = TreeViewHyDwExplorer.GetNodeAt(e.X, e.Y)
        TreeViewHyDwExplorer.SelectedNode = targetNode
        If targetNode Is Nothing Then
            tsbDeleteFolder.Enabled = False
            tsbRenameFolder.Enabled = False
            tsmMoveDown.Enabled = False
            tsmMoveUp.Enabled = False
            tsbMoveUp.Enabled = False
            tsbMoveDown.Enabled = False
        Else
            ' With a node hit, both move directions are enabled without checking siblings. Only
            ' the right-click path in MouseUp narrows them by PrevNode and NextNode.
            tsbDeleteFolder.Enabled = True
            tsbRenameFolder.Enabled = True
            tsmMoveDown.Enabled = True
            tsmMoveUp.Enabled = True
            tsbMoveUp.Enabled = True
            tsbMoveDown.Enabled = True
        End If
    End Sub

    Private Sub TreeViewHyDwExplorer_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TreeViewHyDwExplorer.MouseUp
        ' Right-click reselects the node under the pointer, sets the enabled state of each context
        ' menu item, then opens ContextMenuFolder at the pointer in tree coordinates.
        If e.Button = MouseButtons.Right Then
            Dim targetNode As TreeNode = TreeViewHyDwExplorer.GetNodeAt(e.X, e.Y)
            TreeViewHyDwExplorer.SelectedNode = targetNode
            ' The same menu item is labelled as sub-system type or component type, depending on
            ' mvarIsSubSystem.
            If mvarIsSubSystem = True Then
                tsmEditComponentType.Text = oResManager.GetString("EditSubSystemType")
            Else
                tsmEditComponentType.Text = oResManager.GetString("EditComponentType")
            End If


            If targetNode Is Nothing Then
                tsmDeleteFolder.Enabled = False
                tsmRenameFolder.Enabled = False
                ' Adding a folder stays available even when no node was hit. The folder-specific
                ' commands are not.
                tsmAddNewFolder.Enabled = True
                tsmEditComponentType.Enabled = False
                tsmMoveDown.Enabled = False
                tsmMoveUp.Enabled = False
                tsbMoveUp.Enabled = False
                tsbMoveDown.Enabled = False
            Else
                ' Move up is offered only when a previous sibling exists, and move down only when
                ' a next sibling exists, so the move handlers always find a neighbour from this
                ' menu.
                If targetNode.PrevNode Is Nothing Then
                    tsmMoveUp.Enabled = False
                    tsbMoveUp.Enabled = False
                Else
                    tsmMoveUp.Enabled = True
                    tsbMoveUp.Enabled = True
                End If
                If targetNode.NextNode Is Nothing Then
                    tsmMoveDown.Enabled = False
                    tsbMoveDown.Enabled = False
                Else
                    tsmMoveDown.Enabled = True
                    tsbMoveDown.Enabled = True
                End If
                tsmDeleteFolder.Enabled = True
                tsmRenameFolder.Enabled = True
                tsmAddNewFolder.Enabled = True
                tsmEditComponentType.Enabled = True

            End If
            ContextMenuFolder.Show(TreeViewHyDwExplorer, New Point(e.X, e.Y))
        End If
    End Sub
    Private Sub tsbConfigureDCValve_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmConfigureAddDCValeSymbol.Click, tsbConfigureDCValve.Click
        Dim oResult As Boolean
        Dim LibraryName As String
        Dim DatabasePath As String = String.Empty
        Dim DataLibrary As String = String.Empty
        ' A folder must be selected first. Otherwise the user is told and nothing else runs.
        If TreeViewHyDwExplorer.SelectedNode Is Nothing Then
            MsgBox(oResManager.GetString("SelectFolderToAddSymbol"), , Me.ParentForm.Text)
            Exit Sub
        End If


        LibraryName = mvarCurrentLibraryName
        ' Resolves DataLibrary and DatabasePath from the current library name through the
        ' variables passed in.
        GetDatabaseNamebyLibraryName(LibraryName, DataLibrary, DatabasePath)

        oResult = False
        Try

        Catch ex As Exception
            ' The message combines two resource strings on separate lines and uses DIALOUGEMESSAGE
            ' as the caption.
            MsgBox(oResManager.GetString("UnableToOpenVisio") & vbCrLf & oResManager.GetString("ThisFeatureRequiresMicrosoftVisio"), , DIALOUGEMESSAGE)
        End Try


    End Sub
    Private Sub tsmEditComponentType_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmEditComponentType.Click
        If TreeViewHyDwExplorer.SelectedNode Is Nothing Then
            Exit Sub
        End If
        Dim DatabasePath As String = GetDataBasePathByLibraryName(mvarCurrentLibraryName)
        ' The resource manager is handed to EditComponentType's shared setter before the instance
        ' is built. The dialog is then opened modally for the selected folder's integer id, the
        ' library database path and the sub-system flag.
        EditComponentType.SetResourceManager(oResManager)
        Dim oEditcomponentType As New EditComponentType(CInt(TreeViewHyDwExplorer.SelectedNode.Tag), DatabasePath, mvarIsSubSystem)
        oEditcomponentType.ShowDialog()
    End Sub
    Private Sub tsmMoveUp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmMoveUp.Click, tsbMoveUp.Click
        ' NodeSelectedProgramatcally is raised for the whole reorder and lowered on exit, so it is
        ' False again when the handler returns normally.
        NodeSelectedProgramatcally = True
        If TreeViewHyDwExplorer.SelectedNode IsNot Nothing Then

            Dim DatabasePath As String = GetDataBasePathByLibraryName(mvarCurrentLibraryName)
            Dim Node As TreeNode = TreeViewHyDwExplorer.SelectedNode.PrevNode
            If Node IsNot Nothing Then
                Dim SelNodeid As Integer = CInt(TreeViewHyDwExplorer.SelectedNode.Tag)
                Dim nodeid As Integer = CInt(Node.Tag)
                Dim oLibData As New LibrariesData(DatabasePath)
                ' The database order is swapped first, so an exception from ChangeNodeOrder leaves
                ' the tree unchanged.
                oLibData.ChangeNodeOrder(SelNodeid, nodeid)
                oLibData.Dispose()
                oLibData = Nothing
                Dim currentNode As TreeNode = TreeViewHyDwExplorer.SelectedNode
                ' After Remove, the previous sibling keeps its index, so inserting at Node.Index
                ' puts the moved node in front of it. Example: A(0), B(1), C(2) with C selected:
                ' Node is B at 1, and inserting C at 1 gives A, C, B. Root-level nodes go into the
                ' tree's own Nodes collection.
                TreeViewHyDwExplorer.SelectedNode.Remove()
                If Node.Parent Is Nothing Then
                    TreeViewHyDwExplorer.Nodes.Insert(Node.Index, currentNode)
                Else
                    Node.Parent.Nodes.Insert(Node.Index, currentNode)
                End If
                ' Reselecting keeps the moved node highlighted. It also keeps the toolbar acting
                ' on that node.
                TreeViewHyDwExplorer.SelectedNode = currentNode
            End If
        End If


        NodeSelectedProgramatcally = False
    End Sub
    Private Sub tsmMoveDown_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmMoveDown.Click, tsbMoveDown.Click
        NodeSelectedProgramatcally = True
        If TreeViewHyDwExplorer.SelectedNode IsNot Nothing Then

            Dim DatabasePath As String = GetDataBasePathByLibraryName(mvarCurrentLibraryName)
            Dim Node As TreeNode = TreeViewHyDwExplorer.SelectedNode.NextNode
            If Node IsNot Nothing Then
                Dim SelNodeid As Integer = CInt(TreeViewHyDwExplorer.SelectedNode.Tag)
                Dim nodeid As Integer = CInt(Node.Tag)
                Dim oLibData As New LibrariesData(DatabasePath)
                ' Swaps order with the next sibling in the database before touching the tree, just
                ' as the move-up handler does.
                oLibData.ChangeNodeOrder(SelNodeid, nodeid)
                oLibData.Dispose()
                oLibData = Nothing
                Dim currentNode As TreeNode = TreeViewHyDwExplorer.SelectedNode
                ' Once the selected node is removed, the next sibling moves down one index, so the
                ' node is inserted at Node.Index + 1, after it. Example: A, B, C with A selected:
                ' Node B becomes index 0, and inserting A at 1 gives B, A, C.
                TreeViewHyDwExplorer.SelectedNode.Remove()
                If Node.Parent Is Nothing Then
                    TreeViewHyDwExplorer.Nodes.Insert(Node.Index + 1, currentNode)
                Else
                    Node.Parent.Nodes.Insert(Node.Index + 1, currentNode)
                End If
                TreeViewHyDwExplorer.SelectedNode = currentNode
            End If
        End If
        NodeSelectedProgramatcally = False
    End Sub
#End Region

#Region "Search Models"
    Private Sub lblResultStatus_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lblResultStatus.MouseUp
        If e.Button = MouseButtons.Right Then
            ' Right-click on the result status label opens the linked-models menu at the pointer,
            ' relative to the label.
            ContextMenuLinkedModels.Show(lblResultStatus, New Point(e.X, e.Y))
        End If
    End Sub

    Private Sub ImportModelDataLinkToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImportModelDataLinkToolStripMenuItem.Click, ImportModelDataLinkToolStripMenuItem1.Click
        Dim SymbolPath, DatabasePath, ComponentTypeName, DataLibrary As String
        Dim Appid, LibraryIDTobeLinked As Integer
        Dim LibraryName As String
        SymbolPath = String.Empty
        DatabasePath = String.Empty
        ComponentTypeName = String.Empty
        DataLibrary = String.Empty
        Dim ApplicationName As String = String.Empty

        ' Links go to the parent library when mvarParentLibraryID is above zero. The parent's name
        ' is then also used to resolve the database.
        LibraryIDTobeLinked = mvarCurrentLibraryID
        LibraryName = mvarCurrentLibraryName
        If mvarParentLibraryID > 0 Then
            LibraryName = mvarParentLibraryName
            LibraryIDTobeLinked = mvarParentLibraryID
        End If
        GetDatabaseNamebyLibraryName(LibraryName, DataLibrary, DatabasePath)
        ' The drawing name in dgvLinkedModels.Tag is used to look up the symbol path, application
        ' name and component type. The application name is then turned into the id the import
        ' dialog needs.
        GetSymbolDetailsByDrawingName(DatabasePath, CStr(Me.dgvLinkedModels.Tag), SymbolPath, ApplicationName, ComponentTypeName)
        Dim oHyDrwGen As New HyDrawGenData()
        Appid = oHyDrwGen.GetApplicationID(ApplicationName)
        oHyDrwGen.Dispose()
        oHyDrwGen = Nothing
        Try
            HyDraw_ImportModelData.ImportfromExcel.SetResourceManager(oResManager)
            ' The import dialog is opened modally with the application id and component type. The
            ' ids of the model codes it created are read only after it closes.
            Dim objImportModelData As New HyDraw_ImportModelData.ImportfromExcel(Appid, ComponentTypeName, True, True)
            objImportModelData.ShowDialog()
            Try
                Dim NewModelCodeArray() As Integer

                NewModelCodeArray = objImportModelData.NewModelCodeIDArray()
                ' When no new ids are returned, nothing is linked and the grid is not reloaded.
                ' Otherwise each id is linked to the current symbol, then the grid is refreshed
                ' once.
                If Not (NewModelCodeArray Is Nothing) Then

                    Dim oComp As New ComponentData
                    Dim i As Integer

                    For i = 0 To NewModelCodeArray.Length - 1
                        oComp.LinkComponentToSymbol(CStr(Me.dgvLinkedModels.Tag), NewModelCodeArray(i), LibraryIDTobeLinked)
                    Next
                    oComp.Dispose()
                    oComp = Nothing
                    PopulateLinkedModelsData(CStr(Me.dgvLinkedModels.Tag))
                End If
            Catch ex As Exception
                MsgBox(ex.Message, MsgBoxStyle.OkOnly, DIALOUGEMESSAGE)
            End Try
            objImportModelData = Nothing

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.OkOnly, DIALOUGEMESSAGE)
        End Try

    End Sub
#End Region

#Region "Manage Library"
    Private Sub tbsSaveDataDropDown_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbsSaveDataDropDown.Click
        ' The toolbar save asks for prompts on required data by passing True.
        saveModelData(True)
    End Sub
    ''' <summary>
    ''' Returns False and leaves the grid untouched when the save is refused. On success it raises
    ''' oModelChangesHandled and reloads the linked models.
    ''' </summary>
    Private Function saveModelData(ByVal ShowpromptForReqData As Boolean) As Boolean
        Dim modelCodeID As Integer
        Dim oComp As New ComponentData
        ' The model code id is looked up from strSelectedmodelCode. ShowpromptForReqData is passed
        ' on to EditModelProperties1.SaveModel unchanged.
        modelCodeID = oComp.getModelCodeIDbyModelCode(strSelectedmodelCode)
        oComp.Dispose()
        oComp = Nothing


        If EditModelProperties1.SaveModel(modelCodeID, ShowpromptForReqData) = True Then
            oModelChangesHandled = True

            PopulateLinkedModelsData(CStr(Me.dgvLinkedModels.Tag))

        Else
            Return False
        End If
        Return True
    End Function

    Private Sub butManageLibrary_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butManageLibrary.Click
        Dim oManageSymbolLibarary As fManageSymbolLibrary
        ' The grid is unbound, and a collection plus pending finalizers are run, before the
        ' library manager dialog opens. This way objects the grid no longer references are
        ' finalized first.
        dgvLinkedModels.DataSource = Nothing
        GC.Collect()
        GC.WaitForPendingFinalizers()
        fManageSymbolLibrary.SetResourceManager(oResManager)
        oManageSymbolLibarary = New fManageSymbolLibrary()
        oManageSymbolLibarary.ShowDialog(Me)
        ' The library drop-down is rebuilt after the modal dialog closes, so changes made there
        ' show up.
        PopulateLibraryDropDown()

    End Sub
    Private Sub tsmCopyAllLink_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmCopyAllLink.Click
        ' The Tag value is reduced to a file name and then stripped of its extension to get the
        ' symbol name used for the lookup.
        Dim pSymbolName As String = oUtility.GetFileName(CStr(Me.dgvLinkedModels.Tag))
        pSymbolName = oUtility.GetFileNameWithOutExt(pSymbolName)
        Dim oComponentData As New ComponentData()
        ' Reads links under the parent library id when one is set, matching the id that paste
        ' writes under.
        Dim oData As DataTable = oComponentData.GetModelDataLinkedToSymbol(pSymbolName, If(mvarParentLibraryID > 0, mvarParentLibraryID, mvarCurrentLibraryID))
        If oData.Rows.Count > 0 Then
            ' The table is placed on the clipboard under the custom "CopieData" format only when
            ' it has rows. An empty result leaves the clipboard as it was.
            Clipboard.SetData("CopieData", oData)
        End If
        oComponentData.Dispose()
        oComponentData = Nothing
    End Sub
    Private Sub tsmPastAllLink_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmPastAllLink.Click
        Dim oData As DataTable = Nothing
        If Clipboard.ContainsData("CopieData") Then
            oData = Clipboard.GetData("CopieData")
            ' The clipboard is cleared once read, so each copy can be pasted a single time.
            Clipboard.Clear()
        End If
        If oData Is Nothing Then
            Exit Sub
        End If
        ' As copy reads them, links are written under the parent library ID when one is set.
        Dim LibraryIDTobeLinked As Integer = mvarCurrentLibraryID
        If mvarParentLibraryID > 0 Then
            LibraryIDTobeLinked = mvarParentLibraryID
        End If

        Dim oComponentData As ComponentData
        oComponentData = New ComponentData()
        Dim i As Integer
        Dim modelCodeID As String
        For i = 0 To oData.Rows.Count - 1
            ' Column 0 of each copied row is taken as the model code id and converted with CInt
            ' before linking to the symbol in dgvLinkedModels.Tag.
            modelCodeID = oData.Rows(i).Item(0)
            oComponentData.LinkComponentToSymbol(CStr(Me.dgvLinkedModels.Tag), CInt(modelCodeID), LibraryIDTobeLinked)
        Next i
        oComponentData.Dispose()
        oComponentData = Nothing

        PopulateLinkedModelsData(CStr(Me.dgvLinkedModels.Tag))

    End Sub
#End Region

#Region "Search Models"
    Private Sub MonthCalendar1_DateSelected(ByVal sender As Object, ByVal e As System.Windows.Forms.DateRangeEventArgs) Handles MonthCalendar1.DateSelected
        MonthCalendar1.Hide()
        butCloseCalender.Hide()
        ' A range shows as "start .. end" in short date form. A single day shows one date. The
        ' calendar and its close button are hidden once a date is picked.
        If Not MonthCalendar1.SelectionStart.ToShortDateString = MonthCalendar1.SelectionEnd.ToShortDateString Then
            txtDate.Text = MonthCalendar1.SelectionStart.ToShortDateString & " .. " & MonthCalendar1.SelectionEnd.ToShortDateString

        Else
            txtDate.Text = MonthCalendar1.SelectionStart.ToShortDateString

        End If
    End Sub
    Private Sub btnSelectDate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelectDate.Click
        If MonthCalendar1.Visible = True Then
            MonthCalendar1.Hide()
            butCloseCalender.Hide()
        Else

            MonthCalendar1.Show()
            ' Right-aligns the calendar with the button. Example: button Left 300, width 20,
            ' calendar width 180 gives Left 140, so both right edges are at 320.
            MonthCalendar1.Left = btnSelectDate.Left - MonthCalendar1.Width + btnSelectDate.Width
            ' The close button is placed inside the calendar's bottom-right corner, inset 4 px
            ' from each edge, and brought to the front so the calendar does not cover it.
            butCloseCalender.Top = (MonthCalendar1.Top + MonthCalendar1.Height) - butCloseCalender.Height - 4
            butCloseCalender.Left = (MonthCalendar1.Left + MonthCalendar1.Width) - butCloseCalender.Width - 4
            butCloseCalender.Show()
            butCloseCalender.BringToFront()

        End If

    End Sub
    Private Sub ExColButtonDisplayProp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExColButtonDisplayProp.Click
        If Me.SplitContainerSearchOptions.Panel2Collapsed = False Then
            ' Collapsing leaves 25 px below the splitter, and expanding leaves 240 px. Example:
            ' height 600 gives 575 or 360. ImageIndex 1 and 0 track the collapsed and expanded
            ' states.
            Me.SplitContnrLibSearch.SplitterDistance = SplitContnrLibSearch.Height - 25
            Me.SplitContainerSearchOptions.Panel2Collapsed = True
            Me.ExColButtonDisplayProp.ImageIndex = 1
        Else
            Me.SplitContnrLibSearch.SplitterDistance = SplitContnrLibSearch.Height - 240
            Me.SplitContainerSearchOptions.Panel2Collapsed = False
            Me.ExColButtonDisplayProp.ImageIndex = 0
        End If
    End Sub
    Private Sub btnSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSearch.Click
        ' The grid is unbound and the button disabled while the search runs. The button is enabled
        ' again at the end.
        Me.dgvLinkedModels.DataSource = Nothing
        Me.btnSearch.Enabled = False
        Dim ComponentTypeID As Integer
        Dim DataLibrary As String = String.Empty
        Dim DatabasePath As String = String.Empty
        GetDatabaseNamebyLibraryName(mvarCurrentLibraryName, DataLibrary, DatabasePath)
        Dim oLib As New LibrariesData(DatabasePath)
        Dim fromDate As New Date
        Dim toDate As New Date
        ' The date text only decides whether dates apply. The range itself is read from the
        ' calendar selection. With no date, both bounds stay at the default Date value.
        If Not txtDate.Text = String.Empty Then
            fromDate = MonthCalendar1.SelectionStart
            toDate = MonthCalendar1.SelectionEnd
        End If
        ' -1 means no component type was chosen. The "None" entry added by populateComponentType
        ' has the value 0.
        ComponentTypeID = -1
        If Not cmbComponentType.Text.Trim = String.Empty Then
            ComponentTypeID = cmbComponentType.SelectedValue
        End If
        Dim oComponnet As New ComponentData
        Dim DataOfSymbolsLinkedtoModel As DataTable = Nothing
        ' Symbols linked to a model code or description are fetched only when either box has text.
        ' Otherwise Nothing is passed, along with the date and type criteria.
        If Not TxtModelCode.Text.Trim = String.Empty Or Not txtModelDescription.Text.Trim = String.Empty Then
            DataOfSymbolsLinkedtoModel = oComponnet.GetSymbolsLinkedToModelCode(Me.TxtModelCode.Text.Trim(), Me.txtModelDescription.Text.Trim(), ComponentTypeID)
        End If
        oComponnet.Dispose()
        oComponnet = Nothing
        Dim DtlSymbols As DataTable = oLib.SearchForSymbols(fromDate, toDate, ComponentTypeID, DataOfSymbolsLinkedtoModel)
        If Not DtlSymbols Is Nothing Then
            If (DtlSymbols.Rows.Count > 0) Then
                ' Above 1000 matches, the user is told the total and ShowSymbols is given 1000.
                ' Otherwise it is given 0. Either way SearchedSymbolsViews is set True first.
                If DtlSymbols.Rows.Count > 1000 Then
                    Dim strMessage As String
                    strMessage = oResManager.GetString("ThereAre") & " " & DtlSymbols.Rows.Count & " " & oResManager.GetString("SymbolsMatchingToSearchCriteria")
                    strMessage = strMessage & Environment.NewLine & oResManager.GetString("First1000ItemsAreDisplayedRefineTheSearchCriteriaForMoreAccurateResult")
                    MsgBox(strMessage, , DIALOUGEMESSAGE)
                    SearchedSymbolsViews = True
                    ShowSymbols(DtlSymbols, 1000)
                Else
                    SearchedSymbolsViews = True
                    ShowSymbols(DtlSymbols, 0)
                End If

            Else

                ' Both an empty result and a Nothing result show the same message and clear the
                ' list view.
                MsgBox(oResManager.GetString("SearchIsCompleteThereIsNoResultToDisplay") & Environment.NewLine & oResManager.GetString("ChangeTheSearchCriteriaAndTryAgain"), , DIALOUGEMESSAGE)
                ListViewHyDwExplorer.Items.Clear()

            End If
        Else

            MsgBox(oResManager.GetString("SearchIsCompleteThereIsNoResultToDisplay") & Environment.NewLine & oResManager.GetString("ChangeTheSearchCriteriaAndTryAgain"), , DIALOUGEMESSAGE)
            ListViewHyDwExplorer.Items.Clear()

        End If
        ' The tree selection is cleared after every search.
        Me.TreeViewHyDwExplorer.SelectedNode = Nothing
        oLib.Dispose()
        oLib = Nothing
        Me.btnSearch.Enabled = True
    End Sub
    Private Sub populateComponentType()
        Dim DataLibrary As String = String.Empty
        Dim DatabasePath As String = String.Empty
        ' Loads the component type ids used in the current library's database, then their names
        ' through ComponentData. Column 0 is bound as display text and column 1 as the value.
        GetDatabaseNamebyLibraryName(mvarCurrentLibraryName, DataLibrary, DatabasePath)
        Dim [Lib] As New LibrariesData(DatabasePath)
        Dim ComponentTypeList As DataTable = [Lib].GetComponentTypeIDsUsed()
        [Lib].Dispose()
        [Lib] = Nothing
        cmbComponentType.DataSource = Nothing
        cmbComponentType.Items.Clear()
        If Not ComponentTypeList Is Nothing Then
            If ComponentTypeList.Rows.Count > 0 Then
                Dim oComponent As New ComponentData
                Dim ComponentTypeNames As DataTable = oComponent.GetComponentTypeNames(ComponentTypeList)
                oComponent.Dispose()
                oComponent = Nothing
                ' An id of 0 is shown as a "None" row inserted at the top with value 0, so it can
                ' be chosen in searches.
                Dim RowSelected() As DataRow = ComponentTypeList.Select("ComponentTypeID = 0")
                If RowSelected.Length > 0 Then 'if null type exist on database then show None in combo list
                    Dim NewRow As DataRow = ComponentTypeNames.NewRow
                    NewRow(0) = ("None")
                    NewRow(1) = (0)
                    ComponentTypeNames.Rows.InsertAt(NewRow, 0)
                End If
                cmbComponentType.DataSource = ComponentTypeNames
                cmbComponentType.ValueMember = ComponentTypeNames.Columns(1).ColumnName
                cmbComponentType.DisplayMember = ComponentTypeNames.Columns(0).ColumnName
            End If
            ' When the library returns a table, the combo starts with nothing selected, which also
            ' feeds enableOrDisableSearch through SelectedIndexChanged. With zero rows, the combo
            ' stays unbound.
            cmbComponentType.SelectedIndex = -1
        End If

    End Sub
    Private Sub btnClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClear.Click
        ' Clearing each field raises its change event, which disables Search and Clear once all
        ' criteria are empty.
        Me.txtDate.Text = String.Empty
        Me.cmbComponentType.SelectedIndex = -1
        Me.TxtModelCode.Text = String.Empty
        Me.txtModelDescription.Text = String.Empty
        ListViewHyDwExplorer.Items.Clear()
        Me.TreeViewHyDwExplorer.SelectedNode = Nothing
    End Sub
    Private Sub butCloseCalender_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butCloseCalender.Click
        MonthCalendar1.Hide()
        butCloseCalender.Hide()
    End Sub
    Private Sub enableOrDisableSearch()
        ' Search and Clear are enabled when any one of the date, model code, description or
        ' component type criteria is set, and disabled when none are.
        If Me.txtDate.Text.Trim = String.Empty And Me.TxtModelCode.Text.Trim = String.Empty And Me.txtModelDescription.Text.Trim = String.Empty And Me.cmbComponentType.SelectedIndex < 0 Then
            Me.btnSearch.Enabled = False
            Me.btnClear.Enabled = False
        Else
            Me.btnSearch.Enabled = True
            Me.btnClear.Enabled = True
        End If
    End Sub
    Private Sub cmbComponentType_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbComponentType.SelectedIndexChanged
        enableOrDisableSearch()
    End Sub
    Private Sub txtDate_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDate.TextChanged
        enableOrDisableSearch()
    End Sub
    ''' <summary>
    ''' Both model text boxes share this handler, so editing either one re-checks the search
    ''' criteria.
    ''' </summary>
    Private Sub TxtModelCode_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtModelCode.TextChanged, txtModelDescription.TextChanged
        enableOrDisableSearch()
    End Sub
    Private Sub TreeViewHyDwExplorer_NodeMouseClick(ByVal sender As Object, ByVal e As TreeNodeMouseClickEventArgs) Handles TreeViewHyDwExplorer.NodeMouseClick

        ' A single click on a node with children selects it and toggles its expansion, so folders
        ' open without a double-click.
        If e.Node.Nodes.Count > 0 And e.Clicks = 1 Then
            e.Node.TreeView.SelectedNode = e.Node
            If e.Node.IsExpanded Then
                e.Node.Collapse()

            Else

                e.Node.Expand()
            End If
        End If
        ' Page details load only when NodeSelectedProgramatcally is True at click time. The flag
        ' is cleared first, so one raised flag serves one click.
        If NodeSelectedProgramatcally = True Then

            NodeSelectedProgramatcally = False
            Try

                ' The node's Tag is converted to an integer id for ViewPageDetails. Adding a
                ' symbol is enabled only after that load succeeds. A failure is shown with the
                ' parent form's title as caption.
                ViewPageDetails(CInt(e.Node.Tag))
                Me.tsbAddNewSymbol.Enabled = True
                ListViewHyDwExplorer.Refresh()
            Catch ex As Exception
                MessageBox.Show(ex.Message, Me.ParentForm.Text)
            End Try
        End If
    End Sub
#End Region


End Class
