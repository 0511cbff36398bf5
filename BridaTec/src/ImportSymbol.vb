Imports VestLocalization
Imports HyDrawDataManger

''' <summary>
''' Dialog that lists the parent library's symbols that the current library does not hold yet.
''' After OK, SelectedSymbols holds the drawing names the user checked.
''' </summary>
Public Class ImportSymbol

    Public ReadOnly SelectedSymbols As New Collection
    Private Shared oResManager As ResManager

    Public Sub New(ByVal ParentLibraryName As String, ByVal ExistingDrawingNames As Collection)
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()
        oResManager.UpdateFromResourceFile(Me.Controls, Me.Text)

        Dim DataLibrary As String = String.Empty
        Dim DatabasePath As String = String.Empty
        MExplorer.GetDatabaseNamebyLibraryName(ParentLibraryName, DataLibrary, DatabasePath)
        Dim oLibrariesData As New LibrariesData(DatabasePath)
        For Each DrawingName As String In oLibrariesData.GetSymbolsNames()
            If Not ExistingDrawingNames.Contains(DrawingName) Then
                CheckedListBoxSymbols.Items.Add(DrawingName)
            End If
        Next
        oLibrariesData.Dispose()
    End Sub

    Public Shared Sub SetResourceManager(ByVal oResMgr As ResManager)
        oResManager = oResMgr
    End Sub

    ''' <summary>
    ''' ButtonOK carries DialogResult.OK, so the dialog closes after this handler.
    ''' </summary>
    Private Sub ButtonOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonOK.Click
        For Each DrawingName As String In CheckedListBoxSymbols.CheckedItems
            SelectedSymbols.Add(DrawingName, DrawingName)
        Next
    End Sub
End Class
