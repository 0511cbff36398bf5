Imports HyDrawDataManger
Imports VestLocalization

Public Class SymbolDialogTests
    ''' <summary>
    ''' Path of the Miscellaneous Symbols database inside this test's fresh root.
    ''' </summary>
    Private ReadOnly Database As String

    ''' <summary>
    ''' Miscellaneous Symbols holds A and B in folder 1 and C in folder 2, all of type 1 (Valve).
    ''' </summary>
    Public Sub New()
        ' xUnit builds a new instance for each fact, so every test starts from a fresh blank copy
        ' with only the three symbols added below.
        TestLibrary.NewRoot()
        Database = GetDataBasePathByLibraryName("Miscellaneous Symbols")
        Using Data As New LibrariesData(Database)
            ' Each pair is a drawing name and its folder number; Symbol(1) is the folder.
            For Each Symbol In {({"A", 1}), ({"B", 1}), ({"C", 2})}
                Data.AddNewSymbolData(Symbol(0), Symbol(1), "", 1, 1, False, Now, Now, 0)
            Next
        End Using
        Dim Texts As New ResManager
        ' Each dialog gets its text source before any instance is constructed.
        EditSymbolProperties.SetResourceManager(Texts)
        EditComponentType.SetResourceManager(Texts)
        ImportSymbol.SetResourceManager(Texts)
    End Sub

    ''' <summary>
    ''' Looks up the stored ComponentTypeID on the symbol's first row and turns it into a type name
    ''' through ComponentData.
    ''' </summary>
    Private Function SymbolType(ByVal DrawingName As String) As String
        Using Data As New LibrariesData(Database), Types As New ComponentData
            Return Types.GetCompTypeFromCompTypeID(Data.GetSymbolDetailsByDrawingName(DrawingName).Rows(0)("ComponentTypeID"))
        End Using
    End Function

    Private Shared Sub Pick(ByVal Types As ComboBox, ByVal Name As String)
        ' FindStringExact returns -1 for an unknown name, which clears the selection rather than
        ' failing, so a wrong name shows up only in later asserts.
        Types.SelectedIndex = Types.FindStringExact(Name)
    End Sub

    <Fact>
    Public Sub SymbolTypeIsShownAndTheOnePickedKept()
        Using Dialog As New EditSymbolProperties("B", Database, 1, False)
            Dialog.Show()
            Assert.Equal("Valve", Dialog.ComboBoxType.Text)
            Pick(Dialog.ComboBoxType, "Pump")
            Dialog.ButtonOK.PerformClick()
        End Using
        ' Only B changed, which shows that the edit touched no other symbol.
        Assert.Equal({"Valve", "Pump", "Valve"}, {SymbolType("A"), SymbolType("B"), SymbolType("C")})
    End Sub

    <Fact>
    Public Sub FolderTypeFromSubSystemTypesIsKeptOnItsSymbols()
        ' Folder 1 with True is expected to offer only the sub-system types. The type picked is
        ' written to every symbol in folder 1, which is A and B, but not to C in folder 2.
        Using Dialog As New EditComponentType(1, Database, True)
            Dialog.Show()
            ' The combo items are DataRowViews, so their names are read from the ComponentTypeName
            ' column.
            Assert.Equal({"Manifold", "Power Unit"}, Dialog.ComboBoxType.Items.Cast(Of DataRowView).Select(Function(Row) CStr(Row("ComponentTypeName"))))
            Pick(Dialog.ComboBoxType, "Manifold")
            Dialog.ButtonOK.PerformClick()
        End Using
        Assert.Equal({"Manifold", "Manifold", "Valve"}, {SymbolType("A"), SymbolType("B"), SymbolType("C")})
    End Sub

    <Fact>
    Public Sub ImportListsOnlySymbolsNotHeldAndReturnsThoseChecked()
        Dim Held As New Collection
        ' B is keyed by its own name; held symbols must be left out of the import list.
        Held.Add("B", "B")
        Dim Listed As String() = Nothing
        Dim Result As DialogResult
        Using Dialog As New ImportSymbol("Miscellaneous Symbols", Held)
            ' ShowDialog blocks, so the second action works on the dialog while it is shown and
            ' records what it lists.
            Modal.Answering(Sub() Result = Dialog.ShowDialog(),
                            Sub(Shown)
                                Listed = Dialog.CheckedListBoxSymbols.Items.Cast(Of String).ToArray()
                                ' The list is {A, C}, so index 1 checks C, and SelectedSymbols
                                ' should hold C alone.
                                Dialog.CheckedListBoxSymbols.SetItemChecked(1, True)
                                Dialog.ButtonOK.PerformClick()
                            End Sub)
            Assert.Equal({"A", "C"}, Listed)
            Assert.Equal(DialogResult.OK, Result)
            Assert.Equal({"C"}, Dialog.SelectedSymbols.Cast(Of String))
        End Using
    End Sub
End Class
