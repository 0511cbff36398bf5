Imports VestLocalization
Imports HyDrawDataManger

''' <summary>
''' Dialog that shows a symbol's component type (sub-system type in sub-system mode) and stores
''' the type picked on the symbol in the library database.
''' </summary>
Public Class EditSymbolProperties

    Private mvarDrawingName As String
    Private mvarDatabasePath As String
    Private Shared oResManager As ResManager

    ''' <summary>
    ''' LibraryID is taken for the callers' sake; the type is kept in the library database alone.
    ''' </summary>
    Public Sub New(ByVal DrawingName As String, ByVal DatabasePath As String, ByVal LibraryID As Integer, ByVal IsSubSystem As Boolean)
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()
        mvarDrawingName = DrawingName
        mvarDatabasePath = DatabasePath

        Me.Text = oResManager.GetString(If(IsSubSystem, "EditSubSystemType", "EditComponentType"))
        oResManager.UpdateFromResourceFile(Me.Controls, Me.Text)
        LabelType.Text = oResManager.GetString(If(IsSubSystem, "SubSystemType", "ComponentType"))
        LabelDrawingName.Text = DrawingName

        Dim oComponentData As New ComponentData
        ComboBoxType.DataSource = oComponentData.GetComponentTypes(IsSubSystem)
        oComponentData.Dispose()

        ' A type that is not in the list (0, none) leaves nothing selected.
        ComboBoxType.SelectedIndex = -1
        Dim oLibrariesData As New LibrariesData(DatabasePath)
        Dim Details As DataTable = oLibrariesData.GetSymbolDetailsByDrawingName(DrawingName)
        oLibrariesData.Dispose()
        If Details.Rows.Count > 0 Then
            ComboBoxType.SelectedValue = Details.Rows(0)("ComponentTypeID")
        End If
    End Sub

    Public Shared Sub SetResourceManager(ByVal oResMgr As ResManager)
        oResManager = oResMgr
    End Sub

    ''' <summary>
    ''' ButtonOK carries DialogResult.OK, so the dialog closes after this handler.
    ''' </summary>
    Private Sub ButtonOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonOK.Click
        If ComboBoxType.SelectedIndex >= 0 Then
            Dim oLibrariesData As New LibrariesData(mvarDatabasePath)
            oLibrariesData.UpdateSymbolComponentType(mvarDrawingName, CInt(ComboBoxType.SelectedValue))
            oLibrariesData.Dispose()
        End If
    End Sub
End Class
