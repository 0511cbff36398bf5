Namespace Global.HyDrawDataManger

    ''' <summary>
    ''' One library's database: its folders (MenuItems) and its symbols.
    ''' </summary>
    Partial Public Class LibrariesData
        Inherits DataStore

        Public Sub New(ByVal DatabasePath As String)
            MyBase.New(DatabasePath)
        End Sub

        Public Sub New(ByVal DatabasePath As String, ByVal Password As String, ByVal Connection As Object)
            Me.New(DatabasePath)
        End Sub

        ''' <summary>
        ''' Every folder: NodeID, NodeName, ParentID (0 = root), in display order within each parent.
        ''' </summary>
        Public Function GetMenuData() As DataTable
            Return GetTable("SELECT NodeID, NodeName, ParentID FROM MenuItems ORDER BY ParentID, DisplayOrder, NodeID")
        End Function

        ''' <summary>
        ''' Adds a folder after its siblings.
        ''' </summary>
        Public Function AddMenuItem(ByVal ParentID As Integer, ByVal NodeName As String) As Boolean
            Return Execute("INSERT INTO MenuItems (NodeName, ParentID, DisplayOrder) " &
                           "SELECT @p1, @p0, IFNULL(MAX(DisplayOrder), 0) + 1 FROM MenuItems WHERE ParentID = @p0", ParentID, NodeName) > 0
        End Function

        Public Function GetMenuItemID(ByVal ParentID As Integer, ByVal NodeName As String) As Integer
            Return If(GetValue("SELECT NodeID FROM MenuItems WHERE ParentID = @p0 AND NodeName = @p1 COLLATE NOCASE", ParentID, NodeName), 0)
        End Function

        ''' <summary>
        ''' True when a folder under that parent has the name, whatever its case.
        ''' </summary>
        Public Function IsMenuItemExist(ByVal ParentID As Integer, ByVal NodeName As String) As Boolean
            Return IsMenuItemExist(ParentID, 0, NodeName)
        End Function

        ''' <summary>
        ''' True when another folder than NodeID under that parent has the name, whatever its case.
        ''' </summary>
        Public Function IsMenuItemExist(ByVal ParentID As Integer, ByVal NodeID As Integer, ByVal NodeName As String) As Boolean
            Return GetValue("SELECT COUNT(*) FROM MenuItems WHERE ParentID = @p0 AND NodeID <> @p1 AND NodeName = @p2 COLLATE NOCASE", ParentID, NodeID, NodeName) > 0
        End Function

        Public Function EditMenuItem(ByVal NodeID As Integer, ByVal NodeName As String) As Boolean
            Return Execute("UPDATE MenuItems SET NodeName = @p1 WHERE NodeID = @p0", NodeID, NodeName) > 0
        End Function

        ''' <summary>
        ''' Swaps the display order of two sibling folders. The siblings are first numbered 1, 2, ...
        ''' in their present order, so folders that share an order still change places.
        ''' </summary>
        Public Sub ChangeNodeOrder(ByVal NodeID As Integer, ByVal SiblingID As Integer)
            Dim Order As Integer = 0
            For Each Row As DataRow In GetTable("SELECT NodeID FROM MenuItems WHERE ParentID = (SELECT ParentID FROM MenuItems WHERE NodeID = @p0) ORDER BY DisplayOrder, NodeID", NodeID).Rows
                Order += 1
                Execute("UPDATE MenuItems SET DisplayOrder = @p0 WHERE NodeID = @p1", Order, Row(0))
            Next
            Dim NodeOrder As Object = GetValue("SELECT DisplayOrder FROM MenuItems WHERE NodeID = @p0", NodeID)
            Execute("UPDATE MenuItems SET DisplayOrder = (SELECT DisplayOrder FROM MenuItems WHERE NodeID = @p1) WHERE NodeID = @p0", NodeID, SiblingID)
            Execute("UPDATE MenuItems SET DisplayOrder = @p1 WHERE NodeID = @p0", SiblingID, NodeOrder)
        End Sub

        ''' <summary>
        ''' Moves a folder under another, after that folder's subfolders.
        ''' </summary>
        Public Sub ChangeParentFolder(ByVal TargetFolderID As Integer, ByVal MovedNodeID As Integer)
            Execute("UPDATE MenuItems SET ParentID = @p0, DisplayOrder = (SELECT IFNULL(MAX(DisplayOrder), 0) + 1 FROM MenuItems WHERE ParentID = @p0) WHERE NodeID = @p1",
                    TargetFolderID, MovedNodeID)
        End Sub

        Public Sub UpdateSymbolFolder(ByVal DrawingName As String, ByVal FolderID As Integer)
            Execute("UPDATE Symbols SET NodeID = @p1 WHERE DrawingName = @p0", DrawingName, FolderID)
        End Sub

        ''' <summary>
        ''' Deletes the folder's row and its symbols' rows (the caller deletes subfolders first).
        ''' The symbols' files (Path\Pathgif\Name.gif, Path\Pathvss\Name.vss, Path\Pathdwg\Name.dwg
        ''' under SymbolLibraryPath) are deleted only when the library owns them: when the folder
        ''' above SymbolLibraryPath bears LibraryName. A child library's symbols are its parent's.
        ''' </summary>
        Public Sub DeleteFolderAndSymbol(ByVal NodeID As Integer, ByVal SymbolLibraryPath As String, ByVal LibraryName As String)
            Dim Folders() As String = SymbolLibraryPath.TrimEnd("\"c, "/"c).Split("\"c, "/"c)
            If Folders.Length > 1 AndAlso String.Equals(Folders(Folders.Length - 2), LibraryName, StringComparison.OrdinalIgnoreCase) Then
                For Each Row As DataRow In GetSymbolListForNodeID(NodeID).Rows
                    For Each Ext As String In New String() {"gif", "vss", "dwg"}
                        Dim File As String = SymbolLibraryPath & "\" & Row("Path") & "\" & Row("Path") & Ext & "\" & Row("DrawingName") & "." & Ext
                        If IO.File.Exists(File) Then
                            IO.File.Delete(File)
                        End If
                    Next
                Next
            End If
            Execute("DELETE FROM Symbols WHERE NodeID = @p0", NodeID)
            Execute("DELETE FROM MenuItems WHERE NodeID = @p0", NodeID)
        End Sub

        Public Sub DeleteSymbolDrawingName(ByVal DrawingName As String)
            Execute("DELETE FROM Symbols WHERE DrawingName = @p0", DrawingName)
        End Sub

        ''' <summary>
        ''' The folder's symbols: DrawingName, Path, DisplayOrder, by display order (none last) then
        ''' name.
        ''' </summary>
        Public Function GetSymbolListForNodeID(ByVal NodeID As Integer) As DataTable
            Return GetTable("SELECT DrawingName, Path, DisplayOrder FROM Symbols WHERE NodeID = @p0 ORDER BY DisplayOrder IS NULL, DisplayOrder, DrawingName", NodeID)
        End Function

        ''' <summary>
        ''' Symbols modified from FromDate's day through ToDate's day (no date filter when FromDate
        ''' is the Date default), of a component type (-1 = any), among the names in the table's
        ''' DrawingName column (Nothing = any); columns as GetSymbolListForNodeID.
        ''' </summary>
        Public Function SearchForSymbols(ByVal FromDate As Date, ByVal ToDate As Date, ByVal ComponentTypeID As Integer, ByVal DrawingNames As DataTable) As DataTable
            Dim Result As DataTable = GetTable("SELECT DrawingName, Path, DisplayOrder FROM Symbols WHERE (@p0 = -1 OR ComponentTypeID = @p0) " &
                                               "AND (@p1 = '' OR date(DateModified) BETWEEN @p1 AND @p2) ORDER BY DisplayOrder IS NULL, DisplayOrder, DrawingName",
                                               ComponentTypeID, If(FromDate = New Date, "", FromDate.ToString("yyyy-MM-dd")), ToDate.ToString("yyyy-MM-dd"))
            If DrawingNames IsNot Nothing Then
                KeepNames(Result, DrawingNames.Rows.Cast(Of DataRow).Select(Function(Row) CStr(Row("DrawingName"))))
            End If
            Return Result
        End Function

        ''' <summary>
        ''' Removes the rows whose DrawingName is not among Names (case ignored).
        ''' </summary>
        Private Shared Sub KeepNames(ByVal Table As DataTable, ByVal Names As IEnumerable(Of String))
            Dim Kept As New HashSet(Of String)(Names, StringComparer.OrdinalIgnoreCase)
            For i As Integer = Table.Rows.Count - 1 To 0 Step -1
                If Not Kept.Contains(Table.Rows(i)("DrawingName")) Then
                    Table.Rows.RemoveAt(i)
                End If
            Next
        End Sub

        Public Function GetSymbolDetailsByDrawingName(ByVal DrawingName As String) As DataTable
            Return GetTable("SELECT Path, ApplicationID, ComponentTypeID FROM Symbols WHERE DrawingName = @p0", DrawingName)
        End Function

        ''' <summary>
        ''' The symbol's folder; 0 when there is no such symbol.
        ''' </summary>
        Public Function GetSymbolNodeID(ByVal DrawingName As String) As Integer
            Return If(GetValue("SELECT NodeID FROM Symbols WHERE DrawingName = @p0", DrawingName), 0)
        End Function

        ''' <summary>
        ''' Every drawing name, as item and key.
        ''' </summary>
        Public Function GetSymbolsNames() As Microsoft.VisualBasic.Collection
            Dim Names As New Microsoft.VisualBasic.Collection
            For Each Row As DataRow In GetTable("SELECT DrawingName FROM Symbols ORDER BY DrawingName").Rows
                Names.Add(Row(0), Row(0))
            Next
            Return Names
        End Function

        Public Function IsSymbolExist(ByVal DrawingName As String) As Boolean
            Return GetValue("SELECT COUNT(*) FROM Symbols WHERE DrawingName = @p0", DrawingName) > 0
        End Function

        Public Sub UpdateDisplayOrder(ByVal DisplayOrder As Integer, ByVal DrawingName As String)
            Execute("UPDATE Symbols SET DisplayOrder = @p0 WHERE DrawingName = @p1", DisplayOrder, DrawingName)
        End Sub

        ''' <summary>
        ''' The symbols named in the collection, with every column AddNewSymbolData takes.
        ''' </summary>
        Public Function FetchDataTablebyDrawingNames(ByVal DrawingNames As Microsoft.VisualBasic.Collection) As DataTable
            Dim Result As DataTable = GetTable("SELECT DrawingName, Path, IsStackable, ComponentTypeID, ApplicationID, DateCreated, DateModified, DisplayOrder FROM Symbols ORDER BY DrawingName")
            KeepNames(Result, DrawingNames.Cast(Of Object).Select(Function(Name) CStr(Name)))
            Return Result
        End Function

        Public Sub AddNewSymbolData(ByVal DrawingName As String, ByVal NodeID As Integer, ByVal Path As String, ByVal ApplicationID As Integer,
                                    ByVal ComponentTypeID As Integer, ByVal IsStackable As Boolean, ByVal DateCreated As Date, ByVal DateModified As Date,
                                    ByVal DisplayOrder As Integer)
            Execute("INSERT INTO Symbols (DrawingName, NodeID, Path, ApplicationID, ComponentTypeID, IsStackable, DateCreated, DateModified, DisplayOrder) " &
                    "VALUES (@p0, @p1, @p2, @p3, @p4, @p5, @p6, @p7, @p8)",
                    DrawingName, NodeID, Path, ApplicationID, ComponentTypeID, IsStackable, DateCreated, DateModified, DisplayOrder)
        End Sub

        Public Function GetComponentTypeIDsUsed() As DataTable
            Return GetTable("SELECT DISTINCT ComponentTypeID FROM Symbols ORDER BY ComponentTypeID")
        End Function

        ''' <summary>
        ''' Deletes the symbols whose names the table's DrawingName column does not hold.
        ''' </summary>
        Public Sub DeleteSymbolNamesExcept(ByVal DrawingNames As DataTable)
            Dim Kept As New HashSet(Of String)(DrawingNames.Rows.Cast(Of DataRow).Select(Function(Row) CStr(Row("DrawingName"))), StringComparer.OrdinalIgnoreCase)
            For Each Row As DataRow In GetTable("SELECT DrawingName FROM Symbols").Rows
                If Not Kept.Contains(Row(0)) Then
                    DeleteSymbolDrawingName(Row(0))
                End If
            Next
        End Sub

        ''' <summary>
        ''' Deletes the folders left with no symbols and no subfolders, until none is left.
        ''' </summary>
        Public Sub DeleteUnusedMenuItem()
            Do While Execute("DELETE FROM MenuItems WHERE NodeID NOT IN (SELECT NodeID FROM Symbols) AND NodeID NOT IN (SELECT ParentID FROM MenuItems)") > 0
            Loop
        End Sub
    End Class
End Namespace
