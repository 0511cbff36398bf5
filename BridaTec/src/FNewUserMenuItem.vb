''' <summary>
''' Shows a dialog that takes a folder name and adds it as a child menu item under a given parent
''' node in a library's database. The caller sets the shared resource manager first, then
''' LibraryName and ParentNodeID, shows the dialog, and after OK reads NodeID for the new item. On
''' OK the name is trimmed and rejected if it is empty or already used under that parent; otherwise
''' it is added through LibrariesData, its ID is looked up and the dialog closes with DialogResult
''' OK. Keystrokes are filtered so that only characters accepted by MExplorer reach the text box.
''' </summary>
Public Class FNewUserMenuItem

#Region "Class level declarations"

    Public IsButtonOKClicked As Boolean
    Private mvarParentNodeID As Integer
    ''' <summary>
    ''' Stays zero until OK succeeds; it then holds the ID found by looking up the new item by name.
    ''' </summary>
    Private mvarNodeID As Integer
    Private mvarLibraryName As String


    ''' <summary>
    ''' Shared by all instances. SetResourceManager must be called before the first dialog is built,
    ''' because the constructor and the OK handler both read it.
    ''' </summary>
    Private Shared oResManager As VestLocalization.ResManager

#End Region '"Class level declarations"

#Region "Constructors"
    Public Sub New()
        MyBase.New()
        'This call is required by the VB, VC Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        oResManager.UpdateFromResourceFile(Controls, Text)
    End Sub
#End Region 'Constructor

#Region "Public, Shared methods"
    Public Shared Sub SetResourceManager(ByVal oResMgr As VestLocalization.ResManager)
        oResManager = oResMgr
    End Sub

    ''' <summary>
    '''    LibraryName
    ''' </summary>
    ''' <remarks></remarks>
    Public WriteOnly Property LibraryName() As String
        Set(ByVal Value As String)
            mvarLibraryName = Value
        End Set
    End Property

    ''' <summary>
    '''     NodeID. Get the menu node ID 
    ''' </summary>
    ''' <value></value>
    ''' <remarks></remarks>
    Public ReadOnly Property NodeID() As Integer
        Get
            Return mvarNodeID
        End Get
    End Property
#End Region 'Public, Shared methods

#Region "Public properties"
    ''' <summary>
    '''     Get/then set the parentNodeID of this dialog
    ''' </summary>
    ''' <value></value>
    ''' <remarks></remarks>
    Public Property ParentNodeID() As Integer
        Get
            Return mvarParentNodeID
        End Get
        Set(ByVal Value As Integer)
            mvarParentNodeID = Value
        End Set
    End Property
#End Region '"Public properties"

    Private Sub ButtonOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonOK.Click
        Dim FolderName As String

        ' Trimming makes a name of only spaces count as empty, and "  Docs " is checked and stored
        ' as "Docs".
        FolderName = TextBoxNodeName.Text.Trim
        If FolderName = "" Then
            MsgBox(oResManager.GetString("EnterFolderName"), MsgBoxStyle.OkOnly, Text)
            TextBoxNodeName.Focus()
        Else
            Dim DataLibrary As String = String.Empty
            Dim DatabasePath As String = String.Empty
            ' Only the database path is passed on to LibrariesData.
            MExplorer.GetDatabaseNamebyLibraryName(mvarLibraryName, DataLibrary, DatabasePath)
            Dim [lib] As New HyDrawDataManger.LibrariesData(DatabasePath, String.Empty, Nothing)
            Dim errMsg As String = String.Empty

            ' The duplicate check only covers the parent node, so the same name may exist under a
            ' different parent. The data object is disposed before each early exit.
            If [lib].IsMenuItemExist(mvarParentNodeID, FolderName) Then
                MsgBox(oResManager.GetString("FolderNameAlreadyExistsEnterADifferentName"), MsgBoxStyle.OkOnly, Text)
                TextBoxNodeName.Focus()
                [lib].Dispose()
                [lib] = Nothing
                Exit Sub
            End If

            If Not [lib].AddMenuItem(mvarParentNodeID, FolderName) Then
                MsgBox(errMsg, MsgBoxStyle.OkOnly, Text)
                [lib].Dispose()
                [lib] = Nothing
                Exit Sub
            End If

            ' The ID is found by parent and name, which the duplicate check above keeps unique
            ' under that parent.
            mvarNodeID = [lib].GetMenuItemID(mvarParentNodeID, FolderName)
            [lib].Dispose()
            [lib] = Nothing
            ' Setting DialogResult tells a ShowDialog caller that the item was created and that
            ' NodeID is set.
            Me.DialogResult = System.Windows.Forms.DialogResult.OK
            Me.Close()
        End If
    End Sub


    Private Sub ButtonCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonCancel.Click
        Me.Close()
    End Sub

    Private Sub TextBoxNodeName_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBoxNodeName.KeyPress
        ' Setting Handled discards the key, so the typed character never enters the text box.
        If Not MExplorer.IsValidCharaterForFolderName(e.KeyChar) Then
            e.Handled = True
        End If
    End Sub

End Class
