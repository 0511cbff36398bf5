Imports System.Collections.ObjectModel
Imports System.IO
Imports Microsoft.VisualBasic.ApplicationServices

Public Class StartTests
    ''' <summary>
    ''' Runs the program's start; Answer drives the fSetLibraryPath it may show. True when the
    ''' program goes on to its main window.
    ''' </summary>
    Private Shared Function Start(ByVal Answer As Action(Of fSetLibraryPath)) As Boolean
        ' Empty command-line args are used because the startup handler signals "end the program"
        ' by setting Cancel on them, which Start returns inverted.
        Dim Args As New StartupEventArgs(New ReadOnlyCollection(Of String)(New List(Of String)))
        ' The startup handler is a non-public instance method, so it is found by reflection and
        ' invoked on a fresh MyApplication with a null sender.
        Dim Startup As Reflection.MethodInfo = GetType(Global.BridaTec.My.MyApplication).GetMethod("MyApplication_Startup", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        Modal.Answering(Sub() Startup.Invoke(New Global.BridaTec.My.MyApplication, {Nothing, Args}), Sub(Dialog) Answer(Dialog))
        Return Not Args.Cancel
    End Function

    <Fact>
    Public Sub FirstStartAsksForValidPathsAndCancelEndsTheProgram()
        ' NewRoot saves valid paths to a fresh copy, so this first start must not show the path
        ' dialog; the answer throws if it does.
        Dim Root As String = TestLibrary.NewRoot()
        ' Cleared so that the next assert proves startup itself filled in the library list.
        MExplorer.myLibrary = Nothing
        Assert.True(Start(Sub(Dialog) Throw New Exception("no dialog with valid paths")))
        Assert.NotNull(MExplorer.myLibrary)

        Dim Utility As New HyDrawLibraryManager_Utility.CUtility
        ' A blank DataPath makes the saved paths invalid, which forces the dialog; cancelling it
        ' must end the program.
        Utility.DataPath = ""
        Assert.False(Start(Sub(Dialog) Dialog.Cancel_Button.PerformClick()))

        ' The first OK gives the Symbol Library folder as the data path, which is expected to be
        ' rejected, keeping the dialog open with focus on TextCompDataPath. The second OK, with
        ' the Data folder, closes it and saves the path.
        Dim Focused As New List(Of String)
        Assert.True(Start(
            Sub(Dialog)
                Assert.Equal("", Dialog.TextCompDataPath.Text)
                Dialog.TextCompDataPath.Text = Path.Combine(Root, "Symbol Library")
                Dialog.OK_Button.PerformClick()
                Focused.Add(Dialog.ActiveControl.Name)
                Dialog.TextCompDataPath.Text = Path.Combine(Root, "Data")
                Dialog.OK_Button.PerformClick()
            End Sub))
        Assert.Equal({"TextCompDataPath"}, Focused)
        Assert.Equal(Path.Combine(Root, "Data"), Utility.DataPath)
    End Sub

    <Fact>
    Public Sub BrowsingToTheDataFolderFillsInTheOtherTwo()
        ' The shipped blank root is only read here, so no temporary copy is made.
        Dim Blank As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "HyDraw Library")
        fSetLibraryPath.SetResourceManager(New VestLocalization.ResManager)
        Using Dialog As New fSetLibraryPath
            Dialog.Show()
            Dialog.TextCompDataPath.Text = Path.Combine(Blank, "Data")
            ' The browse button's folder dialog is answered with OK over the preset Data path. The
            ' two sibling boxes are then expected to be filled from the same root.
            Modal.Answering(DialogResult.OK, Sub() Dialog.CommandCompDataPathBrowse.PerformClick())
            Assert.Equal({Path.Combine(Blank, "Data"), Path.Combine(Blank, "Symbol Library"), Path.Combine(Blank, "SubSystems")},
                         {Dialog.TextCompDataPath.Text, Dialog.TextLibraryDataPath.Text, Dialog.TextStackDataPath.Text})
        End Using
    End Sub
End Class
