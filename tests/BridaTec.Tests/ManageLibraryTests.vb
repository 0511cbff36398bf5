Imports System.IO
Imports HyDrawDataManger
Imports VestLocalization

''' <summary>
''' Tests of the library management dialog, checking both the files on disk and the shared library
''' list.
''' </summary>
Public Class ManageLibraryTests
    Private ReadOnly Texts As New ResManager
    Private ReadOnly Root As String = TestLibrary.NewRoot()

    Public Sub New()
        ' The resource manager is given to the dialog before any dialog is made, and the same
        ' Texts supplies the expected message.
        fManageSymbolLibrary.SetResourceManager(Texts)
    End Sub

    ''' <summary>
    ''' Reads the symbol names stored in a library's database under this root.
    ''' </summary>
    Private Function SymbolNames(ByVal Library As String) As String()
        Using Data As New LibrariesData(Path.Combine(Root, "Symbol Library", Library, "MenuData", Library & ".mdb"))
            Return Data.GetSymbolsNames().Cast(Of String).ToArray()
        End Using
    End Function

    <Fact>
    Public Sub UserLibraryIsAddedFromTheTemplateRenamedAndDeleted()
        Dim Libraries As String = Path.Combine(Root, "Symbol Library")
        Using Dialog As New fManageSymbolLibrary
            Dialog.Show()
            Dialog.TextBoxLibraryName.Text = "My Lib"
            ' A successful add shows no message box.
            Assert.Empty(Modal.Answering(DialogResult.OK, Sub() Dialog.ButtonAddNew.PerformClick()))
            Assert.True(File.Exists(Path.Combine(Libraries, "My Lib", "MenuData", "My Lib.mdb")))
            Assert.True(Directory.Exists(Path.Combine(Libraries, "My Lib", "Symbols")))
            ' A new library starts from the template with no symbols and is marked as user data.
            Assert.Empty(SymbolNames("My Lib"))
            Assert.True(myLibrary.IsUserDataByInternalName("My Lib"))

            Dialog.TextBoxLibraryName.Text = "miscellaneous symbols"
            ' The taken name differs only in case, so the name check ignores case.
            Assert.Equal({Texts.GetString("LibraryIsAlreadyExistEnterADifferentName")},
                         Modal.Answering(DialogResult.OK, Sub() Dialog.ButtonAddNew.PerformClick()))

            Dialog.ListLibraries.SelectedItem = "My Lib"
            Dialog.TextBoxLibraryName.Text = "Your Lib"
            ' Yes confirms the rename, which renames both the library folder and its database.
            Modal.Answering(DialogResult.Yes, Sub() Dialog.ButtonRename.PerformClick())
            Assert.False(Directory.Exists(Path.Combine(Libraries, "My Lib")))
            Assert.True(File.Exists(Path.Combine(Libraries, "Your Lib", "MenuData", "Your Lib.mdb")))
            Assert.Equal({"Miscellaneous Symbols", "Your Lib"}, Dialog.ListLibraries.Items.Cast(Of String))

            Dialog.ListLibraries.SelectedItem = "Your Lib"
            ' Yes confirms the delete, which removes the library's folder.
            Modal.Answering(DialogResult.Yes, Sub() Dialog.ButtonDelete.PerformClick())
            Assert.False(Directory.Exists(Path.Combine(Libraries, "Your Lib")))
            Assert.Equal({"Miscellaneous Symbols"}, Dialog.ListLibraries.Items.Cast(Of String))
        End Using
    End Sub

    <Fact>
    Public Sub ChildLibraryKeepsOnlyTheParentsSymbolsOfTheManufacturer()
        Using Data As New LibrariesData(GetDataBasePathByLibraryName("Miscellaneous Symbols"))
            For Each Name As String In {"Valves", "Pumps", "Empty"}
                Data.AddMenuItem(0, Name)
            Next
            Data.AddNewSymbolData("V1", Data.GetMenuItemID(0, "Valves"), "Valves", 1, 1, False, Now, Now, 0)
            Data.AddNewSymbolData("P1", Data.GetMenuItemID(0, "Pumps"), "Pumps", 1, 2, False, Now, Now, 0)
        End Using
        ' The link rows are positional: model 1, of the chosen manufacturer, links to V1, and
        ' model 2, of another manufacturer, links to P1, both in library 1.
        TestLibrary.Execute(Path.Combine(Root, "Data", "HyDrawData.mdb"),
            "INSERT INTO Models (ModelCode, Manufacturer) VALUES ('AC-1', 'Acme'), ('OT-1', 'Other');" &
            "INSERT INTO ModelSymbolLinks VALUES (1, 'V1', 1), (2, 'P1', 1);")
        Using Dialog As New fManageSymbolLibrary
            Dialog.Show()
            Dialog.TextBoxLibraryName.Text = "Acme Lib"
            Dialog.comboParentLibrary.SelectedItem = "Miscellaneous Symbols"
            Dialog.comboManufacturers.SelectedItem = "Acme"
            Assert.Empty(Modal.Answering(DialogResult.OK, Sub() Dialog.ButtonAddNew.PerformClick()))
        End Using
        ' Only V1, which is linked to a model of the chosen manufacturer, is copied.
        Assert.Equal({"V1"}, SymbolNames("Acme Lib"))
        Using Data As New LibrariesData(GetDataBasePathByLibraryName("Acme Lib"))
            ' Only the folder that holds a copied symbol comes over; Pumps and Empty are left out.
            Assert.Equal({"Valves"}, Data.GetMenuData().Rows.Cast(Of DataRow).Select(Function(Row) CStr(Row("NodeName"))))
        End Using
        ' The child records the parent's ID, 1, as its base library and uses the parent's library
        ' path.
        Assert.Equal(1, myLibrary.BasLibraryIDByInternalName("Acme Lib"))
        Assert.Equal("Miscellaneous Symbols", myLibrary.GetLibraryPathByLibraryID(myLibrary.GetLibraryIDByName("Acme Lib")))
    End Sub
End Class
