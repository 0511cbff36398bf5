Imports System.Drawing.Imaging
Imports System.IO
Imports System.Runtime.InteropServices
Imports HyDrawDataManger

''' <summary>
''' Tests of the library helpers that fill the folder tree and the thumbnail list, and of the
''' library and folder name checks.
''' </summary>
Public Class MExplorerTests
    Private Const Misc As String = "Miscellaneous Symbols"

    ''' <summary>
    ''' Walks the nodes depth-first in collection order, joining texts with commas and bracketing
    ''' each node's children after its text, so one string checks both nesting and sibling order; R2
    ''' holding B holding A holding C gives "R2(B(A(C)))".
    ''' </summary>
    Friend Shared Function Describe(ByVal Nodes As TreeNodeCollection) As String
        Return String.Join(",", Nodes.Cast(Of TreeNode).Select(Function(N) N.Text & If(N.Nodes.Count > 0, "(" & Describe(N.Nodes) & ")", "")))
    End Function

    <Fact>
    Public Sub TreeHangsChildrenUnderTheirParentsEvenWhenStoredFirst()
        TestLibrary.NewRoot()
        Using Data As New LibrariesData(GetDataBasePathByLibraryName(Misc))
            ' NodeIDs 1 to 5 in a fresh library.
            Data.AddMenuItem(0, "R1")
            ' The first argument is the parent NodeID: A goes under R1 (1), B under R2 (3) and C
            ' under A (2).
            Data.AddMenuItem(1, "A")
            Data.AddMenuItem(0, "R2")
            Data.AddMenuItem(3, "B")
            Data.AddMenuItem(2, "C")
            ' A moves under B, so its row (by parent) comes after the row of its child C.
            Data.ChangeParentFolder(4, 2)
        End Using
        Using Tree As New TreeView
            ' After the move A has parent 4 and C parent 2, so a pass that needed each parent
            ' placed before its children would lose C.
            PopulateDefaultTreeView(Tree, Misc)
            Assert.Equal("R1,R2(B(A(C)))", Describe(Tree.Nodes))
        End Using
    End Sub

    <Fact>
    Public Sub ThumbnailsAreCroppedAndAMissingFileShowsMissingSymbol()
        Dim Root As String = TestLibrary.NewRoot()
        ' The list reads a symbol's GIF from
        ' Symbols\<DrawingPath>\<DrawingPath>gif\<DrawingName>.gif, so Valves keeps its images in
        ' Valvesgif.
        Dim Folder As String = Path.Combine(Root, "Symbol Library", Misc, "Symbols", "Valves", "Valvesgif")
        Directory.CreateDirectory(Folder)
        ' A two-colour GIF, white with a black square over columns 10 to 19 and rows 5 to 14.
        Using Drawing As New Bitmap(40, 30, PixelFormat.Format8bppIndexed)
            ' Palette returns a copy, so the entries are set on the copy and the whole palette is
            ' assigned back.
            Dim Colours As ColorPalette = Drawing.Palette
            Colours.Entries(0) = Color.White
            Colours.Entries(1) = Color.Black
            Drawing.Palette = Colours
            ' Stride, not the width, gives the byte offset of each row, because GDI+ may pad rows.
            Dim Bits As BitmapData = Drawing.LockBits(New Rectangle(0, 0, 40, 30), ImageLockMode.WriteOnly, Drawing.PixelFormat)
            For Row As Integer = 5 To 14
                ' Ten bytes of palette index 1, starting at byte 10 of the row, fill columns 10 to
                ' 19.
                Marshal.Copy(Enumerable.Repeat(CByte(1), 10).ToArray(), 0, Bits.Scan0 + Row * Bits.Stride + 10, 10)
            Next
            Drawing.UnlockBits(Bits)
            Drawing.Save(Path.Combine(Folder, "V1.gif"), ImageFormat.Gif)
        End Using
        Dim Symbols As New CSymbolList
        Symbols.DrawingName(0) = "V1"
        Symbols.DrawingPath(0) = "Valves"
        ' No file is written for Gone, so this entry takes the missing-image path.
        Symbols.DrawingName(1) = "Gone"
        Symbols.DrawingPath(1) = "Valves"
        Using View As New ListView
            PopulateLVWithModelCode(Symbols, View, Misc)
            ' One white row and column kept on the top and left, none on the right and bottom.
            Assert.Equal({11, 11, 0, 0}, {Symbols.ImageWidth(0), Symbols.ImageHeight(0), Symbols.ImageWidth(1), Symbols.ImageHeight(1)})
            Assert.Equal(2, View.Items.Count)
            ' The square spans columns 10 to 19 and rows 5 to 14, and the crop starts at column 9,
            ' row 4, giving 11 by 11; so (0,0) is white and (1,1) is the square's first pixel.
            Dim Thumb As Bitmap = View.LargeImageList.Images(0)
            Assert.Equal(Color.White.ToArgb(), Thumb.GetPixel(0, 0).ToArgb())
            Assert.Equal(Color.Black.ToArgb(), Thumb.GetPixel(1, 1).ToArgb())
            ' The missing item's image is found through its ImageIndex and compared with the
            ' MissingSymbol resource at one pixel.
            Dim Missing As Bitmap = View.LargeImageList.Images(View.Items(1).ImageIndex)
            Assert.Equal(Global.BridaTec.My.Resources.Resources.MissingSymbol.GetPixel(1, 1), Missing.GetPixel(1, 1))
            Assert.EndsWith("Gone.gif", CStr(View.Items(1).Tag))
        End Using
    End Sub

    <Fact>
    Public Sub LibraryNamesTakeLettersDigitsAndInnerSpacesOnly()
        Assert.True(IsLibraryNameValid("My Lib 2"))
        ' Outer spaces and lower case pass, while a hyphen or a name of spaces only fails.
        Assert.True(IsLibraryNameValid(" lower case "))
        Assert.False(IsLibraryNameValid("Lib-2"))
        Assert.False(IsLibraryNameValid("   "))
    End Sub

    <Fact>
    Public Sub FolderNamesTakeLettersDigitsSpacesAndTheListedMarks()
        ' Chr(8), the backspace character, must pass along with the listed marks.
        For Each Key As Char In "aZ5 -._&()[]{}" & Chr(8)
            Assert.True(IsValidCharaterForFolderName(Key), Key)
        Next
        ' These are the characters Windows forbids in file names.
        For Each Key As Char In "\/*:?""<>|"
            Assert.False(IsValidCharaterForFolderName(Key), Key)
        Next
    End Sub
End Class
