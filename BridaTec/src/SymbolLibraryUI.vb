' Drives a user control for browsing symbol libraries: a folder tree for the chosen library, a
' list of the symbols in the selected folder, and a grid of model records linked to the clicked
' symbol. Setting SelectedLibrary is the central step. It resolves the library's ID, parent and
' children, switches which toolbar and menu commands are visible, and rebuilds the tree. Selecting
' a tree node loads that folder's symbols into the list through a data layer that is created on
' first use. Clicking a list item fills the linked-model grid, and dragging items within the list
' writes their new order back to the library database. The flag NodeSelectedProgramatcally is
' shared between list clicks and the tree's AfterSelect handler, so a selection made in code does
' not reload the list.
Imports VB = Microsoft.VisualBasic
Imports Microsoft.VisualBasic.FileIO
Imports Microsoft.VisualBasic.FileIO.FileSystem
Imports System
Imports System.Resources
Imports System.ComponentModel
Imports System.io
Imports System.Drawing
Imports System.Drawing.Imaging
Imports System.ComponentModel.TypeConverter
Imports System.Runtime.InteropServices

Partial Public Class SymbolLibraryUI
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Menu and toolbar commands whose visibility SelectedLibrary switches, depending on whether
    ''' the library has a parent.
    ''' </summary>
    Friend WithEvents tsmImportSymbol As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsbImportSymbol As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsbMoveUp As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbMoveDown As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsImportSymbol As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbEditSymbolProp As System.Windows.Forms.ToolStripButton

    ''' <summary>
    ''' Reads mvarIsSubSystem, so IsSubSystem must be set before this is called. An ordinary view
    ''' fills the library combo box, while a subsystem view only sets its text to SubSystems. The
    ''' calendar is capped at today, so no future date can be picked.
    ''' </summary>
    Public Sub ShowTreview()
        MonthCalendar1.MaxDate = Today
        If Not mvarIsSubSystem Then
            PopulateLibraryDropDown() ' Populate Libraries
        Else
            cmboLibrary.Text = "SubSystems"
        End If

    End Sub
    ''' <summary>
    ''' True collapses the linked-model panel. False leaves the panel as it is, and the stored flag
    ''' decides whether later list clicks fill and reopen that panel.
    ''' </summary>
    Public WriteOnly Property EditSymbolsOnly() As Boolean
        Set(ByVal Value As Boolean)
            If Value = True Then
                SplitContainerListView.Panel2Collapsed = True
            End If

            mvarEditSymbolOnly = Value

        End Set
    End Property
    ''' <summary>
    ''' Write-only; both ShowTreview and SelectedLibrary branch on it, so set it before using
    ''' either.
    ''' </summary>
    Public WriteOnly Property IsSubSystem() As Boolean
        Set(ByVal Value As Boolean)
            mvarIsSubSystem = Value
        End Set
    End Property

    ' Populateing Symbols
    Public Property SelectedLibrary() As String
        Get
            Return mvarCurrentLibraryName
        End Get
        Set(ByVal value As String)
            ' Nothing becomes an empty string so the later Trim calls have a value to work on.
            If value = Nothing Then
                value = String.Empty
            End If

            mvarCurrentLibraryName = value
            ' One short-lived data object resolves the ID, parent ID, parent name and child names,
            ' and is disposed right after. A parent ID of 0 marks a top-level library.
            Dim odgen As New HyDrawDataManger.HyDrawGenData("")
            mvarCurrentLibraryID = odgen.GetLibraryID(mvarCurrentLibraryName)
            mvarParentLibraryID = odgen.GetParentLibraryID(mvarCurrentLibraryID)
            mvarParentLibraryName = odgen.GetLibraryName(mvarParentLibraryID)
            ChildLibrarygNames = odgen.GetChildLibraryNames(mvarCurrentLibraryID)
            odgen.Dispose()
            odgen = Nothing

            ' Ordinary library view. A top-level library gets the authoring and edit-properties
            ' commands, while a child library hides them and shows the import commands instead.
            If Not mvarIsSubSystem Then
                If mvarParentLibraryID = 0 Then
                    tsmImportSymbol.Visible = False
                    tsbImportSymbol.Visible = False
                    tsmAddNewSymbol.Visible = True
                    tsbAddNewSymbol.Visible = True

                    tsmBuildNewSymbol.Visible = True
                    tsbBuildNewSymbol.Visible = True

                    tsmConfigureAddDCValeSymbol.Visible = True
                    tsbConfigureDCValve.Visible = True
                    AddVisioSymbolToolStripMenuItem1.Visible = True

                    tsImportSymbol.Visible = False
                    tsbEditSymbolProp.Visible = True
                    tsmEditSymbolProperties.Visible = True

                    ToolStripSeparator4.Visible = True
                    ToolStripSeparator2.Visible = True
                Else
                    tsImportSymbol.Visible = True
                    tsmImportSymbol.Visible = True
                    tsbImportSymbol.Visible = True

                    tsbAddNewSymbol.Visible = False
                    tsmAddNewSymbol.Visible = False

                    tsmBuildNewSymbol.Visible = False
                    tsbBuildNewSymbol.Visible = False

                    tsmConfigureAddDCValeSymbol.Visible = False
                    tsbConfigureDCValve.Visible = False

                    AddVisioSymbolToolStripMenuItem1.Visible = False

                    tsbEditSymbolProp.Visible = False
                    tsmEditSymbolProperties.Visible = False

                    ToolStripSeparator4.Visible = False
                    ToolStripSeparator2.Visible = False
                End If
                cmboLibrary.Text = value
                ' IsVISIOVersion then overrides the add, build and configure menu entries set
                ' above, whatever the parent check decided. tsbBuildNewSymbol and
                ' tsbConfigureDCValve keep the state that the parent check gave them.
                If IsVISIOVersion Then
                    tsbAddNewSymbol.Visible = True
                    tsmAddNewSymbol.Visible = True

                    tsmBuildNewSymbol.Visible = True
                    AddVisioSymbolToolStripMenuItem1.Visible = True

                    tsmConfigureAddDCValeSymbol.Visible = True
                Else
                    tsbAddNewSymbol.Visible = False
                    tsmAddNewSymbol.Visible = False

                    tsmBuildNewSymbol.Visible = False
                    AddVisioSymbolToolStripMenuItem1.Visible = False

                    tsmConfigureAddDCValeSymbol.Visible = False

                End If

                ' A blank name leaves the tree as it was; otherwise the list is cleared and the
                ' tree is rebuilt for the new library.
                If mvarCurrentLibraryName.Trim <> String.Empty Then
                    'getting Tree view
                    ListViewHyDwExplorer.Items.Clear()
                    MExplorer.PopulateDefaultTreeView(TreeViewHyDwExplorer, mvarCurrentLibraryName)
                End If
                ' With no folder selected, the delete and rename folder buttons stay disabled
                ' until AfterSelect enables them again.
                TreeViewHyDwExplorer.SelectedNode = Nothing

                tsbDeleteFolder.Enabled = False
                tsbRenameFolder.Enabled = False

                ' Caches the parent library's symbol names. GetSymbolDrawingNames returns Nothing
                ' when the parent name is empty.
                ParentLibraryDrawingNames = GetSymbolDrawingNames(mvarParentLibraryName)

            Else
                ' Subsystem view: of the add and import commands, only tsbImportSymbol stays
                ' visible. An empty library name falls back to SubSystems before the tree is
                ' built.
                tsImportSymbol.Visible = False
                tsmImportSymbol.Visible = False
                tsbImportSymbol.Visible = True

                tsbAddNewSymbol.Visible = False
                tsmAddNewSymbol.Visible = False

                tsmBuildNewSymbol.Visible = False
                tsbBuildNewSymbol.Visible = False

                tsmConfigureAddDCValeSymbol.Visible = False
                tsbConfigureDCValve.Visible = False

                AddVisioSymbolToolStripMenuItem1.Visible = False

                If mvarCurrentLibraryName.Trim = "" Then
                    mvarCurrentLibraryName = "SubSystems"
                End If
                ListViewHyDwExplorer.Items.Clear()
                MExplorer.PopulateDefaultTreeView(TreeViewHyDwExplorer, mvarCurrentLibraryName)
            End If

        End Set
    End Property

    ''' <summary>
    ''' Lists only libraries that are not subsystems, then selects the stored default. If
    ''' ReadDefaultLibrary fails, the error is ignored and the first listed library is shown
    ''' instead.
    ''' </summary>
    Private Sub PopulateLibraryDropDown()
        cmboLibrary.Items.Clear()
        For LibraryIndex As Integer = 0 To myLibrary.GetCount - 1
            If myLibrary.IsSubSystem(LibraryIndex) = False Then
                cmboLibrary.Items.Add(myLibrary.GetLibraryName(LibraryIndex))
            End If
        Next
        Try
            cmboLibrary.Text = ReadDefaultLibrary()
        Catch ex As Exception

        End Try
        If cmboLibrary.Text = "" Then
            cmboLibrary.Text = cmboLibrary.Items(0)
        End If
    End Sub

    ''' <summary>
    ''' Tree-view message and extended-style flag that UpdateExtendedStyles sends through
    ''' SendMessageA.
    ''' </summary>
    Private Const TVM_SETEXTENDEDSTYLE As Integer = &H112C
    Private Const TVS_EX_DOUBLEBUFFER As Integer = &H4

    <DllImport("user32.dll")>
    Private Shared Function SendMessageA(ByVal hWnd As IntPtr, ByVal Msg As Integer, ByVal wParam As IntPtr, ByVal lParam As IntPtr) As IntPtr
    End Function

    ''' <summary>
    ''' Turns on tree double buffering only when this control has DoubleBuffered set. The wParam
    ''' argument is the mask of styles to change and lParam holds their new values, so when the flag
    ''' is off no message is sent.
    ''' </summary>
    Private Sub UpdateExtendedStyles()
        Dim exStyles As Integer = 0

        If Me.DoubleBuffered = True Then
            exStyles = exStyles Or TVS_EX_DOUBLEBUFFER
        End If

        If (exStyles <> 0) Then
            SendMessageA(Me.TreeViewHyDwExplorer.Handle, TVM_SETEXTENDEDSTYLE, CType(TVS_EX_DOUBLEBUFFER, IntPtr), CType(exStyles, IntPtr))
        End If
    End Sub

    ''' <summary>
    ''' Sends the style message once the control has a window handle, since a window message needs
    ''' one.
    ''' </summary>
    Protected Overrides Sub OnHandleCreated(ByVal e As EventArgs)
        MyBase.OnHandleCreated(e)
        UpdateExtendedStyles()
    End Sub

    ''' <summary>
    ''' Opens each child library's database in turn and returns True at the first one containing
    ''' DrawingName. Children whose database file is missing are skipped. ChildLibrarygNames comes
    ''' from the latest SelectedLibrary assignment.
    ''' </summary>
    Public Function SymbolUsedInChildLibraries(ByVal DrawingName As String) As Boolean
        Dim mDataBasePath As String = String.Empty
        Dim DataLibrary As String = String.Empty
        For Each ChildLib As String In ChildLibrarygNames
            MExplorer.GetDatabaseNamebyLibraryName(ChildLib, DataLibrary, mDataBasePath)
            If System.IO.File.Exists(mDataBasePath) = True Then
                Dim lData As New HyDrawDataManger.LibrariesData(mDataBasePath)
                Dim SymbolExist = lData.IsSymbolExist(DrawingName)
                lData.Dispose()
                lData = Nothing
                If SymbolExist Then
                    Return True
                End If
            End If

        Next
        Return False

    End Function
    ''' <summary>
    ''' Parent library's symbol names, refreshed each time SelectedLibrary is set in an ordinary
    ''' library view.
    ''' </summary>
    Dim ParentLibraryDrawingNames As Microsoft.VisualBasic.Collection
    ''' <summary>
    ''' Keeps the named library's database open only long enough to read its symbol names; an empty
    ''' name returns Nothing without opening anything.
    ''' </summary>
    Private Function GetSymbolDrawingNames(ByVal LibraryName As String) As Microsoft.VisualBasic.Collection
        Dim ldata As HyDrawDataManger.LibrariesData
        If LibraryName = String.Empty Then
            Return Nothing
        End If

        Dim mDataBasePath As String = String.Empty
        Dim mDataLibrary As String = String.Empty
        MExplorer.GetDatabaseNamebyLibraryName(LibraryName, mDataLibrary, mDataBasePath)


        ldata = New HyDrawDataManger.LibrariesData(mDataBasePath)
        Dim out = ldata.GetSymbolsNames()
        ldata.Dispose()
        ldata = Nothing
        Return out
    End Function
    ''' <summary>
    ''' Appends a timestamped line to a fixed log file. Any I/O error is swallowed, so logging never
    ''' interrupts the caller.
    ''' </summary>
    Public Shared Sub Log(ByVal str As String)
        Try
            Dim logPath As String = "C:\VEST\Env.txt"
            Using logFile As New StreamWriter(logPath, True)
                ' WriteLine followed by vbNewLine leaves an empty line after each entry.
                logFile.WriteLine(Now & ":" & str & vbNewLine)
                logFile.Close()
            End Using
        Catch ex As Exception
        End Try

    End Sub
    ''' <summary>
    ''' oDataLayer is created only when it is Nothing, using whichever library is current at that
    ''' moment.
    ''' </summary>
    Public Sub ViewPageDetails(ByVal NodeID As Integer)
        If oDataLayer Is Nothing Then
            SelectDatabase()
        End If

        Dim dtSymbolsList As DataTable = oDataLayer.GetSymbolListForNodeID(NodeID)
        ' Marks the list as a folder view, so list clicks do not search the tree for the symbol's
        ' folder. An empty result leaves the list untouched.
        SearchedSymbolsViews = False
        If dtSymbolsList.Rows.Count > 0 Then
            ShowSymbols(dtSymbolsList)
        End If
    End Sub
    ''' <summary>
    ''' For SubSystems, the path is rebuilt from the subsystem data folder, the MenuData folder and
    ''' the file name returned by GetDatabaseNamebyLibraryName. Any other library uses the
    ''' mDataBasePath that call leaves behind.
    ''' </summary>
    Private Sub SelectDatabase()
        Dim mDataBasePath As String = String.Empty
        Dim mDataLibrary As String = String.Empty

        Dim DatabaseFileName As String = MExplorer.GetDatabaseNamebyLibraryName(mvarCurrentLibraryName, mDataLibrary, mDataBasePath)
        If mvarCurrentLibraryName = "SubSystems" Then
            Dim oUtility As New HyDrawLibraryManager_Utility.CUtility
            Dim SubSystem_DataPath As String = oUtility.SubSystemDataPath
            oUtility = Nothing
            mDataBasePath = SubSystem_DataPath & "\MenuData\" & DatabaseFileName

        End If

        oDataLayer = New HyDrawDataManger.LibrariesData(mDataBasePath)
    End Sub
    ''' <summary>
    ''' Copies DrawingName, Path and DisplayOrder from each row into a CSymbolList at consecutive
    ''' indexes from 0, then has MExplorer fill the list view from it. A missing or unconvertible
    ''' cell becomes an empty string or 0 instead of aborting the load. A limit of 0 means all rows;
    ''' for example, 5 rows with a limit of 3 fill indexes 0 to 2.
    ''' </summary>
    Private Sub ShowSymbols(ByVal SymbolsDataTable As DataTable, Optional ByVal numberofSymbolsToShow As Integer = 0)
        Dim NumInsertItems As Integer = -1
        Dim LC As Integer
        Dim tmpCSymbolList As New CSymbolList
        Dim DrawingName As String
        Dim DrawingFNO As String = String.Empty
        Dim Path As String
        Dim DisplayedOrder As Integer

        If numberofSymbolsToShow = 0 Then
            numberofSymbolsToShow = SymbolsDataTable.Rows.Count
        End If
        If SymbolsDataTable.Rows.Count > 0 Then

            For LC = 0 To numberofSymbolsToShow - 1

                Try
                    DrawingName = SymbolsDataTable.Rows(LC)("DrawingName")
                Catch ex As Exception
                    DrawingName = ""
                End Try

                Try
                    Path = SymbolsDataTable.Rows(LC)("Path")
                Catch ex As Exception
                    Path = ""
                End Try

                Try
                    DisplayedOrder = SymbolsDataTable.Rows(LC)("DisplayOrder")
                Catch ex As Exception
                    DisplayedOrder = 0
                End Try

                NumInsertItems = NumInsertItems + 1
                tmpCSymbolList.DrawingName(NumInsertItems) = DrawingName
                tmpCSymbolList.DrawingPath(NumInsertItems) = Path
                tmpCSymbolList.DisplayOrder(NumInsertItems) = DisplayedOrder
            Next

            'Show Symbols in the ListView
            MExplorer.PopulateLVWithModelCode(tmpCSymbolList, ListViewHyDwExplorer, mvarCurrentLibraryName, False)
            ' The add-symbol button is shown only when IsVISIOVersion is set. Delete stays
            ' disabled until a symbol is clicked.
            If IsVISIOVersion Then
                tsbAddNewSymbol.Visible = True
            Else
                tsbAddNewSymbol.Visible = False
            End If
            tsbAddNewSymbol.Enabled = True
            tsbDeleteSymbol.Enabled = False
        Else
            ListViewHyDwExplorer.Items.Clear()
        End If

    End Sub


    ''' <summary>
    ''' Move up and move down depend on the node's siblings: a first child cannot move up, and a
    ''' last child cannot move down.
    ''' </summary>
    Private Sub TreeViewHyDwExplorer_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles TreeViewHyDwExplorer.AfterSelect
        If e.Node Is Nothing Then
            tsbMoveDown.Enabled = False
            tsbMoveUp.Enabled = False
        Else
            If e.Node.PrevNode Is Nothing Then
                tsbMoveUp.Enabled = False

            Else
                tsbMoveUp.Enabled = True
            End If
            If e.Node.NextNode Is Nothing Then
                tsbMoveDown.Enabled = False
            Else
                tsbMoveDown.Enabled = True
            End If

            ' A selection made in code from a list click must not clear and reload the list, so
            ' the handler stops after updating the move buttons.
            If NodeSelectedProgramatcally = True Then
                Exit Sub
            End If
            ' Node tags hold the numeric folder ID, which is also passed on to ViewPageDetails.
            mvarTreeNodeID = Integer.Parse(e.Node.Tag)
            ListViewHyDwExplorer.Items.Clear()
            dgvLinkedModels.DataSource = Nothing
            dgvLinkedModels.Tag = ""

            tsbDeleteFolder.Enabled = True
            tsbRenameFolder.Enabled = True
            lblResultStatus.Visible = False

            ' Loading errors are shown under the parent form's title instead of leaving the event
            ' handler.
            Try
                ViewPageDetails(e.Node.Tag)

            Catch ex As Exception
                MessageBox.Show(ex.Message, Me.ParentForm.Text)
            End Try

        End If
    End Sub
    Private Sub TreeViewHyDwExplorer_BeforeSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewCancelEventArgs) Handles TreeViewHyDwExplorer.BeforeSelect
    End Sub

    ''' <summary>
    ''' Copies the symbol's bare name to the clipboard, finds its folder in the tree when the list
    ''' holds search results, and reloads linked models only when a different symbol is clicked.
    ''' </summary>
    Private Sub ListViewHyDwExplorer_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListViewHyDwExplorer.Click
        'Show Tooltip and load linked Model if any
        Dim mSelectedItem As ListViewItem
        ' With nothing selected, SelectedItems(0) throws and the item is treated as Nothing.
        Try

            mSelectedItem = ListViewHyDwExplorer.SelectedItems(0)

        Catch ex As Exception
            AddVisioSymbolToolStripMenuItem1.Enabled = False
            mSelectedItem = Nothing
        End Try

        If mSelectedItem Is Nothing Then
        Else

            ' Item tags hold the symbol's image path. Replacing gif with vss gives the companion
            ' file, e.g. C:\Lib\Pump.gif becomes C:\Lib\Pump.vss. AddVisioSymbolToolStripMenuItem1
            ' is enabled only when that file does not exist yet.
            Dim VisioFullPath As String = mSelectedItem.Tag.ToString
            VisioFullPath = VisioFullPath.Replace("gif", "vss")
            If IO.File.Exists(VisioFullPath) = False Then
                AddVisioSymbolToolStripMenuItem1.Enabled = True
            Else
                AddVisioSymbolToolStripMenuItem1.Enabled = False

            End If


            Dim FileName As String = String.Empty
            ' The name without folder or extension (Pump from ...\Pump.gif) is the key for the
            ' clipboard, the node lookup and the grid tag.
            FileName = MExplorer.oUtility.GetFileName(mSelectedItem.Tag)
            FileName = MExplorer.oUtility.GetFileNameWithOutExt(FileName)
            Clipboard.SetText(FileName)


            Dim mDataBasePath As String = String.Empty
            Dim DataLibrary As String = String.Empty
            MExplorer.GetDatabaseNamebyLibraryName(mvarCurrentLibraryName, DataLibrary, mDataBasePath)
            ' In a search view the list spans several folders, so the symbol's node ID is looked
            ' up and that node is selected in the tree. Each top-level node is compared directly
            ' and its subtree is searched through SelectNodeByTag.
            If SearchedSymbolsViews Then
                Dim ldata As New HyDrawDataManger.LibrariesData(mDataBasePath)
                Dim SelectedSymbolNodeID = ldata.GetSymbolNodeID(FileName)
                ldata.Dispose()
                ldata = Nothing
                For Each mNode As TreeNode In TreeViewHyDwExplorer.Nodes
                    If mNode.Tag = SelectedSymbolNodeID Then
                        NodeSelectedProgramatcally = True

                        If TreeViewHyDwExplorer.SelectedNode Is Nothing Then
                            mNode.TreeView.SelectedNode = mNode
                        Else
                            If TreeViewHyDwExplorer.SelectedNode.Equals(mNode) = False Then
                                mNode.TreeView.SelectedNode = mNode
                            End If
                        End If

                        Exit For
                    Else
                        SelectNodeByTag(mNode, SelectedSymbolNodeID)
                    End If
                Next
            End If
            ' dgvLinkedModels.Tag remembers which symbol the grid shows, so repeated clicks on the
            ' same item skip the reload.
            If dgvLinkedModels.Tag = FileName Then

            Else
                dgvLinkedModels.DataSource = Nothing
                dgvLinkedModels.Tag = ""
                dgvLinkedModels.Refresh()

                lblResultStatus.Visible = False

                dgvLinkedModels.Tag = FileName

                If mvarEditSymbolOnly = False Then
                    PopulateLinkedModelsData(mSelectedItem.Tag)
                    SplitContainerListView.Panel2Collapsed = False
                End If
                tsbEditSymbolProp.Enabled = True
                tsbDeleteSymbol.Enabled = True
                ' Copy-all and paste-all links exclude each other: when copied link data is on the
                ' clipboard, only paste is offered.
                If Clipboard.ContainsData("CopieData") Then
                    tsmCopyAllLink.Enabled = False
                    tsmPastAllLink.Enabled = True
                Else
                    tsmPastAllLink.Enabled = False
                    tsmCopyAllLink.Enabled = True
                End If
            End If


        End If


    End Sub
    ''' <summary>
    ''' Depth-first search below node for a Tag match, which it selects unless it is already
    ''' selected. NodeSelectedProgramatcally is set first, so AfterSelect skips the list reload.
    ''' </summary>
    Private Function SelectNodeByTag(ByVal node As TreeNode, ByVal Tag As String) As Boolean
        If node.Tag = Tag Then
            NodeSelectedProgramatcally = True

            If TreeViewHyDwExplorer.SelectedNode Is Nothing Then
                node.TreeView.SelectedNode = node
            Else
                If TreeViewHyDwExplorer.SelectedNode.Equals(node) = False Then
                    node.TreeView.SelectedNode = node
                End If
            End If
            Return True
        Else
            If node.Nodes.Count > 0 Then
                For Each anode As TreeNode In node.Nodes
                    SelectNodeByTag(anode, Tag)
                Next

            End If

        End If

    End Function
    ''' <summary>
    ''' Fills the grid with model records linked to the symbol named in the tag. A child library
    ''' looks up links under its parent's ID, so it shows the parent's links.
    ''' mvarUpdatingLinkedModelList is True while the grid is rebound.
    ''' </summary>
    Public Sub PopulateLinkedModelsData(ByVal ListViewItemTag As String)
        lblResultStatus.Visible = False
        mvarUpdatingLinkedModelList = True
        Dim FileName As String = MExplorer.oUtility.GetFileName(ListViewItemTag)
        FileName = MExplorer.oUtility.GetFileNameWithOutExt(FileName)
        Dim LibraryID As Integer = mvarCurrentLibraryID

        If mvarParentLibraryID > 0 Then
            LibraryID = mvarParentLibraryID
        End If


        Dim oComponentData As New HyDrawDataManger.ComponentData("")
        dgvLinkedModels.Tag = FileName
        Dim dt As DataTable = oComponentData.GetModelDataLinkedToSymbol(FileName, LibraryID)
        oComponentData.Dispose()
        oComponentData = Nothing
        If dt Is Nothing = False Then
            If dt.Rows.Count > 0 Then

                ' The ID column is dropped and ModelCode is renamed before binding, so the later
                ' column lookup must use the new name, Model Code.
                dt.Columns.Remove(dt.Columns("ModelCodeID"))
                dt.Columns("ModelCode").ColumnName = "Model Code"
                dgvLinkedModels.DataSource = Nothing
                dgvLinkedModels.DataSource = dt
                dgvLinkedModels.Sort(dgvLinkedModels.Columns(0), System.ComponentModel.ListSortDirection.Ascending)
                ' The last column takes the leftover width but never shrinks below 100 pixels.
                dgvLinkedModels.Columns(dgvLinkedModels.ColumnCount - 1).MinimumWidth = 100
                dgvLinkedModels.Columns(dgvLinkedModels.ColumnCount - 1).AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill

                dgvLinkedModels.Columns("Model Code").Width = 130

                ' Binding can leave a row selected, so it is deselected and delete-link is
                ' disabled until the user picks a row.
                If dgvLinkedModels.SelectedRows.Count > 0 Then
                    dgvLinkedModels.SelectedRows(0).Selected = False
                    tsbDeleteLink.Enabled = False
                End If
            Else
                ' An empty table is still bound so the grid shows its column headers, with the
                ' no-result label visible.
                lblResultStatus.Visible = True
                dgvLinkedModels.DataSource = Nothing
                dgvLinkedModels.DataSource = dt
            End If
        End If
        mvarUpdatingLinkedModelList = False
    End Sub
    ''' <summary>
    ''' Rebuilds the tree for the current library only while the linked-model panel is collapsed.
    ''' </summary>
    Private Sub comboLibrary_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

        If SplitContainerListView.Panel2Collapsed = True Then
            MExplorer.PopulateDefaultTreeView(TreeViewHyDwExplorer, mvarCurrentLibraryName)
        End If

    End Sub

    'Drag and drop listview items
    Private Sub ListViewHyDwExplorer_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles ListViewHyDwExplorer.DragDrop
        ' Check that there are listviewitems to paste
        Dim InsertAt As Integer = ListViewHyDwExplorer.InsertionMark.Index
        ' An index of -1 means the pointer was over no item, so nothing moves.
        If InsertAt = -1 Then
            Exit Sub
        End If

        ' Get the index of the item the mouse is below
        If ListViewHyDwExplorer.InsertionMark.AppearsAfterItem Then
            ' When the mark sits after the item, insertion moves one place on: a drop on the right
            ' half of item 2 inserts at 3.
            InsertAt = InsertAt + 1
        End If

        ' Insert the dragged item
        Dim insertitem = CType(e.Data.GetData(GetType(ListViewItem)), ListViewItem)
        ' The clone goes in before the original is removed. Moving item 0 after item 2 inserts the
        ' clone at 3, then the removal shifts it to 2.
        ListViewHyDwExplorer.Items.Insert(InsertAt, CType(insertitem.Clone, ListViewItem))
        ListViewHyDwExplorer.Items.Remove(insertitem)

        ' Saves the new order as soon as the drop is done.
        UpdateDispalyOrder()
    End Sub
    ''' <summary>
    ''' Writes each item's list position as its display order, keyed by the file name up to its
    ''' first dot. For example, C:\Lib\Pump.gif at position 4 stores 4 for Pump.
    ''' </summary>
    Private Sub UpdateDispalyOrder()

        Dim mDataBasePath As String = String.Empty
        Dim DataLibrary As String = String.Empty
        MExplorer.GetDatabaseNamebyLibraryName(mvarCurrentLibraryName, DataLibrary, mDataBasePath)
        Dim ldata = New HyDrawDataManger.LibrariesData(mDataBasePath)

        Dim SymbolPath As String
        Dim FileName As String
        For i = 0 To ListViewHyDwExplorer.Items.Count - 1
            SymbolPath = ListViewHyDwExplorer.Items(i).Tag

            Dim tmpSplit As String() = SymbolPath.Split("\")
            FileName = tmpSplit(tmpSplit.Length - 1)
            tmpSplit = FileName.Split(".")
            FileName = tmpSplit(0)
            ldata.UpdateDisplayOrder(i, FileName)
        Next
        ldata.Dispose()
        ldata = Nothing

    End Sub
    Private Sub ListViewHyDwExplorer_DragEnter(sender As Object, e As System.Windows.Forms.DragEventArgs) Handles ListViewHyDwExplorer.DragEnter
        ' Only ListViewItem data is accepted, so anything else dragged onto the list shows no drop
        ' effect.
        If e.Data.GetDataPresent(GetType(ListViewItem)) Then e.Effect = e.AllowedEffect
    End Sub

    ''' <summary>
    ''' Converts the screen point to client coordinates. A pointer right of an item's centre puts
    ''' the mark after it; an item at Left 100 with Width 64 has its centre at 132.
    ''' </summary>
    Private Sub ListViewHyDwExplorer_DragOver(sender As Object, e As System.Windows.Forms.DragEventArgs) Handles ListViewHyDwExplorer.DragOver
        ' Find the nearest index to the dragged over position
        Dim nearestIndex = ListViewHyDwExplorer.InsertionMark.NearestIndex(ListViewHyDwExplorer.PointToClient(New Point(e.X, e.Y)))

        If nearestIndex > -1 Then
            Dim bounds As Rectangle = ListViewHyDwExplorer.GetItemRect(nearestIndex)
            If ListViewHyDwExplorer.PointToClient(New Point(e.X, e.Y)).X > (bounds.Left + (bounds.Width / 2)) Then
                ListViewHyDwExplorer.InsertionMark.AppearsAfterItem = True
            Else
                ListViewHyDwExplorer.InsertionMark.AppearsAfterItem = False
            End If
        End If
        ' Set even when the index is -1, which hides the mark and makes DragDrop ignore the drop.
        ListViewHyDwExplorer.InsertionMark.Index = nearestIndex
    End Sub

    ''' <summary>
    ''' Clears any leftover mark, then starts a move drag that carries the ListViewItem which
    ''' DragEnter and DragDrop expect.
    ''' </summary>
    Private Sub ListViewHyDwExplorer_ItemDrag(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemDragEventArgs) Handles ListViewHyDwExplorer.ItemDrag
        ' Clear the dragged over item
        ListViewHyDwExplorer.InsertionMark.Index = -1

        ' Do the dragging
        ListViewHyDwExplorer.DoDragDrop(e.Item, DragDropEffects.Move)
    End Sub
    ''' <summary>
    ''' Right-click opens the symbol context menu, with item commands enabled only when the pointer
    ''' is over an item. AddVisioSymbolToolStripMenuItem1 is disabled on empty space but otherwise
    ''' keeps the state from the last click.
    ''' </summary>
    Private Sub ListViewHyDwExplorer_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ListViewHyDwExplorer.MouseUp
        Dim mListViewItem As ListViewItem = ListViewHyDwExplorer.GetItemAt(e.X, e.Y)
        If e.Button = Windows.Forms.MouseButtons.Right Then
            If mListViewItem Is Nothing Then
                tsmEditSymbol.Enabled = False
                tsmEditSymbolProperties.Enabled = False
                tsmDeleteSymbol.Enabled = False
                AddVisioSymbolToolStripMenuItem1.Enabled = False
            Else
                tsmEditSymbol.Enabled = True
                tsmEditSymbolProperties.Enabled = True
                tsmDeleteSymbol.Enabled = True
            End If
            ContextMenuSymbols.Show(ListViewHyDwExplorer, New Point(e.X, e.Y))
        End If
    End Sub

End Class
