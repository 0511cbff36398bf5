' Shows a dialog where the user sets three folders: component data, symbol library and subsystems.
' On load the fields are filled from CUtility, and on OK the paths are written back to it. OK
' accepts the paths only when each one is non-empty, exists and holds an expected file or
' subfolder. Before saving, it checks whether the component database is already migrated and, if
' not, runs the MigrateDatabase dialog; declining that closes the form without saving.
' SetResourceManager must be called before the form is constructed, because the constructor and
' the browse handlers use the shared resource manager.
Imports System.Windows.Forms
Imports VestLocalization
Imports System.IO
Public Class fSetLibraryPath
    ''' <summary>
    ''' Shared by every instance and stays Nothing until SetResourceManager runs, so building the
    ''' form before then throws a NullReferenceException in the constructor.
    ''' </summary>
    Private Shared oResManager As VestLocalization.ResManager
    Public Shared Sub SetResourceManager(ByVal oResMgr As VestLocalization.ResManager)
        oResManager = oResMgr
    End Sub
    ''' <summary>
    ''' Checks run in a fixed order: all emptiness checks, then folder existence, then the expected
    ''' contents. The first failure only moves focus to that field and keeps the dialog open with no
    ''' message. For example, if all three folders exist but the library folder lacks "Miscellaneous
    ''' Symbols", focus lands on the library box.
    ''' </summary>
    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click

        If TextCompDataPath.Text.Trim() = String.Empty Then
            TextCompDataPath.Focus()
        ElseIf TextLibraryDataPath.Text.Trim() = String.Empty Then
            TextLibraryDataPath.Focus()
        ElseIf TextStackDataPath.Text.Trim() = String.Empty Then
            TextStackDataPath.Focus()
        ElseIf IO.Directory.Exists(TextCompDataPath.Text.Trim()) = False Then     'Validate Data Path
            TextCompDataPath.Focus()
        ElseIf IO.Directory.Exists(TextLibraryDataPath.Text.Trim()) = False Then     'Validate Data Path
            TextLibraryDataPath.Focus()
        ElseIf IO.Directory.Exists(TextStackDataPath.Text.Trim()) = False Then     'Validate Data Path
            TextStackDataPath.Focus()
        ElseIf IO.File.Exists(TextCompDataPath.Text.Trim() & "\HyDrawData.mdb") = False Then     'Validate Data Path
            TextCompDataPath.Focus()
        ElseIf IO.Directory.Exists(TextLibraryDataPath.Text.Trim() & "\Miscellaneous Symbols") = False Then     'Validate Data Path
            TextLibraryDataPath.Focus()
        ElseIf IO.File.Exists(TextStackDataPath.Text.Trim() & "\MenuData\SubsystemData.mdb") = False Then     'Validate Data Path
            TextStackDataPath.Focus()

        Else

            '---Data Migration Start
            Dim oCompData As New HyDrawDataManger.ComponentData(TextCompDataPath.Text.Trim, Nothing)
            Dim isMigratedDatabase As Boolean = oCompData.isDataAlreadyMigratedIn700
            oCompData.Dispose()
            oCompData = Nothing
            If isMigratedDatabase = False Then
                HyDrawDataManger.MigrateDatabase.SetResourceManager(oResManager)
                Dim oMigrateDatabase As New HyDrawDataManger.MigrateDatabase(TextCompDataPath.Text.Trim)
                ' Any result other than OK closes this form before the paths are saved and without
                ' setting DialogResult to OK.
                If oMigrateDatabase.ShowDialog() <> Windows.Forms.DialogResult.OK Then
                    oMigrateDatabase.Dispose()
                    Me.Close()
                    Exit Sub
                End If
                oMigrateDatabase.Dispose()
            End If

            '----Data Migration End
            Dim oUtility As New HyDrawLibraryManager_Utility.CUtility
            If oUtility Is Nothing Then 'Validate Library Pointer
            End If
            ' Trimmed the same way as in validation, so the stored paths are exactly the ones that
            ' were checked.
            oUtility.DataPath = Trim(TextCompDataPath.Text)
            oUtility.SymbolLibraryPath = Trim(TextLibraryDataPath.Text)
            oUtility.SubSystemDataPath = Trim(TextStackDataPath.Text)
            oUtility = Nothing

            ' OK is set only after the paths are stored, so a caller seeing OK can rely on them
            ' being saved.
            Me.DialogResult = System.Windows.Forms.DialogResult.OK
            Me.Close()
        End If

    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    ''' <summary>
    ''' The browser opens at the current data path if there is one. On confirm, the other two fields
    ''' are filled from sibling folders named "Symbol Library" and "SubSystems" under the same
    ''' parent. Selecting "D:\Lib\Data" gives the parent "D:\Lib\", so the library field becomes
    ''' "D:\Lib\Symbol Library" if that folder exists.
    ''' </summary>
    Private Sub CommandCompDataPathBrowse_Click(sender As Object, e As EventArgs) Handles CommandCompDataPathBrowse.Click
        FolderBrowserDialog1.Description = oResManager.GetString("SelectDataLibraryPath")
        If TextCompDataPath.Text <> String.Empty Then
            FolderBrowserDialog1.SelectedPath = TextCompDataPath.Text
        End If
        If FolderBrowserDialog1.ShowDialog(Me) = Windows.Forms.DialogResult.Cancel Then
            Exit Sub
        Else
            TextCompDataPath.Text = FolderBrowserDialog1.SelectedPath
            Dim ParentFolder As String = FolderBrowserDialog1.SelectedPath
            ' Keeps the parent folder with its trailing backslash or slash, e.g. "C:\HyDraw Library\Data"
            ' gives "C:\HyDraw Library\", so the siblings are looked up beside the data folder.
            ParentFolder = ParentFolder.Substring(0, ParentFolder.LastIndexOfAny(New Char() {"\"c, "/"c}) + 1)
            ' A missing sibling clears the field instead of keeping a path from an earlier
            ' location, and OK then refuses the empty field until the user picks one.
            If (System.IO.Directory.Exists(ParentFolder & "Symbol Library")) Then
                TextLibraryDataPath.Text = ParentFolder & "Symbol Library"
            Else
                TextLibraryDataPath.Text = String.Empty
            End If
            If (System.IO.Directory.Exists(ParentFolder & "SubSystems")) Then
                TextStackDataPath.Text = ParentFolder & "SubSystems"
            Else
                TextStackDataPath.Text = String.Empty
            End If
        End If
    End Sub
    ''' <summary>
    ''' The browser starts at the current library path, or falls back to the data path; Cancel
    ''' leaves the field unchanged.
    ''' </summary>
    Private Sub CommandLibraryDataPathBrowse_Click(sender As Object, e As EventArgs) Handles CommandLibraryDataPathBrowse.Click
        FolderBrowserDialog1.Description = oResManager.GetString("SelectSymbolLibraryPath")
        If TextLibraryDataPath.Text <> String.Empty Then
            FolderBrowserDialog1.SelectedPath = TextLibraryDataPath.Text
        ElseIf TextCompDataPath.Text <> String.Empty Then
            FolderBrowserDialog1.SelectedPath = TextCompDataPath.Text
        End If
        If FolderBrowserDialog1.ShowDialog(Me) = Windows.Forms.DialogResult.Cancel Then
            Exit Sub
        Else
            TextLibraryDataPath.Text = FolderBrowserDialog1.SelectedPath
        End If
    End Sub
    ''' <summary>
    ''' Same start-path fallback as the library browser, applied to the subsystem field.
    ''' </summary>
    Private Sub CommandStackDataPathBrowse_Click(sender As Object, e As EventArgs) Handles CommandStackDataPathBrowse.Click
        FolderBrowserDialog1.Description = oResManager.GetString("SelectSubSystemsPath")
        If TextStackDataPath.Text <> String.Empty Then
            FolderBrowserDialog1.SelectedPath = TextStackDataPath.Text
        ElseIf TextCompDataPath.Text <> String.Empty Then
            FolderBrowserDialog1.SelectedPath = TextCompDataPath.Text
        End If
        If FolderBrowserDialog1.ShowDialog(Me) = Windows.Forms.DialogResult.Cancel Then
            Exit Sub
        Else
            TextStackDataPath.Text = FolderBrowserDialog1.SelectedPath
        End If

    End Sub
    ''' <summary>
    ''' If reading the stored paths fails, the fields keep their designer values and the form still
    ''' opens.
    ''' </summary>
    Private Sub fSetLibraryPath_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Dim oUtility As New HyDrawLibraryManager_Utility.CUtility
            TextCompDataPath.Text = oUtility.DataPath
            TextLibraryDataPath.Text = oUtility.SymbolLibraryPath
            TextStackDataPath.Text = oUtility.SubSystemDataPath
            oUtility = Nothing
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Localization must follow InitializeComponent, because it walks controls and the tooltip that
    ''' exist only after that call.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
        oResManager.UpdateFromResourceFile(Me.Controls, Me.Text)
        oResManager.UpdateToolTipFromResourseFile(Me.Controls, Me.ToolTip1)
    End Sub

End Class
