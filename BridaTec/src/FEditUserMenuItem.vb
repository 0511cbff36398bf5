' Renames a folder node in a library's user menu. The constructor receives the current name and
' applies localized strings from a ResManager shared by all instances. SetResourceManager must
' therefore be called before the first instance is created. The caller also assigns NodeID,
' ParentNodeID and LibraryName before showing the form. On OK, the database for the library is
' resolved and the name is checked for a duplicate. The item is then renamed through
' LibrariesData.
#Region " Imports directives "
Imports VestLocalization
Imports HyDrawDataManger
#End Region

Public Class FEditUserMenuItem

#Region " Private Memeber Variables"
    ''' <summary>
    ''' Set to True only after EditMenuItem succeeds; it stays False after Cancel, a validation
    ''' failure or a failed edit.
    ''' </summary>
    Public IsButtonOKClicked As Boolean
    Private mvarParentNodeID As Integer
    Private mvarNodeName As String
    Private mvarNodeID As Integer
    Private mvarLibraryName As String
    ''' <summary>
    ''' Shared, so one SetResourceManager call serves every instance; if it was never set, calls on
    ''' it throw a NullReferenceException.
    ''' </summary>
    Private Shared oResManager As ResManager
#End Region

#Region " Constructor"
    Public Sub New(ByVal FolderName As String)
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()
        TextBoxName.Text = FolderName
        TextBoxName.Tag = FolderName


        oResManager.UpdateFromResourceFile(Me.Controls, Me.Text)
    End Sub
#End Region

#Region " Properites of Form"
    Public Property NodeID() As Integer
        Get
            Return mvarNodeID
        End Get
        Set(ByVal Value As Integer)
            mvarNodeID = Value
        End Set
    End Property


    Public Property ParentNodeID() As Integer
        Get
            Return mvarParentNodeID
        End Get
        Set(ByVal Value As Integer)
            mvarParentNodeID = Value
        End Set
    End Property


    Public WriteOnly Property LibraryName() As String
        Set(ByVal Value As String)
            mvarLibraryName = Value
        End Set
    End Property


    Public Property NodeName() As String
        Get
            Return mvarNodeName
        End Get
        Set(ByVal Value As String)
            mvarNodeName = Value
        End Set
    End Property

    Public Shared Sub SetResourceManager(ByVal oResMgr As ResManager)
        oResManager = oResMgr
    End Sub
#End Region

#Region " Form Events"
    Private Sub ButtonOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonOK.Click
        Dim DataLibrary As String
        Dim Database As String
        Dim LibraryData As LibrariesData
        Dim Name As String = TextBoxName.Text.Trim()
        Dim FolderExist As Boolean
        Dim UpdateMsg As String

        ' The name is trimmed first, so input made only of spaces counts as empty; setting
        ' DialogResult to Abort ends a dialog shown with ShowDialog and returns Abort to the
        ' caller.
        If Name = "" Then
            MsgBox(oResManager.GetString("EnterFolderName"), MsgBoxStyle.OkOnly, Me.Text)
            TextBoxName.Focus()
            Me.DialogResult = Windows.Forms.DialogResult.Abort

            Exit Sub
        End If

        DataLibrary = String.Empty
        Database = String.Empty
        ' Both names start empty and are passed with the library name to MExplorer; the Database
        ' value is then used to open LibrariesData.
        MExplorer.GetDatabaseNamebyLibraryName(mvarLibraryName, DataLibrary, Database)
        LibraryData = New LibrariesData(Database, String.Empty, Nothing)

        UpdateMsg = String.Empty
        ' The duplicate check is given the parent and current node IDs along with the new name, so
        ' those properties must be set before OK is pressed.
        FolderExist = LibraryData.IsMenuItemExist(mvarParentNodeID, mvarNodeID, Name)
        If FolderExist = True Then
            MsgBox(oResManager.GetString("FolderNameAlreadyExists"), MsgBoxStyle.OkOnly, Me.Text)
            TextBoxName.Focus()
            LibraryData.Dispose()
            Me.DialogResult = Windows.Forms.DialogResult.Abort
            LibraryData = Nothing
            Exit Sub
        End If

        ' LibraryData is disposed on each path out once it has been created.
        If LibraryData.EditMenuItem(mvarNodeID, Name) = False Then
            MsgBox(UpdateMsg, MsgBoxStyle.OkOnly, Me.Text)
            LibraryData.Dispose()
            LibraryData = Nothing
            Exit Sub
        Else
            LibraryData.Dispose()
            LibraryData = Nothing
            IsButtonOKClicked = True
            Me.Close()
        End If

    End Sub

    Private Sub ButtonCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonCancel.Click
        Me.Close()
    End Sub

    Private Sub FEditUserMenuItem_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Puts the caret in the name box when the form opens.
        TextBoxName.Select()
    End Sub

    Private Sub TextBoxName_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBoxName.KeyPress

        ' Setting Handled discards the typed character, so keys rejected by
        ' IsValidCharaterForFolderName never reach the text box.
        If IsValidCharaterForFolderName(e.KeyChar) = False Then
            e.Handled = True
        End If
    End Sub

#End Region

End Class
