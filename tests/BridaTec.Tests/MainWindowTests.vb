Imports System.Drawing.Imaging
Imports System.IO
Imports HyDrawDataManger

''' <summary>
''' What the main window does, through SymbolLibraryUI as FMain hosts it, on library data made
''' here: the library "Miscellaneous Symbols" with folders Valves (child Check) and Pumps, symbols
''' V1 and V2 in Valves and P1 in Pumps with their GIFs, models M1 (linked to V1) and M2, and the
''' child library "Child Lib" with one folder.
''' </summary>
Public Class MainWindowTests
    Implements IDisposable

    Private Const Misc As String = "Miscellaneous Symbols"
    ''' <summary>
    ''' xUnit builds a new instance for each test, so every test gets its own root and its own copy
    ''' of the data the constructor seeds.
    ''' </summary>
    Private ReadOnly Root As String = TestLibrary.NewRoot()
    ''' <summary>
    ''' A library's database sits at Symbol Library\&lt;name&gt;\MenuData\&lt;name&gt;.mdb under the
    ''' root.
    ''' </summary>
    Private ReadOnly MiscDb As String = Path.Combine(Root, "Symbol Library", Misc, "MenuData", Misc & ".mdb")
    Private ReadOnly Main As FMain
    Private ReadOnly UI As SymbolLibraryUI

    ''' <summary>
    ''' All data is written before FMain is made and shown, because showing it loads the library
    ''' list, the tree and the component types.
    ''' </summary>
    Public Sub New()
        ' NodeIDs come out as Valves 1, Pumps 2 and Check 3, with Check under Valves; V1 and V2
        ' sit in Valves in DisplayOrder 0 then 1, and P1 sits in Pumps. The tests read
        ' ComponentTypeID 1 back as Valve and 2 as Pump.
        TestLibrary.Execute(MiscDb, "INSERT INTO MenuItems (NodeName, ParentID, DisplayOrder) VALUES ('Valves', 0, 1), ('Pumps', 0, 2), ('Check', 1, 1);" &
            "INSERT INTO Symbols (DrawingName, NodeID, Path, ApplicationID, ComponentTypeID, DateCreated, DateModified, DisplayOrder) VALUES " &
            "('V1', 1, 'Valves', 1, 1, '2026-01-05', '2026-01-05', 0), ('V2', 1, 'Valves', 1, 1, '2026-01-05', '2026-01-05', 1), ('P1', 2, 'Pumps', 1, 2, '2026-03-01', '2026-03-01', 0)")
        ' Each "folder symbol" pair yields Symbols\<folder>\<folder>gif\<symbol>.gif; the tests
        ' check only that the file exists, so a blank 8 by 8 image is written.
        For Each Symbol As String In {"Valves V1", "Valves V2", "Pumps P1"}
            Dim Part() As String = Symbol.Split(" "c)
            Dim Folder As String = Path.Combine(Root, "Symbol Library", Misc, "Symbols", Part(0), Part(0) & "gif")
            Directory.CreateDirectory(Folder)
            Using Drawing As New Bitmap(8, 8)
                Drawing.Save(Path.Combine(Folder, Part(1) & ".gif"), ImageFormat.Gif)
            End Using
        Next
        ' M1 gets ModelCodeID 1, so the link row ties M1 to V1 in library 1; Child Lib names
        ' library 1 as its parent and uses its LibraryPath.
        TestLibrary.Execute(Path.Combine(Root, "Data", "HyDrawData.mdb"),
            "INSERT INTO Models (ModelCode, Description, Manufacturer, ApplicationID, ComponentTypeID) VALUES ('M1', 'Valve one', 'Acme', 1, 1), ('M2', 'Valve two', 'Acme', 1, 1);" &
            "INSERT INTO ModelSymbolLinks (ModelCodeID, DrawingName, LibraryID) VALUES (1, 'V1', 1);" &
            "INSERT INTO Libraries (LibraryName, DatabaseName, LibraryPath, IsUserData, ParentLibraryID) VALUES ('Child Lib', 'Child Lib.mdb', 'Miscellaneous Symbols', 1, 1)")
        Dim ChildDb As String = Path.Combine(Root, "Symbol Library", "Child Lib", "MenuData", "Child Lib.mdb")
        Directory.CreateDirectory(Path.GetDirectoryName(ChildDb))
        ' The child's database starts as a copy of the library template found beside the test
        ' assembly, and then gets one top-level folder.
        File.Copy(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Templates", "SymbolLibraryTemplate.mdb"), ChildDb)
        TestLibrary.Execute(ChildDb, "INSERT INTO MenuItems (NodeName, ParentID, DisplayOrder) VALUES ('Imported', 0, 1)")
        ' A fresh CLibraryList replaces the shared one, so no library data cached by an earlier
        ' test carries over.
        MExplorer.myLibrary = New CLibraryList
        Main = New FMain
        Main.Show()
        UI = Main.SymbolLibraryUI1
    End Sub

    ''' <summary>
    ''' Closing and disposing the window after each test keeps it out of Application.OpenForms,
    ''' which Modal scans for windows to answer.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        Main.Close()
        Main.Dispose()
    End Sub

    ''' <summary>
    ''' Gives the item names in display order, each taken from the Tag's file name without extension
    ''' after backslashes are turned into slashes.
    ''' </summary>
    Private Function Shown() As String
        Return String.Join(",", UI.ListViewHyDwExplorer.Items.Cast(Of ListViewItem).Select(Function(Item) Path.GetFileNameWithoutExtension(CStr(Item.Tag).Replace("\", "/"))))
    End Function

    ''' <summary>
    ''' Searches the top-level nodes and then their direct children, and returns the first text
    ''' match; deeper nodes are out of reach, which is why a grandchild is reached through Nodes(0)
    ''' further down.
    ''' </summary>
    Private Function Folder(ByVal Name As String) As TreeNode
        Return UI.TreeViewHyDwExplorer.Nodes.Cast(Of TreeNode).Concat(UI.TreeViewHyDwExplorer.Nodes.Cast(Of TreeNode).SelectMany(Function(N) N.Nodes.Cast(Of TreeNode))).First(Function(N) N.Text = Name)
    End Function

    ''' <summary>
    ''' Selecting the node is what fills the list with that folder's symbols.
    ''' </summary>
    Private Sub OpenFolder(ByVal Name As String)
        UI.TreeViewHyDwExplorer.SelectedNode = Folder(Name)
    End Sub

    ''' <summary>
    ''' The folders (name:parent) and symbols (name:folder) stored in a library database.
    ''' </summary>
    Private Shared Function Stored(ByVal Database As String) As String
        Using Data As New LibrariesData(Database)
            Dim Folders As DataTable = Data.GetMenuData()
            ' Folder rows keep GetMenuData order, and each folder then adds one ";" group in the
            ' same order, empty when it holds no symbols; the seeded data gives
            ' "Valves:0,Pumps:0,Check:1;V1,V2;P1;".
            Dim Text As String = String.Join(",", Folders.Rows.Cast(Of DataRow).Select(Function(Row) Row("NodeName") & ":" & Row("ParentID")))
            For Each Row As DataRow In Folders.Rows
                Text &= ";" & String.Join(",", Data.GetSymbolListForNodeID(Row("NodeID")).Rows.Cast(Of DataRow).Select(Function(S) S("DrawingName")))
            Next
            Return Text
        End Using
    End Function

    ''' <summary>
    ''' Drags Data over the tree from the selected folder to a folder and drops it there.
    ''' </summary>
    Private Sub Drop(ByVal Data As Object, ByVal Target As TreeNode)
        Dim Tree As TreeView = UI.TreeViewHyDwExplorer
        ' Replays a real drag: enter and over at the selected node, then over and drop at the
        ' target. The OnDrag methods are protected, so they are called through reflection.
        For Each Stage In {("OnDragEnter", Tree.SelectedNode), ("OnDragOver", Tree.SelectedNode), ("OnDragOver", Target), ("OnDragDrop", Target)}
            ' The point is three pixels inside the node's top-left corner, converted to screen
            ' coordinates because DragEventArgs carries screen points.
            Dim At As Point = Tree.PointToScreen(Stage.Item2.Bounds.Location + New Size(3, 3))
            ' No keys are held, and Move is both the allowed effect and the chosen one.
            Dim Args As New DragEventArgs(New DataObject(Data), 0, At.X, At.Y, DragDropEffects.Move, DragDropEffects.Move)
            GetType(TreeView).GetMethod(Stage.Item1, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(Tree, {Args})
        Next
    End Sub

    Private Function LinkedModels() As String
        ' The first cell of each row holds the model code.
        Return String.Join(",", UI.dgvLinkedModels.Rows.Cast(Of DataGridViewRow).Select(Function(Row) CStr(Row.Cells(0).Value)))
    End Function

    Private Sub SelectSymbol(ByVal Name As String)
        ' Selects the first item whose Tag ends in the name plus ".gif"; selecting it runs the
        ' list's selection handling, which puts the name on the clipboard and loads the links, as
        ' the tests below show.
        UI.ListViewHyDwExplorer.Items.Cast(Of ListViewItem).First(Function(Item) CStr(Item.Tag).EndsWith(Name & ".gif")).Selected = True
    End Sub

    ''' <summary>
    ''' On first show the window selects the library and draws its folders; a library chosen later
    ''' is the one the next window opens with.
    ''' </summary>
    <Fact>
    Public Sub ChoosingALibraryDrawsItsTreeAndIsPreselectedNextTime()
        Assert.Equal(Misc, UI.cmboLibrary.Text)
        Assert.Equal("Valves(Check),Pumps", MExplorerTests.Describe(UI.TreeViewHyDwExplorer.Nodes))
        ' The owner-drawn tree draws no node whose bounds start at X 0.
        Assert.NotEqual(0, Folder("Valves").Bounds.X)
        ' The combo items are DataRowViews; their first column is sorted before comparing, so only
        ' the set of names counts.
        Assert.Equal({"Pump", "Valve"}, UI.cmbComponentType.Items.Cast(Of DataRowView).Select(Function(Row) CStr(Row(0))).OrderBy(Function(Name) Name))
        ' Changing the text switches the library and redraws the tree.
        UI.cmboLibrary.Text = "Child Lib"
        Assert.Equal("Imported", MExplorerTests.Describe(UI.TreeViewHyDwExplorer.Nodes))
        Using Again As New FMain
            Again.Show()
            Assert.Equal("Child Lib", Again.SymbolLibraryUI1.cmboLibrary.Text)
            Again.Close()
        End Using
    End Sub

    <Fact>
    Public Sub OpeningAFolderShowsItsSymbolsAndSelectingOneItsLinks()
        OpenFolder("Valves")
        Assert.Equal("V1,V2", Shown())
        SelectSymbol("V1")
        ' Selecting a symbol puts its drawing name on the clipboard.
        Assert.Equal("V1", Clipboard.GetText())
        Assert.Equal("M1", LinkedModels())
        ' Making a link row current loads that model into the editor.
        UI.dgvLinkedModels.CurrentCell = UI.dgvLinkedModels.Rows(0).Cells(0)
        Assert.Equal("Valve one", UI.EditModelProperties1.TextDescription.Text)
        SelectSymbol("V2")
        ' V2 has no links, so the grid empties and the status label shows.
        Assert.Equal(0, UI.dgvLinkedModels.Rows.Count)
        Assert.True(UI.lblResultStatus.Visible)
    End Sub

    <Fact>
    Public Sub NewFolderGoesUnderTheSelectedFolder()
        OpenFolder("Pumps")
        ' The handler fills in the dialog and presses OK while the dialog is open.
        Modal.Answering(Sub() UI.tsbCreateNewFolder.PerformClick(),
            Sub(Dialog)
                CType(Dialog, FNewUserMenuItem).TextBoxNodeName.Text = "Gears"
                CType(Dialog, FNewUserMenuItem).ButtonOK.PerformClick()
            End Sub)
        Assert.Equal("Valves(Check),Pumps(Gears)", MExplorerTests.Describe(UI.TreeViewHyDwExplorer.Nodes))
        ' Gears is stored with ParentID 2, which is Pumps' NodeID, and adds an empty symbol group
        ' at the end.
        Assert.Equal("Valves:0,Pumps:0,Check:1,Gears:2;V1,V2;P1;;", Stored(MiscDb))
    End Sub

    <Fact>
    Public Sub RenamedFolderKeepsItsNewName()
        OpenFolder("Pumps")
        Modal.Answering(Sub() UI.tsbRenameFolder.PerformClick(),
            Sub(Dialog)
                CType(Dialog, FEditUserMenuItem).TextBoxName.Text = "Motors"
                CType(Dialog, FEditUserMenuItem).ButtonOK.PerformClick()
            End Sub)
        Assert.Equal("Valves(Check),Motors", MExplorerTests.Describe(UI.TreeViewHyDwExplorer.Nodes))
        ' The rename keeps the row's place and its parent.
        Assert.Equal("Valves:0,Motors:0,Check:1;V1,V2;P1;", Stored(MiscDb))
    End Sub

    <Fact>
    Public Sub DeletedFolderTakesItsSubfoldersAndSymbols()
        OpenFolder("Check")
        Modal.Answering(DialogResult.Yes, Sub() UI.tsbDeleteFolder.PerformClick())
        Assert.Equal("Valves,Pumps", MExplorerTests.Describe(UI.TreeViewHyDwExplorer.Nodes))
        OpenFolder("Valves")
        Modal.Answering(DialogResult.Yes, Sub() UI.tsbDeleteFolder.PerformClick())
        Assert.Equal("Pumps", MExplorerTests.Describe(UI.TreeViewHyDwExplorer.Nodes))
        ' Only the Pumps row and P1 remain, so V1 and V2 were deleted together with Valves.
        Assert.Equal("Pumps:0;P1", Stored(MiscDb))
        ' With the last folder gone no folder is selected, and Rename opens nothing.
        Modal.Answering(DialogResult.Yes, Sub() UI.tsbDeleteFolder.PerformClick())
        ' An empty list means no modal window opened at all.
        Assert.Empty(Modal.Answering(Sub() UI.tsbRenameFolder.PerformClick(), Sub(Dialog) Dialog.Close()))
    End Sub

    <Fact>
    Public Sub FolderMovesUpAndDownAndKeepsItsPlace()
        OpenFolder("Pumps")
        ' Moving up swaps the folder with the one above it; reloading into a fresh TreeView shows
        ' that the new order was written to the database.
        UI.tsbMoveUp.PerformClick()
        Assert.Equal("Pumps,Valves(Check)", MExplorerTests.Describe(UI.TreeViewHyDwExplorer.Nodes))
        Using Reloaded As New TreeView
            PopulateDefaultTreeView(Reloaded, Misc)
            Assert.Equal("Pumps,Valves(Check)", MExplorerTests.Describe(Reloaded.Nodes))
        End Using
        UI.tsbMoveDown.PerformClick()
        Assert.Equal("Valves(Check),Pumps", MExplorerTests.Describe(UI.TreeViewHyDwExplorer.Nodes))
    End Sub

    <Fact>
    Public Sub DraggedSymbolsAndFoldersMoveAndThumbnailsReorder()
        OpenFolder("Valves")
        ' V2 dropped before V1 in the list.
        UI.ListViewHyDwExplorer.InsertionMark.Index = 0
        ' With the mark before index 0, the drop puts V2 first; the drop point is 0,0, so the mark
        ' set here decides where V2 lands.
        UI.ListViewHyDwExplorer.InsertionMark.AppearsAfterItem = False
        Dim V2 As ListViewItem = UI.ListViewHyDwExplorer.Items(1)
        UI.ListViewHyDwExplorer.GetType().GetMethod("OnDragDrop", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(UI.ListViewHyDwExplorer, {New DragEventArgs(New DataObject(V2), 0, 0, 0, DragDropEffects.Move, DragDropEffects.Move)})
        Assert.Equal("V2,V1", Shown())
        ' The new order is stored as well.
        Assert.Equal("Valves:0,Pumps:0,Check:1;V2,V1;P1;", Stored(MiscDb))
        ' V1 onto Pumps.
        Drop(UI.ListViewHyDwExplorer.Items(1), Folder("Pumps"))
        ' Items(1) was V1 after the reorder; once V1 is dropped on Pumps it leaves this list.
        Assert.Equal("V2", Shown())
        ' Check onto Pumps; Valves onto its own child Check is refused.
        Dim Seen As List(Of String) = Modal.Answering(DialogResult.Yes, Sub() Drop(Folder("Check"), Folder("Pumps")))
        Assert.Equal("Valves,Pumps(Check)", MExplorerTests.Describe(UI.TreeViewHyDwExplorer.Nodes))
        ' ExpandAll makes Check's child nodes visible, so Drop can use their Bounds.
        UI.TreeViewHyDwExplorer.ExpandAll()
        Seen.AddRange(Modal.Answering(DialogResult.Yes, Sub() Drop(Folder("Pumps"), Folder("Check"))))
        Assert.Equal({"Are you sure you want to move the Check folder?", "Are you sure you want to move the Pumps folder?", "A parent folder cannot move into its own child folder."}, Seen)
        ' Check now has ParentID 2, and V1 is stored in Pumps after P1.
        Assert.Equal("Valves:0,Pumps:0,Check:2;V2;P1,V1;", Stored(MiscDb))
        ' Valves onto Check; Pumps onto its grandchild Valves is refused.
        Seen = Modal.Answering(DialogResult.Yes, Sub() Drop(Folder("Valves"), Folder("Check")))
        UI.TreeViewHyDwExplorer.ExpandAll()
        ' Folder reaches only two levels, so Valves, now under Check under Pumps, is taken as
        ' Check's first child.
        Seen.AddRange(Modal.Answering(DialogResult.Yes, Sub() Drop(Folder("Pumps"), Folder("Check").Nodes(0))))
        Assert.Equal({"Are you sure you want to move the Valves folder?", "Are you sure you want to move the Pumps folder?", "A parent folder cannot move into its own child folder."}, Seen)
        Assert.Equal("Pumps(Check(Valves))", MExplorerTests.Describe(UI.TreeViewHyDwExplorer.Nodes))
        ' Folders keep their row order while their parents change: Pumps, Check and Valves, with
        ' symbol groups P1,V1, then empty, then V2.
        Assert.Equal("Pumps:0,Check:2,Valves:3;P1,V1;;V2", Stored(MiscDb))
    End Sub

    <Fact>
    Public Sub DeletedSymbolLosesItsRowAndLinksButATopLevelLibraryKeepsItsFiles()
        OpenFolder("Valves")
        SelectSymbol("V1")
        ' Yes answers the delete confirmation.
        Modal.Answering(DialogResult.Yes, Sub() UI.tsbDeleteSymbol.PerformClick())
        Assert.Equal("V2", Shown())
        Assert.Equal("Valves:0,Pumps:0,Check:1;V2;P1;", Stored(MiscDb))
        ' In a top-level library the GIF stays on disk after its row is gone.
        Assert.True(File.Exists(Path.Combine(Root, "Symbol Library", Misc, "Symbols", "Valves", "Valvesgif", "V1.gif")))
        Using Links As New ComponentData
            ' The link from M1 to V1 in library 1 is removed too.
            Assert.Equal(0, Links.GetModelDataLinkedToSymbol("V1", 1).Rows.Count)
        End Using
    End Sub

    <Fact>
    Public Sub SymbolAndFolderComponentTypesAreKept()
        OpenFolder("Valves")
        SelectSymbol("V2")
        ' Both dialogs are titled "Edit Component Type", as Seen shows.
        Dim Seen As List(Of String) = Modal.Answering(Sub() UI.tsbEditSymbolProp.PerformClick(),
            Sub(Dialog)
                Dim Types As EditSymbolProperties = Dialog
                Types.ComboBoxType.SelectedIndex = Types.ComboBoxType.FindStringExact("Cylinder")
                Types.ButtonOK.PerformClick()
            End Sub)
        OpenFolder("Pumps")
        ' Set on a folder, the new type reaches that folder's symbol, P1.
        Seen.AddRange(Modal.Answering(Sub() UI.tsmEditComponentType.PerformClick(),
            Sub(Dialog)
                Dim Types As EditComponentType = Dialog
                Types.ComboBoxType.SelectedIndex = Types.ComboBoxType.FindStringExact("Motor")
                Types.ButtonOK.PerformClick()
            End Sub))
        Assert.Equal({"Edit Component Type", "Edit Component Type"}, Seen)
        Using Data As New LibrariesData(MiscDb), Types As New ComponentData
            ' V1 keeps Valve, V2 becomes Cylinder and P1 becomes Motor.
            Assert.Equal({"Valve", "Cylinder", "Motor"}, {"V1", "V2", "P1"}.Select(Function(Name) Types.GetCompTypeFromCompTypeID(Data.GetSymbolDetailsByDrawingName(Name).Rows(0)("ComponentTypeID"))))
        End Using
    End Sub

    <Fact>
    Public Sub ChildLibraryImportsParentSymbolsAndKeepsTheirFilesOnDelete()
        UI.cmboLibrary.Text = "Child Lib"
        OpenFolder("Imported")
        Modal.Answering(Sub() UI.tsImportSymbol.PerformClick(),
            Sub(Dialog)
                Dim Import As ImportSymbol = Dialog
                ' The import dialog lists the parent library's symbols sorted by name, so index 1
                ' is V1.
                Assert.Equal({"P1", "V1", "V2"}, Import.CheckedListBoxSymbols.Items.Cast(Of String))
                Import.CheckedListBoxSymbols.SetItemChecked(1, True)
                Import.ButtonOK.PerformClick()
            End Sub)
        Assert.Equal("V1", Shown())
        Dim ChildDb As String = Path.Combine(Root, "Symbol Library", "Child Lib", "MenuData", "Child Lib.mdb")
        ' Only V1's row is added, under the Imported folder.
        Assert.Equal("Imported:0;V1", Stored(ChildDb))
        SelectSymbol("V1")
        Modal.Answering(DialogResult.Yes, Sub() UI.tsbDeleteSymbol.PerformClick())
        Assert.Equal("Imported:0;", Stored(ChildDb))
        ' The GIF lives in the parent library's folder and stays after the child's row is deleted.
        Assert.True(File.Exists(Path.Combine(Root, "Symbol Library", Misc, "Symbols", "Valves", "Valvesgif", "V1.gif")))
    End Sub

    <Fact>
    Public Sub ModelsAreLinkedCreatedImportedAndUnlinked()
        OpenFolder("Valves")
        SelectSymbol("V2")
        ' tsbLinkModel is a split button, so PerformButtonClick presses its main part; row 1 of
        ' the model grid is M2.
        Modal.Answering(Sub() UI.tsbLinkModel.PerformButtonClick(),
            Sub(Dialog)
                Dim Link As AddSymbolDataLink = Dialog
                Link.DataGridViewModels.ClearSelection()
                Link.DataGridViewModels.Rows(1).Selected = True
                Link.ButtonOK.PerformClick()
            End Sub)
        Assert.Equal("M2", LinkedModels())
        ' The new model N1 is created and linked to V2.
        Modal.Answering(Sub() UI.tsbCreateNewModelAndLink.PerformClick(),
            Sub(Dialog)
                Dim NewModel As fAddNewModelProperties = Dialog
                NewModel.EditModelProperties1.TextModelCode.Text = "N1"
                NewModel.ButtonOK.PerformClick()
            End Sub)
        Assert.Equal("M2,N1", LinkedModels())
        Dim Workbook As String = Path.Combine(Root, "Models.xlsx")
        ModelDialogsTests.WriteWorkbook(Workbook, {"Model Code", "Description", "Manufacturer"}, {"X1", "First", "Maker"}, {"X2", "Second", "Maker"})
        ' The two workbook rows become models X1 and X2, and both are linked to V2.
        Modal.Answering(Sub() UI.ImportModelDataLinkToolStripMenuItem1.PerformClick(),
            Sub(Dialog)
                Dim Import As HyDraw_ImportModelData.ImportfromExcel = Dialog
                Import.TextFileName.Text = Workbook
                Import.ButtonOK.PerformClick()
            End Sub)
        Assert.Equal("M2,N1,X1,X2", LinkedModels())
        UI.dgvLinkedModels.CurrentCell = UI.dgvLinkedModels.Rows(0).Cells(0)
        ' OK answers the confirmation, and the current row, M2, is unlinked.
        Modal.Answering(DialogResult.OK, Sub() UI.tsbDeleteLink.PerformClick())
        Assert.Equal("N1,X1,X2", LinkedModels())
        Using Links As New ComponentData
            ' The codes are sorted before comparing, so the stored order is not part of the check.
            Assert.Equal({"N1", "X1", "X2"}, Links.GetModelDataLinkedToSymbol("V2", 1).Rows.Cast(Of DataRow).Select(Function(Row) CStr(Row("ModelCode"))).OrderBy(Function(Code) Code))
        End Using
    End Sub

    <Fact>
    Public Sub LinkedModelIsEditedSavedSavedAsNewAndAskedAboutWhenLeft()
        OpenFolder("Valves")
        SelectSymbol("V1")
        UI.dgvLinkedModels.CurrentCell = UI.dgvLinkedModels.Rows(0).Cells(0)
        Assert.Equal("M1", UI.EditModelProperties1.TextModelCode.Text)
        UI.EditModelProperties1.TextDescription.Text = "Saved"
        ' Saves the edited description onto M1 itself.
        UI.tbsSaveData.PerformButtonClick()
        UI.dgvLinkedModels.CurrentCell = UI.dgvLinkedModels.Rows(0).Cells(0)
        UI.EditModelProperties1.TextModelCode.Text = "M9"
        ' With a new code, the edit is saved as a second model, M9, which is also linked to V1.
        UI.tbsSaveAsNewModel.PerformClick()
        Assert.Equal("M1,M9", LinkedModels())
        UI.dgvLinkedModels.CurrentCell = UI.dgvLinkedModels.Rows(1).Cells(0)
        UI.EditModelProperties1.TextDescription.Text = "Asked"
        ' Leaving for V2 with unsaved edits asks once, and Yes saves M9's new description.
        Dim Seen As List(Of String) = Modal.Answering(DialogResult.Yes, Sub() SelectSymbol("V2"))
        Assert.Equal({"Do you want to save changes of HyDraw Library Manager?"}, Seen)
        Using Models As New ComponentData
            Assert.Equal({"Saved", "Asked"}, {"M1", "M9"}.Select(Function(Code) CStr(Models.GetModelByModelCode(Code).Rows(0)("Description"))))
        End Using
    End Sub

    <Fact>
    Public Sub SearchShowsMatchesWarnsPast1000AndSaysWhenNoneMatch()
        UI.ExColButtonDisplayProp.PerformClick()
        ' Only P1 has the Pump type.
        UI.cmbComponentType.SelectedIndex = UI.cmbComponentType.FindStringExact("Pump")
        UI.btnSearch.PerformClick()
        Assert.Equal("P1", Shown())
        UI.btnClear.PerformClick()
        ' M1's only link is to V1.
        UI.TxtModelCode.Text = "M1"
        UI.btnSearch.PerformClick()
        Assert.Equal("V1", Shown())
        UI.TxtModelCode.Text = "None such"
        ' OK answers the no-result message.
        Dim Seen As List(Of String) = Modal.Answering(DialogResult.OK, Sub() UI.btnSearch.PerformClick())
        Assert.Equal("", Shown())
        ' Adds S1 to S1001 to Pumps: 1001 rows whose DateModified lies inside the range picked
        ' below.
        TestLibrary.Execute(MiscDb, "WITH RECURSIVE N(I) AS (SELECT 1 UNION ALL SELECT I + 1 FROM N WHERE I < 1001) " &
            "INSERT INTO Symbols (DrawingName, NodeID, Path, DateModified) SELECT 'S' || I, 2, 'Pumps', '2025-06-02' FROM N")
        UI.btnClear.PerformClick()
        ' The range covers the day of the added rows and no seeded symbol's day, so exactly 1001
        ' symbols match.
        UI.MonthCalendar1.SetSelectionRange(New Date(2025, 6, 1), New Date(2025, 6, 3))
        UI.txtDate.Text = "June 2025"
        Seen.AddRange(Modal.Answering(DialogResult.OK, Sub() UI.btnSearch.PerformClick()))
        ' The list stops at 1000 of the 1001 matches and shows the warning.
        Assert.Equal(1000, UI.ListViewHyDwExplorer.Items.Count)
        Assert.Equal({"Search is complete. There is no result to display." & Environment.NewLine & "Change the search criteria and try again.",
                      "There are 1001 symbols matching the search criteria." & Environment.NewLine & "The first 1000 items are displayed. Refine the search criteria for a more accurate result."}, Seen)
    End Sub

    <Fact>
    Public Sub ManagedLibrariesAndNewPathsReloadTheLibraryList()
        ' Adding a library and then cancelling the dialog still reloads the combo.
        Modal.Answering(Sub() UI.butManageLibrary.PerformClick(),
            Sub(Dialog)
                Dim Manage As fManageSymbolLibrary = Dialog
                Manage.TextBoxLibraryName.Text = "Added"
                Manage.ButtonAddNew.PerformClick()
                Manage.ButtonCancel.PerformClick()
            End Sub)
        Assert.Contains("Added", UI.cmboLibrary.Items.Cast(Of String))
        ' A row written straight to the Libraries table appears only after the set-path dialog's
        ' OK reloads the list.
        TestLibrary.Execute(Path.Combine(Root, "Data", "HyDrawData.mdb"), "INSERT INTO Libraries (LibraryName, DatabaseName, LibraryPath) VALUES ('Later', 'Later.mdb', 'Later')")
        Modal.Answering(Sub() Main.SetLibraryPathToolStripMenuItem.PerformClick(), Sub(Dialog) CType(Dialog, fSetLibraryPath).OK_Button.PerformClick())
        Assert.Contains("Later", UI.cmboLibrary.Items.Cast(Of String))
    End Sub

    <Fact>
    Public Sub AboutShowsTheVersion()
        Dim Version As String = Nothing
        ' The handler reads the version label and then closes the dialog.
        Modal.Answering(Sub() Main.AboutToolStripMenuItem.PerformClick(),
            Sub(Dialog)
                Version = CType(Dialog, FAbout).LblVersion.Text
                Dialog.Close()
            End Sub)
        Assert.StartsWith("Version ", Version)
    End Sub
End Class
