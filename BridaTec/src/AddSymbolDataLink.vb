Imports VestLocalization
Imports HyDrawDataManger

''' <summary>
''' Dialog that lists the models of the symbol's application and component type; OK links the
''' selected ones to the symbol under the library's ID.
''' </summary>
Public Class AddSymbolDataLink
    Private Shared oResManager As ResManager
    Private mvarLibraryName As String
    Private mvarDrawingName As String

    ''' <summary>
    ''' SymbolType is the symbol's application name. IsSubSystem is not needed: the component
    ''' type's name and application identify it.
    ''' </summary>
    Public Sub New(ByVal SymbolType As String, ByVal LibraryName As String, ByVal ComponentType As String,
                   ByVal DrawingName As String, ByVal IsSubSystem As Boolean)
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        oResManager.UpdateFromResourceFile(Me.Controls, Me.Text)
        mvarLibraryName = LibraryName
        mvarDrawingName = DrawingName
        Dim oGen As New HyDrawGenData("", Nothing)
        Dim ApplicationID As Integer = oGen.GetApplicationID(SymbolType)
        oGen.Dispose()
        Dim oComp As New ComponentData("", Nothing)
        DataGridViewModels.DataSource = oComp.GetModelsByComponentType(ApplicationID, oComp.GetCompTypeIDFromCompType(ComponentType, ApplicationID))
        oComp.Dispose()
    End Sub

    Public Shared Sub SetResourceManager(ByVal oResMgr As ResManager)
        oResManager = oResMgr
    End Sub

    ''' <summary>
    ''' ButtonOK carries DialogResult.OK, so the dialog closes after the links are made.
    ''' </summary>
    Private Sub ButtonOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonOK.Click
        Dim oGen As New HyDrawGenData("", Nothing)
        Dim LibraryID As Integer = oGen.GetLibraryID(mvarLibraryName)
        oGen.Dispose()
        Dim oComp As New ComponentData("", Nothing)
        For Each Row As DataGridViewRow In DataGridViewModels.SelectedRows
            oComp.LinkComponentToSymbol(mvarDrawingName, CType(Row.DataBoundItem, DataRowView).Item("ModelCodeID"), LibraryID)
        Next
        oComp.Dispose()
    End Sub
End Class
