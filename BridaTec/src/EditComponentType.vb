Imports VestLocalization
Imports HyDrawDataManger

''' <summary>
''' Dialog that sets one component type (sub-system type in sub-system mode) on the symbols of a
''' library folder.
''' </summary>
Public Class EditComponentType

    Private mvarNodeID As Integer
    Private mvarDatabasePath As String
    Private Shared oResManager As ResManager

    Public Sub New(ByVal NodeID As Integer, ByVal DatabasePath As String, ByVal IsSubSystem As Boolean)
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()
        mvarNodeID = NodeID
        mvarDatabasePath = DatabasePath

        Me.Text = oResManager.GetString(If(IsSubSystem, "EditSubSystemType", "EditComponentType"))
        oResManager.UpdateFromResourceFile(Me.Controls, Me.Text)
        LabelType.Text = oResManager.GetString(If(IsSubSystem, "SubSystemType", "ComponentType"))

        Dim oComponentData As New ComponentData
        ComboBoxType.DataSource = oComponentData.GetComponentTypes(IsSubSystem)
        oComponentData.Dispose()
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
            oLibrariesData.UpdateFolderComponentType(mvarNodeID, CInt(ComboBoxType.SelectedValue))
            oLibrariesData.Dispose()
        End If
    End Sub
End Class
