' Provides helpers for a library explorer UI that share the module-level library list and utility
' object. Name lookups scan myLibrary case-insensitively and return the database name, database
' path, symbol path, data library or ID at the matching index. PopulateDefaultTreeView uses such a
' lookup to find a database, reads its menu table and builds a TreeView. PopulateLVWithModelCode
' builds ListView tiles from symbol GIFs, each cropped by RemoveWhiteSpaceFromImage, which calls
' GetNonWhitePixel once per side. myLibrary must be assigned before the lookups run; only
' GetDatabaseNamebyLibraryName checks it for Nothing.
Imports HyDrawDataManger
Imports System.Collections.ObjectModel
Imports System.IO
Imports System.Reflection

Module MExplorer
    ''' <summary>
    ''' Shared list that every name lookup scans; index i ties a library name to its database name,
    ''' paths, data library and ID.
    ''' </summary>
    Public myLibrary As CLibraryList
    ''' <summary>
    ''' Created on first use by PopulateDefaultTreeView; its UseSQLLibrary flag decides whether the
    ''' database file must exist on disk.
    ''' </summary>
    Public oUtility As HyDrawLibraryManager_Utility.CUtility
    ''' <summary>
    ''' Clears the tree, then builds it in two passes over the menu table: root rows (ParentID 0)
    ''' first, then child rows linked to parents through a dictionary keyed by the NodeID text. Only
    ''' roots are added to the view, so children appear through their parents. Exceptions after the
    ''' table is read are swallowed, which can leave the tree empty.
    ''' </summary>
    Public Sub PopulateDefaultTreeView(ByVal oTreeView As TreeView, ByVal SelectedLibraryName As String)
        oTreeView.Nodes.Clear()
        Dim DataLibraryName As String = String.Empty 'Data Library name will be updated in the FUNCTION 
        Dim strSql As String
        Dim DatabasePath As String = String.Empty
        ' Fills DatabasePath through ByRef; an unknown library name leaves it empty.
        GetDatabaseNamebyLibraryName(SelectedLibraryName, DataLibraryName, DatabasePath)
        If oUtility Is Nothing Then
            oUtility = New HyDrawLibraryManager_Utility.CUtility
        End If
        ' For a file-based library, a missing database ends the call with the tree already
        ' cleared.
        If oUtility.UseSQLLibrary = False Then
            If Not File.Exists(DatabasePath) Then
                Exit Sub
            End If
        End If
        Dim tree As TreeNode = Nothing
        Dim parentnode As TreeNode = Nothing
        Dim Nodedic As New Dictionary(Of String, TreeNode)
        Dim treeList As New Collection
        Dim CLibrary As New LibrariesData(DatabasePath, String.Empty, Nothing)
        Dim MainDatatable As DataTable
        ' Dispose runs in Finally so the library object is released even if GetMenuData throws;
        ' that exception is not caught here and reaches the caller.
        Try
            MainDatatable = CLibrary.GetMenuData()
        Finally
            CLibrary.Dispose()
        End Try
        CLibrary = Nothing
        strSql = "ParentID=0"
        Dim NodeID, sParentID As String
        Try
            If Not MainDatatable Is Nothing Then
                ' DataTable.Select filter syntax; an empty result is a zero-length array whose
                ' GetUpperBound(0) is -1, which the following check relies on.
                Dim DRows() As DataRow = MainDatatable.Select(strSql)
                Dim i, j As Integer
                If DRows.GetUpperBound(0) >= 0 Then
                    For i = 0 To DRows.GetUpperBound(0)
                        NodeID = DRows(i).Item("NodeID")
                        tree = New TreeNode(DRows(i).Item("NodeName"))
                        tree.Tag = NodeID
                        tree.NodeFont = oTreeView.Font
                        ' Dictionary.Add throws on a duplicate NodeID; the outer Catch then skips
                        ' everything, including adding roots to the view.
                        Nodedic.Add(NodeID, tree)
                        ' Collection is 1-based and keeps roots in table order, so they are
                        ' attached to the view in that order.
                        treeList.Add(NodeID)
                    Next i
                End If
                strSql = "ParentID > 0"
                DRows = MainDatatable.Select(strSql)
                If DRows.GetUpperBound(0) >= 0 Then
                    Try
                        For i = 0 To DRows.GetUpperBound(0)
                            NodeID = DRows(i).Item("NodeID")
                            ' A node can already exist here as a "Temp" placeholder made when one
                            ' of its own children was read first; only its text is then replaced,
                            ' keeping those children.
                            If Nodedic.ContainsKey(NodeID) Then
                                tree = Nodedic.Item(NodeID)
                            Else
                                tree = Nothing
                            End If
                            If tree Is Nothing Then
                                tree = New TreeNode(DRows(i).Item("NodeName"))
                                tree.Tag = NodeID
                                tree.NodeFont = oTreeView.Font
                                Nodedic.Add(NodeID, tree)
                            Else
                                tree.Text = DRows(i).Item("NodeName")
                            End If
                            sParentID = DRows(i).Item("ParentID")
                            If Nodedic.ContainsKey(sParentID) Then
                                parentnode = Nodedic.Item(sParentID)
                            Else
                                parentnode = Nothing
                            End If

                            ' Placeholder for a parent not yet read, renamed when its row arrives.
                            ' Example: row (NodeID 5, ParentID 3) before row (3, 1) creates node 3
                            ' as "Temp" holding 5; row 3 then renames it and puts it under 1. A
                            ' parent with no row stays an orphan outside the view.
                            If parentnode Is Nothing Then
                                parentnode = New TreeNode("Temp")
                                parentnode.Tag = sParentID
                                parentnode.NodeFont = oTreeView.Font
                                Nodedic.Add(sParentID, parentnode)
                            End If
                            parentnode.Nodes.Add(tree)
                        Next
                    Catch ex As Exception

                    End Try
                End If
                ' Looks up each root by its stored key; children were already attached under their
                ' parents in the loop above.
                For j = 1 To treeList.Count
                    tree = Nodedic.Item(treeList.Item(j))
                    oTreeView.Nodes.Add(tree)
                Next
            End If
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' True only when the trimmed name is non-empty and every character, after uppercasing, is A–Z,
    ''' a digit or a space. Example: " My Lib 2 " passes, "Lib-1" fails on the hyphen.
    ''' </summary>
    Public Function IsLibraryNameValid(ByVal LibraryName As String) As Boolean
        Dim strAllowedChars As String = "ABCDEFGHIJKLMNOPQRSTUVWXYZ 0123456789"
        Dim i As Integer
        Dim strLibraryName As String
        strLibraryName = LibraryName.Trim
        ' A fixed culture keeps uppercasing independent of the current culture, so the check
        ' against the A–Z list is the same on every machine.
        strLibraryName = strLibraryName.ToUpper(New System.Globalization.CultureInfo("en-US"))
        If strLibraryName = "" Then
            Return False
        End If
        For i = 0 To strLibraryName.Length - 1
            If strAllowedChars.IndexOf(strLibraryName.Chars(i)) < 0 Then
                Return False
            End If
        Next
        Return True
    End Function
    ''' <summary>
    ''' Takes the first case-insensitive match; returns the database name and sets the data library
    ''' and database path through ByRef. With no match, or with myLibrary Nothing, all three come
    ''' back as empty strings.
    ''' </summary>
    Public Function GetDatabaseNamebyLibraryName(LibraryName As String, ByRef DataLibrary As String, ByRef DatabasePath As String) As String
        Dim strDatabase As String = ""
        Dim strLibrary As String = ""
        Dim strLibraryPath As String = ""

        Dim i As Integer
        If Not (myLibrary Is Nothing) Then
            For i = 0 To myLibrary.GetCount - 1
                If UCase(LibraryName) = UCase(myLibrary.GetLibraryName(i)) Then
                    strDatabase = myLibrary.GetDatabaseName(i)
                    strLibrary = myLibrary.GetLibrary(i)
                    strLibraryPath = myLibrary.GetDatabasePath(i)
                    Exit For
                End If
            Next
        End If
        DataLibrary = strLibrary
        DatabasePath = strLibraryPath
        Return strDatabase
    End Function
    ''' <summary>
    ''' Same first-match, case-insensitive rule; returns an empty string when no name matches.
    ''' </summary>
    Public Function GetDataBasePathByLibraryName(strLibraryName As String) As String
        Dim i As Integer
        For i = 0 To myLibrary.GetCount - 1
            If UCase(strLibraryName) = UCase(myLibrary.GetLibraryName(i)) Then
                Return myLibrary.GetDatabasePath(i)
            End If
        Next
        Return String.Empty
    End Function
    ''' <summary>
    ''' Same matching rule; returns the symbol folder used to build GIF paths, or an empty string.
    ''' </summary>
    Public Function GetSymbolLibraryPathByLibraryName(strLibraryName As String) As String
        Dim i As Integer
        For i = 0 To myLibrary.GetCount - 1
            If UCase(strLibraryName) = UCase(myLibrary.GetLibraryName(i)) Then
                Return myLibrary.GetSymbolLibraryPath(i)
            End If
        Next
        Return String.Empty
    End Function
    Public Function GetDataLibraryByLibraryName(strLibraryName As String) As String
        Dim i As Integer
        For i = 0 To myLibrary.GetCount - 1
            If UCase(strLibraryName) = UCase(myLibrary.GetLibraryName(i)) Then
                Return myLibrary.GetLibrary(i)
            End If
        Next
        Return String.Empty
    End Function
    ''' <summary>
    ''' Unlike the other lookups, a miss returns Nothing rather than an empty string.
    ''' </summary>
    Public Function GetLibraryIDByLibraryName(strLibraryName As String) As String
        Dim i As Integer
        For i = 0 To myLibrary.GetCount - 1
            If UCase(strLibraryName) = UCase(myLibrary.GetLibraryName(i)) Then
                Return myLibrary.Item(i)
            End If
        Next
        Return Nothing
    End Function
    ''' <summary>
    ''' Jet 4.0 OLE DB connection string with the path inserted verbatim.
    ''' </summary>
    Public Function GetAccessConnectionStringOleDb(ByVal LibraryPath As String) As String
        Return "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & LibraryPath & ";"
    End Function
    ''' <summary>
    ''' Scans from the side chosen by iPixelType and returns a coordinate one pixel outside the
    ''' first non-white row or column, clamped to the image edge. For an all-white image or any
    ''' other type it returns 0. A pixel is white only when R, G and B are all 255, since each Hex
    ''' part is at most two digits; alpha is ignored.
    ''' </summary>
    Public Function GetNonWhitePixel(objBmp As Bitmap, iPixelType As Integer) As Integer
        '1 From top
        '2 From left
        '3 From bottom
        '4 From right
        Dim objColor As Color 'the color at the x,y position
        Dim x As Integer 'loop variable for the x axis
        Dim y As Integer 'loop variable for the y axis
        'select the type of loop to make. loop sijon "from the top"

        Select Case iPixelType
            Case 1
                For y = 0 To objBmp.Height - 1
                    For x = 0 To objBmp.Width - 1
                        'Get the color at the defined pixel
                        objColor = objBmp.GetPixel(x, y)
                        If Not Hex(objColor.R) & Hex(objColor.G) & Hex(objColor.B) = "FFFFFF" Then
                            ' Example: the first non-white row is 7, so 6 is returned, leaving one
                            ' white row as margin; content in row 0 returns 0.
                            If y = 0 Then
                                Return y
                            Else
                                Return y - 1
                            End If
                        End If
                    Next
                Next
            Case 2
                'from the left
                For x = 0 To objBmp.Width - 1
                    For y = 0 To objBmp.Height - 1
                        objColor = objBmp.GetPixel(x, y)
                        If Not Hex(objColor.R) & Hex(objColor.G) & Hex(objColor.B) = "FFFFFF" Then
                            If x = 0 Then
                                Return x
                            Else
                                Return x - 1
                            End If
                        End If
                    Next
                Next
            Case 3
                'from the bottom
                For y = objBmp.Height - 1 To 0 Step -1
                    For x = 0 To objBmp.Width - 1
                        objColor = objBmp.GetPixel(x, y)
                        If Not Hex(objColor.R) & Hex(objColor.G) & Hex(objColor.B) = "FFFFFF" Then
                            ' Example: height 100 and last non-white row 90 returns 91; content in
                            ' row 99 returns 100, the height itself, so the crop still reaches the
                            ' edge.
                            If y = objBmp.Height - 1 Then
                                Return objBmp.Height
                            Else
                                Return y + 1
                            End If
                        End If
                    Next
                Next
            Case 4
                For x = objBmp.Width - 1 To 0 Step -1
                    For y = 0 To objBmp.Height - 1
                        objColor = objBmp.GetPixel(x, y)
                        If Not Hex(objColor.R) & Hex(objColor.G) & Hex(objColor.B) = "FFFFFF" Then
                            If x = objBmp.Width - 1 Then
                                Return objBmp.Width
                            Else
                                Return x + 1
                            End If
                        End If
                    Next
                Next
        End Select
        ' Reached for an all-white bitmap, so every side yields 0 and the crop rectangle in
        ' RemoveWhiteSpaceFromImage has zero size.
        Return 0
    End Function
    ''' <summary>
    ''' Same scans as GetNonWhitePixel but returns the exact coordinate of the first non-white
    ''' pixel, with no margin and no edge clamping.
    ''' </summary>
    Public Function GetNonWhitePixelold(objBmp As Bitmap, iPixelType As Integer) As Integer
        '1 From top
        '2 From left
        '3 From bottom
        '4 From right
        Dim objColor As Color 'the color at the x,y position
        Dim x As Integer 'loop variable for the x axis
        Dim y As Integer 'loop variable for the y axis
        'select the tep of loop to make. loop sijon "from the top"

        Select Case iPixelType
            Case 1
                For y = 0 To objBmp.Height - 1
                    For x = 0 To objBmp.Width - 1
                        'Get the color at the defined pixel
                        objColor = objBmp.GetPixel(x, y)
                        If Not Hex(objColor.R) & Hex(objColor.G) & Hex(objColor.B) = "FFFFFF" Then
                            Return y
                        End If
                    Next
                Next
            Case 2
                'from the left
                For x = 0 To objBmp.Width - 1
                    For y = 0 To objBmp.Height - 1
                        objColor = objBmp.GetPixel(x, y)
                        If Not Hex(objColor.R) & Hex(objColor.G) & Hex(objColor.B) = "FFFFFF" Then
                            Return x
                        End If
                    Next
                Next
            Case 3
                'from the bottom
                For y = objBmp.Height - 1 To 0 Step -1
                    For x = 0 To objBmp.Width - 1
                        objColor = objBmp.GetPixel(x, y)
                        If Not Hex(objColor.R) & Hex(objColor.G) & Hex(objColor.B) = "FFFFFF" Then
                            Return y
                        End If
                    Next
                Next
            Case 4
                For x = objBmp.Width - 1 To 0 Step -1
                    For y = 0 To objBmp.Height - 1
                        objColor = objBmp.GetPixel(x, y)
                        If Not Hex(objColor.R) & Hex(objColor.G) & Hex(objColor.B) = "FFFFFF" Then
                            Return x
                        End If
                    Next
                Next
        End Select
        Return 0
    End Function
    ''' <summary>
    ''' Returns False only for a character that is neither a letter, a digit nor whitespace and is
    ''' not one of the listed punctuation marks or Chr(8).
    ''' </summary>
    Function IsValidCharaterForFolderName(kChar As Char) As Boolean
        If Char.IsLetterOrDigit(kChar) = False And Char.IsWhiteSpace(kChar) = False Then
            If "-"c <> kChar And
           "."c <> kChar And
           "_"c <> kChar And
           Chr(8) <> kChar And
           "&"c <> kChar And
           "("c <> kChar And
           ")"c <> kChar And
           "["c <> kChar And
           "]"c <> kChar And
           "{"c <> kChar And
           "}"c <> kChar Then
                Return False
            End If
        End If
        Return True
    End Function
    ''' <summary>
    ''' Runs two passes over the symbols. The first loads and crops each GIF to find the largest
    ''' cropped size, capped at 256 with a minimum of 32, which sets the tile and image size. The
    ''' second draws each symbol into a bitmap of that size. Each symbol adds exactly one image, so
    ''' image index i matches list position i.
    ''' </summary>
    Public Sub PopulateLVWithModelCode(ByVal oCSymbolList As CSymbolList, ByVal ListViewExplorer As ListView, ByVal LibraryName As String, Optional ByVal StorDrawingNameInTag As Boolean = False)
        ' An empty list returns before Items.Clear, so previous items stay visible.
        If oCSymbolList.Count = 0 Then
            Exit Sub
        End If
        Dim ImageList As New System.Windows.Forms.ImageList
        Dim imageWidth As Integer = 32
        Dim imageHeight As Integer = 32
        Dim ImageWidthR As Integer = 0
        Dim ImageHeightR As Integer = 0
        Dim LibraryPath As String
        Dim i As Integer
        Dim DrawingName, DrawingPath, DrawingPathAndName As String

        LibraryPath = GetSymbolLibraryPathByLibraryName(LibraryName)
        ImageList.ColorDepth = ColorDepth.Depth32Bit
        ListViewExplorer.Items.Clear()
        For i = 0 To oCSymbolList.Count - 1
            DrawingName = oCSymbolList.DrawingName(i)
            DrawingPath = oCSymbolList.DrawingPath(i)
            ' Example: DrawingPath "Valves" and DrawingName "V1" give
            ' LibraryPath\Valves\Valvesgif\V1.gif; the folder name is repeated with "gif"
            ' appended.
            DrawingPathAndName = LibraryPath & "\" & DrawingPath & "\" & DrawingPath & "gif\" & DrawingName & ".gif"
            If File.Exists(DrawingPathAndName) Then
                Dim fsTemp As New FileStream(DrawingPathAndName, FileMode.Open, FileAccess.Read)
                ' The stream can be closed afterwards because RemoveWhiteSpaceFromImage copies the
                ' pixels into a new Bitmap and disposes the decoded image.
                Dim MyImage As Image = RemoveWhiteSpaceFromImage(Image.FromStream(fsTemp))
                fsTemp.Close()
                fsTemp.Dispose()
                ImageWidthR = MyImage.Width
                ImageHeightR = MyImage.Height
                ' Stores the cropped size before the 256 cap, so callers see the real dimensions.
                oCSymbolList.ImageWidth(i) = MyImage.Width
                oCSymbolList.ImageHeight(i) = MyImage.Height
                MyImage.Dispose()
                ' 256 is the largest size an ImageList accepts.
                If ImageWidthR > 256 Then
                    ImageWidthR = 256
                End If
                If ImageHeightR > 256 Then
                    ImageHeightR = 256
                End If
                If ImageWidthR > imageWidth Then
                    imageWidth = ImageWidthR
                End If
                If ImageHeightR > imageHeight Then
                    imageHeight = ImageHeightR
                End If
            Else
                ' A missing GIF records size 0 and does not enlarge the tiles.
                oCSymbolList.ImageWidth(i) = 0
                oCSymbolList.ImageHeight(i) = 0
            End If
        Next
        ImageList.ImageSize = New Size(imageWidth, imageHeight)
        ListViewExplorer.View = View.Tile
        ListViewExplorer.TileSize = New Size(imageWidth + 10, imageHeight + 10)
        For i = 0 To oCSymbolList.Count - 1
            DrawingName = oCSymbolList.DrawingName(i)
            DrawingPath = oCSymbolList.DrawingPath(i)
            DrawingPathAndName = LibraryPath & "\" & DrawingPath & "\" & DrawingPath & "gif\" & DrawingName & ".gif"
            If File.Exists(DrawingPathAndName) Then

                Dim fsTemp As New FileStream(DrawingPathAndName, FileMode.Open, FileAccess.Read)
                Dim MyImage As Image = RemoveWhiteSpaceFromImage(Image.FromStream(fsTemp))
                fsTemp.Close()
                fsTemp.Dispose()
                Dim bmp As New Bitmap(imageWidth, imageHeight)
                Dim g As Graphics = Graphics.FromImage(bmp)
                ' An image that fits is drawn unscaled at the top-left. A larger one is scaled by
                ' the smaller of the two ratios. Example: 512x300 into 256x256 gives 0.5 and about
                ' 0.853, keeps 0.5, and draws it at 255x149.
                If MyImage.Width <= imageWidth And MyImage.Height <= imageHeight Then
                    g.DrawImage(MyImage, 0, 0)
                Else
                    Dim scaleSize As Double = imageWidth / MyImage.Width
                    If scaleSize > imageHeight / MyImage.Height Then
                        scaleSize = imageHeight / MyImage.Height
                    End If
                    g.DrawImage(MyImage, 0, 0, CInt(MyImage.Width * scaleSize) - 1, CInt(MyImage.Height * scaleSize) - 1)
                End If
                ImageList.Images.Add(bmp)
                MyImage.Dispose()
                g.Dispose()
                ' Image index i relies on one image having been added per symbol so far, in both
                ' branches.
                Dim LvItem As New System.Windows.Forms.ListViewItem("", i)
                If StorDrawingNameInTag = False Then
                    LvItem.Tag = DrawingPathAndName
                Else
                    LvItem.Tag = DrawingName
                End If
                ListViewExplorer.Items.Add(LvItem)
                LvItem = Nothing
            Else
                ' Create the new bitmap and associated graphics object
                Dim MyImage As Image = My.Resources.MissingSymbol
                ' The placeholder keeps the image indexes aligned for missing GIFs; the tag
                ' follows the same rule as in the branch above.
                Dim bmp As New Bitmap(imageWidth, imageHeight)
                Dim g As Graphics = Graphics.FromImage(bmp)

                g.DrawImage(MyImage, New Point(0, 0))
                ImageList.Images.Add(bmp)
                MyImage.Dispose()
                g.Dispose()
                Dim LvItem As New System.Windows.Forms.ListViewItem("", i)
                LvItem.Tag = If(StorDrawingNameInTag, DrawingName, DrawingPathAndName)
                ListViewExplorer.Items.Add(LvItem)
            End If
        Next
        ' Assigned only after every image has been added; the list it replaces is released.
        If ListViewExplorer.LargeImageList IsNot Nothing Then ListViewExplorer.LargeImageList.Dispose()
        ListViewExplorer.LargeImageList = ImageList
    End Sub
    ''' <summary>
    ''' Copies the image, finds the four bounds and clones that rectangle. Example: in a 100x80
    ''' image whose content spans columns 10–89 and rows 5–74, the bounds are x1 9, x2 90, y1 4, y2
    ''' 75, giving a rectangle at (9,4) of 81x71. The input image is disposed whichever way the crop
    ''' goes.
    ''' </summary>
    Private Function RemoveWhiteSpaceFromImage(myImage As Image) As Bitmap
        Dim BMP As New Bitmap(myImage)
        Dim y2 As Integer = GetNonWhitePixel(BMP, 3)
        Dim x1 As Integer = GetNonWhitePixel(BMP, 2)
        Dim y1 As Integer = GetNonWhitePixel(BMP, 1)
        Dim x2 As Integer = GetNonWhitePixel(BMP, 4)
        Dim cropImage As Bitmap

        'Bitmap = original Bitmap
        'rect = portion of the image you want to return.
        Try
            Dim rect As New Rectangle(x1, y1, x2 - x1, y2 - y1)
            cropImage = BMP.Clone(rect, BMP.PixelFormat)
            BMP.Dispose()
        Catch ex As Exception
            ' If Clone fails, as on the zero-size rectangle from an all-white image, the uncropped
            ' copy is returned instead.
            cropImage = BMP
        End Try
        myImage.Dispose()
        Return cropImage

    End Function
End Module
