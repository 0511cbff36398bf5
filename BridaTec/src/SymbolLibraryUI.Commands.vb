' Commands for a symbol library browser control: a folder tree, a list of the symbols in a folder,
' and a grid of the models linked to the selected symbol, with an embedded editor for the selected
' model. The grid's Tag holds the drawing name of the symbol being shown, and the link, unlink and
' save commands all use it. Selecting a grid row first saves pending changes to the previous
' model, then loads the new one into the editor. Folder, symbol and link commands open dialogs or
' call the library and component data classes, then update the tree, list or grid themselves. When
' a parent library ID is set, the link commands work against the parent library instead of the
' current one.
Imports VestLocalization
Imports HyDrawSystem
Imports HyDrawControls.ShapeControls
Imports HyDrawDataManger
Imports System.IO
Imports HyDrawLibraryManager_AddGeometry

Partial Public Class SymbolLibraryUI
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' When True, Load relabels the edit commands and hides the import and search commands. The
    ''' flag is also passed to every dialog, and the symbol editor uses it to build a different
    ''' database path.
    ''' </summary>
    Private mvarIsSubSystem As Boolean
    Private mvarCurrentLibraryName As String
    Private mvarCurrentLibraryID As Integer
    ''' <summary>
    ''' A value above zero makes the link, unlink and create-and-link commands use the parent
    ''' library's name and ID instead of the current library's.
    ''' </summary>
    Private mvarParentLibraryID As Integer
    Private mvarParentLibraryName As String
    ''' <summary>
    ''' While True, a grid selection change leaves the editor cleared and the delete-link button and
    ''' property panel disabled.
    ''' </summary>
    Private mvarUpdatingLinkedModelList As Boolean
    ''' <summary>
    ''' Caption for the confirmation and information boxes shown by the delete and move commands.
    ''' </summary>
    Private DIALOUGEMESSAGE As String
    ''' <summary>
    ''' Node last hovered during a drag. Its ImageIndex is reset to 0 when the drag leaves the tree
    ''' or a folder move is refused.
    ''' </summary>
    Private DragSelectedNode As TreeNode
    ''' <summary>
    ''' Set True in DragOver, because that handler changes the tree selection from code rather than
    ''' from a user click.
    ''' </summary>
    Private NodeSelectedProgramatcally As Boolean
    ''' <summary>
    ''' When True, clearing the symbol list's selection also clears the tree's selection.
    ''' </summary>
    Private SearchedSymbolsViews As Boolean
    ''' <summary>
    ''' Set False when a model is loaded into the editor. Set True by save, save-as-new, delete
    ''' link, delete symbol and delete folder.
    ''' </summary>
    Private oModelChangesHandled As Boolean
    Private oResManager As ResManager
    ''' <summary>
    ''' Model code read from the first cell of the first selected grid row and passed to the
    ''' property editor.
    ''' </summary>
    Private strSelectedmodelCode As String
    Private mvarEditSymbolOnly As Boolean
    Private mvarIsVISIOVersion As Boolean
    Private ChildLibrarygNames As List(Of String)

    Public Sub New()
        InitializeComponent()
        ' One shared resource manager, handed to each dialog class through SetResourceManager just
        ' before the dialog is created.
        oResManager = New ResManager
    End Sub

    ''' <summary>
    ''' Set by the host: True only in a Visio edition, which shows the Visio symbol commands.
    ''' </summary>
    Public Property IsVISIOVersion() As Boolean
        Get
            Return mvarIsVISIOVersion
        End Get
        Set(ByVal Value As Boolean)
            mvarIsVISIOVersion = Value
        End Set
    End Property

    Friend WithEvents TreeViewHyDwExplorer As System.Windows.Forms.TreeView
    Friend WithEvents ListViewHyDwExplorer As System.Windows.Forms.ListView
    Friend WithEvents SplitContainerLinkedModels As System.Windows.Forms.SplitContainer
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    ''' <summary>
    ''' Tag holds the drawing name or path of the symbol whose links are listed. It is reset to an
    ''' empty string when no symbol is selected.
    ''' </summary>
    Friend WithEvents dgvLinkedModels As System.Windows.Forms.DataGridView
    Friend WithEvents tsbDeleteSymbol As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbDeleteLink As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbLinkModel As System.Windows.Forms.ToolStripSplitButton
    Friend WithEvents cmboLibrary As System.Windows.Forms.ComboBox
    Friend WithEvents EditModelProperties1 As HyDrawDataManger.EditModelProperties

    ''' <summary>
    ''' With no symbol selected, the symbol commands are disabled and the linked-model grid is
    ''' emptied. Otherwise the list's click handler is reused, so a keyboard selection change is
    ''' handled the same way as a click.
    ''' </summary>
    Private Sub ListViewHyDwExplorer_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListViewHyDwExplorer.SelectedIndexChanged
        If ListViewHyDwExplorer.SelectedItems.Count = 0 Then
            tsbEditSymbolProp.Enabled = False
            tsbDeleteSymbol.Enabled = False
            ' Setting DataSource to Nothing raises DataSourceChanged, which disables the
            ' link-model and delete-link buttons.
            dgvLinkedModels.DataSource = Nothing
            dgvLinkedModels.Tag = ""
            lblResultStatus.Visible = False
            tsmCopyAllLink.Enabled = False
            ' In the search-results view the list is not tied to a folder, so the tree selection
            ' is cleared as well.
            If SearchedSymbolsViews = True Then
                TreeViewHyDwExplorer.SelectedNode = Nothing
            End If
        Else
            tsbEditSymbolProp.Enabled = True
            tsbDeleteSymbol.Enabled = True
            ListViewHyDwExplorer_Click(Nothing, Nothing)
        End If
    End Sub
    ''' <summary>
    ''' Link-model is available whenever the grid has data. Delete-link is only disabled here;
    ''' SelectionChanged enables it once a row is current.
    ''' </summary>
    Private Sub dgvLinkedModels_DataSourceChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvLinkedModels.DataSourceChanged

        If dgvLinkedModels.DataSource Is Nothing Then
            tsbDeleteLink.Enabled = False
            tsbLinkModel.Enabled = False
        Else
            tsbLinkModel.Enabled = True
        End If

    End Sub
    ''' <summary>
    ''' On a right click, delete-link is enabled only if a row is selected. The menu opens at the
    ''' click point in grid coordinates, and only when the grid has a data source.
    ''' </summary>
    Private Sub dgvLinkedModels_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles dgvLinkedModels.MouseUp
        If e.Button = Windows.Forms.MouseButtons.Right Then
            If dgvLinkedModels.SelectedRows.Count > 0 Then
                tsmDeleteLink.Enabled = True
            Else
                tsmDeleteLink.Enabled = False
            End If
            If dgvLinkedModels.DataSource Is Nothing = False Then
                ContextMenuLinkedModels.Show(dgvLinkedModels, New Point(e.X, e.Y))
            End If
        End If
    End Sub
    Private Sub dgvLinkedModels_RowLeave(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvLinkedModels.RowLeave
    End Sub
    ''' <summary>
    ''' Every selection change starts from a fully disabled, cleared editor. Controls are re-enabled
    ''' only when the list is not being refilled and both a current row and a selected row exist.
    ''' </summary>
    Private Sub dgvLinkedModels_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvLinkedModels.SelectionChanged
        ' Runs before Clear, while the editor still shows the previously selected model.
        SaveModelDataChanges()
        EditModelProperties1.Clear()

        tsbDeleteLink.Enabled = False
        SplitContainerLinkedModels.Panel2.Enabled = False
        If mvarUpdatingLinkedModelList = False Then
            If dgvLinkedModels.CurrentRow IsNot Nothing AndAlso dgvLinkedModels.CurrentRow.Index >= 0 Then
                tsbDeleteLink.Enabled = True
                If dgvLinkedModels.SelectedRows.Count > 0 Then
                    ' Cell 0 of a grid row holds the model code, converted implicitly from Object
                    ' to String.
                    strSelectedmodelCode = dgvLinkedModels.SelectedRows.Item(0).Cells(0).Value
                    EditModelProperties1.ShowModelProperties(strSelectedmodelCode)
                    SplitContainerLinkedModels.Panel2.Enabled = True
                    ' A model was just loaded, so its edits have not yet been saved or discarded.
                    oModelChangesHandled = False
                Else
                    EditModelProperties1.Clear()
                    tsbDeleteLink.Enabled = False
                    SplitContainerLinkedModels.Panel2.Enabled = False
                End If
            Else
                EditModelProperties1.Clear()
                tsbDeleteLink.Enabled = False
                SplitContainerLinkedModels.Panel2.Enabled = False
            End If
        End If
    End Sub
    ''' <summary>
    ''' Resolves the library and database, reads the symbol's type and component type from its
    ''' drawing record, and opens the link dialog with them. The grid is reloaded only when the
    ''' dialog returns OK.
    ''' </summary>
    Private Sub tsbLinksModel_ButtonClick(sender As Object, e As EventArgs) Handles tsmLinkExistingModel.Click, tsbLinkModel.ButtonClick, LinkAnExistingModeldropdwn.Click
        Dim strSymbolPath As String = String.Empty
        Dim strSymbolType As String = String.Empty
        Dim strComponentType As String = String.Empty
        Dim strDatabasePath As String = String.Empty
        Dim strDataLibrary As String = String.Empty
        Dim strLibraryName As String
        strLibraryName = mvarCurrentLibraryName
        ' For a child library, the lookup uses the parent library's name.
        If mvarParentLibraryID > 0 Then
            strLibraryName = mvarParentLibraryName
        End If
        ' The third argument receives the database path that the symbol lookup below reads from.
        MExplorer.GetDatabaseNamebyLibraryName(strLibraryName, strDataLibrary, strDatabasePath)

        GetSymbolDetailsByDrawingName(strDatabasePath, dgvLinkedModels.Tag, strSymbolPath, strSymbolType, strComponentType)
        AddSymbolDataLink.SetResourceManager(oResManager)
        Dim frmAddSymbolDataLink As New AddSymbolDataLink(strSymbolType, strLibraryName, strComponentType, dgvLinkedModels.Tag, mvarIsSubSystem)
        If frmAddSymbolDataLink.ShowDialog() = DialogResult.OK Then
            PopulateLinkedModelsData(dgvLinkedModels.Tag)
        End If
    End Sub
    ''' <summary>
    ''' Reads the drawing's rows from the library database and returns path, application name and
    ''' component type through the ByRef arguments. Each row overwrites the outputs, so with two
    ''' matching rows the second row's values win. With no rows, the outputs keep whatever the
    ''' caller passed in.
    ''' </summary>
    Private Sub GetSymbolDetailsByDrawingName(strDatabasePath As String, strDrawingName As String, ByRef strPath As String,
                                              ByRef strSymbolType As String, ByRef strComponentType As String)
        Dim XHyDrawGenData As New HyDrawGenData("", Nothing)
        Dim XComponentData As New ComponentData("", Nothing)
        ' Only the symbol query needs the library database, so this object is disposed right after
        ' the query. The other two helpers stay open for the loop.
        Dim XLibrariesData As New LibrariesData(strDatabasePath, String.Empty, Nothing)
        Dim dtSymbolDetails As DataTable = XLibrariesData.GetSymbolDetailsByDrawingName(strDrawingName)
        XLibrariesData.Dispose()
        XLibrariesData = Nothing
        For i As Integer = 0 To dtSymbolDetails.Rows.Count - 1
            ' Each field has its own Try, so a missing column, a DBNull value or a failed lookup
            ' empties only that output and leaves the others set.
            Try
                strPath = dtSymbolDetails.Rows(i).Item("Path")
            Catch ex As Exception
                strPath = ""
            End Try
            Try
                ' The row's ApplicationID is turned into an application name, which callers use as
                ' the symbol type.
                strSymbolType = XHyDrawGenData.GetApplicationName(dtSymbolDetails.Rows(i).Item("ApplicationID"))
            Catch ex As Exception
                strSymbolType = ""
            End Try
            Try
                strComponentType = XComponentData.GetCompTypeFromCompTypeID(dtSymbolDetails.Rows(i).Item("ComponentTypeID"))
            Catch ex As Exception
                strComponentType = ""
            End Try
        Next
        XComponentData.Dispose()
        XComponentData = Nothing

        XHyDrawGenData.Dispose()
        XHyDrawGenData = Nothing
    End Sub

    ''' <summary>
    ''' Runs the expand/collapse button's handler once, then applies sub-system or component mode.
    ''' The captions come from resource strings.
    ''' </summary>
    Private Sub SymbolLibraryUI_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ExColButtonDisplayProp_Click(ExColButtonDisplayProp, Nothing)
        If mvarIsSubSystem = True Then
            tsmEditSymbolProperties.Text = oResManager.GetString("EditSubSystemType")
            tsbEditSymbolProp.Text = oResManager.GetString("EditSubSystemType")
            ' In sub-system mode the library cannot be changed, and the import and search commands
            ' are hidden.
            butManageLibrary.Enabled = False
            cmboLibrary.Enabled = False
            Label5.Text = oResManager.GetString("SubSystemType")
            tsbEditSymbolProp.ToolTipText = oResManager.GetString("EditSubSystemType")
            ImportModelDataLinkToolStripMenuItem1.Visible = False
            ImportModelDataLinkToolStripMenuItem.Visible = False
            SplitContainerSearchOptions.Visible = False
            tsmImportSymbol.Visible = False
        Else
            tsmEditSymbolProperties.Text = oResManager.GetString("EditComponentType")
            tsbEditSymbolProp.Text = oResManager.GetString("EditComponentType")
            tsbEditSymbolProp.ToolTipText = oResManager.GetString("EditComponentType")
            butManageLibrary.Enabled = True
            cmboLibrary.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' The folder dialog receives the selected node's folder ID as its parent. On OK, the new node
    ''' goes under the selected node if the dialog reports a parent ID above zero, otherwise at the
    ''' tree root.
    ''' </summary>
    Private Sub CreateNewFolder(sender As Object, e As EventArgs) Handles tsmAddNewFolder.Click, tsbCreateNewFolder.Click
        Dim oNewNode As TreeNode
        FNewUserMenuItem.SetResourceManager(oResManager)
        Dim frmFolder As New FNewUserMenuItem
        If TreeViewHyDwExplorer.SelectedNode Is Nothing = False Then

            frmFolder.ParentNodeID = TreeViewHyDwExplorer.SelectedNode.Tag
        End If
        frmFolder.LibraryName = mvarCurrentLibraryName
        If frmFolder.ShowDialog() = DialogResult.OK Then

            If frmFolder.ParentNodeID > 0 Then
                oNewNode = TreeViewHyDwExplorer.SelectedNode.Nodes.Add(frmFolder.TextBoxNodeName.Text)
            Else
                oNewNode = TreeViewHyDwExplorer.Nodes.Add(frmFolder.TextBoxNodeName.Text)
            End If
            ' Node tags hold folder IDs. The delete, move and rename commands read them back.
            oNewNode.Tag = frmFolder.NodeID
        End If

    End Sub
    ''' <summary>
    ''' Passes the current name, the folder ID and, for non-root nodes, the parent's folder ID to
    ''' the dialog. On OK, only the node's text is updated here.
    ''' </summary>
    Private Sub RenameFolder(sender As Object, e As EventArgs) Handles tsmRenameFolder.Click, tsbRenameFolder.Click
        If TreeViewHyDwExplorer.SelectedNode Is Nothing Then
            Exit Sub
        End If
        FEditUserMenuItem.SetResourceManager(oResManager)
        Dim frmFolder As New FEditUserMenuItem(TreeViewHyDwExplorer.SelectedNode.Text)

        If TreeViewHyDwExplorer.SelectedNode Is Nothing = False Then

            frmFolder.NodeID = TreeViewHyDwExplorer.SelectedNode.Tag

        End If
        If TreeViewHyDwExplorer.SelectedNode.Parent Is Nothing = False Then
            frmFolder.ParentNodeID = TreeViewHyDwExplorer.SelectedNode.Parent.Tag
        End If
        frmFolder.LibraryName = mvarCurrentLibraryName
        If frmFolder.ShowDialog() = DialogResult.OK Then

            TreeViewHyDwExplorer.SelectedNode.Text = frmFolder.TextBoxName.Text
        End If
    End Sub

    ''' <summary>
    ''' Resolves library name and ID (parent first, if set), finds the symbol's type, and turns it
    ''' into an application ID for the new-model dialog. On OK, the new model is linked to the shown
    ''' drawing and the grid is reloaded.
    ''' </summary>
    Private Sub tsbCreateNewModelAndLink_Click(sender As Object, e As EventArgs) Handles tsmCreateNewModelLink.Click, tsbCreateNewModelAndLink.Click
        Dim strSymbolPath As String = String.Empty
        Dim strSymbolType As String = String.Empty
        Dim strComponentType As String = String.Empty
        Dim strDatabasePath As String = String.Empty
        Dim strDataLibrary As String = String.Empty
        Dim intApplicationID As Integer
        Dim intLibraryID As Integer
        Dim strLibraryName As String
        strLibraryName = mvarCurrentLibraryName
        intLibraryID = mvarCurrentLibraryID
        If mvarParentLibraryID > 0 Then
            strLibraryName = mvarParentLibraryName
            intLibraryID = mvarParentLibraryID
        End If
        MExplorer.GetDatabaseNamebyLibraryName(strLibraryName, strDataLibrary, strDatabasePath)
        GetSymbolDetailsByDrawingName(strDatabasePath, dgvLinkedModels.Tag, strSymbolPath, strSymbolType, strComponentType)

        Dim XHyDrawGenData As New HyDrawGenData("", Nothing)
        ' The symbol type is an application name (see GetSymbolDetailsByDrawingName), mapped back
        ' here to its ID.
        intApplicationID = XHyDrawGenData.GetApplicationID(strSymbolType)
        XHyDrawGenData.Dispose()
        XHyDrawGenData = Nothing

        fAddNewModelProperties.SetResourceManager(oResManager)
        Dim frmAddNewModelProperties As New fAddNewModelProperties(intApplicationID, strComponentType, mvarIsSubSystem)
        If frmAddNewModelProperties.ShowDialog() = DialogResult.OK Then

            Dim intModelID As Integer = frmAddNewModelProperties.NewModelID
            Dim XComponentData As New ComponentData("", Nothing)
            XComponentData.LinkComponentToSymbol(dgvLinkedModels.Tag, intModelID, intLibraryID)
            XComponentData.Dispose()
            XComponentData = Nothing
            PopulateLinkedModelsData(dgvLinkedModels.Tag)
        End If
    End Sub
    ''' <summary>
    ''' SelectedLibrary is assigned before it is saved, so the component types and database are then
    ''' loaded for the new library.
    ''' </summary>
    Private Sub cmboLibrary_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmboLibrary.SelectedIndexChanged
        SelectedLibrary = cmboLibrary.Text
        SaveselectedLibrary(SelectedLibrary)
        populateComponentType()
        SelectDatabase()
    End Sub
    ''' <summary>
    ''' The argument of the first call is read before the second call writes, so the first call gets
    ''' the previous default (flag 0) and the second the chosen library (flag 1).
    ''' </summary>
    Private Sub SaveselectedLibrary(ByVal SelectedLibrary As String)
        Dim xHydrawGenData As New HyDrawGenData("", Nothing)
        xHydrawGenData.SetDefaultLibrary(ReadDefaultLibrary(), 0)
        xHydrawGenData.SetDefaultLibrary(SelectedLibrary, 1)
        xHydrawGenData.Dispose()
        xHydrawGenData = Nothing
    End Sub
    Private Function ReadDefaultLibrary() As String
        Dim xHydrawGenData As New HyDrawGenData("", Nothing)
        ReadDefaultLibrary = xHydrawGenData.GetDefaultLibrary()
        xHydrawGenData.Dispose()
    End Function
    ''' <summary>
    ''' After confirmation, the folder's database records and everything below it are deleted first.
    ''' Only then is the node removed from the tree, which also removes its child nodes from view.
    ''' </summary>
    Private Sub tsbDeleteFolder_Click(sender As Object, e As EventArgs) Handles tsmDeleteFolder.Click, tsbDeleteFolder.Click
        oModelChangesHandled = True
        If TreeViewHyDwExplorer.SelectedNode Is Nothing = False Then
            If MsgBox(oResManager.GetString("AreYouSureYouWantToDeleteTheFolder") & " " & TreeViewHyDwExplorer.SelectedNode.Text & " " &
                      oResManager.GetString("AndItsContents"), MsgBoxStyle.YesNo, DIALOUGEMESSAGE) = MsgBoxResult.Yes Then

                DeleteFolderAndContents(TreeViewHyDwExplorer.SelectedNode)
                TreeViewHyDwExplorer.SelectedNode.Remove()
            End If
        End If

    End Sub
    ''' <summary>
    ''' Post-order recursion: for a folder A containing B containing C, the deletions run for C,
    ''' then B, then A. The tree is not modified during the walk, so the child indexes stay valid.
    ''' Each call opens and disposes its own LibrariesData for the current library.
    ''' </summary>
    Private Sub DeleteFolderAndContents(ByVal Node As TreeNode)
        If Node.Nodes.Count > 0 Then
            For i As Integer = 0 To Node.Nodes.Count - 1
                DeleteFolderAndContents(Node.Nodes(i))
            Next
        End If
        Dim strDatabasePath As String
        strDatabasePath = MExplorer.GetDataBasePathByLibraryName(mvarCurrentLibraryName)
        Dim xLibrariesData As New LibrariesData(strDatabasePath, String.Empty, Nothing)

        Dim strSymbolLibraryPath As String
        strSymbolLibraryPath = MExplorer.GetSymbolLibraryPathByLibraryName(mvarCurrentLibraryName)
        xLibrariesData.DeleteFolderAndSymbol(Node.Tag, strSymbolLibraryPath, mvarCurrentLibraryName)
        xLibrariesData.Dispose()
        xLibrariesData = Nothing
    End Sub
    ''' <summary>
    ''' Removes the link between the selected row's model and the shown drawing. The drawing is
    ''' identified by its bare file name, e.g. a Tag of Symbols\Valve.gif gives Valve. The grid is
    ''' reloaded only if the delete reports success.
    ''' </summary>
    Private Sub tsbDeleteLink_Click(sender As Object, e As EventArgs) Handles tsmDeleteLink.Click, tsbDeleteLink.Click
        oModelChangesHandled = True
        If dgvLinkedModels.SelectedRows.Count > 0 Then
            If MsgBox(oResManager.GetString("ModelLinkWillBeDeletedPermanentlyClickOkToContinue"), MsgBoxStyle.OkCancel, DIALOUGEMESSAGE) = MsgBoxResult.Ok Then

                Dim strModelCode As String = dgvLinkedModels(0, dgvLinkedModels.SelectedRows(0).Index).Value
                Dim strFileName As String = MExplorer.oUtility.GetFileName(dgvLinkedModels.Tag)
                strFileName = MExplorer.oUtility.GetFileNameWithOutExt(strFileName)

                Dim intLibraryID As Integer
                intLibraryID = mvarCurrentLibraryID
                ' The same parent-first library resolution as the other link commands.
                If mvarParentLibraryID > 0 Then
                    intLibraryID = mvarParentLibraryID
                End If
                Dim XComponentData As New ComponentData("", Nothing)
                Dim intModelID As Integer = XComponentData.getModelCodeIDbyModelCode(strModelCode)
                If XComponentData.DeleteModelCodeSymbolLink(intModelID, strFileName, intLibraryID) = True Then
                    PopulateLinkedModelsData(dgvLinkedModels.Tag)
                End If

                XComponentData.Dispose()
                XComponentData = Nothing
            End If
        End If
    End Sub

    ''' <summary>
    ''' Looks up the selected model's ID from its code and saves the editor's contents to it. On
    ''' success, changes are marked handled and the grid is reloaded.
    ''' </summary>
    Private Sub tbsSaveData_ButtonClick(sender As Object, e As EventArgs) Handles tbsSaveData.ButtonClick
        If dgvLinkedModels.SelectedRows.Count > 0 Then
            Dim strModelCode As String = dgvLinkedModels(0, dgvLinkedModels.SelectedRows(0).Index).Value
            Dim XComponentData As New ComponentData("", Nothing)
            Dim intModelID As Integer = XComponentData.getModelCodeIDbyModelCode(strModelCode)
            XComponentData.Dispose()
            XComponentData = Nothing

            If EditModelProperties1.SaveModel(intModelID, True) = True Then
                oModelChangesHandled = True
                PopulateLinkedModelsData(dgvLinkedModels.Tag)
            End If
        End If

    End Sub
    ''' <summary>
    ''' SaveAsNewModel returns the new model's ID through its argument. That model is then linked to
    ''' the shown drawing under the resolved library ID.
    ''' </summary>
    Private Sub tbsSaveAsNewModel_Click(sender As Object, e As EventArgs) Handles tbsSaveAsNewModel.Click
        Dim intModelID As Integer
        If EditModelProperties1.SaveAsNewModel(intModelID) = True Then
            Dim intLibraryID As Integer
            intLibraryID = mvarCurrentLibraryID
            If mvarParentLibraryID > 0 Then
                intLibraryID = mvarParentLibraryID
            End If
            Dim XComponentData As New ComponentData("", Nothing)
            XComponentData.LinkComponentToSymbol(dgvLinkedModels.Tag, intModelID, intLibraryID)

            XComponentData.Dispose()
            XComponentData = Nothing
            oModelChangesHandled = True
            PopulateLinkedModelsData(dgvLinkedModels.Tag)
        End If

    End Sub
    ''' <summary>
    ''' After confirmation, the symbol's database record and its links in the current library are
    ''' deleted, then its files, then the list item. The list item is removed even if deleting a
    ''' file fails.
    ''' </summary>
    Private Sub tsbDeleteSymbol_Click(sender As Object, e As EventArgs) Handles tsmDeleteSymbol.Click, tsbDeleteSymbol.Click
        oModelChangesHandled = True
        Dim oListViewItem As ListViewItem = Nothing
        If ListViewHyDwExplorer.SelectedItems.Count > 0 Then
            If MsgBox(oResManager.GetString("AreYouSureYouWantToDeleteTheSelectedSymbol"), MsgBoxStyle.YesNo, DIALOUGEMESSAGE) = MsgBoxResult.Yes Then

                oListViewItem = ListViewHyDwExplorer.SelectedItems(0)

                ' The item's Tag is the path of the symbol's gif preview image.
                Dim oPath As String = oListViewItem.Tag

                ' Replaces the folder-name suffix and extension together: Lib\gif\Valve.gif
                ' becomes Lib\vss\Valve.vss. A path that does not match the pattern is returned
                ' unchanged.
                Dim strDrawingPath As String = System.Text.RegularExpressions.Regex.Replace(oPath, "gif(\\[^\\]*\.)gif$", "vss$1vss")

                ' The bare drawing name, e.g. Valve, is the key for the database deletes.
                Dim strFileName As String = MExplorer.oUtility.GetFileName(oPath)
                strFileName = MExplorer.oUtility.GetFileNameWithOutExt(strFileName)

                Dim strDatabasePath As String

                strDatabasePath = MExplorer.GetDataBasePathByLibraryName(mvarCurrentLibraryName)

                Dim oCSymbolList As CSymbolList = New CSymbolList
                Dim strSymbolLibraryPath As String = String.Empty
                Dim XLibrariesData As New LibrariesData(strDatabasePath, String.Empty, Nothing)
                XLibrariesData.DeleteSymbolDrawingName(strFileName)
                XLibrariesData.Dispose()
                XLibrariesData = Nothing

                Dim XComponentData As New ComponentData("", Nothing)
                XComponentData.DeleteModelCodeSymbolLink(strFileName, mvarCurrentLibraryID)
                XComponentData.Dispose()
                XComponentData = Nothing

                'if the symbol also exists in the parent library,
                'the physical file is kept and only the symbol name is deleted from the current library
                If ParentLibraryDrawingNames Is Nothing = False Then
                    ' Files are deleted only when a parent drawing-name list exists and does not
                    ' contain this drawing. A drawing that is also in the parent library keeps its
                    ' files.
                    If ParentLibraryDrawingNames.Contains(strFileName) = False Then
                        Try
                            If File.Exists(strDrawingPath) = True Then
                                File.Delete(strDrawingPath)
                            End If

                            ' Same replacement one step further: Lib\vss\Valve.vss becomes
                            ' Lib\dwg\Valve.dwg.
                            strDrawingPath = System.Text.RegularExpressions.Regex.Replace(strDrawingPath, "vss(\\[^\\]*\.)vss$", "dwg$1dwg")

                            If File.Exists(strDrawingPath) = True Then
                                File.Delete(strDrawingPath)
                            End If
                            ' The gif is deleted without an existence check. An exception from any
                            ' of the three deletes is shown in a message box.
                            File.Delete(oPath)

                        Catch ex As Exception
                            MsgBox(ex.Message, MsgBoxStyle.OkOnly, FindForm().Text)
                        End Try

                    End If
                End If

                ListViewHyDwExplorer.Items.Remove(oListViewItem)

            End If
        End If
    End Sub

    ''' <summary>
    ''' Opens the symbol properties dialog modally for the selected symbol, keyed by its bare file
    ''' name, the library database and the current library ID. The dialog is disposed when it
    ''' closes.
    ''' </summary>
    Private Sub EditPropertiesToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles tsmEditSymbolProperties.Click
        Dim oListViewItem As ListViewItem = Nothing
        If ListViewHyDwExplorer.SelectedItems.Count > 0 Then
            oListViewItem = ListViewHyDwExplorer.SelectedItems(0)

            Dim strDatabasePath As String = MExplorer.GetDataBasePathByLibraryName(mvarCurrentLibraryName)

            Dim strFileName As String = MExplorer.oUtility.GetFileName(oListViewItem.Tag)
            strFileName = MExplorer.oUtility.GetFileNameWithOutExt(strFileName)
            EditSymbolProperties.SetResourceManager(oResManager)
            Dim frmEditSymbolProperties As New EditSymbolProperties(strFileName, strDatabasePath, mvarCurrentLibraryID, mvarIsSubSystem)
            frmEditSymbolProperties.ShowDialog()
            frmEditSymbolProperties.Dispose()
        End If
    End Sub

    Private Sub tsbAddNewSymbol_ButtonClick(ByVal sender As Object, ByVal e As EventArgs) Handles tsmAddNewSymbol.Click, tsbAddNewSymbol.ButtonClick
        If TreeViewHyDwExplorer.SelectedNode Is Nothing = True Then
            MsgBox(oResManager.GetString("SelectFolderToAddSymbol"), MsgBoxStyle.OkOnly, Me.ParentForm.Text)
            Exit Sub

        End If

    End Sub
    Private Sub tsbBuildNewSymbol_Click(sender As Object, e As EventArgs) Handles tsmBuildNewSymbol.Click, tsbBuildNewSymbol.Click

    End Sub
    ''' <summary>
    ''' Same as the menu command above, except in sub-system mode. There the database path is the
    ''' sub-system data folder plus MenuData plus the file name returned by
    ''' GetDatabaseNamebyLibraryName.
    ''' </summary>
    Private Sub tsbEditSymbolProp_ButtonClick(sender As Object, e As EventArgs) Handles tsmEditSymbol.Click

        Dim oListViewItem As ListViewItem = Nothing
        If ListViewHyDwExplorer.SelectedItems.Count > 0 Then
            oListViewItem = ListViewHyDwExplorer.SelectedItems(0)
            Dim strDatabasePath As String
            Dim oDatabaseFileName As String
            If mvarIsSubSystem = True Then
                oDatabaseFileName = MExplorer.GetDatabaseNamebyLibraryName(mvarCurrentLibraryName, strDatabasePath, oDatabaseFileName)
                strDatabasePath = MExplorer.oUtility.SubSystemDataPath & "\MenuData\" & oDatabaseFileName
            Else
                strDatabasePath = MExplorer.GetDataBasePathByLibraryName(mvarCurrentLibraryName)
            End If

            Dim strFileName As String = MExplorer.oUtility.GetFileName(oListViewItem.Tag)
            strFileName = MExplorer.oUtility.GetFileNameWithOutExt(strFileName)
            EditSymbolProperties.SetResourceManager(oResManager)
            Dim frmEditSymbolProperties As New EditSymbolProperties(strFileName, strDatabasePath, mvarCurrentLibraryID, mvarIsSubSystem)
            frmEditSymbolProperties.ShowDialog()
            frmEditSymbolProperties.Dispose()
        End If

    End Sub

    ''' <summary>
    ''' A drop carries either a symbol list item or a folder node, and the target folder is the node
    ''' under the drop point. A symbol drop stores the new folder in the database and removes the
    ''' item from the list. Any exception in the handler is shown with its full text.
    ''' </summary>
    Private Sub TreeViewHyDwExplorer_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles TreeViewHyDwExplorer.DragDrop
        Try
            Dim strLibraryPath As String = String.Empty
            Dim strDatabasePath As String = String.Empty
            Dim oListViewItem As ListViewItem = CType(e.Data.GetData(GetType(System.Windows.Forms.ListViewItem)), ListViewItem)
            Dim oTreeNode As TreeNode = CType(e.Data.GetData(GetType(System.Windows.Forms.TreeNode)), TreeNode)

            Dim p As New Point(e.X, e.Y)
            ' Drag coordinates are in screen space and must be converted to tree client
            ' coordinates before GetNodeAt.
            Dim targetPoint As System.Drawing.Point = TreeViewHyDwExplorer.PointToClient(p)
            Dim targetNode As TreeNode = TreeViewHyDwExplorer.GetNodeAt(targetPoint)
            Dim strFolderID As String = targetNode.Tag
            Dim oCSymbolList = New CSymbolList
            Dim strDrawingPath As String = String.Empty
            Dim oFileName As String
            MExplorer.GetDatabaseNamebyLibraryName(mvarCurrentLibraryName, strLibraryPath, strDatabasePath)
            Dim XLibrariesData As New LibrariesData(strDatabasePath, String.Empty, Nothing)
            If oListViewItem Is Nothing = False Then

                oFileName = MExplorer.oUtility.GetFileName(oListViewItem.Tag)
                oFileName = MExplorer.oUtility.GetFileNameWithOutExt(oFileName)
                XLibrariesData.UpdateSymbolFolder(oFileName, strFolderID)
                ListViewHyDwExplorer.Items.Remove(oListViewItem)
                System.Threading.Thread.Sleep(100)
            ElseIf oTreeNode Is Nothing = False Then

                ' Dropping a folder on itself does nothing.
                If strFolderID <> oTreeNode.Tag Then
                    If MsgBox(oResManager.GetString("AreYouSureYouWantToMoveThe") & " " & oTreeNode.Text & " " & oResManager.GetString("Folder"), MsgBoxStyle.YesNo, DIALOUGEMESSAGE) = MsgBoxResult.Yes Then

                        ' A root-level target has no ancestors to check, so the move proceeds
                        ' directly.
                        If targetNode.Parent Is Nothing = True Then
                            ' A node must be detached from its current collection before it can be
                            ' added to another.
                            oTreeNode.Remove()
                            targetNode.Nodes.Add(oTreeNode)
                            ' The first argument is the new parent folder ID, the second the moved
                            ' folder's ID.
                            XLibrariesData.ChangeParentFolder(strFolderID, oTreeNode.Tag)
                        Else
                            ' The move is refused when the dragged folder is the target's parent
                            ' or any folder above it. Tags are trimmed before the comparison.
                            Dim oAncestor As TreeNode = targetNode.Parent
                            ' Example: when dragging A onto A\B\C, the walk visits B and then A,
                            ' finds a match, and refuses the move. For an unrelated target the
                            ' walk reaches Nothing and the move is allowed.
                            Do Until oAncestor Is Nothing OrElse oAncestor.Tag.ToString.Trim = oTreeNode.Tag.ToString.Trim
                                oAncestor = oAncestor.Parent
                            Loop
                            If oAncestor Is Nothing Then
                                oTreeNode.Remove()
                                targetNode.Nodes.Add(oTreeNode)
                                XLibrariesData.ChangeParentFolder(strFolderID, oTreeNode.Tag)
                            Else
                                MsgBox(oResManager.GetString("ParentFolderCanNotMoveToItsOwnChildFolder"), MsgBoxStyle.Information, DIALOUGEMESSAGE)
                                XLibrariesData.Dispose()
                                XLibrariesData = Nothing
                                ' The early exit skips the disposal below, so disposal and the
                                ' highlight reset are done here.
                                DragSelectedNode.ImageIndex = 0
                                Exit Sub
                            End If
                        End If
                    End If
                End If
            End If

            XLibrariesData.Dispose()
            XLibrariesData = Nothing
        Catch ex As Exception
            MsgBox(ex.ToString)

        End Try

    End Sub
    Private Sub TreeViewHyDwExplorer_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles TreeViewHyDwExplorer.DragEnter
        ' Every drag over the tree is offered as a move, whatever data it carries.
        e.Effect = DragDropEffects.Move
    End Sub
    Private Sub TreeViewHyDwExplorer_DragLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TreeViewHyDwExplorer.DragLeave
        ' Restores the default image of the last node hovered during the drag.
        DragSelectedNode.ImageIndex = 0
    End Sub
    Private Sub TreeViewHyDwExplorer_DragOver(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles TreeViewHyDwExplorer.DragOver
        Dim p As New Point(e.X, e.Y)
        Dim targetPoint As System.Drawing.Point = TreeViewHyDwExplorer.PointToClient(p)
        Dim targetNode As TreeNode = TreeViewHyDwExplorer.GetNodeAt(targetPoint)
        TreeViewHyDwExplorer.SelectedNode = targetNode ' Selects the node to let the user see where the drop will take place
        ' The node is remembered so that DragLeave and a refused move can reset its image.
        DragSelectedNode = targetNode
        NodeSelectedProgramatcally = True
    End Sub

End Class
