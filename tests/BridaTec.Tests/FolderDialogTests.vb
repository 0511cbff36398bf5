Imports HyDrawDataManger
Imports VestLocalization

Public Class FolderDialogTests
    Private Const Misc As String = "Miscellaneous Symbols"
    Private ReadOnly Texts As New ResManager

    ''' <summary>
    ''' Both dialogs share the test's ResManager, so the expected messages below are looked up from
    ''' the same texts the dialogs show.
    ''' </summary>
    Public Sub New()
        TestLibrary.NewRoot()
        FNewUserMenuItem.SetResourceManager(Texts)
        FEditUserMenuItem.SetResourceManager(Texts)
    End Sub

    Private Shared Function Library() As LibrariesData
        Return New LibrariesData(GetDataBasePathByLibraryName(Misc))
    End Function

    ''' <summary>
    ''' Types a name into a new-folder dialog under the root, clicks OK, and returns the texts that
    ''' Modal.Answering collects during the click.
    ''' </summary>
    Private Function NewFolder(ByVal Name As String) As List(Of String)
        Using Dialog As New FNewUserMenuItem With {.LibraryName = Misc, .ParentNodeID = 0}
            Dialog.Show()
            Dialog.TextBoxNodeName.Text = Name
            Return Modal.Answering(DialogResult.OK, Sub() Dialog.ButtonOK.PerformClick())
        End Using
    End Function

    <Fact>
    Public Sub NewFolderIsAddedUnlessEmptyOrTaken()
        ' The padded name must be accepted silently; "VALVES" is then refused as taken, so the
        ' check ignores case.
        Assert.Empty(NewFolder(" Valves "))
        Assert.Equal({Texts.GetString("EnterFolderName")}, NewFolder(""))
        Assert.Equal({Texts.GetString("FolderNameAlreadyExistsEnterADifferentName")}, NewFolder("VALVES"))
        Using Data As LibrariesData = Library()
            ' A single row named "Valves" shows the name was stored trimmed and that neither
            ' refusal added anything.
            Assert.Equal({"Valves"}, Data.GetMenuData().Rows.Cast(Of DataRow).Select(Function(Row) CStr(Row("NodeName"))))
        End Using
    End Sub

    <Fact>
    Public Sub RenamedFolderKeepsItsNewNameUnlessEmptyOrTaken()
        Dim Valves As Integer
        Using Data As LibrariesData = Library()
            Data.AddMenuItem(0, "Valves")
            Data.AddMenuItem(0, "Pumps")
            Valves = Data.GetMenuItemID(0, "Valves")
        End Using
        ' Each attempt pairs a typed name with the expected message key. Nothing marks success,
        ' which comes last so the refusals leave "Valves" to rename.
        For Each Attempt In {({"", "EnterFolderName"}), ({"pumps", "FolderNameAlreadyExists"}), ({"Valve Blocks", Nothing})}
            Using Dialog As New FEditUserMenuItem("Valves") With {.LibraryName = Misc, .NodeID = Valves, .ParentNodeID = 0}
                Dialog.Show()
                Dialog.TextBoxName.Text = Attempt(0)
                Dim Seen As List(Of String) = Modal.Answering(DialogResult.OK, Sub() Dialog.ButtonOK.PerformClick())
                Assert.Equal(If(Attempt(1) Is Nothing, {}, {Texts.GetString(Attempt(1))}), Seen)
                ' IsButtonOKClicked must be true only when the rename went through.
                Assert.Equal(Attempt(1) Is Nothing, Dialog.IsButtonOKClicked)
            End Using
        Next
        Using Data As LibrariesData = Library()
            ' The same ID under the new name shows the item was renamed, not added.
            Assert.Equal(Valves, Data.GetMenuItemID(0, "Valve Blocks"))
        End Using
    End Sub
End Class
