' Manages symbol libraries in a WinForms dialog that adds, renames and deletes them. The list and
' the parent combo are filled from myLibrary, and UpdateLibraries rebuilds both after each change.
' Each change goes either to a SQL database through oHyDrawGenData or to folders and an .mdb file
' under oUtil.SymbolLibraryPath, depending on oUtil.UseSQLLibrary, and is then recorded through
' oHyDrawGenData. TextBoxLibraryName.Tag holds the selected library's name, so edits can be
' compared with it to set button state. SetResourceManager must be called before the form is
' constructed, because the constructor localizes the controls through the shared oResManager.
Option Strict Off
Option Explicit On
Imports VestLocalization
Imports HyDrawDataManger

Public Class fManageSymbolLibrary
    ''' <summary>
    ''' Data-access object created in Load and disposed in FormClosed; every add, rename and delete
    ''' goes through it.
    ''' </summary>
    Private oHyDrawGenData As HyDrawDataManger.HyDrawGenData
    ''' <summary>
    ''' Supplies the storage mode and root folders; the rename and delete paths recreate it if it is
    ''' Nothing.
    ''' </summary>
    Private oUtil As HyDrawLibraryManager_Utility.CUtility
    ''' <summary>
    ''' Shared by all instances, so one call to SetResourceManager localizes every form created
    ''' afterwards.
    ''' </summary>
    Private Shared oResManager As ResManager

    Public Shared Sub SetResourceManager(ByVal oResMgr As ResManager)
        oResManager = oResMgr
    End Sub

    ''' <summary>
    ''' Localization runs after InitializeComponent because the controls must exist first; if
    ''' oResManager is still Nothing here, a NullReferenceException is thrown.
    ''' </summary>
    Sub New()
        oUtil = New HyDrawLibraryManager_Utility.CUtility
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        oResManager.UpdateFromResourceFile(Me.Controls, Me.Text)
    End Sub

    ''' <summary>
    ''' The Nothing check and reset keep the data object from being disposed twice.
    ''' </summary>
    Private Sub fManageSymbolLibrary_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed

        If Not oHyDrawGenData Is Nothing Then
            oHyDrawGenData.Dispose()
            oHyDrawGenData = Nothing
        End If
    End Sub

    Private Sub fManageSymbolLibrary_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        oHyDrawGenData = New HyDrawDataManger.HyDrawGenData()
        Call PopulateLibrary()
        ' Tag starts as an empty string so that TextChanged can call Tag.ToString without a null
        ' reference.
        Me.TextBoxLibraryName.Tag = String.Empty
        Dim oCompData As New HyDrawDataManger.ComponentData
        Dim oTable As DataTable = oCompData.GetManufacturersWithComponentData()
        If Not oTable Is Nothing Then
            If oTable.Rows.Count > 0 Then
                Dim oRow As DataRow
                For Each oRow In oTable.Rows
                    ' Only the value in column index 1 of each row is added to the combo.
                    Me.comboManufacturers.Items.Add(oRow(1))
                Next
            End If
        End If
        ' Manufacturers stay disabled until a parent other than None is chosen while Add is
        ' enabled.
        Me.comboManufacturers.Enabled = False
        oCompData.Dispose()
        oCompData = Nothing

    End Sub

    ''' <summary>
    ''' Rebuilds both lists from myLibrary. Subsystem entries are skipped, the others appear in
    ''' ListLibraries, and only those not flagged as user data become parent choices. "None" sits at
    ''' index 0, which is why the handlers treat SelectedIndex &lt;= 0 as no parent. For example,
    ''' with entries A, B (subsystem) and C (user data), the list shows A and C and the combo shows
    ''' None and A.
    ''' </summary>
    Private Sub PopulateLibrary()

        Me.ListLibraries.Items.Clear()
        Me.comboParentLibrary.Items.Clear()
        Me.comboParentLibrary.Items.Add("None")
        Dim i As Integer
        For i = 0 To myLibrary.GetCount - 1
            If myLibrary.IsSubSystem(i) = False Then
                Me.ListLibraries.Items.Add(myLibrary.GetLibraryName(i))
                If myLibrary.IsUserData(i) = False Then
                    Me.comboParentLibrary.Items.Add(myLibrary.GetLibraryName(i))
                End If
            End If
        Next
        ' Clearing both selections after a rebuild stops an old index from pointing at a different
        ' library.
        Me.comboParentLibrary.SelectedIndex = -1
        Me.ListLibraries.ClearSelected()
    End Sub
    ''' <summary>
    ''' Replaces myLibrary with a new CLibraryList before refilling, so the lists come from a new
    ''' instance rather than the one built before the change.
    ''' </summary>
    Private Sub UpdateLibraries()
        myLibrary = New CLibraryList()
        Call PopulateLibrary()
    End Sub

    ''' <summary>
    ''' Requires a trimmed name that is not blank and not already known to oHyDrawGenData before
    ''' AddNewLibrary runs, then refreshes the list and resets the inputs.
    ''' </summary>
    Private Sub ButtAddNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonAddNew.Click
        If TextBoxLibraryName.Text.Trim() <> vbNullString Then
            If Not oHyDrawGenData.isLibraryExist(TextBoxLibraryName.Text.Trim) Then
                Dim ID As Integer = myLibrary.GetLibraryIDByName(comboParentLibrary.Text)
                Dim ParentPath As String = myLibrary.GetLibraryPathByLibraryID(ID)
                Dim TemplatePath As String = myLibrary.GetDatatPathByLibraryID(ID)
                Dim ManufacturerName As String = String.Empty
                If Not Me.comboManufacturers.Text Is Nothing Then
                    ManufacturerName = Me.comboManufacturers.Text.Trim
                End If
                ' AddNewLibrary looks the parent up again from this text and shows its own errors,
                ' so the refresh below runs even if creation failed.
                Call AddNewLibrary(TextBoxLibraryName.Text.Trim, comboParentLibrary.Text)
                Call UpdateLibraries()
                Call UpdateControls()

            Else
                MsgBox(oResManager.GetString("LibraryIsAlreadyExistEnterADifferentName"), , Me.Text)
                TextBoxLibraryName.Focus()

            End If
        Else
            MsgBox(oResManager.GetString("EnterLibraryName"), , Me.Text)

            TextBoxLibraryName.Focus()
        End If
    End Sub
    ''' <summary>
    ''' Resets the inputs after an add, rename or delete; clearing Tag with Text keeps the
    ''' comparison in TextChanged consistent, and Delete stays off until a user library is selected
    ''' again.
    ''' </summary>
    Private Sub UpdateControls()
        Me.ListLibraries.ClearSelected()
        Me.TextBoxLibraryName.Text = String.Empty
        Me.TextBoxLibraryName.Tag = String.Empty
        Me.ButtonDelete.Enabled = False

    End Sub
    ''' <summary>
    ''' Renames the selected library after confirmation. In SQL mode the database is renamed.
    ''' Otherwise the folder is moved and then its MenuData .mdb, now inside the new folder, is
    ''' renamed to match. The record is updated last, so a storage failure goes to the Catch before
    ''' the record changes. For example, Pumps to Valves moves root\Pumps to root\Valves, then
    ''' renames root\Valves\MenuData\Pumps.mdb to Valves.mdb.
    ''' </summary>
    Private Sub ButtonRename_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonRename.Click
        Dim SourceDirectory As String = Me.ListLibraries.Text
        Dim NewDirectory As String = TextBoxLibraryName.Text.Trim()

        If NewDirectory <> String.Empty Then
            If MsgBox(oResManager.GetString("AreYouSureYouWantToRenameTheSelectedLibrary"), MsgBoxStyle.YesNo, Me.Text) = MsgBoxResult.Yes Then
                Try
                    If oUtil Is Nothing Then
                        oUtil = New HyDrawLibraryManager_Utility.CUtility
                    End If
                    If oUtil.UseSQLLibrary Then
                        oHyDrawGenData.RenameDatabase(SourceDirectory, NewDirectory)
                    Else
                        System.IO.Directory.Move(oUtil.SymbolLibraryPath + "\" + SourceDirectory, oUtil.SymbolLibraryPath + "\" + NewDirectory)
                        ' Must follow the move, because the source .mdb path is built from the new
                        ' folder name.
                        Microsoft.VisualBasic.FileSystem.Rename(oUtil.SymbolLibraryPath + "\" + NewDirectory + "\MenuData\" + SourceDirectory + ".mdb", oUtil.SymbolLibraryPath + "\" + NewDirectory + "\MenuData\" + NewDirectory + ".mdb")
                    End If
                    Dim id As Integer = myLibrary.GetLibraryIDByName(comboParentLibrary.Text)
                    ' A positive parent ID stores the parent's path; otherwise the new name itself
                    ' is stored as the path, as AddNewLibrary does for a library without a parent.
                    If id > 0 Then
                        Dim ParentPath As String = myLibrary.GetLibraryPathByLibraryID(id)
                        oHyDrawGenData.UpdateLibrary(SourceDirectory, NewDirectory, NewDirectory & ".mdb", ParentPath)
                    Else
                        oHyDrawGenData.UpdateLibrary(SourceDirectory, NewDirectory, NewDirectory & ".mdb", NewDirectory)
                    End If
                    Call UpdateLibraries()
                Catch ex As Exception
                    MsgBox(oResManager.GetString("FollowingErrorOccurredWhileRenamingTheLibrary") & System.Environment.NewLine & ex.Message, , Me.Text)
                    ' Exit Sub skips UpdateControls, so the typed name stays for correction.
                    Exit Sub
                End Try
            End If
        Else
            MsgBox(oResManager.GetString("EnterNewLibraryName"), , Me.Text)
            Exit Sub
        End If
        Call UpdateControls()
    End Sub
    ''' <summary>
    ''' Needs a selection and confirmation. ListLibraries_SelectedIndexChanged enables Delete only
    ''' for user-data libraries.
    ''' </summary>
    Private Sub ButtonDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonDelete.Click
        If Me.ListLibraries.SelectedIndex >= 0 Then

            If MsgBox(oResManager.GetString("TheEntireContentsOfTheLibraryWillBePermanentlyDeleted") + System.Environment.NewLine _
                      + oResManager.GetString("AreYouSureYouWantToDeleteTheLibrary"), MsgBoxStyle.YesNo, Me.Text) = MsgBoxResult.Yes Then
                Call DeleteLibrary()
                Call UpdateLibraries()
                Call UpdateControls()
            End If
        Else
            MsgBox(oResManager.GetString("SelectTheLibraryToDelete"), , Me.Text)

        End If


    End Sub

    ''' <summary>
    ''' Copies the selection into the name box and its Tag, so TextChanged can tell an edit from the
    ''' selected name. A user-data library can be deleted and shows its base library in the parent
    ''' combo when that name is listed; other libraries can be neither renamed nor deleted. The
    ''' parent combo is locked in every branch until the name is edited.
    ''' </summary>
    Private Sub ListLibraries_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListLibraries.SelectedIndexChanged
        If Me.ListLibraries.SelectedIndex >= 0 Then
            If myLibrary.IsUserDataByInternalName(Me.ListLibraries.SelectedItem) Then
                Me.TextBoxLibraryName.Tag = Me.ListLibraries.Text
                Me.TextBoxLibraryName.Text = Me.TextBoxLibraryName.Tag
                Me.ButtonDelete.Enabled = True
                ' The base ID is mapped back to a name. If that name is not a parent choice, the
                ' combo is cleared rather than showing free text.
                Dim ID As Integer = myLibrary.BasLibraryIDByInternalName(Me.ListLibraries.SelectedItem)
                Dim ParentName As String = myLibrary.GetNameByLibraryID(ID)
                If Me.comboParentLibrary.Items.Contains(ParentName) Then
                    Me.comboParentLibrary.Text = ParentName
                Else
                    Me.comboParentLibrary.SelectedIndex = -1
                End If
                Me.comboParentLibrary.Enabled = False
            Else
                Me.ButtonRename.Enabled = False
                Me.ButtonDelete.Enabled = False
                Me.TextBoxLibraryName.Tag = Me.ListLibraries.Text
                Me.TextBoxLibraryName.Text = Me.TextBoxLibraryName.Tag
                Me.comboParentLibrary.SelectedIndex = -1
                Me.comboParentLibrary.Enabled = False
            End If
        Else
            Me.ButtonRename.Enabled = False
            Me.ButtonDelete.Enabled = False
            Me.TextBoxLibraryName.Text = String.Empty
            Me.TextBoxLibraryName.Tag = Me.TextBoxLibraryName.Text
            Me.comboParentLibrary.SelectedIndex = -1
            Me.comboParentLibrary.Enabled = False
        End If
    End Sub

    Private Sub ButtonCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonCancel.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Removes the selected library's storage (its SQL database or its whole folder tree) and then
    ''' its record. A blank selection skips storage but still reaches oHyDrawGenData.DeleteLibrary.
    ''' Exceptions are shown and not rethrown, so the caller refreshes the list either way.
    ''' </summary>
    Private Sub DeleteLibrary()
        Dim SourceDirectory As String
        Try
            SourceDirectory = Me.ListLibraries.Text
            If SourceDirectory.Trim <> vbNullString Then
                If oUtil Is Nothing Then
                    oUtil = New HyDrawLibraryManager_Utility.CUtility
                End If
                If oUtil.UseSQLLibrary Then
                    oHyDrawGenData.DeleteDatabase(SourceDirectory)
                Else
                    ' A missing folder is skipped, and the record is still removed.
                    If System.IO.Directory.Exists(oUtil.SymbolLibraryPath & "\" & SourceDirectory) Then
                        System.IO.Directory.Delete(oUtil.SymbolLibraryPath & "\" & SourceDirectory, True)
                    End If
                End If
            End If
            oHyDrawGenData.DeleteLibrary(SourceDirectory)
        Catch ex As Exception
            MsgBox(oResManager.GetString("FollowingErrorOccurredWhileDeletingTheLibrary") & System.Environment.NewLine & ex.Message, , Me.Text)
        End Try

    End Sub
    ''' <summary>
    ''' Creates storage for a new library and then registers it. The parent's ID selects the data
    ''' file and path. Without a manufacturer, SymbolLibraryTemplate.mdb from the application's
    ''' Templates folder is copied. With one, the parent's data file is copied and then pruned to
    ''' the symbols linked to that manufacturer.
    ''' </summary>
    Private Sub AddNewLibrary(ByVal LibraryName As String, ByVal ParentLibrary As String)
        Dim LibraryPath As String
        Dim TemplatePath As String
        Dim ManufacturerName As String
        Try
            Dim NewLibraryMdb As String
            Dim ID As Integer = myLibrary.GetLibraryIDByName(ParentLibrary)
            Dim ParentPath As String = myLibrary.GetLibraryPathByLibraryID(ID)
            TemplatePath = myLibrary.GetDatatPathByLibraryID(ID)
            ManufacturerName = String.Empty
            If Not Me.comboManufacturers.Text Is Nothing Then
                ManufacturerName = Me.comboManufacturers.Text.Trim
            End If
            LibraryPath = oUtil.SymbolLibraryPath
            If Not System.IO.Directory.Exists(LibraryPath & "\" & LibraryName) Then
                System.IO.Directory.CreateDirectory(LibraryPath & "\" & LibraryName)
            End If

            ' For example, root "root" and name Pumps give root\Pumps\MenuData\Pumps.mdb.
            NewLibraryMdb = LibraryPath & "\" & LibraryName & "\MenuData\" & LibraryName & ".mdb"

            If oUtil.UseSQLLibrary Then
                ' In SQL mode a database is created and the parent schema is copied; no .mdb is
                ' copied, but the path above is still what the manufacturer pruning opens.
                oHyDrawGenData.CreateNewSQLDatabase(LibraryName)
                oHyDrawGenData.CopyParentSchema(LibraryName)
            Else
                If Not System.IO.Directory.Exists(LibraryPath & "\" & LibraryName & " MenuData") Then
                    System.IO.Directory.CreateDirectory(LibraryPath & "\" & LibraryName & "\MenuData")
                End If
                If ManufacturerName.Trim = String.Empty Then
                    System.IO.File.Copy(My.Application.Info.DirectoryPath & "\Templates\SymbolLibraryTemplate.mdb", NewLibraryMdb)

                Else
                    System.IO.File.Copy(TemplatePath, NewLibraryMdb)
                End If

            End If

            ' When the parent lookup gives 0, the library becomes its own root, with a Symbols
            ' folder and its own name as the path; otherwise it records the parent's path.
            If ID = 0 Then
                If Not System.IO.Directory.Exists(LibraryPath & "\" & LibraryName & " Symbols") Then
                    System.IO.Directory.CreateDirectory(LibraryPath & "\" & LibraryName & "\Symbols")
                End If
                oHyDrawGenData.AddLibrary(LibraryName, LibraryName & ".mdb", LibraryName, 1, 0, ID)
            Else
                oHyDrawGenData.AddLibrary(LibraryName, LibraryName & ".mdb", ParentPath, 1, 0, ID)
            End If
            'import symbol linked to maufacturer
            If Not ManufacturerName.Trim = String.Empty Then
                ' The status label is shown only while the copied data is pruned.
                lblImportStatus.Visible = True
                Dim oCompData As New HyDrawDataManger.ComponentData
                ' The linked symbols are fetched from the parent's ID, and the component data
                ' object is released before the new .mdb is opened.
                Dim nTable As DataTable = oCompData.GetSymbolsLinkedToManufacturer(ManufacturerName, ID)
                oCompData.Dispose()
                oCompData = Nothing

                Dim olib As New HyDrawDataManger.LibrariesData(NewLibraryMdb)
                ' Symbol names not in that table are removed first, so DeleteUnusedMenuItem then
                ' works on the pruned set.
                olib.DeleteSymbolNamesExcept(nTable)
                olib.DeleteUnusedMenuItem()
                olib.Dispose()
                olib = Nothing
                lblImportStatus.Visible = False
            End If

        Catch ex As Exception
            MsgBox(oResManager.GetString("FollowingErrorOccurredWhileAddingNewLibrary") & System.Environment.NewLine & ex.Message, , Me.Text)
        End Try

    End Sub

    ''' <summary>
    ''' Creates a folder under oUtil.SQLSymbolLibrary and a SQL database with the parent schema; it
    ''' does nothing unless SQL mode is on.
    ''' </summary>
    Private Sub CreateNewSQLLibrary(ByVal LibraryName As String, ByVal ParentLibrary As String)
        If oUtil.UseSQLLibrary Then
            Dim SQLFolderPath As String = oUtil.SQLSymbolLibrary
            If Not System.IO.Directory.Exists(SQLFolderPath & "\" & LibraryName) Then
                System.IO.Directory.CreateDirectory(SQLFolderPath & "\" & LibraryName)
            End If
            oHyDrawGenData.CreateNewSQLDatabase(LibraryName)
            oHyDrawGenData.CopyParentSchema(LibraryName)
        End If


    End Sub


    ''' <summary>
    ''' Drops any typed character that IsValidCharaterForFolderName rejects, because the name
    ''' becomes a folder and .mdb file name.
    ''' </summary>
    Private Sub TextBoxLibraryName_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBoxLibraryName.KeyPress
        If IsValidCharaterForFolderName(e.KeyChar) = False Then
            e.Handled = True
        End If

    End Sub

    ''' <summary>
    ''' Recomputes button state on each edit. Blank text, or text equal to Tag, disables Add and
    ''' Rename. Other text enables Add and the parent combo; Rename is enabled only for a selected
    ''' user-data library with a free name, and a taken name shows the message on every edit that
    ''' produces it.
    ''' </summary>
    Private Sub TextBoxLibraryName_TextChanged(sender As Object, e As EventArgs) Handles TextBoxLibraryName.TextChanged
        If TextBoxLibraryName.Text.Trim = vbNullString Then
            Me.ButtonAddNew.Enabled = False
            Me.ButtonRename.Enabled = False

        Else
            If TextBoxLibraryName.Text.Trim = Me.TextBoxLibraryName.Tag.ToString.Trim() Then
                Me.ButtonAddNew.Enabled = False
                Me.ButtonRename.Enabled = False
                Me.comboParentLibrary.Enabled = False
            Else
                If Me.ListLibraries.SelectedIndex >= 0 Then
                    If Not oHyDrawGenData.isLibraryExist(TextBoxLibraryName.Text.Trim) Then
                        If myLibrary.IsUserDataByInternalName(Me.ListLibraries.SelectedItem) Then
                            Me.ButtonRename.Enabled = True
                        Else
                            Me.ButtonRename.Enabled = False
                        End If
                    Else
                        Me.ButtonRename.Enabled = False
                        MsgBox(oResManager.GetString("LibraryIsAlreadyExistEnterADifferentName"), , Me.Text)
                    End If
                End If
                Me.ButtonAddNew.Enabled = True
                Me.comboParentLibrary.Enabled = True

            End If
        End If
        ' Repeats the parent-combo handler here, because a change to Add's state changes whether
        ' manufacturers may be chosen; index 0 is None.
        If Me.comboParentLibrary.SelectedIndex <= 0 Then
            Me.comboManufacturers.SelectedIndex = -1
            Me.comboManufacturers.Enabled = False
        Else
            If Me.comboManufacturers.Items.Count > 0 Then
                Me.comboManufacturers.Enabled = Me.ButtonAddNew.Enabled
            End If
        End If

    End Sub

    ''' <summary>
    ''' A manufacturer applies only with a real parent (index above 0) and only while Add is
    ''' enabled, since only AddNewLibrary reads it; choosing None clears it.
    ''' </summary>
    Private Sub comboParentLibrary_SelectedIndexChanged(sender As Object, e As EventArgs) Handles comboParentLibrary.SelectedIndexChanged
        If Me.comboParentLibrary.SelectedIndex <= 0 Then
            Me.comboManufacturers.SelectedIndex = -1
            Me.comboManufacturers.Enabled = False
        Else
            If Me.comboManufacturers.Items.Count > 0 Then
                Me.comboManufacturers.Enabled = Me.ButtonAddNew.Enabled
            End If
        End If
    End Sub

End Class
