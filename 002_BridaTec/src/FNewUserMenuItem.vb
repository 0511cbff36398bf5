Option Explicit On

Public Class FNewUserMenuItem
    Public IsButtonOKClicked As Boolean
    Private mvarParentNodeID As Integer
    Private mvarNodeID As Integer
    Private mvarLibraryName As String
    Private Shared oResManager As VestLocalization.ResManager

    Public Sub New()
        MyBase.New()

        InitializeComponent()
        ' SetResourceManager must run before any instance is created, because the manager is
        ' shared and is used here without a check.
        oResManager.UpdateFromResourceFile(Me.Controls, Me.Text)
    End Sub

    Public Shared Sub SetResourceManager(ByVal oResMgr As VestLocalization.ResManager)
        oResManager = oResMgr
    End Sub

    ''' <summary>
    ''' Must be set before OK is pressed, since it selects the database.
    ''' </summary>
    Public WriteOnly Property LibraryName() As String
        Set(ByVal value As String)
            mvarLibraryName = value
        End Set
    End Property

    Public ReadOnly Property NodeID() As Integer
        Get
            NodeID = mvarNodeID
        End Get
    End Property

    Public Property ParentNodeID() As Integer
        Get
            ParentNodeID = mvarParentNodeID
        End Get
        Set(ByVal Value As Integer)
            mvarParentNodeID = Value
        End Set
    End Property

    Private Sub ButtonOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonOK.Click
        Dim strNewMenuItemName As String
        ' Whitespace-only input counts as empty, and the trimmed name is what gets stored.
        strNewMenuItemName = TextBoxNodeName.Text.Trim
        If strNewMenuItemName = "" Then
            MsgBox(oResManager.GetString("EnterFolderName"), , Text)
            TextBoxNodeName.Focus()
            Exit Sub
        End If

        Dim strDatabaseName As String = String.Empty
        Dim strLinkedLibNames As String = String.Empty
        MExplorer.GetDatabaseNamebyLibraryName(mvarLibraryName, strLinkedLibNames, strDatabaseName)
        Dim oDataMgr As JalnoVikDataManger.LibrariesData = New JalnoVikDataManger.LibrariesData(strDatabaseName, String.Empty, Nothing)

        Dim strErrMsg As String = String.Empty
        If oDataMgr.IsMenuItemExist(mvarParentNodeID, strNewMenuItemName) Then
            MsgBox(oResManager.GetString("FolderNameAlreadyExistsEnterADifferentName"), , Text)
            TextBoxNodeName.Focus()
            oDataMgr.Dispose()
            oDataMgr = Nothing
            Exit Sub
        End If
        If oDataMgr.AddMenuItem(mvarParentNodeID, strNewMenuItemName) = False Then
            MsgBox(strErrMsg, , Text)
            oDataMgr.Dispose()
            oDataMgr = Nothing
        Else
            ' Looked up by parent and name, which the duplicate check keeps unique; NodeID stays 0
            ' until this succeeds.
            mvarNodeID = oDataMgr.GetMenuItemID(mvarParentNodeID, strNewMenuItemName)
            oDataMgr.Dispose()
            oDataMgr = Nothing
            ' ButtonOK has no DialogResult of its own, so the dialog stays open after a failed
            ' check and closes with OK only here.
            Me.DialogResult = System.Windows.Forms.DialogResult.OK
            Me.Close()
        End If
    End Sub

    Private Sub ButtonCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonCancel.Click
        Me.Close()
    End Sub

    Private Sub TextBoxNodeName_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBoxNodeName.KeyPress
        If MExplorer.IsValidCharaterForFolderName(e.KeyChar) = False Then
            e.Handled = True
        End If
    End Sub
End Class
